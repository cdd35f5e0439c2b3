''' <summary>
''' What the signed-in user may do on one module and submenu.
''' </summary>
Public Class ClassUserRights
    Public Property Add As Boolean
End Class
