' Sets up a payment-entry page for a bill and works out how much of the payment is settled and how
' much is still pending or to be returned. On the first request, Page_Load reads the hospital's
' decimal precision and fills paired main and part-pay dropdowns (payment types, banks, swipe
' machines, plus customers). It then pre-fills amounts from the "amt" request value, and from a
' stored billing record when "Bmcslno" is given. Reset_Control runs after dtMandatory is loaded,
' marking required fields across UpdatePanel1. On postback, ddlBankpymt_SelectedIndexChanged calls
' SelectBank and recomputes the balance. Client script can call Getswipemachine directly.
Imports System.Web.UI
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web.UI.WebControls
Imports System.Web.Services
Imports System.Text

Partial Class Billing_PaymentMode
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Number of decimal places passed to every FormatNumber call. It is set on every request in
    ''' Page_Load, which runs before any control event handler, so the handlers can rely on it.
    ''' </summary>
    Dim decimalCount As Decimal
    Dim _genfun As New GenFunction
    Dim _BillingBLL As New BillingBLL
    ''' <summary>
    ''' A page instance lives for one request, so this table is empty on postbacks; it is filled
    ''' only in the first-request branch, just before Reset_Control reads it.
    ''' </summary>
    Dim dtMandatory As New DataTable
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            _genfun.CheckSession()
            Dim dto As New HospitalDto
            Dim HBLL As New HospitalBLL
            Dim _Criteria As New Criteria
            Dim Obj As New IPAdmissionBLL

            ' Takes the first hospital record. If none exists, dto is Nothing and the next line
            ' throws; the Catch then logs it and skips the rest of the setup.
            dto = HBLL.Retrieve(_Criteria).ElementAtOrDefault(0)
            ' A precision of 0 falls back to 2. For example, HospitalDecimal 3 gives 3 and
            ' HospitalDecimal 0 gives 2. IIf evaluates both branches, so the conversion runs
            ' twice.
            decimalCount = IIf(Convert.ToDecimal(dto.HospitalDecimal) = 0, 2, Convert.ToDecimal(dto.HospitalDecimal))
            ' Passes the precision to the browser so client-side formatting can use the same
            ' number of places.
            hfdecimalcount.Value = decimalCount
            If Not IsPostBack Then
                ' Lists and amounts are filled only when an amount is supplied; without one, the
                ' page only gets the mandatory-field marking below.
                If Request("amt") <> "" Then
                    Dim dtbank As DataTable
                    Dim Opadvance As OPAdvanceBLL
                    dtbank = New DataTable
                    Opadvance = New OPAdvanceBLL
                    dtbank.Clear()
                    dtbank = Opadvance.GetBankPaymentDetails
                    If dtbank.Rows.Count > 0 Then
                        ddlBankpymt.DataSource = dtbank
                        ddlBankpymt.DataTextField = "Bpc_Paytypes"
                        ddlBankpymt.DataValueField = "Bp_Code"
                        ddlBankpymt.DataBind()
                        partpaycmbbkpymt.DataSource = dtbank
                        partpaycmbbkpymt.DataTextField = "Bpc_Paytypes"
                        partpaycmbbkpymt.DataValueField = "Bp_Code"
                        partpaycmbbkpymt.DataBind()
                    End If
                    ' The "--Select--" placeholder with value "0" is inserted whether or not rows
                    ' came back, so each list always has an item with value "0".
                    ddlBankpymt.Items.Insert(0, New Web.UI.WebControls.ListItem("--Select--", "0"))
                    partpaycmbbkpymt.Items.Insert(0, New Web.UI.WebControls.ListItem("--Select--", "0"))
                    dtbank.Clear()
                    dtbank = Opadvance.GetBankDetails()
                    If dtbank.Rows.Count > 0 Then
                        ddlBank.DataSource = dtbank
                        ddlBank.DataTextField = "Bkc_Desc"
                        ddlBank.DataValueField = "Bkc_Code"
                        ddlBank.DataBind()
                        partpaycmbdepbank.DataSource = dtbank
                        partpaycmbdepbank.DataTextField = "Bkc_Desc"
                        partpaycmbdepbank.DataValueField = "Bkc_Code"
                        partpaycmbdepbank.DataBind()
                    End If
                    ddlBank.Items.Insert(0, New Web.UI.WebControls.ListItem("--Select--", "0"))
                    partpaycmbdepbank.Items.Insert(0, New Web.UI.WebControls.ListItem("--Select--", "0"))
                    dtbank.Clear()
                    dtbank = Opadvance.GetSwipemachines()
                    If dtbank.Rows.Count > 0 Then
                        ddlSwipe.DataSource = dtbank
                        ddlSwipe.DataTextField = "Swc_Desc"
                        ' The swipe lists use Bkc_Code as their value, so the selected value
                        ' identifies a bank code rather than a swipe code.
                        ddlSwipe.DataValueField = "Bkc_Code"
                        ddlSwipe.DataBind()
                        partpayswipe.DataSource = dtbank
                        partpayswipe.DataTextField = "Swc_Desc"
                        partpayswipe.DataValueField = "Bkc_Code"
                        partpayswipe.DataBind()
                    End If
                    ddlSwipe.Items.Insert(0, New Web.UI.WebControls.ListItem("--Select--", "0"))
                    partpayswipe.Items.Insert(0, New Web.UI.WebControls.ListItem("--Select--", "0"))
                    Dim obil As New OPBillBLL
                    Dim dtcus As New DataTable
                    dtcus = obil.GetcustomerforPartPay()
                    If dtcus.Rows.Count > 0 Then
                        partpaycmbcust.DataSource = dtcus
                        partpaycmbcust.DataTextField = "CUC_NAME"
                        partpaycmbcust.DataValueField = "CU_CODE"
                        partpaycmbcust.DataBind()
                    End If
                    ' Preselects the default customer for part payment after the customer list is
                    ' bound.
                    partpaycmbcust.Value = obil.GetCucodeforpartpay()
                    ' The receipt number is generated per HoCode held in session.
                    partpaytxtInvno.Value = obil.GenOPrcptno(Session("HoCode"))
                    partpaytxtInvdate.Value = DateTime.Now.Date.ToString("dd/MM/yyyy")
                    ' Commas are stripped so later CDbl/Val calls parse plain digits. For example,
                    ' amt "1234.5" with 2 places formats as "1,234.50" and is stored as "1234.50".
                    ' The same text seeds the part-pay, patient-pay and cash boxes; cash starts
                    ' equal to the full amount.
                    partpaylblPtpay.InnerText = FormatNumber(Request("amt"), (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                    partpaylblpending.InnerText = FormatNumber(Request("amt"), (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                    txtPatpay.Value = FormatNumber(Request("amt"), (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                    txtCashAmt.Value = FormatNumber(Request("amt"), (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                    ' Bmcslno identifies an existing billing record whose stored cash, cheque and
                    ' card split overrides the defaults just set.
                    If Request("Bmcslno") <> "" Then
                        Dim dtpymt As New DataTable
                        Dim oBilling As New BillingBLL
                        dtpymt = oBilling.BL_BilledDetails(Request("Bmcslno"), "")
                        If dtpymt.Rows.Count > 0 Then
                            ' Overwrites the cash amount set from amt with the stored cash figure.
                            txtCashAmt.Value = FormatNumber(dtpymt.Rows(0)("Bmn_Cash"), (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                            txtChequeDDAmt.Value = FormatNumber(dtpymt.Rows(0)("BMN_CHEQUE"), (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                            txtCardAmt.Value = FormatNumber(dtpymt.Rows(0)("BMN_CARD"), (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")

                            ' Nulls are turned into "" before the test, so the composite value is
                            ' built only when both the transaction type and the payment code are
                            ' present.
                            If IIf(IsDBNull(dtpymt.Rows(0)("BMC_BANKTRANSTYPE")), "", dtpymt.Rows(0)("BMC_BANKTRANSTYPE")) <> "" And IIf(IsDBNull(dtpymt.Rows(0)("BP_CODE")), "", dtpymt.Rows(0)("BP_CODE")) <> "" Then
                                ' The selection is the transaction type and payment code joined by
                                ' a comma, so it only matches list items whose value has that
                                ' composite form; SelectBank splits on the same comma.
                                ddlBankpymt.SelectedValue = dtpymt.Rows(0)("BMC_BANKTRANSTYPE") & "," & dtpymt.Rows(0)("BP_CODE")
                            Else
                                ddlBankpymt.SelectedValue = "0"
                            End If
                            txtInstrumentNo.Text = IIf(IsDBNull(dtpymt.Rows(0)("BMC_CHQNO")), "", dtpymt.Rows(0)("BMC_CHQNO"))
                            ' DBNull.ToString gives "", so a null date leaves the textbox at its
                            ' markup value.
                            If dtpymt.Rows(0)("BMD_CHQDATE").ToString <> "" Then
                                txtDateOnInstrument.Text = dtpymt.Rows(0)("BMD_CHQDATE")
                            End If

                            txtaccountno.Text = IIf(IsDBNull(dtpymt.Rows(0)("BMC_ACCNO")), "", dtpymt.Rows(0)("BMC_ACCNO"))
                            txtCardNo.Text = IIf(IsDBNull(dtpymt.Rows(0)("BMC_CARDNO")), "", dtpymt.Rows(0)("BMC_CARDNO"))
                            txtCreditCardName.Text = IIf(IsDBNull(dtpymt.Rows(0)("BMC_CARDNAME")), "", dtpymt.Rows(0)("BMC_CARDNAME"))
                            If dtpymt.Rows(0)("BMD_EXPDATE").ToString <> "" Then
                                txtCardExpDate.Text = dtpymt.Rows(0)("BMD_EXPDATE")
                            End If
                            txtReceiptNo.Text = IIf(IsDBNull(dtpymt.Rows(0)("BMC_CARDAPPCODE")), "", dtpymt.Rows(0)("BMC_CARDAPPCODE"))
                            txtauthcode.Text = IIf(IsDBNull(dtpymt.Rows(0)("BMC_CCAUTHCODE")), "", dtpymt.Rows(0)("BMC_CCAUTHCODE"))

                            ' Type "B" shows the bank dropdown and hides the free-text bank name
                            ' through script; any other type fills the free-text name instead.
                            If IIf(IsDBNull(dtpymt.Rows(0)("BMC_BANKTRANSTYPE")), "", dtpymt.Rows(0)("BMC_BANKTRANSTYPE")) = "B" Then
                                ddlBank.SelectedValue = IIf(IsDBNull(dtpymt.Rows(0)("BKC_CODE")), "", dtpymt.Rows(0)("BKC_CODE"))
                                ddlBank.Visible = True
                                _genfun.RunScript(Me, "$('#txtBankName').removeAttr('style');$('#txtBankName').attr('style','width:100%;display:none');", True)
                            Else
                                txtBankName.Text = IIf(IsDBNull(dtpymt.Rows(0)("BMC_NAME")), "", dtpymt.Rows(0)("BMC_NAME"))
                            End If
                            ' Like the payment type, the swipe machine is selected by a
                            ' comma-joined pair, and only when both parts are non-null and
                            ' non-empty.
                            If IIf(IsDBNull(dtpymt.Rows(0)("BMC_SWBKCODE")), "", dtpymt.Rows(0)("BMC_SWBKCODE")) <> "" And IIf(IsDBNull(dtpymt.Rows(0)("SW_CODE")), "", dtpymt.Rows(0)("SW_CODE")) <> "" Then
                                ddlSwipe.SelectedValue = dtpymt.Rows(0)("BMC_SWBKCODE") & "," & dtpymt.Rows(0)("SW_CODE")
                            Else
                                ddlSwipe.SelectedValue = "0"
                            End If
                        End If
                        Dim totalcash, diff As Double
                        totalcash = 0
                        diff = 0
                        ' Val returns 0 for text it cannot read, whereas the CDbl calls below
                        ' throw on empty or non-numeric text, which the Catch logs.
                        If Val(txtCashAmt.Value) >= Val(txtPatpay.Value) Then
                            ' Example: patient pay 100, cash 120, no cheque or card. The total is
                            ' 120, settled cash and total both show 100, and diff is -20, shown
                            ' below as Return Amount 20.
                            totalcash = CDbl(txtCashAmt.Value) + (CDbl(txtChequeDDAmt.Value) + CDbl(txtCardAmt.Value))
                            txtcashsettled.Value = FormatNumber(txtPatpay.Value, (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                            txttotalsettled.Value = FormatNumber(txtPatpay.Value, (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")

                            diff = CDbl(txtPatpay.Value) - totalcash
                        Else
                            ' Example: patient pay 100, cash 30, cheque 50, card 40. The total is
                            ' 120, which exceeds 100, so settled cash becomes 100 - 90 = 10,
                            ' settled total 100, and diff -20. With cheque 20 and card 10 instead,
                            ' the total is 60, settled total 60, and 40 is pending.
                            totalcash = CDbl(txtCashAmt.Value) + (CDbl(txtChequeDDAmt.Value) + CDbl(txtCardAmt.Value))
                            txtcashsettled.Value = FormatNumber(txtCashAmt.Value, (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                            If totalcash > Val(txtPatpay.Value) Then
                                txtcashsettled.Value = FormatNumber(Val(txtPatpay.Value) - (CDbl(txtChequeDDAmt.Value) + CDbl(txtCardAmt.Value)), (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                                txttotalsettled.Value = FormatNumber(Val(txtPatpay.Value), (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                            Else
                                txttotalsettled.Value = FormatNumber(totalcash, (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                            End If
                            diff = CDbl(txtPatpay.Value) - totalcash

                        End If
                        ' A diff of exactly zero falls to the Pending branch here, while
                        ' ddlBankpymt_SelectedIndexChanged labels zero as Return Amount.
                        If diff < 0 Then
                            txtreturnamt.Value = FormatNumber(Math.Abs(diff), (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                            lblreturn.Text = "Return Amount"
                            lblreturn.Attributes.Add("style", "color:blue;font-weight:bold;")
                        Else
                            txtreturnamt.Value = FormatNumber((diff), (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                            lblreturn.Text = "Pending Amount"
                            lblreturn.Attributes.Add("style", "color:red;font-weight:bold;")
                        End If

                    Else
                        ' With no stored record, cheque and card hold whatever the controls carry
                        ' on first render. Cash settles the remainder, that cheque-plus-card sum
                        ' is shown as the return figure, and both are then reset to zero. Example:
                        ' amt 500 with cheque 0 and card 0 gives settled cash 500, total 500 and
                        ' return 0.
                        Dim outstand As Double
                        outstand = 0
                        outstand = CDbl(Request("amt").Replace(",", "")) - (CDbl(txtChequeDDAmt.Value) + CDbl(txtCardAmt.Value))
                        txtcashsettled.Value = FormatNumber(outstand, (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                        txttotalsettled.Value = FormatNumber(Request("amt").Replace(",", ""), (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                        Dim returnamt As Double
                        returnamt = 0
                        returnamt = CDbl(txtChequeDDAmt.Value) + CDbl(txtCardAmt.Value)
                        txtreturnamt.Value = FormatNumber(returnamt, (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                        txtChequeDDAmt.Value = FormatNumber(0, (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                        txtCardAmt.Value = FormatNumber(0, (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
                    End If
                End If
                ' Must come before Reset_Control, which filters this table; this runs only on the
                ' first request.
                dtMandatory = _BillingBLL.GetMandatoryFieldList("BILLING")
                ' Only controls inside UpdatePanel1 are examined.
                Reset_Control(UpdatePanel1)
            End If
            ' Runs on every request, postbacks included, unless an earlier exception jumped to the
            ' Catch.
            _genfun.RunScript(Me, "FormatNumbers();", True)
        Catch ex As Exception
            ' Exceptions are logged and swallowed, so the page still renders with whatever had
            ' been bound before the failure.
            Me._genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Rebinds the bank list, which resets its selection; unlike Page_Load, the placeholder is
    ''' added only when rows exist. It then shows either the bank dropdown or the free-text name
    ''' based on the payment type chosen.
    ''' </summary>
    Private Sub SelectBank()
        Dim dtbank As New DataTable
        Dim arrpaymenttype() As String
        Dim opadvnce As New OPAdvanceBLL
        dtbank.Clear()
        dtbank = opadvnce.GetBankDetails()
        If dtbank.Rows.Count > 0 Then
            ddlBank.DataSource = dtbank
            ddlBank.DataTextField = "Bkc_Desc"
            ddlBank.DataValueField = "Bkc_Code"
            ddlBank.DataBind()
            ddlBank.Items.Insert(0, New Web.UI.WebControls.ListItem("--Select--", "0"))
        End If

        ' The part before the first comma is the transaction type; "B" means the bank dropdown is
        ' used and the free-text name is hidden.
        arrpaymenttype = ddlBankpymt.SelectedValue.Split(",")
        If arrpaymenttype.Length > 0 Then
            If arrpaymenttype(0) = "B" Then
                ddlBank.Visible = True
                _genfun.RunScript(Me, "$('#txtBankName').removeAttr('style');$('#txtBankName').attr('style','width:100%;display:none');", True)
            Else
                ddlBank.Visible = False
                _genfun.RunScript(Me, "$('#txtBankName').removeAttr('style');$('#txtBankName').attr('style','width:100%;display:block');", True)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Recomputes the balance whenever the bank payment type changes on postback, using the current
    ''' textbox values rather than any stored record.
    ''' </summary>
    Protected Sub ddlBankpymt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlBankpymt.SelectedIndexChanged
        SelectBank()

        Dim diff, totalcash As Double

        ' CDbl throws on empty or non-numeric text; there is no Try here, so such input is not
        ' caught in this handler.
        totalcash = CDbl(txtCashAmt.Value) + (CDbl(txtChequeDDAmt.Value) + CDbl(txtCardAmt.Value))

        diff = CDbl(txtPatpay.Value) - totalcash

        ' Zero counts as Return Amount here. Both the label and the amount box are coloured: blue
        ' for return, red for pending.
        If diff <= 0 Then
            txtreturnamt.Value = FormatNumber(Math.Abs(diff), (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
            lblreturn.Text = "Return Amount"
            lblreturn.Attributes.Add("style", "color:blue;font-weight:bold;")
            txtreturnamt.Attributes.Add("style", "color:blue;font-weight:bold;width: 85%; font-size: 16px; text-align: right;")
        Else
            txtreturnamt.Value = FormatNumber((diff), (Convert.ToInt32(decimalCount)), , , TriState.UseDefault).Replace(",", "")
            lblreturn.Text = "Pending Amount"
            lblreturn.Attributes.Add("style", "color:red;font-weight:bold;")
            txtreturnamt.Attributes.Add("style", "color:red;font-weight:bold;width: 85%; font-size: 16px; text-align: right;")
        End If
        ' Disables the cheque amount box and moves focus to the instrument number after the
        ' postback.
        _genfun.RunScript(Me, "DisableControl('txtChequeDDAmt');$('#txtInstrumentNo').focus();", True)
    End Sub
    ''' <summary>
    ''' Walks the control tree recursively: the first loop inspects direct children and the second
    ''' recurses into each one, so every descendant is visited once. A control is mandatory when its
    ''' data-manname equals an MDC_FIELD row in dtMandatory.
    ''' </summary>
    Private Sub Reset_Control(ByVal control As Control)
        Try
            Dim ctrlChild As Control
            Dim manName As String
            Dim mandatoryCount As Integer
            For Each ctrl As Control In control.Controls
                If TypeOf (ctrl) Is HtmlControls.HtmlInputText Then
                    Dim child As HtmlControls.HtmlInputText
                    child = DirectCast(ctrl, HtmlControls.HtmlInputText)
                    manName = child.Attributes("data-manname")
                    If manName <> "" Then
                        ' The name is concatenated into a DataTable filter expression, so it must
                        ' not contain a single quote, or Select throws and the Catch ends this
                        ' level of the walk.
                        mandatoryCount = dtMandatory.Select("MDC_FIELD='" + manName + "'").Count
                        If mandatoryCount > 0 Then
                            ' Attributes.Add sets the whole style attribute, replacing any inline
                            ' style the input already had.
                            child.Attributes.Add("style", "border-left: 3px solid red;")
                        End If
                        ' After the check, the name is replaced by its Base64 form using ASCII
                        ' bytes, where non-ASCII characters become '?'. A second pass in the same
                        ' request would see the encoded name, so this must run once per render.
                        child.Attributes("data-manname") = Convert.ToBase64String(Encoding.ASCII.GetBytes(manName))
                    End If
                ElseIf TypeOf (ctrl) Is TextBox Then
                    Dim child As TextBox
                    child = DirectCast(ctrl, TextBox)
                    manName = child.Attributes("data-manname")
                    If manName <> "" Then
                        mandatoryCount = dtMandatory.Select("MDC_FIELD='" + manName + "'").Count
                        ' Mandatory TextBoxes get no border. Instead, the four card fields set
                        ' hidden "Y" flags that the browser can read.
                        If mandatoryCount > 0 Then
                            If manName = "BMC_CARDNO" Then
                                hdncardno.Value = "Y"
                            End If
                            If manName = "BMC_CARDNAME" Then
                                hdncardname.Value = "Y"
                            End If
                            If manName = "BMD_EXPDATE" Then
                                hdnexpiry.Value = "Y"
                            End If
                            If manName = "BMC_CARDAPPCODE" Then
                                hdnreceipt.Value = "Y"
                            End If
                        End If
                        child.Attributes("data-manname") = Convert.ToBase64String(Encoding.ASCII.GetBytes(manName))
                    End If
                ElseIf TypeOf (ctrl) Is HtmlControls.HtmlSelect Then
                    Dim child As HtmlControls.HtmlSelect
                    child = DirectCast(ctrl, HtmlControls.HtmlSelect)
                    manName = child.Attributes("data-manname")
                    If manName <> "" Then
                        mandatoryCount = dtMandatory.Select("MDC_FIELD='" + manName + "'").Count
                        If mandatoryCount > 0 Then
                            child.Attributes.Add("style", "border-left: 3px solid red;")
                        End If
                        child.Attributes("data-manname") = Convert.ToBase64String(Encoding.ASCII.GetBytes(manName))
                    End If
                ElseIf TypeOf (ctrl) Is DropDownList Then
                    Dim child As DropDownList
                    child = DirectCast(ctrl, DropDownList)
                    manName = child.Attributes("data-manname")
                    If manName <> "" Then
                        mandatoryCount = dtMandatory.Select("MDC_FIELD='" + manName + "'").Count
                        If mandatoryCount > 0 Then
                            child.Attributes.Add("style", "border-left: 3px solid red;")
                        End If
                        child.Attributes("data-manname") = Convert.ToBase64String(Encoding.ASCII.GetBytes(manName))
                    End If
                End If
            Next
            For Each ctrlChild In control.Controls
                Reset_Control(ctrlChild)
            Next
        Catch ex As Exception
            ' Each recursion level has its own Catch, so a failure skips only the remaining
            ' children at that level and the subtrees below them.
            Me._genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub


    ''' <summary>
    ''' A page method callable from client script. It takes a dictionary with a "swcode" key and
    ''' returns a dictionary holding the default Bkc_Code for that swipe machine.
    ''' </summary>
    <WebMethod()>
    Public Shared Function Getswipemachine(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim _dicresult As New Dictionary(Of String, String)()
        Dim _OPAdvanceBLL As New OPAdvanceBLL()
        Dim _genFn = New GenFunction()
        Dim bkcCode As String = ""
        Try
            ' A missing "swcode" key throws KeyNotFoundException, which is logged, and the caller
            ' gets Nothing.
            Dim strswcode As String = paramData("swcode")
            ' A JavaScript undefined arrives as the literal text "undefined" and is treated as an
            ' empty code.
            If strswcode = "undefined" Then
                strswcode = ""
            End If
            bkcCode = _OPAdvanceBLL.GetDefaultSwipemachine(strswcode)
            _dicresult.Add("Bkc_Code", bkcCode)
            Return _dicresult
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try
    End Function

End Class
