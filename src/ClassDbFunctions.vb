Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Public Class ClassDbFunctions

    ''' <summary>
    ''' The signed-in user's rights on the module and submenu; none where the user has no row.
    ''' Nothing when they can't be read.
    ''' </summary>
    Public Function GetUserRights(ByVal MenuId As String, ByVal nSubMenuId As String) As ClassUserRights
        Dim rights As New ClassUserRights
        Try
            Dim dt As DataTable = Fill("SELECT AddRight FROM UserRights WHERE UserCode = @p0 AND MenuId = @p1 AND SubMenuId = @p2",
                                       HttpContext.Current.Session("UserCode"), MenuId, nSubMenuId)
            If dt.Rows.Count > 0 Then
                rights.Add = CInt(dt.Rows(0).Item("AddRight")) = 1
            End If
        Catch ex As Exception
            Return Nothing
        End Try
        Return rights
    End Function

    ''' <summary>
    ''' The number format for the hospital's decimal places, "0.00" for 2. When they can't be read,
    ''' erstring takes the error's message.
    ''' </summary>
    Public Function FormatDecimal(ByRef erstring As String) As String
        Try
            Dim places As Integer = New HospitalBLL().Retrieve(New Criteria).ElementAtOrDefault(0).HospitalDecimal
            Return IIf(places > 0, "0." & New String("0"c, places), "0")
        Catch ex As Exception
            erstring = ex.Message
            Return ""
        End Try
    End Function

End Class
