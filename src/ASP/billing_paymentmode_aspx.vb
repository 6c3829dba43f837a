Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Page class for ~/Billing/PaymentMode.aspx built on Billing_PaymentMode. It builds and
    ''' renders the control tree, and assigns the fields that base class declares, such as
    ''' txtCashAmt and UpdatePanel1.
    ''' </summary>
    Public Class billing_paymentmode_aspx
        Inherits Global.Billing_PaymentMode
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared across every instance of this page type in the application domain, this flag
        ''' gates the one-time setup in the constructor; once it is True, later instances skip
        ''' reading the resource and building the dependency list.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Filled once from ReadStringResource and handed to SetStringResourcePointer in
        ''' FrameworkInitialize. Every WriteUTF8ResourceString call in the render methods reads an
        ''' offset and a length out of this one buffer, so all instances read from the same data.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' Holds the wrapped form of the two paths listed in the constructor; FrameworkInitialize
        ''' attaches it to each page instance through AddWrappedFileDependencies.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Runs for every request, because each request gets a fresh page instance; only the shared
        ''' setup inside the If runs once.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            ' This path fixes the page's template directory as ~/Billing/, and the relative
            ' stylesheet links in the head are resolved from that folder. It is also the same
            ' string as the first dependency entry below.
            Me.AppRelativeVirtualPath = "~/Billing/PaymentMode.aspx"
            ' The shared fields are filled once and reused by every later instance. The flag is
            ' set last, so an instance never sees it True while the resource or dependency list is
            ' still unset.
            If Not billing_paymentmode_aspx.__initialized Then
                ' The resource is read before the flag is set, so the first instance to pass
                ' through already has a buffer when its own FrameworkInitialize runs later.
                billing_paymentmode_aspx.__stringResource = Me.ReadStringResource()
                ' An upper bound of 1 yields two elements, indices 0 and 1, one for each path
                ' below.
                Dim dependencies(1) As String
                dependencies(0) = "~/Billing/PaymentMode.aspx"
                ' Both entries are application-relative (~) paths, resolved against the
                ' application root rather than the folder of the current request.
                dependencies(1) = "~/Billing/PaymentMode.aspx.vb"
                ' A change to either the markup file or its code file invalidates this page.
                billing_paymentmode_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                billing_paymentmode_aspx.__initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False means handlers such as Page_Load are not bound by name. The code-behind
        ''' must attach page events with Handles or AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the charset meta tag as a detached control, which __BuildControlHead1 adds to the
        ''' head ahead of every other child.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control2() As HtmlMeta
            Dim ctrl As HtmlMeta = New HtmlMeta()
            ' Set through IAttributeAccessor, the name and value go into the control's attribute
            ' collection as written, and the tag renders them as http-equiv="Content-Type".
            CType(ctrl, IAttributeAccessor).SetAttribute("http-equiv", "Content-Type")
            ' This is the charset the document declares for itself; browsers give precedence to a
            ' charset sent in the HTTP Content-Type header.
            ctrl.Content = "text/html; charset=utf-8"
            Return ctrl
        End Function

        ''' <summary>
        ''' The title has no text of its own, so the page title stays blank unless Page.Title is
        ''' assigned, which writes through the page's Header, Head1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As HtmlTitle = New HtmlTitle()
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ' The href is relative to the page's folder, ~/Billing/, so it climbs one level to a
            ' css folder at the application root.
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the second site stylesheet; __RenderHead1 renders it directly after the first,
        ''' with nothing written between them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the jQuery UI stylesheet link. Because __RenderHead1 writes the first head
        ''' resource slice before it, that slice sits between the site styles and this one.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the server-side head. Its only children are the five controls from the builders
        ''' above; the head's static text comes from resource slices at render time.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlHead1() As HtmlHead
            Dim ctrl As HtmlHead = New HtmlHead("head")
            ' Assigning the base class field gives the code-behind a direct reference to this
            ' control. Every builder here that sets an ID does the same before returning its
            ' control.
            Me.Head1 = ctrl
            ctrl.ID = "Head1"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            ' The charset meta is added first, so it renders ahead of the title and stylesheets.
            parser.AddParsedSubObject(Me.__BuildControl__control2())
            parser.AddParsedSubObject(Me.__BuildControl__control3())
            parser.AddParsedSubObject(Me.__BuildControl__control4())
            parser.AddParsedSubObject(Me.__BuildControl__control5())
            parser.AddParsedSubObject(Me.__BuildControl__control6())
            ' With this delegate set, the head renders only through __RenderHead1, which
            ' interleaves these five children with resource text.
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderHead1))
            Return ctrl
        End Function

        ''' <summary>
        ''' Indices 0 to 4 follow the add order in __BuildControlHead1: meta, title, the two site
        ''' stylesheets, then the jQuery UI stylesheet. The head slices run 0 to 349, 349 to 59462
        ''' and 59462 to 98180, and 98180 is exactly where the first slice in __Render__control8
        ''' begins.
        ''' </summary>
        Private Sub __RenderHead1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' Children are reached by position, not by ID, so this method relies on
            ' parameterContainer being the head from __BuildControlHead1 with its five children
            ' still in that order.
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            ' The 349-byte slice goes between the two site stylesheets and the jQuery UI one, so
            ' index 4 is not rendered together with the others.
            Me.WriteUTF8ResourceString(__w, 0, 349, True)
            parameterContainer.Controls(4).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 349, 59113, True)
            ' Request("amt") looks in the query string, form, cookies and server variables, and
            ' yields Nothing when none holds it, so an empty string is written.
            ' JavaScriptStringEncode escapes quotes, backslashes and control characters but adds
            ' no quotes of its own, so the surrounding resource text must supply the literal's
            ' delimiters.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("amt")))
            ' The encoded amt value is written between two slices of the buffer, not into it. Its
            ' length therefore has no effect on any later offset, because offsets index the
            ' resource and not the output.
            Me.WriteUTF8ResourceString(__w, 59462, 38718, True)
        End Sub

        ''' <summary>
        ''' Builds the page's ScriptManager. Nothing beyond its ID is set, so partial rendering and
        ''' script loading run with their default settings.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the UpdateProgress template. The container passed in is the one UpdateProgress
        ''' creates when it instantiates ProgressTemplate, and this single literal is the whole
        ''' template.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub __BuildControl__control7(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' The waiting text is a fixed literal; the message is static and takes no data from
            ' the request.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divNormalMessage"">" & vbCrLf & "                Processing.. Please Wait..." & vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            ' With no AssociatedUpdatePanelID set, an UpdateProgress shows for any asynchronous
            ' postback on the page, not only for those that come from UpdatePanel1.
            Dim ctrl As UpdateProgress = New UpdateProgress()
            Me.divLoadMessage = ctrl
            ' The template is built only when the progress control instantiates it, not when the
            ' page tree is built.
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control7))
            ctrl.ID = "divLoadMessage"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the first of four HtmlInputHidden fields, indices 0 to 3 of the panel template.
        ''' None of them is given a Value, so each posts an empty string until script or server code
        ''' fills it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlhdncardno() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdncardno = ctrl
            ' TemplateControl ties the field to this page, because it is created inside the update
            ' panel's template and not directly under the page.
            ctrl.TemplateControl = Me
            ' HtmlInputHidden already reports hidden as its type, so this attribute agrees with
            ' the control and does not change how it renders.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdncardno"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlhdncardname() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdncardname = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdncardname"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlhdnexpiry() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnexpiry = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnexpiry"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlhdnreceipt() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnreceipt = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnreceipt"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the read-only patient-pay box, index 4 in the panel template. __Render__control8
        ''' writes it straight after the first panel resource slice.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtPatpay() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtPatpay = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtPatpay"
            ' The field starts at 0.00, so it shows zero until client script fills in the
            ' patient's share.
            ctrl.Value = "0.00"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "RedNumericValue")
            ' Read-only rather than disabled, so the cashier cannot edit the figure but it is
            ' still posted with the form.
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 150px; font-size: 16px; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the cash amount box, index 5. It is the first of three amount inputs the cashier
        ''' types into, with txtChequeDDAmt at index 10 and txtCardAmt at 17. All three share
        ''' MaxLength 17, select-on-focus and the txtDecimal class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtCashAmt() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtCashAmt = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtCashAmt"
            ctrl.Value = "0.00"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "RedNumericValue textboxs txtDecimal")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 85%; font-size: 16px; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            ' MaxLength caps typed input at 17 characters, counting sign, digits and decimal point
            ' together.
            ctrl.MaxLength = 17
            ' Selecting the whole value on focus lets a typed figure replace the 0.00 default
            ' instead of being added to it.
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the cash-settled display at index 6. It is one of three disabled amount boxes,
        ''' together with txttotalsettled and txtreturnamt.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtcashsettled() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtcashsettled = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtcashsettled"
            ctrl.Value = "0.00"
            ' The class list leaves out txtDecimal; among the main amount boxes only the three
            ' editable ones carry that class.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "RedNumericValue textboxs")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 85%; font-size: 16px; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            ' Browsers do not post disabled inputs, so anything client script writes into this box
            ' never reaches the server; the server keeps the value from view state.
            ctrl.Disabled = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxttotalsettled() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txttotalsettled = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txttotalsettled"
            ctrl.Value = "0.00"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "RedNumericValue textboxs")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 85%; font-size: 16px; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            ' Disabled like txtcashsettled, so the total shown here is never posted back.
            ctrl.Disabled = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the server Label at index 8. The literal writes in __Render__control8 place it
        ''' and txtreturnamt in adjacent cells of the same row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControllblreturn() As Label
            Dim ctrl As Label = New Label()
            Me.lblreturn = ctrl
            ctrl.TemplateControl = Me
            ' The skin is applied before ID and Text are set, so values assigned here override any
            ' skin defaults for them.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblreturn"
            ' This is only the starting caption. Label keeps Text in view state, so a change that
            ' server code makes on one request carries over to later postbacks.
            ctrl.Text = "Return Amount"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtreturnamt() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtreturnamt = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtreturnamt"
            ctrl.Value = "0.00"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "RedNumericValue textboxs")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 85%; font-size: 16px; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            ' Disabled as well, so the return amount shown to the cashier is display only and is
            ' not posted.
            ctrl.Disabled = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the cheque or draft amount box, index 10. It sets the same properties in the same
        ''' order as txtCashAmt, and differs only in its ID.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtChequeDDAmt() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtChequeDDAmt = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtChequeDDAmt"
            ctrl.Value = "0.00"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "RedNumericValue textboxs txtDecimal")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 85%; font-size: 16px; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            ctrl.MaxLength = 17
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the bank-payment drop-down at index 11. The control is built with no items.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlddlBankpymt() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.ddlBankpymt = ctrl
            ctrl.TemplateControl = Me
            ' The skin goes on before Width and AutoPostBack are set, so those explicit values win
            ' over the skin.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlBankpymt"
            ' AutoPostBack appends its postback call after this onchange script. So AddClass()
            ' runs first, and then the change posts back through UpdatePanel1 as a partial update.
            CType(ctrl, IAttributeAccessor).SetAttribute("onchange", "AddClass();")
            ' The percentage is taken from the containing element, so the list fills 89 percent of
            ' its table cell.
            ctrl.Width = New Unit(89.0R, UnitType.Percentage)
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the instrument number box at index 12. __Render__control8 writes it between two
        ''' resource slices, right after ddlBankpymt.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtInstrumentNo() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtInstrumentNo = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtInstrumentNo"
            ctrl.CssClass = "textboxs"
            ' The width is given here as inline style text, whereas the drop-down lists use the
            ' Width property. Either way the rendered element gets a style width.
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 85%;")
            ' MaxLength renders as the maxlength attribute, which only the browser enforces; a
            ' posted value longer than 20 characters is not cut on the server.
            ctrl.MaxLength = 20
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtDateOnInstrument() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtDateOnInstrument = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtDateOnInstrument"
            ctrl.CssClass = "textboxs"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 85%;")
            ' MaxLength stays at 0, so TextBox renders no maxlength attribute and the date text
            ' has no length cap.
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtBankName() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtBankName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtBankName"
            ctrl.CssClass = "textboxs"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 85%;")
            ' The bank name uses the same 30-character cap as txtaccountno, txtCreditCardName and
            ' txtauthcode.
            ctrl.MaxLength = 30
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the bank drop-down at index 15. __Render__control8 writes it right after
        ''' txtBankName with only whitespace between them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlddlBank() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.ddlBank = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlBank"
            ctrl.Width = New Unit(89.0R, UnitType.Percentage)
            ' A control with Visible False is not rendered at all, so client script cannot find it
            ' until the server sets Visible to True.
            ctrl.Visible = False
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtaccountno() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtaccountno = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtaccountno"
            ctrl.CssClass = "textboxs"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 85%;")
            ctrl.MaxLength = 30
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the card amount box at index 17. MaxLength is set before the class and style
        ''' here, unlike the other two amount boxes, but the values set are the same.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtCardAmt() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtCardAmt = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtCardAmt"
            ctrl.Value = "0.00"
            ctrl.MaxLength = 17
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "RedNumericValue textboxs txtDecimal")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 85%; font-size: 16px; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the card number box at index 18. It is the first of four fields that carry a
        ''' data-manname attribute, followed by txtCreditCardName, txtCardExpDate and txtReceiptNo
        ''' at indices 19 to 21.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtCardNo() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtCardNo = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtCardNo"
            ctrl.CssClass = "textboxs"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 85%;")
            ' The card number box accepts at most four characters.
            ctrl.MaxLength = 4
            ' ASP.NET passes data-manname through unchanged as a plain HTML attribute, and nothing
            ' on the server side of this class reads it.
            CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "BMC_CARDNO")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtCreditCardName() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtCreditCardName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtCreditCardName"
            ctrl.CssClass = "textboxs"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 85%;")
            ctrl.MaxLength = 30
            CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "BMC_CARDNAME")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtCardExpDate() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtCardExpDate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtCardExpDate"
            ctrl.CssClass = "textboxs"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 85%;")
            ' No MaxLength is set, so the expiry text has no rendered length cap.
            CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "BMD_EXPDATE")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtReceiptNo() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtReceiptNo = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtReceiptNo"
            ctrl.CssClass = "textboxs"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 85%;")
            ' At 50 characters, this is the largest MaxLength of any text box on the page.
            ctrl.MaxLength = 50
            CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "BMC_CARDAPPCODE")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the authorization code box at index 22. Unlike the four card fields before it, it
        ''' carries no data-manname attribute.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControltxtauthcode() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtauthcode = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtauthcode"
            ctrl.CssClass = "textboxs"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 85%;")
            ctrl.MaxLength = 30
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the swipe drop-down at index 23. Unlike ddlBankpymt, it has neither AutoPostBack
        ''' nor an onchange script, so a new selection reaches the server only with the next
        ''' postback that another control raises.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlddlSwipe() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.ddlSwipe = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlSwipe"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 89%;")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds hfdecimalcount at index 24. HiddenField is an ASP.NET server control with a
        ''' ValueChanged event, unlike the HtmlInputHidden fields, though both render as an input of
        ''' type hidden.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlhfdecimalcount() As HiddenField
            Dim ctrl As HiddenField = New HiddenField()
            Me.hfdecimalcount = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hfdecimalcount"
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 25. __Render__control8 writes this field, hfswcode and hdnswipe after the panel's
        ''' main layout div closes.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlhfswaipeMachineCode() As HiddenField
            Dim ctrl As HiddenField = New HiddenField()
            Me.hfswaipeMachineCode = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hfswaipeMachineCode"
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 26, an HtmlInputHidden like hdnswipe at index 27, which follows it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlhfswcode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hfswcode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfswcode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlhdnswipe() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnswipe = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnswipe"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds a plain label element at index 28, rendered inside the bold Total Credit Amount
        ''' text. No text is set here, so it renders empty until its InnerText or InnerHtml is
        ''' assigned or script fills it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaylblPtpay() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.partpaylblPtpay = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "partpaylblPtpay"
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 29, the label that matches it, rendered after the Pending Amount text.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaylblpending() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.partpaylblpending = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "partpaylblpending"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the customer select at index 30 with a fixed 200px width. It has no options, and
        ''' an HtmlSelect with no items renders as an empty list.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaycmbcust() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.partpaycmbcust = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "partpaycmbcust"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 200px")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the invoice number box at index 31. It starts disabled, so it can be neither
        ''' edited nor posted for as long as it stays disabled.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaytxtInvno() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.partpaytxtInvno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "partpaytxtInvno"
            ctrl.MaxLength = 13
            ' An inline onkeypress handler that returns false cancels the keystroke, so the result
            ' of NumbersOnly decides whether each key is accepted.
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            ctrl.Disabled = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaytxtInvdate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.partpaytxtInvdate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "partpaytxtInvdate"
            ctrl.MaxLength = 13
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            ctrl.Disabled = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the part-payment cash box at index 33, the first of three part-payment amounts,
        ''' with partpaytxtchq at 35 and partpaytxtcredit at 37. All three start at 0.00 with the
        ''' Dtxt txtDecimal classes and are left enabled.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaytxtcash() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.partpaytxtcash = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "partpaytxtcash"
            ' Part-payment amount boxes cap input at 13 characters, fewer than the 17 used by the
            ' main amount boxes.
            ctrl.MaxLength = 13
            ctrl.Value = "0.00"
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Dtxt txtDecimal")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the payment-type select at index 34, rendered after the Payment Types label.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaycmbbkpymt() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.partpaycmbbkpymt = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "partpaycmbbkpymt"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 154px")
            ctrl.Disabled = True
            ' HtmlSelect has no AutoPostBack, so this handler runs only in the browser. While the
            ' list stays disabled the user cannot change it at all.
            CType(ctrl, IAttributeAccessor).SetAttribute("onchange", "SelectEntryPartPay();")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaytxtchq() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.partpaytxtchq = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "partpaytxtchq"
            ctrl.MaxLength = 13
            ctrl.Value = "0.00"
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Dtxt txtDecimal")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the cheque or draft date box at index 36, rendered after the Cheque/DD Date
        ''' label.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaytxtchqdate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.partpaytxtchqdate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "partpaytxtchqdate"
            ctrl.MaxLength = 13
            ' The id passed as a string must stay equal to the id this field renders with, or the
            ' calendar has no element to write into.
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal('partpaytxtchqdate','ddmmyyyy')")
            ctrl.Disabled = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 37, rendered after the Credit/Debit Card label.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaytxtcredit() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.partpaytxtcredit = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "partpaytxtcredit"
            ctrl.MaxLength = 13
            ctrl.Value = "0.00"
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Dtxt txtDecimal")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right")
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 38, rendered after the Cheque/DD No./Ref No. label and disabled like the invoice
        ''' fields.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaytxtchqno() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.partpaytxtchqno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "partpaytxtchqno"
            ctrl.MaxLength = 13
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            ctrl.Disabled = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the account number box at index 39. It and partpaytxtbank at index 40 are left
        ''' enabled with no starting value, unlike the disabled card fields after them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaytxtAcccntno() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.partpaytxtAcccntno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "partpaytxtAcccntno"
            ctrl.MaxLength = 13
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaytxtbank() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.partpaytxtbank = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "partpaytxtbank"
            ctrl.MaxLength = 13
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the card name box at index 41. It is disabled, like every control from here to
        ''' index 44.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaytxtcardnm() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.partpaytxtcardnm = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "partpaytxtcardnm"
            ctrl.MaxLength = 13
            ctrl.Disabled = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the expiry box at index 42, which is given both the readonly attribute and
        ''' Disabled.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaytxtcardExpdate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.partpaytxtcardExpdate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ' An empty readonly attribute still marks the field read-only, because in HTML the
            ' attribute's presence alone counts.
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            ctrl.ID = "partpaytxtcardExpdate"
            ctrl.MaxLength = 13
            ' While the box is disabled it is also left out of the posted form, so the readonly
            ' attribute matters only once script enables it.
            ctrl.Disabled = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 43, a disabled select with no options.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpaycmbdepbank() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.partpaycmbdepbank = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "partpaycmbdepbank"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 154px")
            ctrl.Disabled = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 44, the last child. It is the highest index that __Render__control8 reads.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlpartpayswipe() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.partpayswipe = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "partpayswipe"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 154px")
            ctrl.Disabled = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the UpdatePanel1 content each time the template is instantiated. Each builder
        ''' called here also assigns its base field, so those fields point at the controls from the
        ''' latest instantiation.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub __BuildControl__control8(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.__BuildControlhdncardno())
            parser.AddParsedSubObject(Me.__BuildControlhdncardname())
            parser.AddParsedSubObject(Me.__BuildControlhdnexpiry())
            parser.AddParsedSubObject(Me.__BuildControlhdnreceipt())
            parser.AddParsedSubObject(Me.__BuildControltxtPatpay())
            parser.AddParsedSubObject(Me.__BuildControltxtCashAmt())
            parser.AddParsedSubObject(Me.__BuildControltxtcashsettled())
            parser.AddParsedSubObject(Me.__BuildControltxttotalsettled())
            parser.AddParsedSubObject(Me.__BuildControllblreturn())
            parser.AddParsedSubObject(Me.__BuildControltxtreturnamt())
            parser.AddParsedSubObject(Me.__BuildControltxtChequeDDAmt())
            parser.AddParsedSubObject(Me.__BuildControlddlBankpymt())
            parser.AddParsedSubObject(Me.__BuildControltxtInstrumentNo())
            parser.AddParsedSubObject(Me.__BuildControltxtDateOnInstrument())
            parser.AddParsedSubObject(Me.__BuildControltxtBankName())
            parser.AddParsedSubObject(Me.__BuildControlddlBank())
            parser.AddParsedSubObject(Me.__BuildControltxtaccountno())
            parser.AddParsedSubObject(Me.__BuildControltxtCardAmt())
            parser.AddParsedSubObject(Me.__BuildControltxtCardNo())
            parser.AddParsedSubObject(Me.__BuildControltxtCreditCardName())
            parser.AddParsedSubObject(Me.__BuildControltxtCardExpDate())
            parser.AddParsedSubObject(Me.__BuildControltxtReceiptNo())
            parser.AddParsedSubObject(Me.__BuildControltxtauthcode())
            parser.AddParsedSubObject(Me.__BuildControlddlSwipe())
            parser.AddParsedSubObject(Me.__BuildControlhfdecimalcount())
            parser.AddParsedSubObject(Me.__BuildControlhfswaipeMachineCode())
            parser.AddParsedSubObject(Me.__BuildControlhfswcode())
            parser.AddParsedSubObject(Me.__BuildControlhdnswipe())
            ' From here on, indices 28 to 44, the children are the part-payment fields that
            ' __Render__control8 places inside divPartialpay.
            parser.AddParsedSubObject(Me.__BuildControlpartpaylblPtpay())
            parser.AddParsedSubObject(Me.__BuildControlpartpaylblpending())
            parser.AddParsedSubObject(Me.__BuildControlpartpaycmbcust())
            parser.AddParsedSubObject(Me.__BuildControlpartpaytxtInvno())
            parser.AddParsedSubObject(Me.__BuildControlpartpaytxtInvdate())
            parser.AddParsedSubObject(Me.__BuildControlpartpaytxtcash())
            parser.AddParsedSubObject(Me.__BuildControlpartpaycmbbkpymt())
            parser.AddParsedSubObject(Me.__BuildControlpartpaytxtchq())
            parser.AddParsedSubObject(Me.__BuildControlpartpaytxtchqdate())
            parser.AddParsedSubObject(Me.__BuildControlpartpaytxtcredit())
            parser.AddParsedSubObject(Me.__BuildControlpartpaytxtchqno())
            parser.AddParsedSubObject(Me.__BuildControlpartpaytxtAcccntno())
            parser.AddParsedSubObject(Me.__BuildControlpartpaytxtbank())
            parser.AddParsedSubObject(Me.__BuildControlpartpaytxtcardnm())
            parser.AddParsedSubObject(Me.__BuildControlpartpaytxtcardExpdate())
            parser.AddParsedSubObject(Me.__BuildControlpartpaycmbdepbank())
            parser.AddParsedSubObject(Me.__BuildControlpartpayswipe())
            ' With this delegate set, the container draws its children only through
            ' __Render__control8, not in their default order.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control8))
        End Sub

        ''' <summary>
        ''' Each index here must match the order of the AddParsedSubObject calls in
        ''' __BuildControl__control8, from 0 for hdncardno to 44 for partpayswipe. The static markup
        ''' between them is written here and not held as child controls. Inserting, removing or
        ''' reordering a control there shifts every later index, so the wrong field renders in a
        ''' slot, or ArgumentOutOfRangeException is thrown past the end.
        ''' </summary>
        Private Sub __Render__control8(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' Short runs of whitespace and markup are written as string literals in code; the
            ' longer runs come from the shared resource buffer.
            __w.Write(vbCrLf & "         ")
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "         ")
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf & "         ")
            parameterContainer.Controls(2).RenderControl(__w)
            __w.Write(vbCrLf & "         ")
            parameterContainer.Controls(3).RenderControl(__w)
            ' Resource blocks are consecutive slices of one UTF-8 buffer, and each offset equals
            ' the previous offset plus its length. For example, 98180 + 481 = 98661 and 98661 +
            ' 1082 = 99743. A block whose offset or length no longer lines up writes a cut or
            ' overlapping piece of markup.
            Me.WriteUTF8ResourceString(__w, 98180, 481, True)
            parameterContainer.Controls(4).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 98661, 1082, True)
            parameterContainer.Controls(5).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 99743, 424, True)
            parameterContainer.Controls(6).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 100167, 408, True)
            parameterContainer.Controls(7).RenderControl(__w)
            ' Closes the cell that holds txttotalsettled and opens a new row whose first cell
            ' holds lblreturn.
            __w.Write(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                        <tr>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                ")
            parameterContainer.Controls(8).RenderControl(__w)
            __w.Write(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                ")
            parameterContainer.Controls(9).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 100575, 1261, True)
            parameterContainer.Controls(10).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 101836, 439, True)
            parameterContainer.Controls(11).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 102275, 451, True)
            parameterContainer.Controls(12).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 102726, 431, True)
            parameterContainer.Controls(13).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 103157, 431, True)
            parameterContainer.Controls(14).RenderControl(__w)
            __w.Write(vbCrLf & "                                                    ")
            ' While ddlBank keeps Visible False it writes nothing, so the indentation written just
            ' before it stands alone in the output.
            parameterContainer.Controls(15).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 103588, 437, True)
            parameterContainer.Controls(16).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 104025, 1339, True)
            parameterContainer.Controls(17).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 105364, 433, True)
            parameterContainer.Controls(18).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 105797, 439, True)
            parameterContainer.Controls(19).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 106236, 443, True)
            parameterContainer.Controls(20).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 106679, 436, True)
            parameterContainer.Controls(21).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 107115, 436, True)
            parameterContainer.Controls(22).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 107551, 442, True)
            parameterContainer.Controls(23).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 107993, 358, True)
            parameterContainer.Controls(24).RenderControl(__w)
            ' Closes the panel's main content div and emits an empty Clear div before the three
            ' hidden fields.
            __w.Write(vbCrLf & "                </div>" & vbCrLf & "                <div class=""Clear"">" & vbCrLf & "                </div>" & vbCrLf & "                ")
            parameterContainer.Controls(25).RenderControl(__w)
            __w.Write(vbCrLf & "               ")
            parameterContainer.Controls(26).RenderControl(__w)
            __w.Write(vbCrLf & "               ")
            parameterContainer.Controls(27).RenderControl(__w)
            ' The part-payment block starts hidden through inline display none, so its fields
            ' render but are not shown until the style changes.
            __w.Write(vbCrLf & "            </div>" & vbCrLf & "            " & vbCrLf & "            <div id=""divPartialpay"" style=""display: none;padding:20px;"">" & vbCrLf & "                <b style=""font-size: medium"">Total Credit Amount :" & vbCrLf & "                    ")
            parameterContainer.Controls(28).RenderControl(__w)
            __w.Write(vbCrLf & "                </b><b style=""font-size: medium; color: Red; float: right"">Pending Amount :" & vbCrLf & "                    ")
            parameterContainer.Controls(29).RenderControl(__w)
            __w.Write(vbCrLf & "                </b>" & vbCrLf & "                <br />" & vbCrLf & "                <br />" & vbCrLf & "                Customer :" & vbCrLf & "                ")
            parameterContainer.Controls(30).RenderControl(__w)
            ' 108351 equals 107993 + 358, so this slice continues straight on in the buffer from
            ' the one before index 24, even though literal writes come between them in the output.
            Me.WriteUTF8ResourceString(__w, 108351, 350, True)
            parameterContainer.Controls(31).RenderControl(__w)
            __w.Write(vbCrLf & "                            </td>" & vbCrLf & "                            <td>Invoice Date" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>:" & vbCrLf & "                                ")
            parameterContainer.Controls(32).RenderControl(__w)
            __w.Write(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>Cash" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>:" & vbCrLf & "                                ")
            parameterContainer.Controls(33).RenderControl(__w)
            __w.Write(vbCrLf & "                            </td>" & vbCrLf & "                            <td>Payment Types" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>:" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)
            parameterContainer.Controls(34).RenderControl(__w)
            ' The offsets keep running on: 108351 + 350 = 108701.
            Me.WriteUTF8ResourceString(__w, 108701, 257, True)
            parameterContainer.Controls(35).RenderControl(__w)
            __w.Write(vbCrLf & "                            </td>" & vbCrLf & "                            <td>Cheque/DD Date" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>:" & vbCrLf & "                                ")
            parameterContainer.Controls(36).RenderControl(__w)
            __w.Write(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>Credit/Debit Card" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>:" & vbCrLf & "                                ")
            parameterContainer.Controls(37).RenderControl(__w)
            __w.Write(vbCrLf & "                            </td>" & vbCrLf & "                            <td>Cheque/DD No./Ref No." & vbCrLf & "                            </td>" & vbCrLf & "                            <td>:" & vbCrLf & "                                ")
            parameterContainer.Controls(38).RenderControl(__w)
            ' 108701 + 257 = 108958, and the chain continues unbroken down to 110933 + 2002 =
            ' 112935 just below.
            Me.WriteUTF8ResourceString(__w, 108958, 322, True)
            parameterContainer.Controls(39).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 109280, 316, True)
            parameterContainer.Controls(40).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 109596, 321, True)
            parameterContainer.Controls(41).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 109917, 362, True)
            parameterContainer.Controls(42).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 110279, 327, True)
            parameterContainer.Controls(43).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 110606, 327, True)
            parameterContainer.Controls(44).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 110933, 2002, True)
            ' A missing UserName session entry writes nothing here, because writing Nothing emits
            ' no text.
            __w.Write(Session("UserName"))
            ' The last slice ends at 112935 + 9967 = 122902, so everything written after the
            ' UserName value comes from this single block.
            Me.WriteUTF8ResourceString(__w, 112935, 9967, True)
        End Sub

        ''' <summary>
        ''' Builds UpdatePanel1, whose template holds all 45 fields from __BuildControl__control8
        ''' and whose output follows __Render__control8.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = ctrl
            ' All payment and part-payment fields live in this one content template, so a partial
            ' postback re-renders every one of them together.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
            ' No UpdateMode or triggers are set, so the panel keeps its defaults: it refreshes on
            ' every asynchronous postback, and its own children, such as ddlBankpymt, trigger one.
            ctrl.ID = "UpdatePanel1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the form that holds the script manager, the progress template, the hidden message
        ''' div and UpdatePanel1. Controls that post back must sit inside it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            ' The ScriptManager is added ahead of divLoadMessage and UpdatePanel1 because both
            ' look it up during initialization. They throw if it does not come before them in the
            ' tree.
            parser.AddParsedSubObject(Me.__BuildControlScriptManager1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            ' The progress template is shown while an asynchronous postback from UpdatePanel1 is
            ' running.
            parser.AddParsedSubObject(Me.__BuildControldivLoadMessage())
            ' divMessage starts hidden and empty, and sits outside UpdatePanel1, so partial
            ' postbacks do not overwrite its content.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""divMessage"" class=""divNormalMessage"" style=""display: none"">" & vbCrLf & "    </div>" & vbCrLf & "    "))
            parser.AddParsedSubObject(Me.__BuildControlUpdatePanel1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the whole page tree under __ctrl. FrameworkInitialize passes Me, so the page
        ''' itself is the root.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub __BuildControlTree(ByVal __ctrl As billing_paymentmode_aspx)
            ' Culture is initialized before any child control is built, so a culture chosen there
            ' applies to every control created below.
            Me.InitializeCulture()
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' This tree has no render delegate, so its literals, head and form render in the order
            ' they are added here.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            ' The head is added before the body literal, so Page.Header finds Head1 and the head
            ' renders ahead of the form.
            parser.AddParsedSubObject(Me.__BuildControlHead1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            ' The form is the only server control inside the body, so every field that posts back
            ' lives under it.
            parser.AddParsedSubObject(Me.__BuildControlform1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' The page framework calls this early in ProcessRequest, before Init, so the control tree
        ''' exists before any Init or Load handler in the code-behind runs.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub FrameworkInitialize()
            ' Base setup runs first, before this page adds its resource pointer and its controls.
            MyBase.FrameworkInitialize()
            ' The pointer must be set before any WriteUTF8ResourceString call at render time,
            ' because every render method in this class reads slices of it by offset.
            Me.SetStringResourcePointer(billing_paymentmode_aspx.__stringResource, 0)
            ' Each instance builds a new tree, while the string resource and the dependency list
            ' stay shared.
            Me.__BuildControlTree(Me)
            ' Uses the list built once in the constructor, so every page instance gets the same
            ' two file paths.
            Me.AddWrappedFileDependencies(billing_paymentmode_aspx.__fileDependencies)
            ' Request validation covers collections read after this call, which includes the amt
            ' value read while the head renders.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function GetTypeHashCode() As Integer
            ' This value identifies the page type inside its view state, so it must stay stable
            ' for postbacks to be accepted.
            Return -1880889380
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Only forwards to the base class, which runs the full page lifecycle for this
            ' request, including FrameworkInitialize and rendering.
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
