Option Explicit On

Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class op_patientsearch_aspx
        Inherits Global.FrontDesk_PatientSearch

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/OP/PatientSearch.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/OP/PatientSearch.aspx"
                dependencies(1) = "~/OP/PatientSearch.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManger1() As ScriptManager
            Dim ctrl As New ScriptManager()
            ScriptManger1 = ctrl
            ctrl.ID = "ScriptManger1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"">" & vbCrLf & "                Processing.. Please Wait...</div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgess1() As UpdateProgress
            Dim ctrl As New UpdateProgress()
            UpdateProgess1 = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
            ctrl.ID = "UpdateProgess1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidHeight() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidHeight = ctrl
            ctrl.SetAttribute("type", "hidden")
            ctrl.ID = "hidHeight"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidPatientEditing() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidPatientEditing = ctrl
            ctrl.SetAttribute("type", "hidden")
            ctrl.ID = "hidPatientEditing"
            ctrl.Value = "N"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientID() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtPatientID = ctrl
            ctrl.SetAttribute("type", "text")
            ctrl.SetAttribute("class", "input_single WText ")
            ctrl.Name = "txtPatientID"
            ctrl.ID = "txtPatientID"
            ctrl.SetAttribute("autofocusvalue", "")
            ctrl.SetAttribute("placeholder", "Patient ID")
            ctrl.MaxLength = 10
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRegdate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtRegdate = ctrl
            ctrl.SetAttribute("class", "input_single  W93 datefortxt")
            ctrl.Name = "txtRegdate"
            ctrl.ID = "txtRegdate"
            ctrl.SetAttribute("style", "width: 94%;")
            ctrl.SetAttribute("placeholder", "Registration Date")
            ctrl.SetAttribute("onfocus", "javascript:NewCal('txtRegdate','ddmmyyyy')")
            ctrl.SetAttribute("onkeypress", "return numOnly(event)")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRegTodate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtRegTodate = ctrl
            ctrl.SetAttribute("class", "input_single  W93 datefortxt")
            ctrl.Name = "txtRegTodate"
            ctrl.ID = "txtRegTodate"
            ctrl.SetAttribute("style", "width: 94%;")
            ctrl.SetAttribute("placeholder", "Registration Date")
            ctrl.SetAttribute("onfocus", "javascript:NewCal('txtRegTodate','ddmmyyyy')")
            ctrl.SetAttribute("onkeypress", "return numOnly(event)")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientName() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtPatientName = ctrl
            ctrl.SetAttribute("type", "text")
            ctrl.SetAttribute("class", "input_single WText")
            ctrl.Name = "txtPatientName"
            ctrl.ID = "txtPatientName"
            ctrl.Value = ""
            ctrl.SetAttribute("placeholder", "3 characters are needed")
            ctrl.MaxLength = 100
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPhone() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtPhone = ctrl
            ctrl.SetAttribute("type", "text")
            ctrl.SetAttribute("class", "input_single WText")
            ctrl.Name = "txtPhone"
            ctrl.ID = "txtPhone"
            ctrl.Value = ""
            ctrl.SetAttribute("placeholder", "Phone")
            ctrl.MaxLength = 20
            ctrl.SetAttribute("onkeypress", "return numOnly(event)")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbSalutation() As HtmlSelect
            Dim ctrl As New HtmlSelect()
            cmbSalutation = ctrl
            ctrl.SetAttribute("class", "input_single W93 colorMeBlue noValue")
            ctrl.ID = "cmbSalutation"
            ctrl.Name = "cmbSalutation"
            ctrl.SetAttribute("placeholder", "Select Salutation")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtAddress() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtAddress = ctrl
            ctrl.SetAttribute("type", "text")
            ctrl.SetAttribute("class", "input_single WText")
            ctrl.Name = "txtAddress"
            ctrl.ID = "txtAddress"
            ctrl.SetAttribute("placeholder", "Address")
            ctrl.Value = ""
            ctrl.MaxLength = 100
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtMobile() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtMobile = ctrl
            ctrl.SetAttribute("type", "text")
            ctrl.SetAttribute("class", "input_single WText")
            ctrl.Name = "txtMobile"
            ctrl.ID = "txtMobile"
            ctrl.SetAttribute("placeholder", "Mobile")
            ctrl.Value = ""
            ctrl.MaxLength = 25
            ctrl.SetAttribute("onkeypress", "return numOnly(event)")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtNationalID() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtNationalID = ctrl
            ctrl.SetAttribute("type", "text")
            ctrl.SetAttribute("class", "input_single WText")
            ctrl.Name = "txtNationalID"
            ctrl.ID = "txtNationalID"
            ctrl.SetAttribute("placeholder", "National ID")
            ctrl.Value = ""
            ctrl.MaxLength = 18
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtNationality() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtNationality = ctrl
            ctrl.SetAttribute("type", "text")
            ctrl.SetAttribute("class", "input_single WText")
            ctrl.Name = "txtNationality"
            ctrl.ID = "txtNationality"
            ctrl.SetAttribute("placeholder", "Nationality")
            ctrl.Value = ""
            ctrl.MaxLength = 40
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtEmail() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtEmail = ctrl
            ctrl.SetAttribute("type", "text")
            ctrl.SetAttribute("class", "input_single WText")
            ctrl.Name = "txtEmail"
            ctrl.ID = "txtEmail"
            ctrl.SetAttribute("placeholder", "E-mail")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtEmployeeID() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtEmployeeID = ctrl
            ctrl.SetAttribute("type", "text")
            ctrl.SetAttribute("class", "input_single WText")
            ctrl.Name = "txtEmployeeID"
            ctrl.ID = "txtEmployeeID"
            ctrl.SetAttribute("placeholder", "Employee ID")
            ctrl.Value = ""
            ctrl.MaxLength = 10
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbOrganization() As HtmlSelect
            Dim ctrl As New HtmlSelect()
            cmbOrganization = ctrl
            ctrl.SetAttribute("class", "input_single  W93 colorMeBlue noValue")
            ctrl.Name = "cmbOrganization"
            ctrl.ID = "cmbOrganization"
            ctrl.SetAttribute("placeholder", "Organization")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbRegion() As HtmlSelect
            Dim ctrl As New HtmlSelect()
            cmbRegion = ctrl
            ctrl.SetAttribute("class", "input_single W93 colorMeBlue noValue")
            ctrl.Name = "cmbRegion"
            ctrl.ID = "cmbRegion"
            ctrl.SetAttribute("placeholder", "Region")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbReligion() As HtmlSelect
            Dim ctrl As New HtmlSelect()
            cmbReligion = ctrl
            ctrl.SetAttribute("class", "input_single  W93 colorMeBlue noValue")
            ctrl.Name = "cmbReligion"
            ctrl.ID = "cmbReligion"
            ctrl.SetAttribute("placeholder", "Religion")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbOccupation() As HtmlSelect
            Dim ctrl As New HtmlSelect()
            cmbOccupation = ctrl
            ctrl.SetAttribute("class", "input_single  W93 colorMeBlue noValue")
            ctrl.Name = "cmbOccupation"
            ctrl.ID = "cmbOccupation"
            ctrl.SetAttribute("placeholder", "Occupation")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtSearchGender() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtSearchGender = ctrl
            ctrl.SetAttribute("type", "text")
            ctrl.SetAttribute("class", "input_single WText")
            ctrl.SetAttribute("onkeypress", "return ValidAlphabet(event);")
            ctrl.SetAttribute("style", "text-transform:capitalize;")
            ctrl.Name = "txtSearchGender"
            ctrl.ID = "txtSearchGender"
            ctrl.Value = ""
            ctrl.SetAttribute("placeholder", "Gender [M/F/T/O]")
            ctrl.MaxLength = 1
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRelative() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtRelative = ctrl
            ctrl.SetAttribute("type", "text")
            ctrl.SetAttribute("class", "input_single WText")
            ctrl.Name = "txtRelative"
            ctrl.ID = "txtRelative"
            ctrl.SetAttribute("placeholder", "Relative")
            ctrl.Value = ""
            ctrl.MaxLength = 40
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnfrom() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnfrom = ctrl
            ctrl.SetAttribute("type", "hidden")
            ctrl.ID = "hdnfrom"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidUAE() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidUAE = ctrl
            ctrl.SetAttribute("type", "hidden")
            ctrl.ID = "hidUAE"
            ctrl.Value = "C"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnhocode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnhocode = ctrl
            ctrl.SetAttribute("type", "hidden")
            ctrl.ID = "hdnhocode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidShowKioskReg() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidShowKioskReg = ctrl
            ctrl.SetAttribute("type", "hidden")
            ctrl.ID = "hidShowKioskReg"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnPatientSearch() As Button
            Dim ctrl As New Button()
            btnPatientSearch = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnPatientSearch"
            ctrl.AccessKey = "R"
            ctrl.CssClass = "NewButton"
            ctrl.Text = "Search [Alt+R]"
            ctrl.UseSubmitBehavior = True
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClear() As HtmlButton
            Dim ctrl As New HtmlButton()
            btnClear = ctrl
            ctrl.ID = "btnClear"
            ctrl.SetAttribute("type", "button")
            ctrl.SetAttribute("class", "NewButton")
            ctrl.SetAttribute("accesskey", "C")
            ctrl.SetAttribute("style", "height: 30px; width: 100px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Clear [Alt+C]"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlPatientSearch() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            PatientSearch = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "PatientSearch"
            ctrl.SetAttribute("style", "box-sizing: border-box; height: 100%;" & vbCrLf & "                    width: 100%;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 413, True))
            Dim patientIdInput As HtmlInputText = __BuildControltxtPatientID()
            parser.AddParsedSubObject(patientIdInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <!--input_div-->" & vbCrLf & "                        <div class=""input_div marginp"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Reg. From Date</p>" & vbCrLf & "                            "))
            Dim regFromInput As HtmlInputText = __BuildControltxtRegdate()
            parser.AddParsedSubObject(regFromInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <!--input_div-->" & vbCrLf & "                         <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                To Date</p>" & vbCrLf & "                            "))
            Dim regToInput As HtmlInputText = __BuildControltxtRegTodate()
            parser.AddParsedSubObject(regToInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Patient Name</p>" & vbCrLf & "                            "))
            Dim patientNameInput As HtmlInputText = __BuildControltxtPatientName()
            parser.AddParsedSubObject(patientNameInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(413, 404, True))
            Dim phoneInput As HtmlInputText = __BuildControltxtPhone()
            parser.AddParsedSubObject(phoneInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <div class=""input_div marginp"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Salutation</p>" & vbCrLf & "                            "))
            Dim salutationSelect As HtmlSelect = __BuildControlcmbSalutation()
            parser.AddParsedSubObject(salutationSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <!--input_div-->" & vbCrLf & "                        <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Address</p>" & vbCrLf & "                            "))
            Dim addressInput As HtmlInputText = __BuildControltxtAddress()
            parser.AddParsedSubObject(addressInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <!--input_div-->" & vbCrLf & "                        <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Mobile</p>" & vbCrLf & "                            "))
            Dim mobileInput As HtmlInputText = __BuildControltxtMobile()
            parser.AddParsedSubObject(mobileInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(817, 322, True))
            Dim nationalIdInput As HtmlInputText = __BuildControltxtNationalID()
            parser.AddParsedSubObject(nationalIdInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1139, 267, True))
            Dim nationalityInput As HtmlInputText = __BuildControltxtNationality()
            parser.AddParsedSubObject(nationalityInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <!--input_div-->" & vbCrLf & "                        <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Email</p>" & vbCrLf & "                            "))
            Dim emailInput As HtmlInputText = __BuildControltxtEmail()
            parser.AddParsedSubObject(emailInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <!--input_div-->" & vbCrLf & "                        <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Employee ID</p>" & vbCrLf & "                            "))
            Dim employeeIdInput As HtmlInputText = __BuildControltxtEmployeeID()
            parser.AddParsedSubObject(employeeIdInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <!--input_div-->" & vbCrLf & "                        <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Organisation</p>" & vbCrLf & "                            "))
            Dim organizationSelect As HtmlSelect = __BuildControlcmbOrganization()
            parser.AddParsedSubObject(organizationSelect)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1406, 263, True))
            Dim regionSelect As HtmlSelect = __BuildControlcmbRegion()
            parser.AddParsedSubObject(regionSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <!--input_div-->" & vbCrLf & "                        <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Religion</p>" & vbCrLf & "                            "))
            Dim religionSelect As HtmlSelect = __BuildControlcmbReligion()
            parser.AddParsedSubObject(religionSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <!--input_div-->" & vbCrLf & "                        <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Occupation</p>" & vbCrLf & "                            "))
            Dim occupationSelect As HtmlSelect = __BuildControlcmbOccupation()
            parser.AddParsedSubObject(occupationSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        " & vbCrLf & "                           <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Gender</p>" & vbCrLf & "                            "))
            Dim genderInput As HtmlInputText = __BuildControltxtSearchGender()
            parser.AddParsedSubObject(genderInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        " & vbCrLf & "                           <div class=""input_div marginp"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Relative</p>" & vbCrLf & "                             "))
            Dim relativeInput As HtmlInputText = __BuildControltxtRelative()
            parser.AddParsedSubObject(relativeInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1669, 389, True))
            Dim fromHidden As HtmlInputHidden = __BuildControlhdnfrom()
            parser.AddParsedSubObject(fromHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim uaeHidden As HtmlInputHidden = __BuildControlhidUAE()
            parser.AddParsedSubObject(uaeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim hoCodeHidden As HtmlInputHidden = __BuildControlhdnhocode()
            parser.AddParsedSubObject(hoCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim kioskRegHidden As HtmlInputHidden = __BuildControlhidShowKioskReg()
            parser.AddParsedSubObject(kioskRegHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim searchButton As Button = __BuildControlbtnPatientSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim clearButton As HtmlButton = __BuildControlbtnClear()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnAccntCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnAccntCode = ctrl
            ctrl.SetAttribute("type", "hidden")
            ctrl.ID = "hdnAccntCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As TableItemStyle)
            __ctrl.Height = New Unit(29.0, UnitType.Pixel)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As TableItemStyle)
            __ctrl.Height = New Unit(29.0, UnitType.Pixel)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As TableItemStyle)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As PagerSettings)
            __ctrl.Mode = PagerButtons.NumericFirstLast
            __ctrl.FirstPageText = "First"
            __ctrl.NextPageText = "Next"
            __ctrl.PreviousPageText = "Prev."
            __ctrl.LastPageText = "Last"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "pgr"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control12
            Return ctrl
        End Function

        Public Sub __DataBind__control12(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.SetDataBoundString(0, Convert.ToString(container.DataItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control12()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11), Nothing)
            field.HeaderText = "Sl#"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As BoundField
            Dim field As New BoundField()
            field.DataField = "PT_NO"
            field.HeaderText = "Patient ID"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(4, 3)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    <img id=""imgPatient"" class=""PLink"" style=""width: 20px;"" src='")
            ctrl.SetStaticString(1, "'" & vbCrLf & "                                        data-ptno='")
            ctrl.SetStaticString(2, "' data-docode='")
            ctrl.SetStaticString(3, "'" & vbCrLf & "                                        alt="""" />" & vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control16
            Return ctrl
        End Function

        Public Sub __DataBind__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(IIf(Me.Eval("PtPhoto").ToString() = "", "../Img/nophoto.png", Me.Eval("Photo") & Me.Eval("PtPhoto")), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("PT_NO"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("DO_CODE"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "hidden")
            ctrl.ID = "hdnvscslno"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control17
            Return ctrl
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Me.Eval("VSC_SLNO"), CultureInfo.CurrentCulture)
            target.SetAttribute("data-vscslno", Convert.ToString(container.DataItem("VSC_SLNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "hidden")
            ctrl.ID = "hdnrpcslno"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control18
            Return ctrl
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Me.Eval("RPC_SLNO"), CultureInfo.CurrentCulture)
            target.SetAttribute("data-rpcslno", Convert.ToString(container.DataItem("RPC_SLNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "PTC_PTNAME"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "spnPatientName")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control19
            Return ctrl
        End Function

        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Text = HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Salutation").ToString().Replace(".", "") & ". " & Me.Eval("PTC_PTNAME"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As Control)
            Dim photoLiteral As DataBoundLiteralControl = __BuildControl__control16()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(photoLiteral)
            Dim vscHidden As HtmlInputHidden = __BuildControl__control17()
            parser.AddParsedSubObject(vscHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim rpcHidden As HtmlInputHidden = __BuildControl__control18()
            parser.AddParsedSubObject(rpcHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim nameLabel As Label = __BuildControl__control19()
            parser.AddParsedSubObject(nameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "PInfoTd1"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control15), Nothing)
            field.HeaderText = "Name"
            __BuildControl__control20(field.HeaderStyle)
            __BuildControl__control21(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As BoundField
            Dim field As New BoundField()
            field.DataField = "PTC_SEX"
            field.HeaderText = "Gender"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As BoundField
            Dim field As New BoundField()
            field.DataField = "PTD_DOB"
            field.HeaderText = "DOB"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(3, 2)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    <label class=""spnPatientName"" title='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                        ")
            ctrl.SetStaticString(2, "</label>" & vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control26
            Return ctrl
        End Function

        Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("PtLocalAddress"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("PtLocalAddress"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control26()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control25), Nothing)
            field.HeaderText = "Address"
            __BuildControl__control27(field.HeaderStyle)
            __BuildControl__control28(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As BoundField
            Dim field As New BoundField()
            field.DataField = "PTC_LOPHONE"
            field.HeaderText = "Phone"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As BoundField
            Dim field As New BoundField()
            field.DataField = "PTC_MOBILE"
            field.HeaderText = "Mobile No"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(3, 2)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    <label class=""spnPatientName"" title='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                        ")
            ctrl.SetStaticString(2, "</label>" & vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control33
            Return ctrl
        End Function

        Public Sub __DataBind__control33(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("PTC_EMAIL"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("PTC_EMAIL"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control33()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control32), Nothing)
            field.HeaderText = "Email"
            __BuildControl__control34(field.HeaderStyle)
            __BuildControl__control35(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As BoundField
            Dim field As New BoundField()
            field.DataField = "PTC_NATIONALITY"
            field.HeaderText = "Nationality"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As BoundField
            Dim field As New BoundField()
            field.DataField = "PTC_CIVILCARDNO"
            field.HeaderText = "National ID"
            field.Visible = False
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As BoundField
            Dim field As New BoundField()
            field.DataField = "PtAddress"
            field.HeaderText = "Permanent Address"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As BoundField
            Dim field As New BoundField()
            field.DataField = "EmployeeID"
            field.HeaderText = "Employee ID"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As BoundField
            Dim field As New BoundField()
            field.DataField = "BLOODGROUP"
            field.HeaderText = "Blood Group"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As BoundField
            Dim field As New BoundField()
            field.DataField = "Occupation"
            field.HeaderText = "Occupation"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As BoundField
            Dim field As New BoundField()
            field.DataField = "Religion"
            field.HeaderText = "Religion"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As BoundField
            Dim field As New BoundField()
            field.DataField = "Region"
            field.HeaderText = "Region"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LastVisitedDoctor"
            ctrl.CssClass = "spnPatientName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control46
            Return ctrl
        End Function

        Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            CType(target, IAttributeAccessor).SetAttribute("title", Convert.ToString(Me.Eval("LastVisitedDoctor"), CultureInfo.CurrentCulture))
            target.Text = HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("LastVisitedDoctor"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control45(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim doctorLabel As Label = __BuildControl__control46()
            parser.AddParsedSubObject(doctorLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control47(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control48(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control45), Nothing)
            field.HeaderText = "Last Visited Doctor"
            __BuildControl__control47(field.HeaderStyle)
            __BuildControl__control48(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As BoundField
            Dim field As New BoundField()
            field.DataField = "ORGANISATION"
            field.HeaderText = "Organisation"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As BoundField
            Dim field As New BoundField()
            field.DataField = "Guardian"
            field.HeaderText = "Guardian"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Imgpteditbtn"
            ctrl.ToolTip = "Edit patient"
            ctrl.CssClass = "imgPtedit NewButton"
            ctrl.Width = New Unit(16.0, UnitType.Pixel)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-top: 0px; padding: 2px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("src", "../img/patient.png")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control53
            Return ctrl
        End Function

        Public Sub __DataBinding__control53(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            CType(target, IAttributeAccessor).SetAttribute("data-ptno", Convert.ToString(container.DataItem("PT_NO"), CultureInfo.CurrentCulture))
            CType(target, IAttributeAccessor).SetAttribute("data-docode", Convert.ToString(container.DataItem("DO_CODE"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control52(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim editButton As ImageButton = __BuildControl__control53()
            parser.AddParsedSubObject(editButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control54(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control55(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "PInfoTd"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control52), Nothing)
            field.HeaderText = "Edit"
            field.Visible = True
            field.AccessibleHeaderText = "Edit"
            __BuildControl__control54(field.HeaderStyle)
            __BuildControl__control55(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ImageButton1"
            ctrl.CssClass = "imgPtMsg NewButton"
            ctrl.Width = New Unit(16.0, UnitType.Pixel)
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Patient Message")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 14px; margin-top: 0px;" & vbCrLf & "                                        padding: 2px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("src", "../img/PatientMessages.png")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control58
            Return ctrl
        End Function

        Public Sub __DataBinding__control58(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            CType(target, IAttributeAccessor).SetAttribute("data-ptno", Convert.ToString(container.DataItem("PT_NO"), CultureInfo.CurrentCulture))
            CType(target, IAttributeAccessor).SetAttribute("data-docode", Convert.ToString(container.DataItem("DO_CODE"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control57(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim messageButton As ImageButton = __BuildControl__control58()
            parser.AddParsedSubObject(messageButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control59(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control60(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "PInfoTd"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control57), Nothing)
            field.HeaderText = "Message"
            field.Visible = False
            field.AccessibleHeaderText = "Message"
            __BuildControl__control59(field.HeaderStyle)
            __BuildControl__control60(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control62(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <img id='btnInfo' style=""margin-left:4px;padding: 2px;"" src='../img/Letters.png' class='btnclass btnpatientrecord NewButton' alt='' title='Print patient record' />" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control63(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control64(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "BtnSticker"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control62), Nothing)
            field.HeaderText = "PatientRecord"
            field.Visible = True
            field.AccessibleHeaderText = ""
            __BuildControl__control63(field.HeaderStyle)
            __BuildControl__control64(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control66(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <img id='BtnSticker' src='../img/print.png' style=""padding: 2px;"" class='btnclass NewButton' alt='' title='Print sticker' />" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control67(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control68(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "BtnSticker"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control66), Nothing)
            field.HeaderText = "Print"
            field.Visible = True
            field.AccessibleHeaderText = "Print sticker"
            __BuildControl__control67(field.HeaderStyle)
            __BuildControl__control68(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control70(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <img id='btnConcentDetail' src='../img/concent.png' style=""padding: 2px;"" class='btnConcent NewButton' alt='' title='Print Concent Form' />" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control71(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "btnConcentHead"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control72(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "BtnSticker btnConcentItem"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control70), Nothing)
            field.HeaderText = "Concent Form"
            field.Visible = True
            field.AccessibleHeaderText = "Print Concent Form"
            __BuildControl__control71(field.HeaderStyle)
            __BuildControl__control72(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(3, 2)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    <label class=""spnPatientName"" title='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                        ")
            ctrl.SetStaticString(2, "</label>" & vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control75
            Return ctrl
        End Function

        Public Sub __DataBind__control75(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("MHC_DESC"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("MHC_DESC"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control74(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control75()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control76(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control77(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control73() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control74), Nothing)
            field.HeaderText = "Hospital"
            __BuildControl__control76(field.HeaderStyle)
            __BuildControl__control77(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control80() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    <img id=""imgPatFlag""  src='../img/treatindication.png' class=""PatFlag""  ")
            ctrl.SetStaticString(1, " />                                       " & vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control80
            Return ctrl
        End Function

        Public Sub __DataBind__control80(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.SetDataBoundString(0, Convert.ToString(IIf(Me.Eval("PTC_PTFLAG").ToString() = "Y", "", "style='display:none;'"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control79(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control80()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control81(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control82(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control78() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control79), Nothing)
            field.HeaderText = ""
            __BuildControl__control81(field.HeaderStyle)
            __BuildControl__control82(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As DataControlFieldCollection)
            Dim slNoField As TemplateField = __BuildControl__control10()
            __ctrl.Add(slNoField)
            Dim patientIdField As BoundField = __BuildControl__control13()
            __ctrl.Add(patientIdField)
            Dim nameField As TemplateField = __BuildControl__control14()
            __ctrl.Add(nameField)
            Dim genderField As BoundField = __BuildControl__control22()
            __ctrl.Add(genderField)
            Dim dobField As BoundField = __BuildControl__control23()
            __ctrl.Add(dobField)
            Dim addressField As TemplateField = __BuildControl__control24()
            __ctrl.Add(addressField)
            Dim phoneField As BoundField = __BuildControl__control29()
            __ctrl.Add(phoneField)
            Dim mobileField As BoundField = __BuildControl__control30()
            __ctrl.Add(mobileField)
            Dim emailField As TemplateField = __BuildControl__control31()
            __ctrl.Add(emailField)
            Dim nationalityField As BoundField = __BuildControl__control36()
            __ctrl.Add(nationalityField)
            Dim nationalIdField As BoundField = __BuildControl__control37()
            __ctrl.Add(nationalIdField)
            Dim permanentAddressField As BoundField = __BuildControl__control38()
            __ctrl.Add(permanentAddressField)
            Dim employeeIdField As BoundField = __BuildControl__control39()
            __ctrl.Add(employeeIdField)
            Dim bloodGroupField As BoundField = __BuildControl__control40()
            __ctrl.Add(bloodGroupField)
            Dim occupationField As BoundField = __BuildControl__control41()
            __ctrl.Add(occupationField)
            Dim religionField As BoundField = __BuildControl__control42()
            __ctrl.Add(religionField)
            Dim regionField As BoundField = __BuildControl__control43()
            __ctrl.Add(regionField)
            Dim lastDoctorField As TemplateField = __BuildControl__control44()
            __ctrl.Add(lastDoctorField)
            Dim organisationField As BoundField = __BuildControl__control49()
            __ctrl.Add(organisationField)
            Dim guardianField As BoundField = __BuildControl__control50()
            __ctrl.Add(guardianField)
            Dim editField As TemplateField = __BuildControl__control51()
            __ctrl.Add(editField)
            Dim messageField As TemplateField = __BuildControl__control56()
            __ctrl.Add(messageField)
            Dim patientRecordField As TemplateField = __BuildControl__control61()
            __ctrl.Add(patientRecordField)
            Dim printField As TemplateField = __BuildControl__control65()
            __ctrl.Add(printField)
            Dim consentField As TemplateField = __BuildControl__control69()
            __ctrl.Add(consentField)
            Dim hospitalField As TemplateField = __BuildControl__control73()
            __ctrl.Add(hospitalField)
            Dim flagField As TemplateField = __BuildControl__control78()
            __ctrl.Add(flagField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlgrdPatients() As GridView
            Dim ctrl As New GridView()
            grdPatients = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "grdPatients"
            ctrl.CssClass = "CommonTable dataTable grdPatient"
            ctrl.BorderStyle = BorderStyle.None
            ctrl.CellSpacing = 0
            ctrl.CellPadding = 0
            ctrl.AllowPaging = True
            ctrl.AutoGenerateColumns = False
            ctrl.PageSize = 10
            ctrl.GridLines = GridLines.None
            ctrl.Width = New Unit(100.0, UnitType.Percentage)
            __BuildControl__control4(ctrl.RowStyle)
            __BuildControl__control5(ctrl.AlternatingRowStyle)
            __BuildControl__control6(ctrl.HeaderStyle)
            __BuildControl__control7(ctrl.PagerSettings)
            __BuildControl__control8(ctrl.PagerStyle)
            __BuildControl__control9(ctrl.Columns)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSearchListDiv() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            SearchListDiv = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "SearchListDiv"
            ctrl.SetAttribute("class", "LGBorder")
            ctrl.SetAttribute("style", "margin-top: 4px; height: 100%;" & vbCrLf & "                    overflow: auto; width: 100%; display: none;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim accountCodeHidden As HtmlInputHidden = __BuildControlhdnAccntCode()
            parser.AddParsedSubObject(accountCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim patientsGrid As GridView = __BuildControlgrdPatients()
            parser.AddParsedSubObject(patientsGrid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClose() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            btnClose = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("class", "dsplay_btn_close")
            ctrl.ID = "btnClose"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <img src=""../Img/boxclose.png"">"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptId() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptId = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptId"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptName() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptName = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptName"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptGender() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptGender = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptGender"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptDbo() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptDbo = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptDbo"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptAdd() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptAdd = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptAdd"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptPh() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptPh = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptPh"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptMob() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptMob = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptMob"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptEmail() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptEmail = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptEmail"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptEid() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptEid = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptEid"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptBg() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptBg = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptBg"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptOcu() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptOcu = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptOcu"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptRelg() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptRelg = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptRelg"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptReg() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptReg = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptReg"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptLasdoc() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptLasdoc = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptLasdoc"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptLocAdd() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptLocAdd = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptLocAdd"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptNat() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptNat = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptNat"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptnaid() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptnaid = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptnaid"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptOrg() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptOrg = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptOrg"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlptmessage() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ptmessage = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "ptmessage"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkGuardian() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            chkGuardian = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "chkGuardian"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlChkhospital() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            Chkhospital = ctrl
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "checkbox")
            ctrl.ID = "Chkhospital"
            ctrl.SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnOK() As HtmlButton
            Dim ctrl As New HtmlButton()
            btnOK = ctrl
            ctrl.ID = "btnOK"
            ctrl.SetAttribute("class", "NewButton")
            ctrl.SetAttribute("type", "submit")
            ctrl.SetAttribute("style", "position: absolute;" & vbCrLf & "                                    right: 10px; top: 10px; width: 50px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    OK" & vbCrLf & "                                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtndivok() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("ul")
            btndivok = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btndivok"
            ctrl.SetAttribute("class", "ftr_btn")
            ctrl.Visible = True
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <li>" & vbCrLf & "                                "))
            Dim okButton As HtmlButton = __BuildControlbtnOK()
            parser.AddParsedSubObject(okButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </li>" & vbCrLf & "                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control83(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = ""
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control84(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = ""
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control85(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = ""
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control86(ByVal __ctrl As PagerSettings)
            __ctrl.Mode = PagerButtons.NumericFirstLast
            __ctrl.FirstPageText = "First"
            __ctrl.NextPageText = "Next"
            __ctrl.PreviousPageText = "Prev."
            __ctrl.LastPageText = "Last"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control87(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "pgr"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control91() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                ")
            ctrl.SetStaticString(1, vbCrLf & "                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control91
            Return ctrl
        End Function

        Public Sub __DataBind__control91(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.SetDataBoundString(0, Convert.ToString(container.DataItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control90(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control91()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control89() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control90), Nothing)
            field.HeaderText = "Sl#"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control92() As BoundField
            Dim field As New BoundField()
            field.DataField = "PT_NO"
            field.HeaderText = "Patient No"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control95() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "hidden")
            ctrl.ID = "hdnvscslno"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control95
            Return ctrl
        End Function

        Public Sub __DataBinding__control95(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Me.Eval("VSC_SLNO"), CultureInfo.CurrentCulture)
            target.SetAttribute("data-vscslno", Convert.ToString(container.DataItem("VSC_SLNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control96() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            ctrl.SetAttribute("type", "hidden")
            ctrl.ID = "hdnrpcslno"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control96
            Return ctrl
        End Function

        Public Sub __DataBinding__control96(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(Me.Eval("RPC_SLNO"), CultureInfo.CurrentCulture)
            target.SetAttribute("data-rpcslno", Convert.ToString(container.DataItem("RPC_SLNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control97() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "PTC_PTNAME"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control97
            Return ctrl
        End Function

        Public Sub __DataBinding__control97(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Text = HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Salutation").ToString().Replace(".", "") & ". " & Me.Eval("PTC_PTNAME"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control94(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim vscHidden As HtmlInputHidden = __BuildControl__control95()
            parser.AddParsedSubObject(vscHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim rpcHidden As HtmlInputHidden = __BuildControl__control96()
            parser.AddParsedSubObject(rpcHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim nameLabel As Label = __BuildControl__control97()
            parser.AddParsedSubObject(nameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control98(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control99(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "PInfoTd"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control100(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Width = New Unit(30.0, UnitType.Pixel)
            __ctrl.Font.Names = New String() {"Arial"}
            __ctrl.Height = New Unit(2.8299999237060547, UnitType.Ex)
            __ctrl.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control101(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "PInfoTd"
            __ctrl.Width = New Unit(25.0, UnitType.Pixel)
            __ctrl.Font.Names = New String() {"Arial"}
            __ctrl.Height = New Unit(2.8299999237060547, UnitType.Ex)
            __ctrl.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control93() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control94), Nothing)
            field.HeaderText = "Name"
            __BuildControl__control98(field.HeaderStyle)
            __BuildControl__control100(field.HeaderStyle)
            __BuildControl__control99(field.ItemStyle)
            __BuildControl__control101(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control102() As BoundField
            Dim field As New BoundField()
            field.DataField = "PTC_SEX"
            field.HeaderText = "Gender"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control103() As BoundField
            Dim field As New BoundField()
            field.DataField = "PTD_DOB"
            field.HeaderText = "DOB"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control104() As BoundField
            Dim field As New BoundField()
            field.DataField = "PtLocalAddress"
            field.HeaderText = "Address"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control105() As BoundField
            Dim field As New BoundField()
            field.DataField = "PTC_LOPHONE"
            field.HeaderText = "Phone"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control106() As BoundField
            Dim field As New BoundField()
            field.DataField = "PTC_MOBILE"
            field.HeaderText = "Mobile No"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control107() As BoundField
            Dim field As New BoundField()
            field.DataField = "PTC_EMAIL"
            field.HeaderText = "Email"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control108() As BoundField
            Dim field As New BoundField()
            field.DataField = "PTC_NATIONALITY"
            field.HeaderText = "Nationality"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control109() As BoundField
            Dim field As New BoundField()
            field.DataField = "PTC_CIVILCARDNO"
            field.HeaderText = "National ID"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control110() As BoundField
            Dim field As New BoundField()
            field.DataField = "PtAddress"
            field.HeaderText = "Permanent Address"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control111() As BoundField
            Dim field As New BoundField()
            field.DataField = "EmployeeID"
            field.HeaderText = "EmployeeID"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control112() As BoundField
            Dim field As New BoundField()
            field.DataField = "BLOODGROUP"
            field.HeaderText = "Blood Group"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control113() As BoundField
            Dim field As New BoundField()
            field.DataField = "Occupation"
            field.HeaderText = "Occupation"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control114() As BoundField
            Dim field As New BoundField()
            field.DataField = "Religion"
            field.HeaderText = "Religion"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control115() As BoundField
            Dim field As New BoundField()
            field.DataField = "Region"
            field.HeaderText = "Region"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control118() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LastVisitedDoctor"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control118
            Return ctrl
        End Function

        Public Sub __DataBinding__control118(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Text = HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("LastVisitedDoctor"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control117(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim doctorLabel As Label = __BuildControl__control118()
            parser.AddParsedSubObject(doctorLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control119(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control120(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "PInfoTd"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control116() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control117), Nothing)
            field.HeaderText = "Last Visited Doctor"
            __BuildControl__control119(field.HeaderStyle)
            __BuildControl__control120(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control121() As BoundField
            Dim field As New BoundField()
            field.DataField = "ORGANISATION"
            field.HeaderText = "Organisation"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control124() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ImageButton2"
            ctrl.CssClass = "imgPtMsg NewButton"
            ctrl.Width = New Unit(16.0, UnitType.Pixel)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 14px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("src", "img/PatientMessages.png")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control124
            Return ctrl
        End Function

        Public Sub __DataBinding__control124(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            CType(target, IAttributeAccessor).SetAttribute("data-ptno", Convert.ToString(container.DataItem("PT_NO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control123(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim messageButton As ImageButton = __BuildControl__control124()
            parser.AddParsedSubObject(messageButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control125(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control126(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "PInfoTd"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control122() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control123), Nothing)
            field.HeaderText = "Message"
            field.Visible = True
            field.AccessibleHeaderText = "Message"
            __BuildControl__control125(field.HeaderStyle)
            __BuildControl__control126(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control127() As BoundField
            Dim field As New BoundField()
            field.DataField = "PT_MH_CODE"
            field.HeaderText = "Hospital"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control88(ByVal __ctrl As DataControlFieldCollection)
            Dim slNoField As TemplateField = __BuildControl__control89()
            __ctrl.Add(slNoField)
            Dim patientNoField As BoundField = __BuildControl__control92()
            __ctrl.Add(patientNoField)
            Dim nameField As TemplateField = __BuildControl__control93()
            __ctrl.Add(nameField)
            Dim genderField As BoundField = __BuildControl__control102()
            __ctrl.Add(genderField)
            Dim dobField As BoundField = __BuildControl__control103()
            __ctrl.Add(dobField)
            Dim addressField As BoundField = __BuildControl__control104()
            __ctrl.Add(addressField)
            Dim phoneField As BoundField = __BuildControl__control105()
            __ctrl.Add(phoneField)
            Dim mobileField As BoundField = __BuildControl__control106()
            __ctrl.Add(mobileField)
            Dim emailField As BoundField = __BuildControl__control107()
            __ctrl.Add(emailField)
            Dim nationalityField As BoundField = __BuildControl__control108()
            __ctrl.Add(nationalityField)
            Dim nationalIdField As BoundField = __BuildControl__control109()
            __ctrl.Add(nationalIdField)
            Dim permanentAddressField As BoundField = __BuildControl__control110()
            __ctrl.Add(permanentAddressField)
            Dim employeeIdField As BoundField = __BuildControl__control111()
            __ctrl.Add(employeeIdField)
            Dim bloodGroupField As BoundField = __BuildControl__control112()
            __ctrl.Add(bloodGroupField)
            Dim occupationField As BoundField = __BuildControl__control113()
            __ctrl.Add(occupationField)
            Dim religionField As BoundField = __BuildControl__control114()
            __ctrl.Add(religionField)
            Dim regionField As BoundField = __BuildControl__control115()
            __ctrl.Add(regionField)
            Dim lastDoctorField As TemplateField = __BuildControl__control116()
            __ctrl.Add(lastDoctorField)
            Dim organisationField As BoundField = __BuildControl__control121()
            __ctrl.Add(organisationField)
            Dim messageField As TemplateField = __BuildControl__control122()
            __ctrl.Add(messageField)
            Dim hospitalField As BoundField = __BuildControl__control127()
            __ctrl.Add(hospitalField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlgrddummypsearch() As GridView
            Dim ctrl As New GridView()
            grddummypsearch = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "grddummypsearch"
            ctrl.CssClass = "CommonTable dataTable"
            ctrl.BorderStyle = BorderStyle.None
            ctrl.CellSpacing = 0
            ctrl.CellPadding = 0
            ctrl.AllowPaging = True
            ctrl.AutoGenerateColumns = False
            ctrl.PageSize = 10
            ctrl.GridLines = GridLines.None
            ctrl.Width = New Unit(100.0, UnitType.Percentage)
            ctrl.Height = New Unit(400.0, UnitType.Pixel)
            ctrl.Visible = False
            __BuildControl__control83(ctrl.AlternatingRowStyle)
            __BuildControl__control84(ctrl.RowStyle)
            __BuildControl__control85(ctrl.HeaderStyle)
            __BuildControl__control86(ctrl.PagerSettings)
            __BuildControl__control87(ctrl.PagerStyle)
            __BuildControl__control88(ctrl.Columns)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim searchDiv As HtmlGenericControl = __BuildControlPatientSearch()
            parser.AddParsedSubObject(searchDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <!--End of Search Div-->" & vbCrLf & "                "))
            Dim listDiv As HtmlGenericControl = __BuildControlSearchListDiv()
            parser.AddParsedSubObject(listDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2058, 287, True))
            Dim closeDiv As HtmlGenericControl = __BuildControlbtnClose()
            parser.AddParsedSubObject(closeDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""clear"">" & vbCrLf & "                    </div>" & vbCrLf & "                    <table width=""95%"" cellpadding=""2"" cellspacing=""0"">" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            Dim idCheck As HtmlInputCheckBox = __BuildControlptId()
            parser.AddParsedSubObject(idCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2345, 280, True))
            Dim nameCheck As HtmlInputCheckBox = __BuildControlptName()
            parser.AddParsedSubObject(nameCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2625, 284, True))
            Dim genderCheck As HtmlInputCheckBox = __BuildControlptGender()
            parser.AddParsedSubObject(genderCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2909, 280, True))
            Dim dobCheck As HtmlInputCheckBox = __BuildControlptDbo()
            parser.AddParsedSubObject(dobCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3189, 274, True))
            Dim addressCheck As HtmlInputCheckBox = __BuildControlptAdd()
            parser.AddParsedSubObject(addressCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3463, 278, True))
            Dim phoneCheck As HtmlInputCheckBox = __BuildControlptPh()
            parser.AddParsedSubObject(phoneCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3741, 336, True))
            Dim mobileCheck As HtmlInputCheckBox = __BuildControlptMob()
            parser.AddParsedSubObject(mobileCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4077, 277, True))
            Dim emailCheck As HtmlInputCheckBox = __BuildControlptEmail()
            parser.AddParsedSubObject(emailCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4354, 278, True))
            Dim eidCheck As HtmlInputCheckBox = __BuildControlptEid()
            parser.AddParsedSubObject(eidCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4632, 282, True))
            Dim bloodGroupCheck As HtmlInputCheckBox = __BuildControlptBg()
            parser.AddParsedSubObject(bloodGroupCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4914, 281, True))
            Dim occupationCheck As HtmlInputCheckBox = __BuildControlptOcu()
            parser.AddParsedSubObject(occupationCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5195, 281, True))
            Dim religionCheck As HtmlInputCheckBox = __BuildControlptRelg()
            parser.AddParsedSubObject(religionCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5476, 341, True))
            Dim regionCheck As HtmlInputCheckBox = __BuildControlptReg()
            parser.AddParsedSubObject(regionCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5817, 277, True))
            Dim lastDoctorCheck As HtmlInputCheckBox = __BuildControlptLasdoc()
            parser.AddParsedSubObject(lastDoctorCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6094, 293, True))
            Dim localAddressCheck As HtmlInputCheckBox = __BuildControlptLocAdd()
            parser.AddParsedSubObject(localAddressCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6387, 291, True))
            Dim nationalityCheck As HtmlInputCheckBox = __BuildControlptNat()
            parser.AddParsedSubObject(nationalityCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6678, 282, True))
            Dim nationalIdCheck As HtmlInputCheckBox = __BuildControlptnaid()
            parser.AddParsedSubObject(nationalIdCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6960, 283, True))
            Dim organisationCheck As HtmlInputCheckBox = __BuildControlptOrg()
            parser.AddParsedSubObject(organisationCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7243, 283, True))
            Dim messageCheck As HtmlInputCheckBox = __BuildControlptmessage()
            parser.AddParsedSubObject(messageCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7526, 324, True))
            Dim guardianCheck As HtmlInputCheckBox = __BuildControlchkGuardian()
            parser.AddParsedSubObject(guardianCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7850, 313, True))
            Dim hospitalCheck As HtmlInputCheckBox = __BuildControlChkhospital()
            parser.AddParsedSubObject(hospitalCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8163, 386, True))
            Dim okList As HtmlGenericControl = __BuildControlbtndivok()
            parser.AddParsedSubObject(okList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "                "))
            Dim dummyGrid As GridView = __BuildControlgrddummypsearch()
            parser.AddParsedSubObject(dummyGrid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""DivPatInfo"" class=""LGShadow LGBorder"" style=""display: none;"">" & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control129() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnPatientSearch"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control130() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnClear"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control128(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim searchTrigger As AsyncPostBackTrigger = __BuildControl__control129()
            __ctrl.Add(searchTrigger)
            Dim clearTrigger As AsyncPostBackTrigger = __BuildControl__control130()
            __ctrl.Add(clearTrigger)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            UpdatePanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control3))
            ctrl.ID = "UpdatePanel1"
            __BuildControl__control128(ctrl.Triggers)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnViewColumn() As HtmlButton
            Dim ctrl As New HtmlButton()
            btnViewColumn = ctrl
            ctrl.ID = "btnViewColumn"
            ctrl.SetAttribute("class", "NewButton")
            ctrl.SetAttribute("style", "height: 30px; width: 160px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        Change Column Visibility"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnExportExcel() As HtmlButton
            Dim ctrl As New HtmlButton()
            btnExportExcel = ctrl
            ctrl.ID = "btnExportExcel"
            ctrl.SetAttribute("class", "NewButton")
            ctrl.SetAttribute("style", "height: 30px;" & vbCrLf & "                        width: 160px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        Export to Excel" & vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnDiv() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("ul")
            btnDiv = ctrl
            ctrl.ID = "btnDiv"
            ctrl.SetAttribute("style", "margin-top: -11px; text-align: right;")
            ctrl.SetAttribute("class", "ftr_btn")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <li>" & vbCrLf & "                    "))
            Dim viewColumnButton As HtmlButton = __BuildControlbtnViewColumn()
            parser.AddParsedSubObject(viewColumnButton)
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & "                <li>" & vbCrLf & "                    "))
            Dim exportButton As HtmlButton = __BuildControlbtnExportExcel()
            parser.AddParsedSubObject(exportButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8549, 316, True))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivdemmy() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divdemmy = ctrl
            ctrl.ID = "divdemmy"
            ctrl.SetAttribute("class", "LGBorder")
            ctrl.SetAttribute("style", "position: fixed;" & vbCrLf & "            bottom: -4px; left: 0px; box-sizing: border-box; width: 100%; padding: 10px;" & vbCrLf & "            margin-top: 12px; height: 45px; background-color: #f1f1f1; display: none; text-align: right;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim buttonList As HtmlGenericControl = __BuildControlbtnDiv()
            parser.AddParsedSubObject(buttonList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlfrmPatientSearch() As HtmlForm
            Dim ctrl As New HtmlForm()
            frmPatientSearch = ctrl
            ctrl.ID = "frmPatientSearch"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim scriptManagerCtrl As ScriptManager = __BuildControlScriptManger1()
            parser.AddParsedSubObject(scriptManagerCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim progressCtrl As UpdateProgress = __BuildControlUpdateProgess1()
            parser.AddParsedSubObject(progressCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim heightHidden As HtmlInputHidden = __BuildControlhidHeight()
            parser.AddParsedSubObject(heightHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "             "))
            Dim editingHidden As HtmlInputHidden = __BuildControlhidPatientEditing()
            parser.AddParsedSubObject(editingHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8865, 420, True))
            Dim panel As UpdatePanel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim footerDiv As HtmlGenericControl = __BuildControldivdemmy()
            parser.AddParsedSubObject(footerDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9285, 574, True))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As op_patientsearch_aspx)
            __ctrl.EnableEventValidation = False
            Me.InitializeCulture()
            Dim pageForm As HtmlForm = __BuildControlfrmPatientSearch()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(pageForm)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
        End Sub

        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 9859, 1101, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("From")))
            Me.WriteUTF8ResourceString(__w, 10960, 3361, True)
            __w.Write(Session("HoCode").ToString())
            Me.WriteUTF8ResourceString(__w, 14321, 2549, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Module")))
            Me.WriteUTF8ResourceString(__w, 16870, 543, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("NewRegFrom")))
            Me.WriteUTF8ResourceString(__w, 17413, 2374, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("From")))
            Me.WriteUTF8ResourceString(__w, 19787, 6898, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Module")))
            __w.Write("');" & vbCrLf & "                }" & vbCrLf & "                else if ($('#hdnfrom').val() == ""registration"") {" & vbCrLf & "                    if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("NewRegFrom")))
            __w.Write("' == ""BL"") {" & vbCrLf & "                        window.parent.$(""#iFrameSearch"").attr(""src"", ""../OP/Registration.aspx?Type=R&NewRegFrom=BL&FromBL=Y&ManualRefDr="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("ManualRefDr")))
            __w.Write("' + ""&FeeRecheck="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("ManualRefDr")))
            Me.WriteUTF8ResourceString(__w, 26685, 1209, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("From")))
            Me.WriteUTF8ResourceString(__w, 27894, 468, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 28362, 896, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 29258, 636, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 29894, 1028, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            __w.Write("' == ""MRD"") {" & vbCrLf & "                    var wWidth = $(window).width() - 50;" & vbCrLf & "                    var wHeight = $(window).height() - 60;" & vbCrLf & "                }" & vbCrLf & "                else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("from")))
            __w.Write("' == ""visitregsearch"" || '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("from")))
            Me.WriteUTF8ResourceString(__w, 30922, 823, True)
            __w.Write(btnOK.ClientID)
            __w.Write("').trigger(""click"");" & vbCrLf & "                        if ($('#hdnfrom').val() == ""chartissue"" || '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 31745, 604, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            __w.Write("';" & vbCrLf & "                if ($('#hdnfrom').val() == ""chartissue"" || '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 32349, 991, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            __w.Write("' == ""MRD"") {" & vbCrLf & "                    var wWidth = $(window).width() - 50;" & vbCrLf & "                    var wHeight = $(window).height() - 60;" & vbCrLf & "                }" & vbCrLf & "                else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("from")))
            __w.Write("' == ""visitregsearch"" || '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("from")))
            Me.WriteUTF8ResourceString(__w, 33340, 823, True)
            __w.Write(btnOK.ClientID)
            __w.Write("').trigger(""click"");" & vbCrLf & "                        if ($('#hdnfrom').val() == ""chartissue"" || '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 34163, 604, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            __w.Write("';" & vbCrLf & "                if ($('#hdnfrom').val() == ""chartissue"" || '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 34767, 996, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            __w.Write("' == ""MRD"") {" & vbCrLf & "                    var wWidth = $(window).width() - 50;" & vbCrLf & "                    var wHeight = $(window).height() - 60;" & vbCrLf & "                }" & vbCrLf & "                else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("from")))
            __w.Write("' == ""visitregsearch"" || '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("from")))
            Me.WriteUTF8ResourceString(__w, 35763, 822, True)
            __w.Write(btnOK.ClientID)
            __w.Write("').trigger(""click"");" & vbCrLf & "                        if ($('#hdnfrom').val() == ""chartissue"" || '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 36585, 659, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 37244, 1031, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 38275, 2433, True)
            __w.Write(btnOK.ClientID)
            __w.Write("').trigger(""click"");" & vbCrLf & "//                    if ($('#hdnfrom').val() == ""chartissue"" || '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 40708, 5739, True)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1703558717
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
