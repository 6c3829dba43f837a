Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' In-patient admissions; the payment mode page only creates it.
    ''' </summary>
    Public Class IPAdmissionBLL
    End Class
End Namespace
