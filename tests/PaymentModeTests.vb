Imports System.Net
Imports System.Net.Http

Public Class PaymentModeTests

    ' A new payment fills the amounts in the hospital's decimals with no thousands separator,
    ' the lists, the part-pay receipt number and date, the mandatory marks and the user.
    <Fact>
    Public Sub OpensForNewPayment()
        Dim site As New Site()
        site.AddHospitalRows()
        site.SignIn("H1")
        Dim html As String = site.GetPage("amt=1250.5")
        Assert.Equal("1250.500", Site.Value(html, "txtPatpay"))
        Assert.Equal("1250.500", Site.Value(html, "txtCashAmt"))
        Assert.Equal("1250.500", Site.Value(html, "txtcashsettled"))
        Assert.Equal("1250.500", Site.Value(html, "txttotalsettled"))
        Assert.Equal("3", Site.Value(html, "hfdecimalcount"))
        Assert.Contains("<option value=""0"">--Select--</option>" & vbCrLf & vbTab & vbTab & "<option value=""B,1"">Cheque</option>", html)
        Assert.Contains("<option value=""0"">--Select--</option>" & vbCrLf & vbTab & vbTab & "<option value=""HDF,SW1"">Front desk</option>", html)
        Assert.Contains("<option value=""HDF"">HDFC</option>", html)
        Assert.Equal("C2", Site.Selected(html, "partpaycmbcust"))
        Assert.Equal("42", Site.Value(html, "partpaytxtInvno"))
        Assert.Equal(DateTime.Now.ToString("dd/MM/yyyy"), Site.Value(html, "partpaytxtInvdate"))
        Assert.Equal("Y", Site.Value(html, "hdncardno"))
        Assert.Equal("", Site.Value(html, "hdncardname"))
        Assert.Contains("data-manname=""Qk1DX0NBUkROTw==""", html)
        Assert.Contains("User : tester", html)
        Assert.Contains("FormatNumbers();", html)
    End Sub

    ' A bill's amounts take each branch of Page_Load: cash alone covers, cash short but
    ' the total over, all short.
    <Fact>
    Public Sub OpensForExistingBillInEachBranch()
        Dim site As New Site()
        site.AddHospitalRows()
        Site.Exec("INSERT INTO BILLMASTER (BMC_SLNO, BMN_CASH, BMN_CHEQUE, BMN_CARD) VALUES ('1', 1200, 0, 0), ('2', 600, 300, 200), ('3', 100, 200, 300)")
        site.SignIn("H1")

        Dim html As String = site.GetPage("amt=1000&Bmcslno=1")
        Assert.Equal("1200.000", Site.Value(html, "txtCashAmt"))
        Assert.Equal("1000.000", Site.Value(html, "txtcashsettled"))
        Assert.Equal("1000.000", Site.Value(html, "txttotalsettled"))
        Assert.Equal("200.000", Site.Value(html, "txtreturnamt"))
        Assert.Contains(">Return Amount</span>", html)

        html = site.GetPage("amt=1000&Bmcslno=2")
        Assert.Equal("500.000", Site.Value(html, "txtcashsettled"))
        Assert.Equal("1000.000", Site.Value(html, "txttotalsettled"))
        Assert.Equal("100.000", Site.Value(html, "txtreturnamt"))
        Assert.Contains(">Return Amount</span>", html)

        html = site.GetPage("amt=1000&Bmcslno=3")
        Assert.Equal("100.000", Site.Value(html, "txtcashsettled"))
        Assert.Equal("600.000", Site.Value(html, "txttotalsettled"))
        Assert.Equal("400.000", Site.Value(html, "txtreturnamt"))
        Assert.Contains(">Pending Amount</span>", html)
    End Sub

    ' The bill's instrument, bank and swipe details; a "B" type chooses and shows the bank
    ' list, another shows the bank name.
    <Fact>
    Public Sub PrefillsBankAndCardDetailsByType()
        Dim site As New Site()
        site.AddHospitalRows()
        Site.Exec("INSERT INTO BILLMASTER VALUES ('1', 0, 1000, 0, 'B', '1', 'CH77', '2026-03-05', 'AC1', '4321', 'ANNA', '2029-01-31', 'R9', 'AU5', 'SBI', NULL, 'SBI', 'SW2'),
                   ('2', 0, 1000, 0, 'D', '2', 'DD88', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 'Local Bank', NULL, NULL)")
        site.SignIn("H1")

        Dim html As String = site.GetPage("amt=1000&Bmcslno=1")
        Assert.Equal("B,1", Site.Selected(html, "ddlBankpymt"))
        Assert.Equal("CH77", Site.Value(html, "txtInstrumentNo"))
        Assert.Equal("05/03/2026", Site.Value(html, "txtDateOnInstrument"))
        Assert.Equal("31/01/2029", Site.Value(html, "txtCardExpDate"))
        Assert.Equal("4321", Site.Value(html, "txtCardNo"))
        Assert.Equal("AU5", Site.Value(html, "txtauthcode"))
        Assert.Equal("SBI", Site.Selected(html, "ddlBank"))
        Assert.Contains("display:none", html)
        Assert.Equal("SBI,SW2", Site.Selected(html, "ddlSwipe"))

        html = site.GetPage("amt=1000&Bmcslno=2")
        Assert.Equal("D,2", Site.Selected(html, "ddlBankpymt"))
        Assert.Equal("Local Bank", Site.Value(html, "txtBankName"))
        Assert.DoesNotContain("id=""ddlBank""", html)
        Assert.Equal("0", Site.Selected(html, "ddlSwipe"))
    End Sub

    ' Choosing a payment type posts back the update panel with return or pending worked out
    ' from the posted amounts, the bank list for a "B" type only, and the scripts that switch the
    ' bank name box and lock the cheque amount.
    <Fact>
    Public Sub PaymentTypePostsBackPartially()
        Dim site As New Site()
        site.AddHospitalRows()
        site.SignIn("H1")
        Dim html As String = site.GetPage("amt=1000")

        Dim delta As String = PostPaymentType(site, html, "B,1", "600", "300", "200")
        Assert.Contains("|updatePanel|UpdatePanel1|", delta)
        Assert.Equal("100.000", Site.Value(delta, "txtreturnamt"))
        Assert.Contains(">Return Amount</span>", delta)
        Assert.Contains("id=""ddlBank""", delta)
        Assert.Contains("display:none", delta)
        Assert.Contains("DisableControl('txtChequeDDAmt');$('#txtInstrumentNo').focus();", delta)

        delta = PostPaymentType(site, html, "D,2", "100", "0", "0")
        Assert.Equal("900.000", Site.Value(delta, "txtreturnamt"))
        Assert.Contains(">Pending Amount</span>", delta)
        Assert.DoesNotContain("id=""ddlBank""", delta)
        Assert.Contains("display:block", delta)
    End Sub

    Private Function PostPaymentType(ByVal site As Site, ByVal html As String, ByVal type As String, ByVal cash As String, ByVal cheque As String, ByVal card As String) As String
        Dim fields As Dictionary(Of String, String) = Site.Inputs(html)
        fields("txtCashAmt") = cash
        fields("txtChequeDDAmt") = cheque
        fields("txtCardAmt") = card
        fields("ddlBankpymt") = type
        fields("__EVENTTARGET") = "ddlBankpymt"
        fields("ScriptManager1") = "UpdatePanel1|ddlBankpymt"
        fields("__ASYNCPOST") = "true"
        Return site.Post("/Billing/PaymentMode.aspx?amt=1000", New FormUrlEncodedContent(fields), ajaxDelta:=True)
    End Function

    ' The page method answers a machine's code, the default machine for "undefined", and
    ' null with a log line when the code is missing.
    <Fact>
    Public Sub GetswipemachineAnswersBankAndMachine()
        Dim site As New Site()
        site.AddHospitalRows()
        Assert.Equal("{""d"":{""Bkc_Code"":""SBI,SW2""}}", site.CallGetswipemachine("{""paramData"":{""swcode"":""SW2""}}"))
        Assert.Equal("{""d"":{""Bkc_Code"":""HDF,SW1""}}", site.CallGetswipemachine("{""paramData"":{""swcode"":""undefined""}}"))
        Dim logged As Integer = Site.LogLines().Length
        Assert.Equal("{""d"":null}", site.CallGetswipemachine("{""paramData"":{}}"))
        Assert.Contains("Method : Getswipemachine", Site.LogLines().Skip(logged).Single())
    End Sub

    ' Without a signed-in session the page sends the browser to the sign-in page.
    <Fact>
    Public Sub RedirectsToSignInWithoutSession()
        Dim site As New Site(followRedirects:=False)
        site.AddHospitalRows()
        Dim answer As HttpResponseMessage = site.Client.GetAsync(Site.Url & "/Billing/PaymentMode.aspx?amt=1000").Result
        Assert.Equal(HttpStatusCode.Found, answer.StatusCode)
        Assert.Equal("/Login.aspx?ReturnUrl=%2fBilling%2fPaymentMode.aspx%3famt%3d1000", answer.Headers.Location.OriginalString)
    End Sub

    ' An exception that Page_Load catches (no hospital row) is written to the log file.
    <Fact>
    Public Sub LogsWhatPageLoadCatches()
        Dim site As New Site()
        site.SignIn("H1")
        Dim logged As Integer = Site.LogLines().Length
        site.GetPage("amt=1000")
        Assert.Contains("Method : Page_Load , Exception: Object reference not set", Site.LogLines().Skip(logged).Single())
    End Sub

    ' The receipt number follows the signed-in hospital's own counter, and only the mandatory
    ' fields of the BILLING module are marked.
    <Fact>
    Public Sub ReceiptNumberAndMandatoryFieldsFollowTheirOwnRows()
        Dim site As New Site()
        site.AddHospitalRows()
        Site.Exec("INSERT INTO HOSPITAL VALUES ('H2', 2); INSERT INTO OPRECEIPTCOUNTER VALUES ('H2', 7); INSERT INTO MANDATORYFIELD VALUES ('BILLING', 'BMD_EXPDATE')")
        site.SignIn("H2")
        Dim html As String = site.GetPage("amt=10")
        Assert.Equal("8", Site.Value(html, "partpaytxtInvno"))
        Assert.Equal("Y", Site.Value(html, "hdncardno"))
        Assert.Equal("Y", Site.Value(html, "hdnexpiry"))
        Assert.Equal("", Site.Value(html, "hdncardname"))
        Assert.Equal("", Site.Value(html, "hdnreceipt"))
    End Sub
End Class
