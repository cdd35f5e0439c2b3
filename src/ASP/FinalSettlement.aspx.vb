' Builds the complete server control tree for a receipt settlement screen: a head of stylesheet
' links, and a form holding a receipt search bar, a DataGrid of receipts with per-row Finish,
' Remarks and Refund inputs, hidden value fields, and a bottom toolbar of Save and Clear buttons.
' The constructor runs first and fills three Shared fields once per application;
' FrameworkInitialize then hands the string resource to the page and calls __BuildControlTree,
' which walks down through builder methods. Each builder creates one control, stores it in the
' page's named field where one exists, and returns it so its parent can add it in markup order
' between literal HTML fragments. UpdatePanel contents and grid cells are held as template
' delegates, which run only when the framework instantiates them: once per panel, or once per grid
' row. Row values come from DataBinding handlers that read named fields of each row's data item.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Partial Public Class insurance_finalsettlement_aspx
        Inherits Global.Insurance_FinalSettlement
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by every instance of the page; it is set only after both other Shared fields have
        ''' been filled, so later instances reuse the loaded string resource and dependency list
        ''' instead of reading them again.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Text store for the page's static markup, read once by the first constructor and attached
        ''' to each instance in FrameworkInitialize, so that CreateResourceBasedLiteralControl calls
        ''' can cut their fragments from it by start and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the .aspx and .vb paths. It is registered on every request in
        ''' FrameworkInitialize so the framework can detect a change to either file and stop using
        ''' this page type.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' The page's app-relative path. Its folder is the base for resolving relative URLs
            ' such as the "../css/..." links in the head, so "../css/NSStyle.css" resolves from
            ' ~/Insurance/ to ~/css/NSStyle.css.
            Me.AppRelativeVirtualPath = "~/Insurance/FinalSettlement.aspx"
            ' Only the first instance takes this branch. The flag is set last, after both Shared
            ' fields hold their values.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' In VB the bound 1 gives two slots, indexes 0 and 1, one for the markup file and
                ' one for its code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/Insurance/FinalSettlement.aspx"
                dependencies(1) = "~/Insurance/FinalSettlement.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is measured in seconds and belongs to the current request's server
            ' object. That is why it is set on every instance, outside the once-only block.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                ' With auto events off, handlers named like Page_Load are not wired up by name.
                ' Page event handlers must be attached explicitly with Handles or AddHandler to
                ' run.
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlMeta
            ' The http-equiv attribute is written raw through IAttributeAccessor, so it renders
            ' exactly as given next to the Content value.
            Dim ctrl As HtmlMeta = New HtmlMeta()
            CType(ctrl, IAttributeAccessor).SetAttribute("http-equiv", "Content-Type")
            ctrl.Content = "text/html; charset=utf-8"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlTitle
            Dim ctrl As HtmlTitle = New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            ' The literal becomes the only child of the title element, so it renders as the
            ' browser's window or tab title.
            parser.AddParsedSubObject(New LiteralControl("Final Settlement"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            ' Href is relative. It is resolved against the page's folder, so "../css/..." points
            ' to the css folder one level above ~/Insurance/. The rel and type attributes are
            ' written raw so the browser treats the link as a stylesheet.
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/NSStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ' Same link pattern as the sheet above. Only the Href differs, pointing into the
            ' jqueryui folder's theme stylesheet.
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/jquery.datetimepicker.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/LaundryStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            ' Builds the head in the order the links must appear: meta, title, five stylesheet
            ' links, a resource fragment, two more links, then a final fragment. Browsers apply
            ' later stylesheets over earlier ones for rules of equal specificity, so moving a link
            ' can change how the page looks.
            Dim ctrl As HtmlHead = New HtmlHead("head")
            Dim meta As HtmlMeta = Me.__BuildControl__control3()
            Dim title As HtmlTitle
            Dim patientRecordCss, nsStyleCss, jqueryUiCss, dateTimePickerCss, paginationCss, laundryCss, emrStyleCss As HtmlLink
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(meta)
            title = Me.__BuildControl__control4()
            parser.AddParsedSubObject(title)
            patientRecordCss = Me.__BuildControl__control5()
            parser.AddParsedSubObject(patientRecordCss)
            nsStyleCss = Me.__BuildControl__control6()
            parser.AddParsedSubObject(nsStyleCss)
            jqueryUiCss = Me.__BuildControl__control7()
            parser.AddParsedSubObject(jqueryUiCss)
            dateTimePickerCss = Me.__BuildControl__control8()
            parser.AddParsedSubObject(dateTimePickerCss)
            paginationCss = Me.__BuildControl__control9()
            parser.AddParsedSubObject(paginationCss)
            ' Emits a slice of the page's string resource, starting at the first argument and
            ' running for the second as a length. The final True flags the slice as ASCII-only.
            ' Across the page the slices follow one another with no gap; for example 0 + 620 gives
            ' the 620 where the next slice starts, and 620 + 9272 gives 9892.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 620, True))
            laundryCss = Me.__BuildControl__control10()
            parser.AddParsedSubObject(laundryCss)
            emrStyleCss = Me.__BuildControl__control11()
            parser.AddParsedSubObject(emrStyleCss)
            ' This slice starts exactly where the previous one ended, at 620, and is the largest
            ' here. Any change to one slice's start or length must keep the later starts in step.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(620, 9272, True))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            ' The ScriptManager is stored in the page field and added as the first child of the
            ' form. UpdatePanel and UpdateProgress controls need a ScriptManager that appears
            ' before them in the page, and every such control here is added after it.
            Dim ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCallingPageDivs() As HtmlGenericControl
            ' A generic control with tag "iframe". The static ClientIDMode renders its id as
            ' exactly "CallingPageDivs", so client script can look it up by that name. It starts
            ' hidden at 700 by 700 pixels.
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("iframe")
            Me.CallingPageDivs = ctrl
            ctrl.ID = "CallingPageDivs"
            ctrl.ClientIDMode = ClientIDMode.Static
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none; width: 700px; height: 700px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCallingPageDivd() As HtmlGenericControl
            ' The wider companion frame, also with a static id and hidden at first, sized 1269 by
            ' 509 pixels.
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("iframe")
            Me.CallingPageDivd = ctrl
            ctrl.ID = "CallingPageDivd"
            ctrl.ClientIDMode = ClientIDMode.Static
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none; width: 1269px; height: 509px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Markup shown while a partial postback is running: a divLoadStatus div with a waiting
            ' message.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""divLoadStatus"">" & vbCrLf & "                        Processing.. Please Wait..." & vbCrLf & "                    </div>" & vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgress1() As UpdateProgress
            ' No AssociatedUpdatePanelID is set. The progress template is therefore shown during
            ' an asynchronous postback from any UpdatePanel on the page, not just one panel.
            Dim ctrl As UpdateProgress = New UpdateProgress()
            Me.UpdateProgress1 = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            ctrl.ID = "UpdateProgress1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The only content of UpdatePanel3's template is whitespace. The panel renders empty
            ' unless controls are added to its content container while the page runs.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel3() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel3 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
            ctrl.ID = "UpdatePanel3"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnPatientNo() As HtmlInputHidden
            ' A hidden input posts its current value back with the form. A value that client
            ' script writes into it reaches the server on the next postback, and the value the
            ' server sets goes back to the browser when the field is re-rendered.
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnPatientNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPatientNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnVscSlNO() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnVscSlNO = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnVscSlNO"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnIpNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnIpNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnIpNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidInsuNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidInsuNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidInsuNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidRowCount() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidRowCount = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hidRowCount"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:20px")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As Control)
            Dim patientNo, vscSlNo, ipNo, insuNo, rowCount As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            ' Starts at 9892, which is the previous slice's end (620 + 9272).
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9892, 330, True))
            patientNo = Me.__BuildControlhdnPatientNo()
            parser.AddParsedSubObject(patientNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            vscSlNo = Me.__BuildControlhdnVscSlNO()
            parser.AddParsedSubObject(vscSlNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            ipNo = Me.__BuildControlhdnIpNo()
            parser.AddParsedSubObject(ipNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            insuNo = Me.__BuildControlhidInsuNo()
            parser.AddParsedSubObject(insuNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         "))
            rowCount = Me.__BuildControlhidRowCount()
            parser.AddParsedSubObject(rowCount)
            ' Starts at 10222, that is 9892 + 330, directly after the opening fragment of this
            ' same panel.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10222, 392, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As UpdatePanel
            ' This panel has no ID and is not stored in a field. The framework gives it an
            ' automatic ID, and page code can reach it only by walking the control tree.
            Dim ctrl As UpdatePanel = New UpdatePanel()
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control15))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnInsSlNo() As HtmlInputHidden
            ' This hidden field is placed directly in the form, outside every UpdatePanel. A
            ' partial postback does not re-render it, so a value the server sets during one only
            ' reaches the browser on a full postback.
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnInsSlNo = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnInsSlNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            ' A second progress indicator with no associated panel. Its template is whitespace
            ' only, so it renders no visible content on its own.
            Dim ctrl As UpdateProgress = New UpdateProgress()
            Me.divLoadMessage = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control16))
            ctrl.ID = "divLoadMessage"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRecpNo() As HtmlInputText
            ' Name and ID are both set. The posted value is keyed by the rendered name, and on
            ' postback Value holds what the user typed, which the search logic can read.
            ' Placeholder, title, style and tabindex are written as raw attributes.
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtRecpNo = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "txtRecpNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtRecpNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Enter Receipt No...")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Receipt No")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 13%; margin-left: 9px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "2")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtsearch() As Button
            ' A server Button that submits the form. Because it sits inside UpdatePanel1, clicking
            ' it causes an asynchronous postback by default rather than a full page reload.
            ' AccessKey "R" is the shortcut the caption names.
            Dim ctrl As Button = New Button()
            Me.btsearch = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btsearch"
            ctrl.AccessKey = "R"
            ctrl.CssClass = "NewButton"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:100px;height:30px;")
            ctrl.TabIndex = 10
            ctrl.Text = "Search[Alt+R]"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As Control)
            Dim receiptNo As HtmlInputText
            Dim search As Button
            Dim parser As IParserAccessor = __ctrl
            ' Fragment starting at 10614 (10222 + 392), placed before the receipt number box.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10614, 349, True))
            receiptNo = Me.__BuildControltxtRecpNo()
            parser.AddParsedSubObject(receiptNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                  " & vbCrLf & "                          " & vbCrLf & "                                "))
            search = Me.__BuildControlbtsearch()
            parser.AddParsedSubObject(search)
            ' Closing fragment for the search area, at 10963 (10614 + 349).
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10963, 763, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control17))
            ctrl.ID = "UpdatePanel1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhfDecimalCount() As HtmlInputHidden
            ' Hidden value that starts at "0" and sits in the same panel as the grid, so a partial
            ' refresh of the grid also re-renders this value.
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hfDecimalCount = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfDecimalCount"
            ctrl.Value = "0"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As TableItemStyle)
            ' Applied to every second data row. Rows 1, 3, 5 get grdAltItemStyle and rows 0, 2, 4
            ' keep grdItemStyle.
            __ctrl.CssClass = "grdAltItemStyle"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grdItemStyle"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As TableItemStyle)
            ' Header cells are bold and carry the HDRLEFT class. Individual columns may add their
            ' own header style on top of this.
            __ctrl.Font.Bold = True
            __ctrl.CssClass = "HDRLEFT"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As BoundColumn
            ' Kept as the first column but hidden, so it is column 0 and every visible column's
            ' position counts it. The same Rcc_Slno field is also carried by the receipt link's
            ' CommandArgument.
            Dim ctrl As BoundColumn = New BoundColumn()
            ctrl.DataField = "Rcc_Slno"
            ctrl.Visible = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As TableItemStyle)
            ' Item cells of the Sl# column: narrow at 2 percent width and left-aligned.
            __ctrl.Width = New Unit(2.0R, UnitType.Percentage)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control26(ByVal __ctrl As TableItemStyle)
            ' Header cell of the Sl# column, at the same 2 percent width and with a 90 percent
            ' font size.
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Font.Size = New FontUnit(New Unit(90.0R, UnitType.Percentage))
            __ctrl.Width = New Unit(2.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As BoundColumn
            ' Shows the row's Slno value as plain text, with no format string, under the "Sl#"
            ' header.
            Dim ctrl As BoundColumn = New BoundColumn()
            ctrl.DataField = "Slno"
            ctrl.HeaderText = "Sl#"
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(221, 221, 221)
            Me.__BuildControl__control25(ctrl.ItemStyle)
            Me.__BuildControl__control26(ctrl.HeaderStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Header text for the Finish column, plain whitespace-padded text.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    Finish " & vbCrLf & "                                                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As CheckBox
            ' The checkbox has a static ClientIDMode, so every row renders the same id "chkFinish"
            ' and client script cannot tell rows apart by id alone. On the server each row's
            ' checkbox is still separate, reached through that row's DataGridItem, which is a
            ' naming container. It is not stored in a page field because there is one per row.
            Dim ctrl As CheckBox = New CheckBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "chkFinish"
            ctrl.ClientIDMode = ClientIDMode.Static
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control29(ByVal __ctrl As Control)
            Dim finish As CheckBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            finish = Me.__BuildControl__control30()
            parser.AddParsedSubObject(finish)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(ByVal __ctrl As TableItemStyle)
            ' Finish header: grey background, left-aligned, 90 percent font and 5 percent width.
            __ctrl.BackColor = System.Drawing.Color.FromArgb(221, 221, 221)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Font.Size = New FontUnit(New Unit(90.0R, UnitType.Percentage))
            __ctrl.Width = New Unit(5.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Width = New Unit(5.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As TemplateColumn
            ' The Finish column holds no data field. Its checkbox state comes only from the user
            ' and from view state, not from the bound row.
            Dim ctrl As TemplateColumn = New TemplateColumn()
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control28))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control29))
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(221, 221, 221)
            Me.__BuildControl__control31(ctrl.HeaderStyle)
            Me.__BuildControl__control32(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Plain header text for the Remarks column.
            parser.AddParsedSubObject(New LiteralControl("Remarks"))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As TextBox
            ' MaxLength is not rendered for a MultiLine TextBox, which becomes a textarea. The
            ' onkeypress script therefore enforces the 25-character cap: at 24 characters one more
            ' key is accepted, giving 25, and the next keypress returns false and is cancelled.
            Dim ctrl As TextBox = New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtRemarks"
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Rows = 1
            ctrl.MaxLength = 25
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "if (this.value.length >= 25) { return false; }")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(ByVal __ctrl As Control)
            Dim remarks As TextBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            remarks = Me.__BuildControl__control36()
            parser.AddParsedSubObject(remarks)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control37(ByVal __ctrl As TableItemStyle)
            ' Remarks header: grey background, 90 percent font, left-aligned, 10 percent width.
            __ctrl.BackColor = System.Drawing.Color.FromArgb(221, 221, 221)
            __ctrl.Font.Size = New FontUnit(New Unit(90.0R, UnitType.Percentage))
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control38(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As TemplateColumn
            ' Remarks column. Like Finish, it has no data field, so its text starts empty unless
            ' server code fills it.
            Dim ctrl As TemplateColumn = New TemplateColumn()
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control34))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control35))
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(221, 221, 221)
            Me.__BuildControl__control37(ctrl.HeaderStyle)
            Me.__BuildControl__control38(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control40(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Plain header text for the Refund column.
            parser.AddParsedSubObject(New LiteralControl("Refund"))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As TextBox
            ' Per-row refund amount box. Whether a key is accepted depends on the return value of
            ' the client function decimalOnly, because returning false from onkeypress cancels the
            ' key. MaxLength 13 renders as a maxlength attribute on this single-line input, and
            ' the text is right-aligned to line up with the amount columns.
            Dim ctrl As TextBox = New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtRefundAmt"
            ctrl.CssClass = "Textbox"
            ctrl.Width = New Unit(110.0R, UnitType.Pixel)
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return decimalOnly(event, true)")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right")
            ctrl.MaxLength = 13
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control41(ByVal __ctrl As Control)
            Dim refundAmount As TextBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            refundAmount = Me.__BuildControl__control42()
            parser.AddParsedSubObject(refundAmount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control43(ByVal __ctrl As TableItemStyle)
            ' Numeric columns are right-aligned in both header and cells, so the digits of amounts
            ' line up.
            __ctrl.HorizontalAlign = HorizontalAlign.Right
            __ctrl.Font.Size = New FontUnit(New Unit(90.0R, UnitType.Percentage))
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control44(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Right
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As TemplateColumn
            ' Refund column, in position 4 after hidden, Sl#, Finish and Remarks.
            Dim ctrl As TemplateColumn = New TemplateColumn()
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control40))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control41))
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(221, 221, 221)
            Me.__BuildControl__control43(ctrl.HeaderStyle)
            Me.__BuildControl__control44(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control46(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Plain header text for the receipt number column.
            parser.AddParsedSubObject(New LiteralControl("Receipt #"))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As LinkButton
            ' One link per row. Its DataBinding handler fills the text and argument, and its Click
            ' is routed to lnkInvNo_Click. The sender's CommandArgument tells that handler which
            ' row's Rcc_Slno was clicked.
            Dim ctrl As LinkButton = New LinkButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lnkRcNo"
            ctrl.ToolTip = "Recipt Details"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control48
            AddHandler ctrl.Click, AddressOf Me.lnkInvNo_Click
            Return ctrl
        End Function

        ''' <summary>
        ''' Runs for each row's link while the grid is data-bound. BindingContainer is the row's
        ''' DataGridItem, and its DataItem is the source record for that row. Text gets Rc_No and
        ''' CommandArgument gets Rcc_Slno. Convert.ToString turns a DBNull into an empty string.
        ''' After a postback with no rebind, both values come back from view state instead.
        ''' </summary>
        Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As DataGridItem
            Dim target As LinkButton = CType(sender, LinkButton)
            container = CType(target.BindingContainer, DataGridItem)
            target.Text = Convert.ToString(DataBinder.Eval(container.DataItem, "Rc_No"), System.Globalization.CultureInfo.CurrentCulture)
            target.CommandArgument = Convert.ToString(DataBinder.Eval(container.DataItem, "Rcc_Slno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control47(ByVal __ctrl As Control)
            Dim receiptLink As LinkButton
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            receiptLink = Me.__BuildControl__control48()
            parser.AddParsedSubObject(receiptLink)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            " & vbCrLf & "                                                                     "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control49(ByVal __ctrl As TableItemStyle)
            ' The TdStyle class is set on both the header and the item cells of the receipt
            ' column.
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Font.Size = New FontUnit(New Unit(90.0R, UnitType.Percentage))
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
            __ctrl.CssClass = "TdStyle"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control50(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
            __ctrl.CssClass = "TdStyle"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As TemplateColumn
            ' Receipt # column, in position 5. Its cell content is the link built per row.
            Dim ctrl As TemplateColumn = New TemplateColumn()
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control46))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control47))
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(221, 221, 221)
            Me.__BuildControl__control49(ctrl.HeaderStyle)
            Me.__BuildControl__control50(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control52(ByVal __ctrl As TableItemStyle)
            ' Customer header: left-aligned, 90 percent font, 10 percent width.
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Font.Size = New FontUnit(New Unit(90.0R, UnitType.Percentage))
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control53(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As BoundColumn
            ' Bound to Cuc_Name with no format string, so the value renders as its plain string
            ' form.
            Dim ctrl As BoundColumn = New BoundColumn()
            ctrl.DataField = "Cuc_Name"
            ctrl.HeaderText = "Customer"
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(221, 221, 221)
            Me.__BuildControl__control52(ctrl.HeaderStyle)
            Me.__BuildControl__control53(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control55(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Font.Size = New FontUnit(New Unit(90.0R, UnitType.Percentage))
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control56(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As BoundColumn
            Dim ctrl As BoundColumn = New BoundColumn()
            ctrl.DataField = "InvCount"
            ctrl.HeaderText = "Bill Count"
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(221, 221, 221)
            Me.__BuildControl__control55(ctrl.HeaderStyle)
            Me.__BuildControl__control56(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control58(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Right
            __ctrl.Font.Size = New FontUnit(New Unit(90.0R, UnitType.Percentage))
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control59(ByVal __ctrl As TableItemStyle)
            ' Amount cells carry the decimalCount class, which lets all three amount columns be
            ' selected together by that class name.
            __ctrl.HorizontalAlign = HorizontalAlign.Right
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
            __ctrl.CssClass = "decimalCount"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As BoundColumn
            ' Chqamt has no DataFormatString, so it renders in the value's default string form for
            ' the current culture, with whatever number of decimals the value has.
            Dim ctrl As BoundColumn = New BoundColumn()
            ctrl.DataField = "Chqamt"
            ctrl.HeaderText = "Receipt Amt"
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(221, 221, 221)
            Me.__BuildControl__control58(ctrl.HeaderStyle)
            Me.__BuildControl__control59(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control61(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Right
            __ctrl.Font.Size = New FontUnit(New Unit(90.0R, UnitType.Percentage))
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control62(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Right
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
            __ctrl.CssClass = "decimalCount"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As BoundColumn
            ' Rcn_Amount, shown under "Paid Amt". It is right-aligned and marked with decimalCount
            ' like the other amounts.
            Dim ctrl As BoundColumn = New BoundColumn()
            ctrl.DataField = "Rcn_Amount"
            ctrl.HeaderText = "Paid Amt"
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(221, 221, 221)
            Me.__BuildControl__control61(ctrl.HeaderStyle)
            Me.__BuildControl__control62(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control64(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Right
            __ctrl.Font.Size = New FontUnit(New Unit(90.0R, UnitType.Percentage))
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control65(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Right
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
            __ctrl.CssClass = "decimalCount"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control63() As BoundColumn
            ' Rcn_Etcamt, shown under "Extra Amt", is the last of the three decimalCount columns.
            Dim ctrl As BoundColumn = New BoundColumn()
            ctrl.DataField = "Rcn_Etcamt"
            ctrl.HeaderText = "Extra Amt"
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(221, 221, 221)
            Me.__BuildControl__control64(ctrl.HeaderStyle)
            Me.__BuildControl__control65(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control67(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            ' The receipt date column uses the TdStyle class on both header and items, as the
            ' receipt number column does.
            __ctrl.Font.Size = New FontUnit(New Unit(90.0R, UnitType.Percentage))
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
            __ctrl.CssClass = "TdStyle"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control68(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
            __ctrl.CssClass = "TdStyle"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As BoundColumn
            ' The format pads day and month to two digits and shows a four-digit year. The "/" in
            ' a .NET date format is replaced by the current culture's date separator. If the bound
            ' value is a string rather than a date, the format has no effect on it.
            Dim ctrl As BoundColumn = New BoundColumn()
            ctrl.DataField = "Rcd_Date"
            ctrl.HeaderText = "Receipt Date"
            ctrl.DataFormatString = "{0:dd/MM/yyyy}"
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(221, 221, 221)
            Me.__BuildControl__control67(ctrl.HeaderStyle)
            Me.__BuildControl__control68(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control70(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Plain header text for the Status column.
            parser.AddParsedSubObject(New LiteralControl("Status"))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As Label
            ' The padding is written as a raw Style attribute, so it renders as given alongside
            ' any CssClass that the binding sets.
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding-left: 5px; padding-right: 5px; padding-top: 1px;" & vbCrLf & "                                                padding-bottom: 1px;")
            ctrl.ID = "lblStatus"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control72
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the per-row status label. Me.Eval evaluates against the page's current data item,
        ''' which during grid binding is the row being bound. Text comes from StatusText and
        ''' CssClass from Classes, so each row's data chooses both the wording and the styling. Each
        ''' value is set only when GetDataItem returns something, and otherwise the label keeps its
        ''' earlier values.
        ''' </summary>
        Public Sub __DataBinding__control72(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As DataGridItem
            Dim target As Label = CType(sender, Label)
            container = CType(target.BindingContainer, DataGridItem)
            If Me.Page.GetDataItem() IsNot Nothing Then
                target.Text = Convert.ToString(Me.Eval("StatusText"), System.Globalization.CultureInfo.CurrentCulture)
            End If
            If Me.Page.GetDataItem() IsNot Nothing Then
                target.CssClass = Convert.ToString(Me.Eval("Classes"), System.Globalization.CultureInfo.CurrentCulture)
            End If
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control71(ByVal __ctrl As Control)
            Dim status As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            status = Me.__BuildControl__control72()
            parser.AddParsedSubObject(status)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                     "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control73(ByVal __ctrl As TableItemStyle)
            ' Status header: left-aligned, 90 percent font and 10 percent width.
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Font.Size = New FontUnit(New Unit(90.0R, UnitType.Percentage))
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control74(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As TemplateColumn
            ' Status column, the last of the thirteen columns, at position 12.
            Dim ctrl As TemplateColumn = New TemplateColumn()
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control70))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control71))
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(221, 221, 221)
            Me.__BuildControl__control73(ctrl.HeaderStyle)
            Me.__BuildControl__control74(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control22(ByVal __ctrl As DataGridColumnCollection)
            Dim idColumn As BoundColumn = Me.__BuildControl__control23()
            __ctrl.Add(idColumn)
            Dim paidAmtColumn, extraAmtColumn, receiptDateColumn As BoundColumn
            Dim statusColumn As TemplateColumn
            Dim slnoColumn As BoundColumn = Me.__BuildControl__control24()
            __ctrl.Add(slnoColumn)
            Dim finishColumn As TemplateColumn = Me.__BuildControl__control27()
            __ctrl.Add(finishColumn)
            Dim remarksColumn As TemplateColumn = Me.__BuildControl__control33()
            __ctrl.Add(remarksColumn)
            Dim refundColumn As TemplateColumn = Me.__BuildControl__control39()
            __ctrl.Add(refundColumn)
            Dim receiptColumn As TemplateColumn = Me.__BuildControl__control45()
            __ctrl.Add(receiptColumn)
            Dim customerColumn As BoundColumn = Me.__BuildControl__control51()
            __ctrl.Add(customerColumn)
            Dim billCountColumn As BoundColumn = Me.__BuildControl__control54()
            __ctrl.Add(billCountColumn)
            Dim receiptAmtColumn As BoundColumn = Me.__BuildControl__control57()
            __ctrl.Add(receiptAmtColumn)
            paidAmtColumn = Me.__BuildControl__control60()
            __ctrl.Add(paidAmtColumn)
            extraAmtColumn = Me.__BuildControl__control63()
            __ctrl.Add(extraAmtColumn)
            receiptDateColumn = Me.__BuildControl__control66()
            __ctrl.Add(receiptDateColumn)
            statusColumn = Me.__BuildControl__control69()
            __ctrl.Add(statusColumn)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control75(ByVal __ctrl As DataGridPagerStyle)
            __ctrl.BackColor = System.Drawing.Color.White
            __ctrl.ForeColor = System.Drawing.Color.Black
            __ctrl.HorizontalAlign = HorizontalAlign.Right
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control76(ByVal __ctrl As TableItemStyle)
            ' The selected-row style is white bold text on red. It applies only to the row at
            ' SelectedIndex, which defaults to -1, meaning no row, until it is set.
            __ctrl.BackColor = System.Drawing.Color.FromArgb(204, 51, 51)
            __ctrl.Font.Bold = True
            __ctrl.ForeColor = System.Drawing.Color.White
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRptItemDetails() As DataGrid
            ' With AutoGenerateColumns off, only the thirteen declared columns render, and other
            ' fields in the data source are ignored. The row styles are applied before the columns
            ' are added, and column-level styles then refine them. TabIndex -1 takes the grid
            ' itself out of keyboard tab order.
            Dim ctrl As DataGrid = New DataGrid()
            Me.RptItemDetails = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RptItemDetails"
            ctrl.CssClass = "CommonTable"
            ctrl.AutoGenerateColumns = False
            ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            ctrl.TabIndex = -1
            ctrl.CellPadding = 0
            ctrl.BorderStyle = BorderStyle.None
            ctrl.GridLines = GridLines.None
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top:0px;outline:none;")
            Me.__BuildControl__control19(ctrl.AlternatingItemStyle)
            Me.__BuildControl__control20(ctrl.ItemStyle)
            Me.__BuildControl__control21(ctrl.HeaderStyle)
            Me.__BuildControl__control22(ctrl.Columns)
            Me.__BuildControl__control75(ctrl.PagerStyle)
            Me.__BuildControl__control76(ctrl.SelectedItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As Control)
            Dim decimalCount As HtmlInputHidden
            Dim itemDetails As DataGrid
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      "))
            decimalCount = Me.__BuildControlhfDecimalCount()
            parser.AddParsedSubObject(decimalCount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            itemDetails = Me.__BuildControlRptItemDetails()
            parser.AddParsedSubObject(itemDetails)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & vbCrLf & "                   " & vbCrLf & "             " & vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel2() As UpdatePanel
            ' Panel holding the grid. Rebinding the grid during an asynchronous postback updates
            ' only this region of the browser page.
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel2 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control18))
            ctrl.ID = "UpdatePanel2"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivGrid() As HtmlGenericControl
            ' The div has a fixed 372-pixel height with overflow set to auto. A long grid
            ' therefore scrolls inside the div instead of making the page taller and pushing the
            ' toolbar down.
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divGrid = ctrl
            ctrl.ID = "divGrid"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: Black; width: 100%; padding: 0px; height: 372px;overflow :auto; margin-top: 3px;")
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <center>" & vbCrLf & "            "))
            panel = Me.__BuildControlUpdatePanel2()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </center>" & vbCrLf & "        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDiv_Table_Detl() As HtmlGenericControl
            ' Hidden container whose inner iframe is literal HTML. Its id "LoadChild" therefore
            ' renders unchanged, with no server control behind it.
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.Div_Table_Detl = ctrl
            ctrl.ID = "Div_Table_Detl"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none; width: 100%; height: 100%;" & vbCrLf & "                    overflow: hidden;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <iframe id=""LoadChild"" style=""width: 100%; height: 100%; overflow: hidden; border: none;"">" & vbCrLf & "                    </iframe>" & vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnMarking() As HtmlInputHidden
            ' Hidden value placed in the toolbar panel, so it is re-rendered along with the Save
            ' and Clear controls.
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnMarking = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnMarking"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:2px")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTxtred() As TextBox
            ' A narrow read-only box paired with the label that follows it. ReadOnly means the
            ' server ignores any posted change to its text, and TabIndex -1 keeps it out of the
            ' tab order.
            Dim ctrl As TextBox = New TextBox()
            Me.Txtred = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Txtred"
            ctrl.CssClass = "Consulted"
            ctrl.ReadOnly = True
            ctrl.Width = New Unit(20.0R, UnitType.Pixel)
            ctrl.TabIndex = -1
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblRed() As Label
            ' The literal added as a parsed child becomes the label's rendered text, which is used
            ' in place of a Text value.
            Dim ctrl As Label = New Label()
            Me.lblRed = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblRed"
            Dim parser As IParserAccessor
            ctrl.Width = New Unit(293.0R, UnitType.Pixel)
            parser = ctrl
            parser.AddParsedSubObject(New LiteralControl("Receipt with unsettled amount"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtGoto() As Button
            ' This button sits inside a span styled display:none. It is rendered in the page, but
            ' users cannot see it.
            Dim ctrl As Button = New Button()
            Me.btGoto = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btGoto"
            ctrl.CssClass = "NewButton"
            ctrl.Text = "Go To"
            ctrl.TabIndex = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 5px; height: 30px; width: 100px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSave() As Button
            ' Server Save button. Because it sits inside the toolbar's UpdatePanel, by default it
            ' posts back asynchronously. AccessKey "S" matches its caption.
            Dim ctrl As Button = New Button()
            Me.btnSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnSave"
            ctrl.CssClass = "NewButton"
            ctrl.AccessKey = "S"
            ctrl.Text = "Save[Alt+S]"
            ctrl.TabIndex = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px; ")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnCancel() As HtmlInputButton
            ' An input of type "button", so clicking it does not submit the form by itself. The
            ' "C" access key and the class are written as raw attributes.
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnCancel = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnCancel"
            ctrl.Value = "Clear[Alt+C]"
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "C")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px;margin-right:20px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "11")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMsgButton() As Button
            Dim ctrl As Button = New Button()
            Me.MsgButton = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MsgButton"
            ctrl.Text = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px; display: none")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control78(ByVal __ctrl As Control)
            Dim marking As HtmlInputHidden
            Dim redBox As TextBox
            Dim redLabel As Label
            Dim gotoButton, saveButton As Button
            Dim cancelButton As HtmlInputButton
            Dim messageButton As Button
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "               " & vbCrLf & "             "))
            marking = Me.__BuildControlhdnMarking()
            parser.AddParsedSubObject(marking)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "             "))
            redBox = Me.__BuildControlTxtred()
            parser.AddParsedSubObject(redBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                <strong>" & vbCrLf & "                                                "))
            redLabel = Me.__BuildControllblRed()
            parser.AddParsedSubObject(redLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </strong>" & vbCrLf & "   " & vbCrLf & "                    <span style=""display:none;"">" & vbCrLf & "                        "))
            gotoButton = Me.__BuildControlbtGoto()
            parser.AddParsedSubObject(gotoButton)
            parser.AddParsedSubObject(New LiteralControl("</span>" & vbCrLf & "                    "))
            saveButton = Me.__BuildControlbtnSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                    "))
            cancelButton = Me.__BuildControlbtnCancel()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   " & vbCrLf & "                    "))
            messageButton = Me.__BuildControlMsgButton()
            parser.AddParsedSubObject(messageButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As UpdatePanel
            ' This unnamed panel wraps the toolbar, so postbacks from its server buttons refresh
            ' only this region by default. It gets an automatic ID.
            Dim ctrl As UpdatePanel = New UpdatePanel()
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control78))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim scriptManager As ScriptManager
            Dim gridDiv, tableDetailDiv As HtmlGenericControl
            Dim toolPanel As UpdatePanel
            Dim callingPageSmall, callingPageLarge As HtmlGenericControl
            Dim progress As UpdateProgress
            Dim hiddenPanel, unnamedPanel As UpdatePanel
            Dim insSlNo As HtmlInputHidden
            Dim loadMessage As UpdateProgress
            Dim searchPanel As UpdatePanel
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   "))
            scriptManager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         "))
            callingPageSmall = Me.__BuildControlCallingPageDivs()
            parser.AddParsedSubObject(callingPageSmall)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            callingPageLarge = Me.__BuildControlCallingPageDivd()
            parser.AddParsedSubObject(callingPageLarge)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""SummaryDiv"" style=""height: 537px;width:100%; padding:3px;margin-top: 37px;box-sizing:border-box;"">" & vbCrLf & "            "))
            progress = Me.__BuildControlUpdateProgress1()
            parser.AddParsedSubObject(progress)
            ' Fragment at 11726 (10963 + 763), placed between the progress indicator and
            ' UpdatePanel3.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11726, 510, True))
            hiddenPanel = Me.__BuildControlUpdatePanel3()
            parser.AddParsedSubObject(hiddenPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "            <div style=""height: 0px; top: 0px; left: 0px;"">" & vbCrLf & "            </div>" & vbCrLf & "            <div class=""Clear"">" & vbCrLf & "            </div>" & vbCrLf & "            "))
            unnamedPanel = Me.__BuildControl__control14()
            parser.AddParsedSubObject(unnamedPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            insSlNo = Me.__BuildControlhdnInsSlNo()
            parser.AddParsedSubObject(insSlNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            loadMessage = Me.__BuildControldivLoadMessage()
            parser.AddParsedSubObject(loadMessage)
            ' Fragment at 12236 (11726 + 510), placed just before the search panel. It ends at
            ' 12602, after its 366 characters.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12236, 366, True))
            searchPanel = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(searchPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     " & vbCrLf & "        "))
            gridDiv = Me.__BuildControldivGrid()
            parser.AddParsedSubObject(gridDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       " & vbCrLf & "          "))
            tableDetailDiv = Me.__BuildControlDiv_Table_Detl()
            parser.AddParsedSubObject(tableDetailDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           </div>" & vbCrLf & "        <div class=""ToolDiv"" style=""position: fixed; bottom: -4px; background-color: rgb(240, 240, 240);left: -5px; width: 100%; padding: 10px;text-align:right;"">" & vbCrLf & "            " & vbCrLf & "            "))
            toolPanel = Me.__BuildControl__control77()
            parser.AddParsedSubObject(toolPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & vbCrLf & "        <div id=""divSaveMessage"" style="""">" & vbCrLf & "            Data Saved." & vbCrLf & "        </div>" & vbCrLf & "        <div id=""divErrorMessage"" style="""">" & vbCrLf & "        </div>" & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As insurance_finalsettlement_aspx)
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = Me.__BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The order matters here. The string resource must be attached before the tree is
            ' built, because the CreateResourceBasedLiteralControl calls inside the builders read
            ' from it. The constructor has already filled the Shared resource on an earlier line
            ' of execution.
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation for this request. Later reads of Form, QueryString or
            ' Cookies are checked, and values that look like markup raise an
            ' HttpRequestValidationException.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Returns a constant rather than computing a value, so it is the same for every
            ' instance and every request of this page type.
            Return 945503309
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Passes the request straight to the base page, which runs the full page life cycle,
            ' including FrameworkInitialize.
            MyBase.ProcessRequest(context)
        End Sub

    End Class
End Namespace
