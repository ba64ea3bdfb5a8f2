Option Explicit On

Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class mrd_patientlinking_aspx
        Inherits Global.MRD_PatientLinking

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/MRD/PatientLinking.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/MRD/PatientLinking.aspx"
                dependencies(1) = "~/MRD/PatientLinking.aspx.vb"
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

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlMeta
            Dim ctrl As New HtmlMeta()
            CType(ctrl, IAttributeAccessor).SetAttribute("http-equiv", "Content-Type")
            ctrl.Content = "text/html; charset=utf-8"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Patient Linking"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim ctrl As New HtmlHead("head")
            Dim meta As HtmlMeta = __BuildControl__control3()
            Dim title As HtmlTitle
            Dim styleLink As HtmlLink
            Dim jqueryLink As HtmlLink
            Dim recordLink As HtmlLink
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(meta)
            title = __BuildControl__control4()
            parser.AddParsedSubObject(title)
            styleLink = __BuildControl__control5()
            parser.AddParsedSubObject(styleLink)
            jqueryLink = __BuildControl__control6()
            parser.AddParsedSubObject(jqueryLink)
            recordLink = __BuildControl__control7()
            parser.AddParsedSubObject(recordLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 3662, True))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As New ScriptManager()
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "             <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                Working...Please Wait...</div>" & vbCrLf & "           "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlupdateProgress1() As UpdateProgress
            Dim ctrl As New UpdateProgress()
            updateProgress1 = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control8))
            ctrl.ID = "updateProgress1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnval() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnval = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnval"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnMode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnMode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnFillRptr() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            btnFillRptr = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnFillRptr"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientID() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtPatientID = ctrl
            ctrl.Name = "txtPatientID"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory textpatient")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtPatientID"
            ctrl.MaxLength = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 86%;color:Black")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Patient ID")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientName() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtPatientName = ctrl
            ctrl.Name = "txtPatientName"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtPatientName"
            CType(ctrl, IAttributeAccessor).SetAttribute("onmouseover", "copyToTextBox();")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "textbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 76%;color:Black;border: 1px solid #898A8B;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtAge() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtAge = ctrl
            ctrl.Name = "txtAge"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtAge"
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "textbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70%;color:Black;border: 1px solid #898A8B;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidYearAge() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidYearAge = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidYearAge"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtGender() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtGender = ctrl
            ctrl.Name = "txtGender"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtGender"
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "textbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;color:Black;border: 1px solid #898A8B;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtMobile() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtMobile = ctrl
            ctrl.Name = "txtMobile"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtMobile"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "textbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("onmouseover", "copyToTextBox();")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 66%;color:Black;border: 1px solid #898A8B;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtAddress() As HtmlTextArea
            Dim ctrl As New HtmlTextArea()
            txtAddress = ctrl
            ctrl.Name = "txtAddress"
            ctrl.Rows = 3
            ctrl.Disabled = True
            ctrl.ID = "txtAddress"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", " width: 75%;" & vbCrLf & "                                                          max-width: 1200px;resize: none;color:Black;border: 1px solid #898A8B;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "textbox")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidAddress1() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidAddress1 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            ctrl.ID = "hidAddress1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As Button
            Dim ctrl As New Button()
            btnSearch = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnSearch"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 154px; margin-left: 5px;height:30px;" & vbCrLf & "                                                        font-size: 12px;border: 1px solid #898A8B;")
            ctrl.Text = "Address wise relative list"
            ctrl.Enabled = False
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnClear() As HtmlButton
            Dim ctrl As New HtmlButton()
            btnClear = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnClear"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", " margin-left: 5px;height:30px;" & vbCrLf & "                                                        font-size: 12px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "c")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        Clear[Alt+C] "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3662, 1085, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                                <tr class=""TableData"" style=""height: 30px;cursor: auto;"">" & vbCrLf & "                                                    <td style=""padding-left:6px"">" & vbCrLf & "                                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                                        ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control12
            Return ctrl
        End Function

        Public Sub __DataBind__control12(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSLno"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control13
            Return ctrl
        End Function

        Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(10, 9)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td>" & vbCrLf & "                                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td title='")
            ctrl.SetStaticString(2, "' >" & vbCrLf & "                                                      <span class=""spnPatientName"">  ")
            ctrl.SetStaticString(3, "</span>" & vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td title='")
            ctrl.SetStaticString(4, "' >" & vbCrLf & "                                                       <span class=""spnPatientName"">  ")
            ctrl.SetStaticString(5, "</span>" & vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td title='")
            ctrl.SetStaticString(6, "'>" & vbCrLf & "                                                      <span class=""spnPatientName"">  ")
            ctrl.SetStaticString(7, "</span>" & vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td>" & vbCrLf & "                                                        ")
            ctrl.SetStaticString(8, vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td nowrap>" & vbCrLf & "                                                        ")
            ctrl.SetStaticString(9, vbCrLf & "                                                        ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control14
            Return ctrl
        End Function

        Public Sub __DataBind__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PatientNo"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PatientName"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PatientName"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(3, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("AgeGender").ToString(), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(4, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("AgeGender").ToString(), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(5, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("Address"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(6, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("Address"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(7, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("Mobile"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(8, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("Relation"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As ListItem
            Dim item As New ListItem()
            item.Value = ""
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As ListItem
            Dim item As New ListItem()
            item.Value = "FT"
            item.Text = "Father"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As ListItem
            Dim item As New ListItem()
            item.Value = "MT"
            item.Text = "Mother"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As ListItem
            Dim item As New ListItem()
            item.Value = "CD"
            item.Text = "Child"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As ListItem
            Dim item As New ListItem()
            item.Value = "HB"
            item.Text = "Husband"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As ListItem
            Dim item As New ListItem()
            item.Value = "WF"
            item.Text = "Wife"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As ListItem
            Dim item As New ListItem()
            item.Value = "UL"
            item.Text = "Uncle"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As ListItem
            Dim item As New ListItem()
            item.Value = "SF"
            item.Text = "Self"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As ListItem
            Dim item As New ListItem()
            item.Value = "DR"
            item.Text = "Donor"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As ListItem
            Dim item As New ListItem()
            item.Value = "SG"
            item.Text = "Surrogate"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlSelect
            Dim ctrl As New ListItemsHtmlSelect()
            ctrl.TemplateControl = Me
            ctrl.Name = "cmbRelation"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ctrl.ID = "cmbRelation"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90px;")
            Dim emptyItem As ListItem = __BuildControl__control16()
            Dim surrogateItem, fatherItem, motherItem, childItem, husbandItem, wifeItem, uncleItem, selfItem, donorItem As ListItem
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(emptyItem)
            fatherItem = __BuildControl__control17()
            parser.AddParsedSubObject(fatherItem)
            motherItem = __BuildControl__control18()
            parser.AddParsedSubObject(motherItem)
            childItem = __BuildControl__control19()
            parser.AddParsedSubObject(childItem)
            husbandItem = __BuildControl__control20()
            parser.AddParsedSubObject(husbandItem)
            wifeItem = __BuildControl__control21()
            parser.AddParsedSubObject(wifeItem)
            uncleItem = __BuildControl__control22()
            parser.AddParsedSubObject(uncleItem)
            selfItem = __BuildControl__control23()
            parser.AddParsedSubObject(selfItem)
            donorItem = __BuildControl__control24()
            parser.AddParsedSubObject(donorItem)
            surrogateItem = __BuildControl__control25()
            parser.AddParsedSubObject(surrogateItem)
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control15
            Return ctrl
        End Function

        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlSelect = CType(sender, HtmlSelect)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Visible = CBool(IIf(Container.DataItem("IsComboVisible") = "True", True, False))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgEdit"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding:2px;margin-top:-1px;display:none;")
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/Edit.png"
            ctrl.ToolTip = "Edit Row"
            ctrl.CommandName = "EditRow"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control26
            Return ctrl
        End Function

        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = Convert.ToString(Container.DataItem("PatientNo"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgDelete"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 3px;margin-top:-1px")
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/clear.png"
            ctrl.ToolTip = "Delete Row"
            ctrl.CommandName = "DeleteRow"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control27
            Return ctrl
        End Function

        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = Convert.ToString(Container.DataItem("PatientNo"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPatientNo"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control28
            Return ctrl
        End Function

        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PatientNo"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPatientName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control29
            Return ctrl
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PatientName"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidGender"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control30
            Return ctrl
        End Function

        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Gender"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidAge"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control31
            Return ctrl
        End Function

        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Age"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidAddress"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control32
            Return ctrl
        End Function

        Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Address"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidYearAge"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control33
            Return ctrl
        End Function

        Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("YearAge"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidMobile"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control34
            Return ctrl
        End Function

        Public Sub __DataBinding__control34(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Mobile"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidRelationCode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control35
            Return ctrl
        End Function

        Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("RelationCode"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidRelation"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control36
            Return ctrl
        End Function

        Public Sub __DataBinding__control36(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Relation"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidEntryDate"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control37
            Return ctrl
        End Function

        Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("EntryDate"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidAgeGender"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control38
            Return ctrl
        End Function

        Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Agegender"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidIsRemoved"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control39
            Return ctrl
        End Function

        Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("IsRemoved"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal container As Control)
            Dim rowStart As DataBoundLiteralControl = __BuildControl__control12()
            Dim hidAgeField, hidAddressField, hidYearAgeField, hidMobileField, hidRelationCodeField, hidRelationField, hidEntryDateField, hidAgeGenderField, hidIsRemovedField, hidSLnoField As HtmlInputHidden
            Dim rowCells As DataBoundLiteralControl
            Dim cmbRelation As HtmlSelect
            Dim imgEdit, imgDelete As ImageButton
            Dim hidPatientNoField, hidPatientNameField, hidGenderField As HtmlInputHidden
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(rowStart)
            hidSLnoField = __BuildControl__control13()
            parser.AddParsedSubObject(hidSLnoField)
            rowCells = __BuildControl__control14()
            parser.AddParsedSubObject(rowCells)
            cmbRelation = __BuildControl__control15()
            parser.AddParsedSubObject(cmbRelation)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td>" & vbCrLf & "                                                        "))
            imgEdit = __BuildControl__control26()
            parser.AddParsedSubObject(imgEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td>" & vbCrLf & "                                                        "))
            imgDelete = __BuildControl__control27()
            parser.AddParsedSubObject(imgDelete)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    "))
            hidPatientNoField = __BuildControl__control28()
            parser.AddParsedSubObject(hidPatientNoField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidPatientNameField = __BuildControl__control29()
            parser.AddParsedSubObject(hidPatientNameField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidGenderField = __BuildControl__control30()
            parser.AddParsedSubObject(hidGenderField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidAgeField = __BuildControl__control31()
            parser.AddParsedSubObject(hidAgeField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidAddressField = __BuildControl__control32()
            parser.AddParsedSubObject(hidAddressField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidYearAgeField = __BuildControl__control33()
            parser.AddParsedSubObject(hidYearAgeField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidMobileField = __BuildControl__control34()
            parser.AddParsedSubObject(hidMobileField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidRelationCodeField = __BuildControl__control35()
            parser.AddParsedSubObject(hidRelationCodeField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidRelationField = __BuildControl__control36()
            parser.AddParsedSubObject(hidRelationField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidEntryDateField = __BuildControl__control37()
            parser.AddParsedSubObject(hidEntryDateField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidAgeGenderField = __BuildControl__control38()
            parser.AddParsedSubObject(hidAgeGenderField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                     "))
            hidIsRemovedField = __BuildControl__control39()
            parser.AddParsedSubObject(hidIsRemovedField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </tr>" & vbCrLf & "                                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFooterEntryDate"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtfooterPatId"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:88%;color:Black")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtfooterpatname"
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;color:Black")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtfooterAge"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:93%;color:Black")
            ctrl.Disabled = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidfooterAge"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidfooterGender"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtfooterAddress"
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;color:Black")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtfooterMobile"
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;color:Black")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As ListItem
            Dim item As New ListItem()
            item.Value = ""
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As ListItem
            Dim item As New ListItem()
            item.Value = "CD"
            item.Text = "Child"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As ListItem
            Dim item As New ListItem()
            item.Value = "FT"
            item.Text = "Father"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As ListItem
            Dim item As New ListItem()
            item.Value = "HB"
            item.Text = "Husband"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As ListItem
            Dim item As New ListItem()
            item.Value = "MT"
            item.Text = "Mother"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As ListItem
            Dim item As New ListItem()
            item.Value = "SF"
            item.Text = "Self"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As ListItem
            Dim item As New ListItem()
            item.Value = "UL"
            item.Text = "Uncle"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As ListItem
            Dim item As New ListItem()
            item.Value = "WF"
            item.Text = "Wife"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As ListItem
            Dim item As New ListItem()
            item.Value = "DR"
            item.Text = "Donor"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As ListItem
            Dim item As New ListItem()
            item.Value = "SG"
            item.Text = "Surrogate"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As HtmlSelect
            Dim ctrl As New ListItemsHtmlSelect()
            ctrl.Name = "cmbfooterRelation"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ctrl.ID = "cmbfooterRelation"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90px;")
            Dim emptyItem As ListItem = __BuildControl__control51()
            Dim surrogateItem, childItem, fatherItem, husbandItem, motherItem, selfItem, uncleItem, wifeItem, donorItem As ListItem
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(emptyItem)
            childItem = __BuildControl__control52()
            parser.AddParsedSubObject(childItem)
            fatherItem = __BuildControl__control53()
            parser.AddParsedSubObject(fatherItem)
            husbandItem = __BuildControl__control54()
            parser.AddParsedSubObject(husbandItem)
            motherItem = __BuildControl__control55()
            parser.AddParsedSubObject(motherItem)
            selfItem = __BuildControl__control56()
            parser.AddParsedSubObject(selfItem)
            uncleItem = __BuildControl__control57()
            parser.AddParsedSubObject(uncleItem)
            wifeItem = __BuildControl__control58()
            parser.AddParsedSubObject(wifeItem)
            donorItem = __BuildControl__control59()
            parser.AddParsedSubObject(donorItem)
            surrogateItem = __BuildControl__control60()
            parser.AddParsedSubObject(surrogateItem)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            cell.TemplateControl = Me
            Dim cmbfooterRelation As HtmlSelect
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            cmbfooterRelation = __BuildControl__control50()
            parser.AddParsedSubObject(cmbfooterRelation)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/OK.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 3px;margin-top:-1px")
            ctrl.CommandName = "AddRow"
            ctrl.CssClass = "NewButton"
            ctrl.ID = "imgAdd"
            ctrl.ToolTip = "Add Patient"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootItemSlno"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control40(ByVal container As Control)
            Dim hidFooterEntryDate As HtmlInputHidden
            Dim imgAdd As ImageButton
            Dim hidFootItemSlno As HtmlInputHidden
            Dim txtfooterPatId, txtfooterPatName, txtfooterAge As HtmlInputText
            Dim hidfooterAge, hidfooterGender As HtmlInputHidden
            Dim txtfooterAddress, txtfooterMobile As HtmlInputText
            Dim relationCell As HtmlTableCell
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4747, 210, True))
            hidFooterEntryDate = __BuildControl__control41()
            parser.AddParsedSubObject(hidFooterEntryDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width:15%;"">" & vbCrLf & "                                                        "))
            txtfooterPatId = __BuildControl__control42()
            parser.AddParsedSubObject(txtfooterPatId)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td nowrap style=""width:25%;"">" & vbCrLf & "                                                        "))
            txtfooterPatName = __BuildControl__control43()
            parser.AddParsedSubObject(txtfooterPatName)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    " & vbCrLf & "                                                    <td style=""width:15%;"">" & vbCrLf & "                                                        "))
            txtfooterAge = __BuildControl__control44()
            parser.AddParsedSubObject(txtfooterAge)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            hidfooterAge = __BuildControl__control45()
            parser.AddParsedSubObject(hidfooterAge)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            hidfooterGender = __BuildControl__control46()
            parser.AddParsedSubObject(hidfooterGender)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width:25%;"">" & vbCrLf & "                                                        "))
            txtfooterAddress = __BuildControl__control47()
            parser.AddParsedSubObject(txtfooterAddress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                          " & vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width:15%;"">" & vbCrLf & "                                                        "))
            txtfooterMobile = __BuildControl__control48()
            parser.AddParsedSubObject(txtfooterMobile)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    "))
            relationCell = __BuildControl__control49()
            parser.AddParsedSubObject(relationCell)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    <td>" & vbCrLf & "                                                        "))
            imgAdd = __BuildControl__control61()
            parser.AddParsedSubObject(imgAdd)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td>" & vbCrLf & "                                                      "))
            hidFootItemSlno = __BuildControl__control62()
            parser.AddParsedSubObject(hidFootItemSlno)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4957, 207, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlrptPatientLinking() As Repeater
            Dim ctrl As New Repeater()
            rptPatientLinking = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control40))
            ctrl.ID = "rptPatientLinking"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivPatLinking() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divPatLinking = ctrl
            ctrl.ID = "divPatLinking"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%;overflow: hidden;box-sizing: border-box;height:78%")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            Dim repeater As Repeater
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            repeater = __BuildControlrptPatientLinking()
            parser.AddParsedSubObject(repeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivPatSearch() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divPatSearch = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divPatSearch"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", " width:100%;box-sizing:border-box;")
            Dim patientIdBox As HtmlInputText
            Dim clearButton As HtmlButton
            Dim linkingDiv As HtmlGenericControl
            Dim patientNameBox, ageBox As HtmlInputText
            Dim yearAgeField As HtmlInputHidden
            Dim genderBox, mobileBox As HtmlInputText
            Dim addressBox As HtmlTextArea
            Dim addressField As HtmlInputHidden
            Dim searchButton As Button
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5164, 1307, True))
            patientIdBox = __BuildControltxtPatientID()
            parser.AddParsedSubObject(patientIdBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                             <td style=""width: 26%;"">" & vbCrLf & "                                                    "))
            patientNameBox = __BuildControltxtPatientName()
            parser.AddParsedSubObject(patientNameBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                 <td style=""width: 18%;"">" & vbCrLf & "                                                    "))
            ageBox = __BuildControltxtAge()
            parser.AddParsedSubObject(ageBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            yearAgeField = __BuildControlhidYearAge()
            parser.AddParsedSubObject(yearAgeField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                 <td style=""width:12%"">" & vbCrLf & "                                                    "))
            genderBox = __BuildControltxtGender()
            parser.AddParsedSubObject(genderBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 16%;"">" & vbCrLf & "                                                    "))
            mobileBox = __BuildControltxtMobile()
            parser.AddParsedSubObject(mobileBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 21%;"">" & vbCrLf & "                                                    " & vbCrLf & "                                                    "))
            addressBox = __BuildControltxtAddress()
            parser.AddParsedSubObject(addressBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                         "))
            addressField = __BuildControlhidAddress1()
            parser.AddParsedSubObject(addressField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%"">" & vbCrLf & "                                                    "))
            searchButton = __BuildControlbtnSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 1%"">" & vbCrLf & "                                                    "))
            clearButton = __BuildControlbtnClear()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                        </table>" & vbCrLf & "                                    </div>" & vbCrLf & "                                    "))
            linkingDiv = __BuildControldivPatLinking()
            parser.AddParsedSubObject(linkingDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImgClose() As ImageButton
            Dim ctrl As New ImageButton()
            ImgClose = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/whiteclose.png"
            ctrl.ID = "ImgClose"
            ctrl.ToolTip = "Close"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-top: 2px; position: absolute;right: 1px; background-color: rgb(211, 71, 27);border: none;border-radius: 0px;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control63(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6471, 1014, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(10, 9)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                                       <tr class=""TableData"" style=""cursor: auto;"">" & vbCrLf & "                                                        <td style=""text-align:center;font-weight: bold;"">" & vbCrLf & "                                                            ")
            ctrl.SetStaticString(1, vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""font-weight: bold;"">" & vbCrLf & "                                                            ")
            ctrl.SetStaticString(2, vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td title='")
            ctrl.SetStaticString(3, "'>" & vbCrLf & "                                                            <div style=""width:100%;font-weight: bold;"">" & vbCrLf & "                                                               <span class=""spnPatientName""> ")
            ctrl.SetStaticString(4, "</span></div>" & vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td title='")
            ctrl.SetStaticString(5, "'>" & vbCrLf & "                                                           <span class=""spnPatientName""> ")
            ctrl.SetStaticString(6, " </span>" & vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td title='")
            ctrl.SetStaticString(7, "' style=""font-weight: bold;width:13%"">" & vbCrLf & "                                                            <div style=""width:13%"">" & vbCrLf & "                                                             <span class=""spnPatientName"">    ")
            ctrl.SetStaticString(8, "  </span></div>" & vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td  style=""font-weight: bold;"">" & vbCrLf & "                                                            ")
            ctrl.SetStaticString(9, vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td  style=""font-weight: bold;"">" & vbCrLf & "                                                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control65
            Return ctrl
        End Function

        Public Sub __DataBind__control65(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PatientNo"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PatientName"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(3, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PatientName"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(4, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("AgeGender"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(5, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("AgeGender"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(6, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("Address"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(7, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("Address"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(8, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("Mobile"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As CheckBox
            Dim ctrl As New CheckBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "chkSelect"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPatientNo"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control67
            Return ctrl
        End Function

        Public Sub __DataBinding__control67(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PatientNo"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPatientName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control68
            Return ctrl
        End Function

        Public Sub __DataBinding__control68(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PatientName"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidGender"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control69
            Return ctrl
        End Function

        Public Sub __DataBinding__control69(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Gender"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidAge"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control70
            Return ctrl
        End Function

        Public Sub __DataBinding__control70(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Age"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidAddress"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control71
            Return ctrl
        End Function

        Public Sub __DataBinding__control71(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Address"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidMobile"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control72
            Return ctrl
        End Function

        Public Sub __DataBinding__control72(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Mobile"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control73() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidAgeGender"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control73
            Return ctrl
        End Function

        Public Sub __DataBinding__control73(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("AgeGender"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidYearAge"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control74
            Return ctrl
        End Function

        Public Sub __DataBinding__control74(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("YearAge"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control64(ByVal container As Control)
            Dim rowCells As DataBoundLiteralControl = __BuildControl__control65()
            Dim hidYearAgeField As HtmlInputHidden
            Dim chkSelect As CheckBox
            Dim hidPatientNoField, hidPatientNameField, hidGenderField, hidAgeField, hidAddressField, hidMobileField, hidAgeGenderField As HtmlInputHidden
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(rowCells)
            chkSelect = __BuildControl__control66()
            parser.AddParsedSubObject(chkSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        "))
            hidPatientNoField = __BuildControl__control67()
            parser.AddParsedSubObject(hidPatientNoField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            hidPatientNameField = __BuildControl__control68()
            parser.AddParsedSubObject(hidPatientNameField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            hidGenderField = __BuildControl__control69()
            parser.AddParsedSubObject(hidGenderField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            hidAgeField = __BuildControl__control70()
            parser.AddParsedSubObject(hidAgeField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            hidAddressField = __BuildControl__control71()
            parser.AddParsedSubObject(hidAddressField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            hidMobileField = __BuildControl__control72()
            parser.AddParsedSubObject(hidMobileField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            hidAgeGenderField = __BuildControl__control73()
            parser.AddParsedSubObject(hidAgeGenderField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            hidYearAgeField = __BuildControl__control74()
            parser.AddParsedSubObject(hidYearAgeField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </tr>" & vbCrLf & "                                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control75(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </table> </tbody>" & vbCrLf & "                                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlrptPatientSearch() As Repeater
            Dim ctrl As New Repeater()
            rptPatientSearch = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control63))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control64))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control75))
            ctrl.ID = "rptPatientSearch"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnOK() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            btnOK = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnOK"
            ctrl.Value = "OK"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60px;margin-top:1px;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnClose() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            btnClose = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnClose"
            ctrl.Value = "Close"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60px;margin-top:1px;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidHasValue() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidHasValue = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            ctrl.ID = "hidHasValue"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal container As Control)
            Dim valueField, modeField As HtmlInputHidden
            Dim fillButton As HtmlInputButton
            Dim searchDiv As HtmlGenericControl
            Dim closeImage As ImageButton
            Dim searchRepeater As Repeater
            Dim okButton, closeButton As HtmlInputButton
            Dim hasValueField As HtmlInputHidden
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             "))
            valueField = __BuildControlhdnval()
            parser.AddParsedSubObject(valueField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            modeField = __BuildControlhdnMode()
            parser.AddParsedSubObject(modeField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                               " & vbCrLf & "                                "))
            fillButton = __BuildControlbtnFillRptr()
            parser.AddParsedSubObject(fillButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            searchDiv = __BuildControldivPatSearch()
            parser.AddParsedSubObject(searchDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7485, 327, True))
            closeImage = __BuildControlImgClose()
            parser.AddParsedSubObject(closeImage)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7812, 149, True))
            searchRepeater = __BuildControlrptPatientSearch()
            parser.AddParsedSubObject(searchRepeater)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7961, 349, True))
            okButton = __BuildControlbtnOK()
            parser.AddParsedSubObject(okButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                            "))
            closeButton = __BuildControlbtnClose()
            parser.AddParsedSubObject(closeButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            hasValueField = __BuildControlhidHasValue()
            parser.AddParsedSubObject(hasValueField)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8310, 261, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnFillRptr"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control78() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnSearch"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control79() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btSave"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control76(ByVal triggers As UpdatePanelTriggerCollection)
            Dim fillTrigger As AsyncPostBackTrigger = __BuildControl__control77()
            triggers.Add(fillTrigger)
            Dim searchTrigger As AsyncPostBackTrigger = __BuildControl__control78()
            triggers.Add(searchTrigger)
            Dim saveTrigger As AsyncPostBackTrigger = __BuildControl__control79()
            triggers.Add(saveTrigger)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            UpdatePanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9))
            ctrl.ID = "UpdatePanel1"
            __BuildControl__control76(ctrl.Triggers)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            Dim ctrl As New Button()
            btSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btSave"
            ctrl.CssClass = "NewButton"
            ctrl.Text = "Save [Alt+S]"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height:30px;width: 100px;")
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtClose() As Button
            Dim ctrl As New Button()
            btClose = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btClose"
            ctrl.CssClass = "NewButton"
            ctrl.AccessKey = "o"
            ctrl.Text = "Close [Alt+O]"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height:30px;width: 100px;")
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control80(ByVal container As Control)
            Dim saveButton, closeButton As Button
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8571, 203, True))
            saveButton = __BuildControlbtSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td>" & vbCrLf & "                     "))
            closeButton = __BuildControlbtClose()
            parser.AddParsedSubObject(closeButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    </table>" & vbCrLf & "            " & vbCrLf & "               " & vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel2() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            UpdatePanel2 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control80))
            ctrl.ID = "UpdatePanel2"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Dim scriptManager As ScriptManager
            Dim progress As UpdateProgress
            Dim mainPanel, buttonPanel As UpdatePanel
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8774, 54, True))
            scriptManager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf & "    " & vbCrLf & "        <div class=""TitleDisplay"">" & vbCrLf & "            Patient Linking</div>" & vbCrLf & "       " & vbCrLf & "                        "))
            progress = __BuildControlupdateProgress1()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           " & vbCrLf & "                        "))
            mainPanel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(mainPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "       " & vbCrLf & "      </div>" & vbCrLf & "    "))
            buttonPanel = __BuildControlUpdatePanel2()
            parser.AddParsedSubObject(buttonPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""divErrorMessage"" style="""">" & vbCrLf & "    </div>" & vbCrLf & "    <div id=""divSaveMessage"" style="""">" & vbCrLf & "        Data saved successfully</div>" & vbCrLf & "  "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal pageControl As mrd_patientlinking_aspx)
            pageControl.EnableEventValidation = False
            InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = pageControl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf))
            form = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1181986880
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
