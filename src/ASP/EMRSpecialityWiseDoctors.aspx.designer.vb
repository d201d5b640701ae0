Option Explicit On

Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class emr_emrspecialitywisedoctors_aspx
    Inherits Global.EMR_EMRSpecialityWiseDoctors

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/EMR/EMRSpecialityWiseDoctors.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(1) As String
            dependencies(0) = "~/EMR/EMRSpecialityWiseDoctors.aspx"
            dependencies(1) = "~/EMR/EMRSpecialityWiseDoctors.aspx.vb"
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

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim ctrl As New ScriptManager()
        Me.ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        ctrl.EnablePartialRendering = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                Working...Please Wait...</div>" & vbCrLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlupdateProgress1() As UpdateProgress
        Dim ctrl As New UpdateProgress()
        Me.updateProgress1 = ctrl
        ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        ctrl.ID = "updateProgress1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblTitle() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        Me.lblTitle = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblTitle"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        Speciality Wise Doctors" & vbCrLf & "                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtDepartment() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtDepartment = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtDepartment"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "1")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Department")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidDepartment() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hidDepartment = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidDepartment"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtregno() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtregno = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtregno"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 30%;")
        ctrl.MaxLength = 15
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Registration No")
        CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "4")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidregno() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hidregno = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidregno"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtspeciality() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtspeciality = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtspeciality"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "2")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Speciality")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidspeciality() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hidspeciality = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidspeciality"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtEmail() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtEmail = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtEmail"
        ctrl.Name = "txtEmail"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "yourmail@domain.com")
        CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70%")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 100
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtheadofdepartment() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtheadofdepartment = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtheadofdepartment"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Head Of Department")
        CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "3")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidheaddepartment() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hidheaddepartment = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidheaddepartment"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidEmail() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hidEmail = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidEmail"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidmobile() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hidmobile = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidmobile"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidDocQual() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hidDocQual = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidDocQual"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtMobile() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtMobile = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtMobile"
        ctrl.Name = "txtMobile"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "MobileNumber")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70%")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "6")
        ctrl.MaxLength = 20
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        ctrl.TemplateControl = Me
        ctrl.ID = "divCallDet"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 10px; background-color: rgb(233, 233, 233);" & vbCrLf & "                            color: rgb(36, 38, 39); margin: 5px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 538, True))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control4(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim callDetailsDiv As HtmlGenericControl = Me.__BuildControl__control5()
        parser.AddParsedSubObject(callDetailsDiv)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(538, 2034, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                    <tr class=""trCallDetails"" id=""CallDetails"">" & vbCrLf & "                                        <td style=""width:4%;white-space:initial"">" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:20%;white-space:initial"">" & vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control7
        Return ctrl
    End Function

    Public Sub __DataBind__control7(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control8() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "Doctor"
        ctrl.ID = "lblDoctorName"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control8
        Return ctrl
    End Function

    Public Sub __DataBinding__control8(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Text = Convert.ToString(container.DataItem("DOC_NAME"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control9() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hidDoCode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control9
        Return ctrl
    End Function

    Public Sub __DataBinding__control9(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("DO_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control10() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hidDoctorQual"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control10
        Return ctrl
    End Function

    Public Sub __DataBinding__control10(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("DOC_QUAL"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control11() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hiddepartmentcode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control12() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hidspecialitycode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control13() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblRegNo"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control13
        Return ctrl
    End Function

    Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Text = Convert.ToString(container.DataItem("DOC_REGNO"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control14() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblmobile"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control14
        Return ctrl
    End Function

    Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Text = Convert.ToString(container.DataItem("DOC_MOBILE"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control15() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblEmail"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control15
        Return ctrl
    End Function

    Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Text = Convert.ToString(container.DataItem("DOC_EMAIL"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control16() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtRank"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "clsRank")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 65px;")
        ctrl.MaxLength = 20
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control16
        Return ctrl
    End Function

    Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("DocRank"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control17() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnRankVal"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control17
        Return ctrl
    End Function

    Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("DocRank"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control18() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnAstDocode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control18
        Return ctrl
    End Function

    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("AsstDoCode"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control19() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "chkSelectDoc"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control6(ByVal __ctrl As Control)
        Dim rowStart As DataBoundLiteralControl = Me.__BuildControl__control7()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(rowStart)
        Dim doctorNameLabel As Label = Me.__BuildControl__control8()
        parser.AddParsedSubObject(doctorNameLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim doCodeHidden As HtmlInputHidden = Me.__BuildControl__control9()
        parser.AddParsedSubObject(doCodeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim doctorQualHidden As HtmlInputHidden = Me.__BuildControl__control10()
        parser.AddParsedSubObject(doctorQualHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim departmentCodeHidden As HtmlInputHidden = Me.__BuildControl__control11()
        parser.AddParsedSubObject(departmentCodeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim specialityCodeHidden As HtmlInputHidden = Me.__BuildControl__control12()
        parser.AddParsedSubObject(specialityCodeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:20%;white-space:initial"">" & vbCrLf & "                                            "))
        Dim regNoLabel As Label = Me.__BuildControl__control13()
        parser.AddParsedSubObject(regNoLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:20%;white-space:initial"">" & vbCrLf & "                                            "))
        Dim mobileLabel As Label = Me.__BuildControl__control14()
        parser.AddParsedSubObject(mobileLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:20%;white-space:initial"">" & vbCrLf & "                                            "))
        Dim emailLabel As Label = Me.__BuildControl__control15()
        parser.AddParsedSubObject(emailLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:8%;white-space:initial"">" & vbCrLf & "                                             "))
        Dim rankText As HtmlInputText = Me.__BuildControl__control16()
        parser.AddParsedSubObject(rankText)
        parser.AddParsedSubObject(New LiteralControl("                                   " & vbCrLf & "                                             "))
        Dim rankHidden As HtmlInputHidden = Me.__BuildControl__control17()
        parser.AddParsedSubObject(rankHidden)
        parser.AddParsedSubObject(New LiteralControl("                                          " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width:8%;white-space:initial;text-align:center"">" & vbCrLf & "                                        "))
        Dim assistantDoCodeHidden As HtmlInputHidden = Me.__BuildControl__control18()
        parser.AddParsedSubObject(assistantDoCodeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim selectDocCheckBox As HtmlInputCheckBox = Me.__BuildControl__control19()
        parser.AddParsedSubObject(selectDocCheckBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control20(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </tbody></table>"))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlrptDeptHeadDetails() As Repeater
        Dim ctrl As New Repeater()
        Me.rptDeptHeadDetails = ctrl
        ctrl.TemplateControl = Me
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control4))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control6))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control20))
        ctrl.ID = "rptDeptHeadDetails"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtShow() As Button
        Dim ctrl As New Button()
        Me.btShow = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btShow"
        ctrl.CssClass = "NewButton"
        ctrl.Text = "Show"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 40px;" & vbCrLf & "                        display: none")
        ctrl.UseSubmitBehavior = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlSpFavMsg() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("span")
        Me.SpFavMsg = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "SpFavMsg"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 16px; color: Red;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlSpSaveFavMsg() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("span")
        Me.SpSaveFavMsg = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "SpSaveFavMsg"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 34%; color: rgb(6, 54, 82)")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtSave() As Button
        Dim ctrl As New Button()
        Me.btSave = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btSave"
        ctrl.CssClass = "NewButton"
        ctrl.Text = "Save [Alt+S]"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height:30px;")
        ctrl.TabIndex = 7
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnCancel() As HtmlButton
        Dim ctrl As New HtmlButton()
        Me.btnCancel = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btnCancel"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;height:30px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "L")
        CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "8")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Cancel [Alt+L]"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control3(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2572, 480, True))
        Dim titleLabel As HtmlGenericControl = Me.__BuildControllblTitle()
        parser.AddParsedSubObject(titleLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3052, 791, True))
        Dim departmentText As HtmlInputText = Me.__BuildControltxtDepartment()
        parser.AddParsedSubObject(departmentText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim departmentHidden As HtmlInputHidden = Me.__BuildControlhidDepartment()
        parser.AddParsedSubObject(departmentHidden)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3843, 290, True))
        Dim regNoText As HtmlInputText = Me.__BuildControltxtregno()
        parser.AddParsedSubObject(regNoText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim regNoHidden As HtmlInputHidden = Me.__BuildControlhidregno()
        parser.AddParsedSubObject(regNoHidden)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4133, 362, True))
        Dim specialityText As HtmlInputText = Me.__BuildControltxtspeciality()
        parser.AddParsedSubObject(specialityText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim specialityHidden As HtmlInputHidden = Me.__BuildControlhidspeciality()
        parser.AddParsedSubObject(specialityHidden)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4495, 315, True))
        Dim emailText As HtmlInputText = Me.__BuildControltxtEmail()
        parser.AddParsedSubObject(emailText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4810, 370, True))
        Dim headOfDepartmentText As HtmlInputText = Me.__BuildControltxtheadofdepartment()
        parser.AddParsedSubObject(headOfDepartmentText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim headDepartmentHidden As HtmlInputHidden = Me.__BuildControlhidheaddepartment()
        parser.AddParsedSubObject(headDepartmentHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim emailHidden As HtmlInputHidden = Me.__BuildControlhidEmail()
        parser.AddParsedSubObject(emailHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim mobileHidden As HtmlInputHidden = Me.__BuildControlhidmobile()
        parser.AddParsedSubObject(mobileHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim docQualHidden As HtmlInputHidden = Me.__BuildControlhidDocQual()
        parser.AddParsedSubObject(docQualHidden)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5180, 288, True))
        Dim mobileText As HtmlInputText = Me.__BuildControltxtMobile()
        parser.AddParsedSubObject(mobileText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5468, 262, True))
        Dim deptHeadRepeater As Repeater = Me.__BuildControlrptDeptHeadDetails()
        parser.AddParsedSubObject(deptHeadRepeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                    "))
        Dim showButton As Button = Me.__BuildControlbtShow()
        parser.AddParsedSubObject(showButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                "))
        Dim favMsgSpan As HtmlGenericControl = Me.__BuildControlSpFavMsg()
        parser.AddParsedSubObject(favMsgSpan)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <b>"))
        Dim saveFavMsgSpan As HtmlGenericControl = Me.__BuildControlSpSaveFavMsg()
        parser.AddParsedSubObject(saveFavMsgSpan)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5730, 416, True))
        Dim saveButton As Button = Me.__BuildControlbtSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim cancelButton As HtmlButton = Me.__BuildControlbtnCancel()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6146, 281, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control22() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btSave"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control23() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btnCancel"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btShow"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control21(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim saveTrigger As AsyncPostBackTrigger = Me.__BuildControl__control22()
        __ctrl.Add(saveTrigger)
        Dim cancelTrigger As AsyncPostBackTrigger = Me.__BuildControl__control23()
        __ctrl.Add(cancelTrigger)
        Dim showTrigger As AsyncPostBackTrigger = Me.__BuildControl__control24()
        __ctrl.Add(showTrigger)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlScriptManager2() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        Me.ScriptManager2 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
        ctrl.ID = "ScriptManager2"
        ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
        Me.__BuildControl__control21(ctrl.Triggers)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlDocMedFavForm() As HtmlForm
        Dim ctrl As New HtmlForm()
        Me.DocMedFavForm = ctrl
        ctrl.ID = "DocMedFavForm"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim scriptManager As ScriptManager = Me.__BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim progress As UpdateProgress = Me.__BuildControlupdateProgress1()
        parser.AddParsedSubObject(progress)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim panel As UpdatePanel = Me.__BuildControlScriptManager2()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As emr_emrspecialitywisedoctors_aspx)
        Me.InitializeCulture()
        Dim form As HtmlForm = Me.__BuildControlDocMedFavForm()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(form)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.WriteUTF8ResourceString(__w, 6427, 7540, True)
        __w.Write(Me.Session("HoCode"))
        Me.WriteUTF8ResourceString(__w, 13967, 7558, True)
        __w.Write(Me.btSave.ClientID)
        Me.WriteUTF8ResourceString(__w, 21525, 7827, True)
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return 720176650
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
