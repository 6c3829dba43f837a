Namespace Cylaza.Mediware.CAS.Core
    Public Class OPBillBLL
        Public Function GetcustomerforPartPay() As DataTable
            Return DbHelper.Fill("SELECT CU_CODE, CUC_NAME FROM CUSTOMER ORDER BY CUC_NAME")
        End Function

        ''' <summary>
        ''' The code of the default part-payment customer, "" when none is marked.
        ''' </summary>
        Public Function GetCucodeforpartpay() As String
            Dim dt As DataTable = DbHelper.Fill("SELECT CU_CODE FROM CUSTOMER WHERE CUC_DEFAULT = 1 LIMIT 1")
            Return If(dt.Rows.Count > 0, dt.Rows(0)(0).ToString(), "")
        End Function

        ''' <summary>
        ''' The next OP receipt number of the hospital, read from its counter without taking it.
        ''' </summary>
        Public Function GenOPrcptno(ByVal hoCode As String) As String
            Dim dt As DataTable = DbHelper.Fill("SELECT COALESCE(MAX(ORN_LASTNO), 0) + 1 FROM OPRECEIPTCOUNTER WHERE HO_CODE = @p0", hoCode)
            Return dt.Rows(0)(0).ToString()
        End Function
    End Class
End Namespace
