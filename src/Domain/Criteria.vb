Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Filter for a Retrieve call. It has no members: Retrieve returns every row.
    ''' </summary>
    Public Class Criteria
    End Class

End Namespace
