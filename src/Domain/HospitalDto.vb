Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' One hospital; HospitalDecimal is the number of decimal places its amounts are shown with.
    ''' </summary>
    Public Class HospitalDto
        Public Property HospitalDecimal As Integer
    End Class
End Namespace
