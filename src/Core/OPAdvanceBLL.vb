Namespace Cylaza.Mediware.CAS.Core
    Public Class OPAdvanceBLL
        ''' <summary>
        ''' Bank payment types; Bp_Code is "transaction type,code", the form SelectBank splits.
        ''' </summary>
        Public Function GetBankPaymentDetails() As DataTable
            Return DbHelper.Fill("SELECT CONCAT(BPC_TRANSTYPE, ',', BP_CODE) AS Bp_Code, BPC_PAYTYPES AS Bpc_Paytypes FROM BANKPAYMENT ORDER BY BPC_PAYTYPES")
        End Function

        Public Function GetBankDetails() As DataTable
            Return DbHelper.Fill("SELECT BKC_CODE AS Bkc_Code, BKC_DESC AS Bkc_Desc FROM BANK ORDER BY BKC_DESC")
        End Function

        ''' <summary>
        ''' Swipe machines; Bkc_Code is "bank code,machine code", the form the bill prefill selects.
        ''' </summary>
        Public Function GetSwipemachines() As DataTable
            Return DbHelper.Fill("SELECT CONCAT(BKC_CODE, ',', SW_CODE) AS Bkc_Code, SWC_DESC AS Swc_Desc FROM SWIPEMACHINE ORDER BY SWC_DESC")
        End Function

        ''' <summary>
        ''' "bank code,machine code" of the machine with this code, or of the default machine when
        ''' the code is empty; "" when there is none.
        ''' </summary>
        Public Function GetDefaultSwipemachine(ByVal swCode As String) As String
            Dim dt As DataTable = DbHelper.Fill("SELECT CONCAT(BKC_CODE, ',', SW_CODE) FROM SWIPEMACHINE WHERE (@p0 = '' AND SWC_DEFAULT = 1) OR (@p0 <> '' AND SW_CODE = @p0) LIMIT 1", swCode)
            Return If(dt.Rows.Count > 0, dt.Rows(0)(0).ToString(), "")
        End Function
    End Class
End Namespace
