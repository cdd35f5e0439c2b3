Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' The receipts to finish in one save. Entry i of every list belongs to the same receipt.
    ''' </summary>
    Public Class FinalSettlementDto
        Public Property rccslno As New List(Of String)
        Public Property RefundAmt As New List(Of String)
        Public Property Remarks As New List(Of String)
        Public Property Sessionid As New List(Of String)
        Public Property marking As New List(Of String)
    End Class

End Namespace
