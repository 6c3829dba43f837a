Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.Core
    Public Class HospitalBLL
        ''' <summary>
        ''' The hospitals, in code order; an empty criteria selects all.
        ''' </summary>
        Public Function Retrieve(ByVal criteria As Criteria) As List(Of HospitalDto)
            Dim dt As DataTable = DbHelper.Fill("SELECT HO_DECIMAL FROM HOSPITAL ORDER BY HO_CODE")
            Return dt.Rows.Cast(Of DataRow)().Select(Function(r) New HospitalDto With {.HospitalDecimal = CInt(r("HO_DECIMAL"))}).ToList()
        End Function
    End Class
End Namespace
