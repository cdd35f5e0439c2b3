Namespace Cylaza.Mediware.CAS.Domain

    Public Class HospitalDto
        ''' <summary>Decimal places of the hospital's amounts.</summary>
        Public Property HospitalDecimal As Integer
    End Class

End Namespace
