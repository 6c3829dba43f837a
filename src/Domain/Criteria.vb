Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Selection criteria for the Retrieve methods; an empty one selects every row.
    ''' </summary>
    Public Class Criteria
    End Class
End Namespace
