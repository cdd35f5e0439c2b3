Imports System.Data.SqlClient
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Partial Class Insurance_FinalSettlement
    Inherits System.Web.UI.Page

    Private insbll As New InsuranceBLL
    Private insdto As New FinalSettlementDto
    Dim decFormat As String
    Dim BatchNo As String = ""
    Dim chkAmt, setAmt As Double
    Dim rccSlno As String
    Dim strMarking As String
    Dim compVal1 As Double, compVal2 As Double
    Dim count As Integer
    Dim chqAmt As Double, rcnAmt As Double, extAmt As Double, rcnAmount As Double, balance As Double
    Dim markAmt As Double
    Dim chkFinish As CheckBox
    Dim txtRemarks As TextBox
    Dim txtRefundAmt As TextBox
    Dim hdchkamt As HtmlInputHidden
    Dim hdRcn_Amount, hdRcn_Etcamt As HtmlInputHidden
    Dim hidReqNo As HtmlInputHidden
    Dim dt As DataTable
    Dim retValue As String
    Dim objLogin As New ClassDbFunctions
    Dim erstring As String

    ''' <summary>
    ''' Reads the hospital's decimal count on every request, but loads the marking and binds the
    ''' grid only on the first load. The marking is copied into hdnMarking because page fields such
    ''' as strMarking are recreated empty on each postback, and btnSave_Click reads the hidden
    ''' field.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim HosDto As New HospitalDto
        Dim hosBLL As New HospitalBLL
        Dim criteria As Criteria = New Criteria
        HosDto = hosBLL.Retrieve(criteria).ElementAtOrDefault(0)
        ' Uses the first record returned by an empty Criteria.
        hfDecimalCount.Value = Convert.ToDecimal(HosDto.HospitalDecimal)
        If Not IsPostBack Then
            dt = insbll.GetHospitalMarking()
            If dt.Rows.Count > 0 Then
                strMarking = IIf(IsDBNull(dt.Rows(0).Item("ProcMarking")), "", dt.Rows(0).Item("ProcMarking"))
            End If
            hdnMarking.Value = strMarking
            CheckRights()

            BindGrid("P")
            txtRecpNo.Focus()
        End If
        Dim objSession As GenFunction = New GenFunction()
        objSession.CheckSession()

    End Sub

    ''' <summary>
    ''' The save button starts hidden and becomes visible only when the rights lookup reports Add.
    ''' If reading the rights throws, the error is logged and the button stays hidden.
    ''' </summary>
    Private Sub CheckRights()
        Dim ClsUserRights As ClassUserRights = New ClassUserRights
        Dim MenuId As String = ""
        Dim nSubMenuId As String = ""

        MenuId = Request.QueryString("Module")
        nSubMenuId = Request.QueryString("nSubmenuId")

        btnSave.Visible = False

        ClsUserRights = objLogin.GetUserRights(MenuId, nSubMenuId)
        Try
            If ClsUserRights.Add Then
                btnSave.Visible = True
            End If
        Catch ex As Exception
            Dim objContError As New GenFunction    '''Error log details insertion
            objContError.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' The rows are filtered by the BatchNo field, not by recpno. BatchNo is "" unless
    ''' btsearch_Click set it earlier in the same request.
    ''' </summary>
    Sub BindGrid(ByVal mode As String, Optional ByVal recpno As String = "")
        Dim dtGrid As New DataTable
        Dim chqVal As Double
        Dim chkStatus As String
        Dim chdVal, difVal, difVal2 As Double
        Try
            decFormat = objLogin.FormatDecimal(erstring)
            dtGrid = insbll.GetFInalSettlementData(BatchNo)
            ' Two display columns are inserted at ordinals 1 and 2, so the fetched columns shift
            ' right. The cell indexes read below (0, 8, 9, 10) refer to the grid as bound after
            ' this insertion.
            dtGrid.Columns.Add("Classes").SetOrdinal(1)
            dtGrid.Columns.Add("StatusText").SetOrdinal(2)

            If dtGrid.Rows.Count > 0 Then
                RptItemDetails.DataSource = dtGrid
                RptItemDetails.DataBind()
                ' Stores one more than the data row count.
                hidRowCount.Value = dtGrid.Rows.Count + 1
                ' Reads the bound grid cells but writes into dtGrid by the same index, which
                ' relies on the items and the rows being in the same order. The grid is then
                ' rebound so the new status values show.
                For rowcount As Integer = 0 To RptItemDetails.Items.Count - 1
                    chkStatus = IIf(IsDBNull(RptItemDetails.Items(rowcount).Cells(0).Text), "", RptItemDetails.Items(rowcount).Cells(0).Text)
                    chqVal = Val(IIf(IsDBNull(RptItemDetails.Items(rowcount).Cells(8).Text), 0, RptItemDetails.Items(rowcount).Cells(8).Text))
                    chdVal = Val(IIf(IsDBNull(RptItemDetails.Items(rowcount).Cells(9).Text), 0, RptItemDetails.Items(rowcount).Cells(9).Text))
                    chdVal = chdVal + Val(IIf(IsDBNull(RptItemDetails.Items(rowcount).Cells(10).Text), 0, RptItemDetails.Items(rowcount).Cells(10).Text))
                    ' Both sides are rounded to two decimals before comparing, which avoids float
                    ' noise. For example, cell 8 = 1000 against cells 9 + 10 = 700 + 300 leaves
                    ' the status blank. With 600 + 300 instead, the row is marked "Unsettled".
                    difVal = Val(Format(chqVal, "#####.00"))
                    difVal2 = Val(Format(chdVal, "#####.00"))

                    If difVal <> difVal2 Then
                        dtGrid.Rows(rowcount).Item("classes") = "Consulted Legends"
                        dtGrid.Rows(rowcount).Item("StatusText") = "Unsettled"
                    Else
                        dtGrid.Rows(rowcount).Item("classes") = ""
                        dtGrid.Rows(rowcount).Item("StatusText") = ""
                    End If

                Next

                RptItemDetails.DataSource = dtGrid
                RptItemDetails.DataBind()
            Else
                RunScript("ShowError('Warning','No data available.');", False)
                RptItemDetails.DataSource = dtGrid
                RptItemDetails.DataBind()
                txtRecpNo.Focus()
                ' In mode "U" an empty result does not exit here. It falls through, so the success
                ' message is still registered after the warning.
                If mode <> "U" Then Exit Sub
            End If

            If mode = "U" Then
                RunScript(" ShowError('Success','Data saved.');", True)
                Exit Sub
            End If
        Catch ex As Exception
            Dim objContError As New GenFunction
            objContError.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' When addScriptTag is set, the script is deferred to document ready and a change event is
    ''' fired on #rmbType. The key combines a timestamp with a random number, so several scripts
    ''' registered in one request are unlikely to share a key.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {" & _
            "   " & Script & _
            "});" & _
            "$('#rmbType').trigger('change');"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    Protected Sub btsearch_Click(sender As Object, e As EventArgs) Handles btsearch.Click
        If txtRecpNo.Value <> "" Then
            ' Left-pads the entered number with zeros to six characters, for example "123" becomes
            ' "000123". Longer input is left unchanged.
            BatchNo = txtRecpNo.Value.PadLeft(6, "0")
            BindGrid("P", BatchNo)
        Else
            BindGrid("P", "")
        End If
    End Sub

    ''' <summary>
    ''' Clears every row's checkbox, remarks and refund box and the search box. It then rebinds with
    ''' BatchNo still "", so the grid is unfiltered.
    ''' </summary>
    Protected Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.ServerClick
        Dim chkFinish As CheckBox
        Dim txtRemarks As TextBox
        Dim txtRefundAmt As TextBox
        For rowcount As Integer = 0 To RptItemDetails.Items.Count - 1
            chkFinish = DirectCast(RptItemDetails.Items(rowcount).FindControl("chkFinish"), CheckBox)
            txtRemarks = DirectCast(RptItemDetails.Items(rowcount).FindControl("txtRemarks"), TextBox)
            txtRefundAmt = DirectCast(RptItemDetails.Items(rowcount).FindControl("txtRefundAmt"), TextBox)
            chkFinish.Checked = False
            txtRemarks.Text = ""
            txtRefundAmt.Text = ""
        Next
        txtRecpNo.Value = ""
        BindGrid("P")
    End Sub


    ''' <summary>
    ''' Works in two passes. The first pass only validates, so any failing row stops the whole save
    ''' before anything is collected. The second pass gathers the checked rows and saves them in one
    ''' call.
    ''' </summary>
    Protected Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        For i As Integer = 0 To RptItemDetails.Items.Count - 1
            chkFinish = DirectCast(RptItemDetails.Items(i).FindControl("chkFinish"), CheckBox)
            txtRemarks = DirectCast(RptItemDetails.Items(i).FindControl("txtRemarks"), TextBox)
            txtRefundAmt = DirectCast(RptItemDetails.Items(i).FindControl("txtRefundAmt"), TextBox)
            hdchkamt = DirectCast(RptItemDetails.Items(i).FindControl("hdchkamt"), HtmlInputHidden)
            hdRcn_Amount = DirectCast(RptItemDetails.Items(i).FindControl("hidrcnamt"), HtmlInputHidden)
            hdRcn_Etcamt = DirectCast(RptItemDetails.Items(i).FindControl("hidRcn_Etcamt"), HtmlInputHidden)
            If chkFinish.Checked = True Then
                ' Remarks are required for every checked row.
                If txtRemarks.Text = "" Then
                    RunScript("ShowError('Warning','Enter remarks at row " & i + 1 & " ');", False)
                    Exit Sub
                End If
                ' count is a page field, so it restarts at zero on each postback.
                count = count + 1
                chqAmt = IIf(IsDBNull(RptItemDetails.Items(i).Cells(8).Text), 0, RptItemDetails.Items(i).Cells(8).Text)
                rcnAmt = IIf(IsDBNull(RptItemDetails.Items(i).Cells(9).Text), 0, RptItemDetails.Items(i).Cells(9).Text)
                extAmt = IIf(IsDBNull(RptItemDetails.Items(i).Cells(10).Text), 0, RptItemDetails.Items(i).Cells(10).Text)

                ' A positive refund may not exceed cheque minus (reconciled + extra). For example,
                ' with 1000, 700 and 200 the maximum refund is 100.
                If Val(txtRefundAmt.Text) > 0 Then
                    compVal1 = Val(Format(Val(txtRefundAmt.Text), "#####.00"))
                    compVal2 = Val(Format(Val(chqAmt) - (Val(rcnAmt) + Val(extAmt)), "#####.00"))
                    If compVal1 > compVal2 Then
                        RunScript("ShowError('Warning','Refund amount cannot be greater than  " & Format(Val(chqAmt) - (Val(rcnAmt) + Val(extAmt)), "##,##0.00") & " At Row " & i + 1 & " ');", False)
                        Exit Sub
                    End If
                End If

                ' After the refund, the cheque must balance exactly against the sum of cells 9 and
                ' 10. In the example above, a refund of 100 gives 900 = 900 and passes. A refund
                ' of 50 gives 950 against 900 and stops. With no refund, the cheque must already
                ' equal that sum.
                compVal1 = Val(Format(Val(chqAmt) - Val(txtRefundAmt.Text), "#####.00"))
                compVal2 = Val(Format(Val(rcnAmt) + Val(extAmt), "#####.00"))
                If compVal1 <> compVal2 Then
                    RunScript("ShowError('Warning','Balance amount found for receipt at row  " & i + 1 & " ');", False)
                    Exit Sub
                End If
            End If
        Next

        If count = 0 Then
            RunScript("ShowError('Warning','Select any receipt for finish');", False)
            ' chkFinish holds the last row's checkbox from the loop, so focus goes there.
            If chkFinish IsNot Nothing Then chkFinish.Focus()
            Exit Sub
        End If

        For i As Integer = 0 To RptItemDetails.Items.Count - 1
            rccSlno = IIf(IsDBNull(RptItemDetails.Items(i).Cells(0).Text), "", RptItemDetails.Items(i).Cells(0).Text)
            chkFinish = DirectCast(RptItemDetails.Items(i).FindControl("chkFinish"), CheckBox)
            txtRemarks = DirectCast(RptItemDetails.Items(i).FindControl("txtRemarks"), TextBox)
            txtRefundAmt = DirectCast(RptItemDetails.Items(i).FindControl("txtRefundAmt"), TextBox)
            ' Rows with an empty first cell are never sent, even if checked.
            If rccSlno = "" Then Continue For
            If chkFinish.Checked = True Then
                ' Each checked row adds one entry to every list. This keeps the lists
                ' index-aligned, and the user code and marking are repeated per row.
                insdto.rccslno.Add(rccSlno)
                insdto.RefundAmt.Add(txtRefundAmt.Text)
                insdto.Remarks.Add(txtRemarks.Text)
                insdto.Sessionid.Add(Session("UserCode"))
                insdto.marking.Add(hdnMarking.Value)
            End If
        Next

        retValue = insbll.SaveFinalStatement(insdto)
        ' Any return other than "Success" is treated as an error message. It is encoded so it can
        ' sit inside the JavaScript string literal.
        If retValue = "Success" Then
            ' Mode "U" rebinds and then shows the saved message.
            BindGrid("U")
        Else
            RunScript("ShowError('Error','" & HttpUtility.JavaScriptStringEncode(retValue) & "');", False)
        End If

    End Sub

    Protected Sub lnkInvNo_Click(sender As Object, e As EventArgs)
        Dim lnkBtn As LinkButton
        lnkBtn = DirectCast(sender, LinkButton)
        ' Passes the link's CommandArgument as Rcc_Slno and its visible text as Rc_No. It also
        ' carries the menu ids from the current query string.
        Response.Redirect("SettledInvoiceView.aspx?Nsubmenuid=" & Request.QueryString("Nsubmenuid") & "&Rcc_Slno=" & lnkBtn.CommandArgument & "&Rc_No=" & lnkBtn.Text & "&Submenuid=" & Request.QueryString("Submenuid") & "")
    End Sub

End Class
