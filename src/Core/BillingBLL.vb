Namespace Cylaza.Mediware.CAS.Core
    Public Class BillingBLL
        ''' <summary>
        ''' The MDC_FIELD rows of the fields that are mandatory in this module.
        ''' </summary>
        Public Function GetMandatoryFieldList(ByVal moduleName As String) As DataTable
            Return DbHelper.Fill("SELECT MDC_FIELD FROM MANDATORYFIELD WHERE MDC_MODULE = @p0", moduleName)
        End Function

        ''' <summary>
        ''' The payment row of the bill, its dates as dd/MM/yyyy text.
        ''' </summary>
        Public Function BL_BilledDetails(ByVal bmcslno As String, ByVal s As String) As DataTable
            Return DbHelper.Fill("SELECT BMN_CASH AS Bmn_Cash, BMN_CHEQUE, BMN_CARD, BMC_BANKTRANSTYPE, BP_CODE, BMC_CHQNO, DATE_FORMAT(BMD_CHQDATE, '%d/%m/%Y') AS BMD_CHQDATE, BMC_ACCNO, BMC_CARDNO, BMC_CARDNAME, DATE_FORMAT(BMD_EXPDATE, '%d/%m/%Y') AS BMD_EXPDATE, BMC_CARDAPPCODE, BMC_CCAUTHCODE, BKC_CODE, BMC_NAME, BMC_SWBKCODE, SW_CODE FROM BILLMASTER WHERE BMC_SLNO = @p0", bmcslno)
        End Function
    End Class
End Namespace
