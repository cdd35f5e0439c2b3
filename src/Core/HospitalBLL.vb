Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.Core

    Public Class HospitalBLL

        Public Function Retrieve(ByVal criteria As Criteria) As List(Of HospitalDto)
            Dim hospitals As New List(Of HospitalDto)
            ' Reads every hospital row ordered by HospitalId and ignores the criteria, so
            ' FormatDecimal's ElementAtOrDefault(0) takes the lowest-id hospital's decimal places.
            For Each row As DataRow In Fill("SELECT HospitalDecimal FROM Hospital ORDER BY HospitalId").Rows
                hospitals.Add(New HospitalDto With {.HospitalDecimal = CInt(row("HospitalDecimal"))})
            Next
            Return hospitals
        End Function

    End Class

End Namespace
