Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class pharmacystore_returnstatement_aspx
    Inherits Global.PharmacyStore_ReturnStatement

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/PharmacyStore/ReturnStatement.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(1) As String
            dependencies(0) = "~/PharmacyStore/ReturnStatement.aspx"
            dependencies(1) = "~/PharmacyStore/ReturnStatement.aspx.vb"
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

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As HtmlTitle
        Dim ctrl As New HtmlTitle()
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("Item wise Search"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control4() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../CSS/EMRStyle.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../CSS/EMRPatientRecord.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control6() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../CSS/jquery-DT-pagination.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control2() As HtmlHead
        Dim ctrl As New HtmlHead("head")
        Dim title As HtmlTitle = Me.__BuildControl__control3()
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(title)
        Dim styleLink As HtmlLink = Me.__BuildControl__control4()
        parser.AddParsedSubObject(styleLink)
        Dim recordLink As HtmlLink = Me.__BuildControl__control5()
        parser.AddParsedSubObject(recordLink)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 349, True))
        Dim jqueryUiLink As HtmlLink = Me.__BuildControl__control6()
        parser.AddParsedSubObject(jqueryUiLink)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(349, 277, True))
        Dim paginationLink As HtmlLink = Me.__BuildControl__control7()
        parser.AddParsedSubObject(paginationLink)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(626, 50415, True))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim ctrl As New ScriptManager()
        ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        ctrl.EnablePageMethods = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control8(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div style=""width: 61%; margin-top: -3%;"" class=""divNormalMessage"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlUpdateProgress1() As UpdateProgress
        Dim ctrl As New UpdateProgress()
        UpdateProgress1 = ctrl
        ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
        ctrl.ID = "UpdateProgress1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnfocusid() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnfocusid = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnfocusid"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxtDocNo() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtDocNo = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory ReadOnly")
        ctrl.ID = "txtDocNo"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllabSupplier() As Label
        Dim ctrl As New Label()
        labSupplier = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "labSupplier"
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("Supplier"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxtSupplier() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSupplier = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("autofocus", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 88%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        ctrl.ID = "txtSupplier"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidSupplier() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidSupplier = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSupplier"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxtDate() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtDate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ReadOnly")
        ctrl.ID = "txtDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxtRefNo() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtRefNo = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        ctrl.ID = "txtRefNo"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxtRefDate() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtRefDate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript:NewCal('txtRefDate','ddmmyyyy')")
        ctrl.ID = "txtRefDate"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxtOtherAMount() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtOtherAMount = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ReadOnly")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        ctrl.ID = "txtOtherAMount"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidOtherChargesType() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidOtherChargesType = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidOtherChargesType"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidChargesCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidChargesCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidChargesCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxtCNAmount() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtCNAmount = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: blue;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ReadOnly")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        ctrl.ID = "txtCNAmount"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxtRejectedAmount() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtRejectedAmount = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ReadOnly")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: blue;")
        ctrl.ID = "txtRejectedAmount"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxtReplacedAmount() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtReplacedAmount = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; color: Red;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ReadOnly")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        ctrl.ID = "txtReplacedAmount"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxtRemark() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtRemark = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.MaxLength = 75
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 88%;")
        ctrl.ID = "txtRemark"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlbtnPending() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnPending = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 0px;")
        ctrl.ID = "btnPending"
        ctrl.Value = "Pending"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlBtnOtherCharges() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        BtnOtherCharges = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 0px; margin-left: 14%;")
        ctrl.ID = "BtnOtherCharges"
        ctrl.Value = "Other Charges"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxtNetAmount() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtNetAmount = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ReadOnly")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;" & vbCrLf & "                                            color: Red;")
        ctrl.ID = "txtNetAmount"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control9(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(51041, 592, True))
        Dim docNo As HtmlInputText = Me.__BuildControltxtDocNo()
        parser.AddParsedSubObject(docNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 12%;"">" & vbCrLf & "                                        "))
        Dim supplierLabel As Label = Me.__BuildControllabSupplier()
        parser.AddParsedSubObject(supplierLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 30%;"">" & vbCrLf & "                                        "))
        Dim supplier As HtmlInputText = Me.__BuildControltxtSupplier()
        parser.AddParsedSubObject(supplier)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim supplierCode As HtmlInputHidden = Me.__BuildControlhidSupplier()
        parser.AddParsedSubObject(supplierCode)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(51633, 298, True))
        Dim docDate As HtmlInputText = Me.__BuildControltxtDate()
        parser.AddParsedSubObject(docDate)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(51931, 375, True))
        Dim refNo As HtmlInputText = Me.__BuildControltxtRefNo()
        parser.AddParsedSubObject(refNo)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(52306, 301, True))
        Dim refDate As HtmlInputText = Me.__BuildControltxtRefDate()
        parser.AddParsedSubObject(refDate)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(52607, 306, True))
        Dim otherAmount As HtmlInputText = Me.__BuildControltxtOtherAMount()
        parser.AddParsedSubObject(otherAmount)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim otherChargesType As HtmlInputHidden = Me.__BuildControlhidOtherChargesType()
        parser.AddParsedSubObject(otherChargesType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim chargesCode As HtmlInputHidden = Me.__BuildControlhidChargesCode()
        parser.AddParsedSubObject(chargesCode)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(52913, 385, True))
        Dim creditAmount As HtmlInputText = Me.__BuildControltxtCNAmount()
        parser.AddParsedSubObject(creditAmount)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(53298, 308, True))
        Dim rejectedAmount As HtmlInputText = Me.__BuildControltxtRejectedAmount()
        parser.AddParsedSubObject(rejectedAmount)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(53606, 309, True))
        Dim replacedAmount As HtmlInputText = Me.__BuildControltxtReplacedAmount()
        parser.AddParsedSubObject(replacedAmount)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(53915, 377, True))
        Dim remark As HtmlInputText = Me.__BuildControltxtRemark()
        parser.AddParsedSubObject(remark)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 30%;"" colspan=""2"">" & vbCrLf & "                                        "))
        Dim pendingButton As HtmlInputButton = Me.__BuildControlbtnPending()
        parser.AddParsedSubObject(pendingButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim otherChargesButton As HtmlInputButton = Me.__BuildControlBtnOtherCharges()
        parser.AddParsedSubObject(otherChargesButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(54292, 304, True))
        Dim netAmount As HtmlInputText = Me.__BuildControltxtNetAmount()
        parser.AddParsedSubObject(netAmount)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                        </div>" & vbCrLf & "                    "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlUpdatePanel3() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel3 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
        ctrl.ID = "UpdatePanel3"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidInventryecimal() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidInventryecimal = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidInventryecimal"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlHidKeyEdit() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        HidKeyEdit = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "HidKeyEdit"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control11(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(54596, 2148, True))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control16() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control16
        Return ctrl
    End Function

    Public Sub __DataBind__control16(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("TypeString"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control17() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; display: none;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        ctrl.ID = "txtType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control17
        Return ctrl
    End Function

    Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("TypeString"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control18() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "HidTypeCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control18
        Return ctrl
    End Function

    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("TypeChar"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control19() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidRowNum"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control19
        Return ctrl
    End Function

    Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("RowNum"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control15() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "lstrow")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%;")
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control16()
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(literal)
        Dim typeText As HtmlInputText = Me.__BuildControl__control17()
        parser.AddParsedSubObject(typeText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim typeCode As HtmlInputHidden = Me.__BuildControl__control18()
        parser.AddParsedSubObject(typeCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim rowNum As HtmlInputHidden = Me.__BuildControl__control19()
        parser.AddParsedSubObject(rowNum)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control21() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control21
        Return ctrl
    End Function

    Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("DocNo"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control22() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; width: 55px; display: none;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        ctrl.ID = "txtDocNo"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control22
        Return ctrl
    End Function

    Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("DocNo"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control23() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidDocSlno"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control23
        Return ctrl
    End Function

    Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("DocSlno"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidDocType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control24
        Return ctrl
    End Function

    Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ItDocType"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control20() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "lstrow")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 15%;")
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control21()
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(literal)
        Dim docNo As HtmlInputText = Me.__BuildControl__control22()
        parser.AddParsedSubObject(docNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim docSlno As HtmlInputHidden = Me.__BuildControl__control23()
        parser.AddParsedSubObject(docSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim docType As HtmlInputHidden = Me.__BuildControl__control24()
        parser.AddParsedSubObject(docType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control26() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control26
        Return ctrl
    End Function

    Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("ItName"), CultureInfo.CurrentCulture)))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control27() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; width: 350px; display: none;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        ctrl.ID = "txtMedicines"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control27
        Return ctrl
    End Function

    Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ItName"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control28() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidMedCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control28
        Return ctrl
    End Function

    Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ItCode"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control29() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidItSlno"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control29
        Return ctrl
    End Function

    Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ItSlno"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control30() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCrItSlno"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control30
        Return ctrl
    End Function

    Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("CrItSlno"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control31() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidItDocNo"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control31
        Return ctrl
    End Function

    Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ItDocNo"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control32() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidItnStrip"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control32
        Return ctrl
    End Function

    Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ItnStrip"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control33() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidItnPack"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control33
        Return ctrl
    End Function

    Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ItnPack"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control25() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "lstrow")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 30%;")
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control26()
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(literal)
        Dim medicines As HtmlInputText = Me.__BuildControl__control27()
        parser.AddParsedSubObject(medicines)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim medCode As HtmlInputHidden = Me.__BuildControl__control28()
        parser.AddParsedSubObject(medCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim itSlno As HtmlInputHidden = Me.__BuildControl__control29()
        parser.AddParsedSubObject(itSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim crItSlno As HtmlInputHidden = Me.__BuildControl__control30()
        parser.AddParsedSubObject(crItSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim itDocNo As HtmlInputHidden = Me.__BuildControl__control31()
        parser.AddParsedSubObject(itDocNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim itnStrip As HtmlInputHidden = Me.__BuildControl__control32()
        parser.AddParsedSubObject(itnStrip)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim itnPack As HtmlInputHidden = Me.__BuildControl__control33()
        parser.AddParsedSubObject(itnPack)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control35() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control35
        Return ctrl
    End Function

    Public Sub __DataBind__control35(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("PendingQty"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control36() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;" & vbCrLf & "                                                    display: none; text-align: right; width: 55px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        ctrl.ID = "txtPending"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control36
        Return ctrl
    End Function

    Public Sub __DataBinding__control36(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PendingQty"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control34() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "lstrow")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%; text-align: right;")
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control35()
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(literal)
        Dim pending As HtmlInputText = Me.__BuildControl__control36()
        parser.AddParsedSubObject(pending)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control38() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; width: 70%;")
        ctrl.ID = "txtCNQuantity"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control38
        Return ctrl
    End Function

    Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("CrnQty"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control37() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "lstrow")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%; text-align: right;")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim creditQuantity As HtmlInputText = Me.__BuildControl__control38()
        parser.AddParsedSubObject(creditQuantity)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control40() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; width: 70%;")
        ctrl.ID = "txtReplacedQuantity"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control40
        Return ctrl
    End Function

    Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("RpnQty"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control39() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "lstrow")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%; text-align: right;")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim replacedQuantity As HtmlInputText = Me.__BuildControl__control40()
        parser.AddParsedSubObject(replacedQuantity)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control42() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; width: 70%;")
        ctrl.ID = "txtRejectedQuantity"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control42
        Return ctrl
    End Function

    Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("RjnQty"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control41() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "lstrow")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%; text-align: right;")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim rejectedQuantity As HtmlInputText = Me.__BuildControl__control42()
        parser.AddParsedSubObject(rejectedQuantity)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control44() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidBatchNo"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control44
        Return ctrl
    End Function

    Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("BatchNo"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control45() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidExpDate"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control45
        Return ctrl
    End Function

    Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PcdExpDate"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control46() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTaxAmount"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control46
        Return ctrl
    End Function

    Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("TaxAmount"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control47() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTaxCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control47
        Return ctrl
    End Function

    Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("TaxCode"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control48() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTaxDesc"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control48
        Return ctrl
    End Function

    Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("TaxDesc"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control49() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "HidTaxPurPercent"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control49
        Return ctrl
    End Function

    Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("TaxPercent"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control50() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPurType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control50
        Return ctrl
    End Function

    Public Sub __DataBinding__control50(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PurchType"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control51() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidRate"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control51
        Return ctrl
    End Function

    Public Sub __DataBinding__control51(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PdnRate"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control52() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAmount"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control52
        Return ctrl
    End Function

    Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("RpAmount"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control53() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidOriginalMrp"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control53
        Return ctrl
    End Function

    Public Sub __DataBinding__control53(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ItnOriginalMrp"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control54() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidMrp"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control54
        Return ctrl
    End Function

    Public Sub __DataBinding__control54(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ItnMrp"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control55() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidMrpType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control55
        Return ctrl
    End Function

    Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("MrpType"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control56() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "HidRetType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control56
        Return ctrl
    End Function

    Public Sub __DataBinding__control56(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("prc_rettype"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control57() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidQuantity"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control57
        Return ctrl
    End Function

    Public Sub __DataBinding__control57(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Qty"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control58() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidBarCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control58
        Return ctrl
    End Function

    Public Sub __DataBinding__control58(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PdnBarCode"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control59() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CommandName = "Edit"
        ctrl.ID = "btnEditRow"
        ctrl.CssClass = "NewButton"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "float: right;" & vbCrLf & "                                                    height: 13px; margin-top: 1px; margin-right: 5px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Load Batch")
        ctrl.ImageUrl = "~/img/AddToList.png"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control59
        Return ctrl
    End Function

    Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = Convert.ToString(container.DataItem("RowNum"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control43() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%;")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim batchNo As HtmlInputHidden = Me.__BuildControl__control44()
        parser.AddParsedSubObject(batchNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim expDate As HtmlInputHidden = Me.__BuildControl__control45()
        parser.AddParsedSubObject(expDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim taxAmount As HtmlInputHidden = Me.__BuildControl__control46()
        parser.AddParsedSubObject(taxAmount)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim taxCode As HtmlInputHidden = Me.__BuildControl__control47()
        parser.AddParsedSubObject(taxCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim taxDesc As HtmlInputHidden = Me.__BuildControl__control48()
        parser.AddParsedSubObject(taxDesc)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim taxPercent As HtmlInputHidden = Me.__BuildControl__control49()
        parser.AddParsedSubObject(taxPercent)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim purType As HtmlInputHidden = Me.__BuildControl__control50()
        parser.AddParsedSubObject(purType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim rate As HtmlInputHidden = Me.__BuildControl__control51()
        parser.AddParsedSubObject(rate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim amount As HtmlInputHidden = Me.__BuildControl__control52()
        parser.AddParsedSubObject(amount)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim originalMrp As HtmlInputHidden = Me.__BuildControl__control53()
        parser.AddParsedSubObject(originalMrp)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim mrp As HtmlInputHidden = Me.__BuildControl__control54()
        parser.AddParsedSubObject(mrp)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim mrpType As HtmlInputHidden = Me.__BuildControl__control55()
        parser.AddParsedSubObject(mrpType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim retType As HtmlInputHidden = Me.__BuildControl__control56()
        parser.AddParsedSubObject(retType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim quantity As HtmlInputHidden = Me.__BuildControl__control57()
        parser.AddParsedSubObject(quantity)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim barCode As HtmlInputHidden = Me.__BuildControl__control58()
        parser.AddParsedSubObject(barCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim editRowButton As ImageButton = Me.__BuildControl__control59()
        parser.AddParsedSubObject(editRowButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control14(ByVal __ctrl As HtmlTableCellCollection)
        Dim typeCell As HtmlTableCell = Me.__BuildControl__control15()
        __ctrl.Add(typeCell)
        Dim docCell As HtmlTableCell = Me.__BuildControl__control20()
        __ctrl.Add(docCell)
        Dim itemCell As HtmlTableCell = Me.__BuildControl__control25()
        __ctrl.Add(itemCell)
        Dim pendingCell As HtmlTableCell = Me.__BuildControl__control34()
        __ctrl.Add(pendingCell)
        Dim creditCell As HtmlTableCell = Me.__BuildControl__control37()
        __ctrl.Add(creditCell)
        Dim replacedCell As HtmlTableCell = Me.__BuildControl__control39()
        __ctrl.Add(replacedCell)
        Dim rejectedCell As HtmlTableCell = Me.__BuildControl__control41()
        __ctrl.Add(rejectedCell)
        Dim batchCell As HtmlTableCell = Me.__BuildControl__control43()
        __ctrl.Add(batchCell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control13() As HtmlTableRow
        Dim ctrl As New HtmlTableRow()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "RowStyle")
        ctrl.ID = "RptRow"
        Me.__BuildControl__control14(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control12(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim row As HtmlTableRow = Me.__BuildControl__control13()
        parser.AddParsedSubObject(row)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control60(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </tbody> </table>" & vbCrLf & "                                    "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlRptMed() As Repeater
        Dim ctrl As New Repeater()
        RptMed = ctrl
        ctrl.TemplateControl = Me
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control60))
        ctrl.ID = "RptMed"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control10(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim inventoryDecimal As HtmlInputHidden = Me.__BuildControlhidInventryecimal()
        parser.AddParsedSubObject(inventoryDecimal)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim keyEdit As HtmlInputHidden = Me.__BuildControlHidKeyEdit()
        parser.AddParsedSubObject(keyEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim medRepeater As Repeater = Me.__BuildControlRptMed()
        parser.AddParsedSubObject(medRepeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel1 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
        ctrl.ID = "UpdatePanel1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control62(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(56744, 2656, True))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control64() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtBatch"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control64
        Return ctrl
    End Function

    Public Sub __DataBinding__control64(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("BatchNo"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control65() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 85%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript:NewCal($(this).attr('id'),'ddmmyyyy')")
        ctrl.ID = "txtExpDate"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control65
        Return ctrl
    End Function

    Public Sub __DataBinding__control65(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PcdExpDate"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control66() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPurType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control66
        Return ctrl
    End Function

    Public Sub __DataBinding__control66(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PurchType"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control68() As ListItem
        Dim ctrl As New ListItem()
        ctrl.Value = "N"
        ctrl.Text = "No"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control69() As ListItem
        Dim ctrl As New ListItem()
        ctrl.Value = "B"
        ctrl.Text = "Box"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control70() As ListItem
        Dim ctrl As New ListItem()
        ctrl.Value = "P"
        ctrl.Text = "Pack"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control67() As HtmlSelect
        Dim ctrl As New HtmlSelect()
        ctrl.TemplateControl = Me
        ctrl.ID = "CmbPurType"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 61px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
        Dim noItem As ListItem = Me.__BuildControl__control68()
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(noItem)
        Dim boxItem As ListItem = Me.__BuildControl__control69()
        parser.AddParsedSubObject(boxItem)
        Dim packItem As ListItem = Me.__BuildControl__control70()
        parser.AddParsedSubObject(packItem)
        ' Mono's HtmlSelect drops its items when the repeater item binds: they bind back from this list.
        ctrl.DataSource = New ListItem() {noItem, boxItem, packItem}
        ctrl.DataTextField = "Text"
        ctrl.DataValueField = "Value"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control71() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        ctrl.ID = "txtRate"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control71
        Return ctrl
    End Function

    Public Sub __DataBinding__control71(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(FormatNumber(container.DataItem("PdnRate"), CInt(Val(hidInventryecimal.Value.Trim())), TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control72() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        ctrl.ID = "txtTaxName"
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control72
        Return ctrl
    End Function

    Public Sub __DataBinding__control72(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("TaxDesc"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control73() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTaxName"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control73
        Return ctrl
    End Function

    Public Sub __DataBinding__control73(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("TaxDesc"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control74() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTaxid"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control74
        Return ctrl
    End Function

    Public Sub __DataBinding__control74(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("TaxCode"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control75() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTaxPurPercent"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control75
        Return ctrl
    End Function

    Public Sub __DataBinding__control75(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("TaxPurPercent"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control76() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidMrpTaxPercent"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control77() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTaxbased"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control78() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidFreeQtyTax"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control79() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        ctrl.ID = "txtTaxAmount"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 87%; text-align: right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ReadOnly")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control79
        Return ctrl
    End Function

    Public Sub __DataBinding__control79(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(FormatNumber(container.DataItem("TaxAmount"), 2, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control80() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        ctrl.ID = "txtAmount"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 87%; text-align: right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ReadOnly")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control80
        Return ctrl
    End Function

    Public Sub __DataBinding__control80(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(FormatNumber(container.DataItem("RpAmount"), 2, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control81() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        ctrl.ID = "txtOriginalMRP"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 87%; text-align: right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ReadOnly")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control81
        Return ctrl
    End Function

    Public Sub __DataBinding__control81(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(FormatNumber(container.DataItem("ItnOriginalMrp"), 2, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control82() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidMrpType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control82
        Return ctrl
    End Function

    Public Sub __DataBinding__control82(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("MrpType"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control84() As ListItem
        Dim ctrl As New ListItem()
        ctrl.Value = "N"
        ctrl.Text = "No"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control85() As ListItem
        Dim ctrl As New ListItem()
        ctrl.Value = "B"
        ctrl.Text = "Box"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control86() As ListItem
        Dim ctrl As New ListItem()
        ctrl.Value = "P"
        ctrl.Text = "Pack"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control83() As HtmlSelect
        Dim ctrl As New HtmlSelect()
        ctrl.TemplateControl = Me
        ctrl.ID = "CmbMrpType"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 61px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
        Dim noItem As ListItem = Me.__BuildControl__control84()
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(noItem)
        Dim boxItem As ListItem = Me.__BuildControl__control85()
        parser.AddParsedSubObject(boxItem)
        Dim packItem As ListItem = Me.__BuildControl__control86()
        parser.AddParsedSubObject(packItem)
        ' Mono's HtmlSelect drops its items when the repeater item binds: they bind back from this list.
        ctrl.DataSource = New ListItem() {noItem, boxItem, packItem}
        ctrl.DataTextField = "Text"
        ctrl.DataValueField = "Value"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control87() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        ctrl.ID = "txtMrp"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 87%; text-align: right;")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control87
        Return ctrl
    End Function

    Public Sub __DataBinding__control87(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(FormatNumber(container.DataItem("ItnMrp"), CInt(Val(hidInventryecimal.Value.Trim())), TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control63(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <tbody>" & vbCrLf & "                                            <tr id=""lstrow"">" & vbCrLf & "                                                <td style=""width: 10%;"">" & vbCrLf & "                                                    "))
        Dim batch As HtmlInputText = Me.__BuildControl__control64()
        parser.AddParsedSubObject(batch)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%;"">" & vbCrLf & "                                                    "))
        Dim expDate As HtmlInputText = Me.__BuildControl__control65()
        parser.AddParsedSubObject(expDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 8%;"">" & vbCrLf & "                                                    "))
        Dim purType As HtmlInputHidden = Me.__BuildControl__control66()
        parser.AddParsedSubObject(purType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Dim purTypeSelect As HtmlSelect = Me.__BuildControl__control67()
        parser.AddParsedSubObject(purTypeSelect)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%;"">" & vbCrLf & "                                                    "))
        Dim rate As HtmlInputText = Me.__BuildControl__control71()
        parser.AddParsedSubObject(rate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 15%;"">" & vbCrLf & "                                                    "))
        Dim taxName As HtmlInputText = Me.__BuildControl__control72()
        parser.AddParsedSubObject(taxName)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Dim taxNameHidden As HtmlInputHidden = Me.__BuildControl__control73()
        parser.AddParsedSubObject(taxNameHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Dim taxId As HtmlInputHidden = Me.__BuildControl__control74()
        parser.AddParsedSubObject(taxId)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Dim taxPurPercent As HtmlInputHidden = Me.__BuildControl__control75()
        parser.AddParsedSubObject(taxPurPercent)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Dim mrpTaxPercent As HtmlInputHidden = Me.__BuildControl__control76()
        parser.AddParsedSubObject(mrpTaxPercent)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Dim taxBased As HtmlInputHidden = Me.__BuildControl__control77()
        parser.AddParsedSubObject(taxBased)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Dim freeQtyTax As HtmlInputHidden = Me.__BuildControl__control78()
        parser.AddParsedSubObject(freeQtyTax)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%;"">" & vbCrLf & "                                                    "))
        Dim taxAmount As HtmlInputText = Me.__BuildControl__control79()
        parser.AddParsedSubObject(taxAmount)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%;"">" & vbCrLf & "                                                    "))
        Dim amount As HtmlInputText = Me.__BuildControl__control80()
        parser.AddParsedSubObject(amount)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%;"">" & vbCrLf & "                                                    "))
        Dim originalMrp As HtmlInputText = Me.__BuildControl__control81()
        parser.AddParsedSubObject(originalMrp)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 8%;"">" & vbCrLf & "                                                    "))
        Dim mrpType As HtmlInputHidden = Me.__BuildControl__control82()
        parser.AddParsedSubObject(mrpType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Dim mrpTypeSelect As HtmlSelect = Me.__BuildControl__control83()
        parser.AddParsedSubObject(mrpTypeSelect)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%;"">" & vbCrLf & "                                                    "))
        Dim mrp As HtmlInputText = Me.__BuildControl__control87()
        parser.AddParsedSubObject(mrp)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                    "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control88(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </tbody> </table>" & vbCrLf & "                                    "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlRptBatch() As Repeater
        Dim ctrl As New Repeater()
        RptBatch = ctrl
        ctrl.TemplateControl = Me
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control62))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control63))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control88))
        ctrl.ID = "RptBatch"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlBtnAddBatch() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        BtnAddBatch = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 1%; float: right; margin-right: 1%; margin-bottom: 3px;" & vbCrLf & "                                    color: black")
        ctrl.ID = "BtnAddBatch"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.Value = "Update Batch"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control61(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div style=""overflow: auto;"">" & vbCrLf & "                                "))
        Dim batchRepeater As Repeater = Me.__BuildControlRptBatch()
        parser.AddParsedSubObject(batchRepeater)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(59400, 301, True))
        Dim addBatchButton As HtmlInputButton = Me.__BuildControlBtnAddBatch()
        parser.AddParsedSubObject(addBatchButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control90() As AsyncPostBackTrigger
        Dim ctrl As New AsyncPostBackTrigger()
        ctrl.EventName = "ItemCommand"
        ctrl.ControlID = "RptMed"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control89(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim trigger As AsyncPostBackTrigger = Me.__BuildControl__control90()
        __ctrl.Add(trigger)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlUpdatePanel2() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel2 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control61))
        ctrl.ID = "UpdatePanel2"
        Me.__BuildControl__control89(ctrl.Triggers)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlCloseButton() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        CloseButton = ctrl
        ctrl.Name = "BTNclose"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "o")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.ID = "CloseButton"
        ctrl.Value = " Close[Alt+O] "
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 5px; height: 30px; width: 100px; margin-top: 3px;" & vbCrLf & "                                float: right;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlbtnPrint() As Button
        Dim ctrl As New Button()
        btnPrint = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnPrint"
        ctrl.CssClass = "NewButton"
        ctrl.Text = "Print [Alt+P]"
        ctrl.ToolTip = "Print"
        ctrl.AccessKey = "P"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 5px; height: 30px; width: 100px;" & vbCrLf & "                                margin-top: 3px; float: right; margin-right: 1%")
        ctrl.Visible = False
        ctrl.OnClientClick = "PrintInfo();"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlbtnSave() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnSave = ctrl
        ctrl.Name = "btnSave"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.ID = "btnSave"
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "s")
        ctrl.Value = " Save[Alt+S]"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 5px; height: 30px; width: 100px; margin-top: 3px;" & vbCrLf & "                                float: right; margin-right: 1%")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlBtnDelete() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        BtnDelete = ctrl
        ctrl.Name = "btnSave"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Visible = False
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.ID = "BtnDelete"
        ctrl.Value = " Delete "
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 5px; height: 30px; width: 100px; margin-top: 3px;" & vbCrLf & "                                float: right; margin-right: 1%")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlbtnTempDelete() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnTempDelete = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnTempDelete"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlBtnCancel() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        BtnCancel = ctrl
        ctrl.Name = "btnSave"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Visible = False
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.ID = "BtnCancel"
        ctrl.Value = " Cancel "
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 5px; height: 30px; width: 100px; margin-top: 3px;" & vbCrLf & "                                float: right; margin-right: 1%")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlBtnView() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        BtnView = ctrl
        ctrl.Name = "btnSave"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.ID = "BtnView"
        ctrl.Value = " View [Alt+V] "
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 5px; height: 30px; width: 100px; margin-top: 3px; float: right;" & vbCrLf & "                                margin-right: 1%")
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "V")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidCrcSlno() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidCrcSlno = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCrcSlno"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControldivFooterTools() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divFooterTools = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divFooterTools"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: fixed;" & vbCrLf & "                            bottom: -4px; left: -20px; background-color: #f1f1f1; width: 100%; padding: 5px 10px 5px 10px;" & vbCrLf & "                            text-align: right;")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim closeButtonControl As HtmlInputButton = Me.__BuildControlCloseButton()
        parser.AddParsedSubObject(closeButtonControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim printButton As Button = Me.__BuildControlbtnPrint()
        parser.AddParsedSubObject(printButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim saveButton As HtmlInputButton = Me.__BuildControlbtnSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim deleteButton As HtmlInputButton = Me.__BuildControlBtnDelete()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim tempDeleteButton As HtmlInputButton = Me.__BuildControlbtnTempDelete()
        parser.AddParsedSubObject(tempDeleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim cancelButton As HtmlInputButton = Me.__BuildControlBtnCancel()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim viewButton As HtmlInputButton = Me.__BuildControlBtnView()
        parser.AddParsedSubObject(viewButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim crcSlno As HtmlInputHidden = Me.__BuildControlhidCrcSlno()
        parser.AddParsedSubObject(crcSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidQuotationSlno() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidQuotationSlno = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidQuotationSlno"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlbtnorderDilogClose() As ImageButton
        Dim ctrl As New ImageButton()
        btnorderDilogClose = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 18px; height: 26px; border: none;")
        ctrl.ID = "btnorderDilogClose"
        ctrl.ImageUrl = "../Img/whiteclose.png"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control93() As CheckBox
        Dim ctrl As New CheckBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ToolTip = "Select All"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 18px;")
        ctrl.ID = "chkSelectAll"
        ctrl.CssClass = "SelAll"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control92(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(59701, 1305, True))
        Dim selectAll As CheckBox = Me.__BuildControl__control93()
        parser.AddParsedSubObject(selectAll)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(61006, 259, True))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control95() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        <tr>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control95
        Return ctrl
    End Function

    Public Sub __DataBind__control95(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("TYPE"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control96() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPCC_SLNO"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control96
        Return ctrl
    End Function

    Public Sub __DataBinding__control96(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PCC_SLNO"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control97() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPRC_SLNO"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control97
        Return ctrl
    End Function

    Public Sub __DataBinding__control97(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PRC_SLNO"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control98() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(4, 3)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                ")
        ctrl.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: right;"">" & vbCrLf & "                                                ")
        ctrl.SetStaticString(3, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control98
        Return ctrl
    End Function

    Public Sub __DataBind__control98(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("PR_NO"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(CDate(container.DataItem("PRD_DATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, Convert.ToString(container.DataItem("qty"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control99() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "chkAddPO"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "chkboxClass")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control94(ByVal __ctrl As Control)
        Dim typeLiteral As DataBoundLiteralControl = Me.__BuildControl__control95()
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(typeLiteral)
        Dim pccSlno As HtmlInputHidden = Me.__BuildControl__control96()
        parser.AddParsedSubObject(pccSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim prcSlno As HtmlInputHidden = Me.__BuildControl__control97()
        parser.AddParsedSubObject(prcSlno)
        Dim detailLiteral As DataBoundLiteralControl = Me.__BuildControl__control98()
        parser.AddParsedSubObject(detailLiteral)
        Dim addCheckBox As HtmlInputCheckBox = Me.__BuildControl__control99()
        parser.AddParsedSubObject(addCheckBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control100(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </tbody> </table>" & vbCrLf & "                                    "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlrptPendingPO() As Repeater
        Dim ctrl As New Repeater()
        rptPendingPO = ctrl
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control92))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control94))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control100))
        ctrl.ID = "rptPendingPO"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlbtnOk() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnOk = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnOk"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 14%; float: right;")
        ctrl.Value = "Select"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlDivPopUpPendingPO() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        DivPopUpPendingPO = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "DivPopUpPendingPO"
        ctrl.Visible = False
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 42%;" & vbCrLf & "                            position: absolute; margin-top: -36%; margin-left: 23%;")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(61265, 325, True))
        Dim dialogCloseButton As ImageButton = Me.__BuildControlbtnorderDilogClose()
        parser.AddParsedSubObject(dialogCloseButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(61590, 333, True))
        Dim pendingRepeater As Repeater = Me.__BuildControlrptPendingPO()
        parser.AddParsedSubObject(pendingRepeater)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(61923, 283, True))
        Dim okButton As HtmlInputButton = Me.__BuildControlbtnOk()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlBtnCreditNoteClose() As ImageButton
        Dim ctrl As New ImageButton()
        BtnCreditNoteClose = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "")
        ctrl.ID = "BtnCreditNoteClose"
        ctrl.ImageUrl = "../Img/whiteclose.png"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxtSearchDate() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSearchDate = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript:NewCalDate($(this).attr('id'),'ddmmyyyy')")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 91px;")
        ctrl.ID = "txtSearchDate"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxSearchtDocNo() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txSearchtDocNo = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txSearchtDocNo"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlBtnSearchList() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        BtnSearchList = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "BtnSearchList"
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "r")
        ctrl.Value = "Search[Alt+R]"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control101(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(62206, 3143, True))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control103() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(10, 9)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                            <tr>" & vbCrLf & "                                                                <td>" & vbCrLf & "                                                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                </td>" & vbCrLf & "                                                                <td>" & vbCrLf & "                                                                    ")
        ctrl.SetStaticString(2, vbCrLf & "                                                                </td>" & vbCrLf & "                                                                <td>" & vbCrLf & "                                                                    ")
        ctrl.SetStaticString(3, vbCrLf & "                                                                </td>" & vbCrLf & "                                                                <td>" & vbCrLf & "                                                                    ")
        ctrl.SetStaticString(4, vbCrLf & "                                                                </td>" & vbCrLf & "                                                                <td style=""text-align: right;"">" & vbCrLf & "                                                                    ")
        ctrl.SetStaticString(5, vbCrLf & "                                                                </td>" & vbCrLf & "                                                                <td style=""text-align: right;"">" & vbCrLf & "                                                                    ")
        ctrl.SetStaticString(6, vbCrLf & "                                                                </td>" & vbCrLf & "                                                                <td style=""text-align: right;"">" & vbCrLf & "                                                                    ")
        ctrl.SetStaticString(7, vbCrLf & "                                                                </td>" & vbCrLf & "                                                                <td style=""text-align: right;"">" & vbCrLf & "                                                                    ")
        ctrl.SetStaticString(8, vbCrLf & "                                                                </td>" & vbCrLf & "                                                                <td style=""padding-left: 3%;"">" & vbCrLf & "                                                                    ")
        ctrl.SetStaticString(9, vbCrLf & "                                                                </td>" & vbCrLf & "                                                                <td>" & vbCrLf & "                                                                    ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control103
        Return ctrl
    End Function

    Public Sub __DataBind__control103(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("cR_NO"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("SUC_NAME"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("CRC_BILLNO"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(3, Convert.ToString(CDate(container.DataItem("CRD_BILLDT")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
        target.SetDataBoundString(4, Convert.ToString(container.DataItem("CRN_CRAMT"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(5, Convert.ToString(container.DataItem("CRN_REPAMT"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(6, Convert.ToString(container.DataItem("CRN_REJAMT"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(7, Convert.ToString(container.DataItem("CRN_Amount"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(8, Convert.ToString(container.DataItem("status"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control104() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCancelStatus"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control104
        Return ctrl
    End Function

    Public Sub __DataBinding__control104(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("CRC_CANCEL"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control105() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "NewButton"
        ctrl.CommandName = "Edit"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-top: 1px;")
        ctrl.ImageUrl = "~/img/Edit.png"
        ctrl.ID = "btnedit"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control105
        Return ctrl
    End Function

    Public Sub __DataBinding__control105(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = Convert.ToString(container.DataItem("cr_slno"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control102(ByVal __ctrl As Control)
        Dim rowLiteral As DataBoundLiteralControl = Me.__BuildControl__control103()
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(rowLiteral)
        Dim cancelStatus As HtmlInputHidden = Me.__BuildControl__control104()
        parser.AddParsedSubObject(cancelStatus)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        Dim editButton As ImageButton = Me.__BuildControl__control105()
        parser.AddParsedSubObject(editButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                </td>" & vbCrLf & "                                                            </tr>" & vbCrLf & "                                                        "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control106(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </table>" & vbCrLf & "                                                        "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlRptSearchList() As Repeater
        Dim ctrl As New Repeater()
        RptSearchList = ctrl
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control101))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control102))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control106))
        ctrl.ID = "RptSearchList"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlDivPendingList() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        DivPendingList = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "DivPendingList"
        ctrl.Visible = False
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 82%; position: absolute; margin-top: -500px;" & vbCrLf & "                            margin-left: 8%;")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(65349, 325, True))
        Dim creditNoteCloseButton As ImageButton = Me.__BuildControlBtnCreditNoteClose()
        parser.AddParsedSubObject(creditNoteCloseButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(65674, 825, True))
        Dim searchDate As HtmlInputText = Me.__BuildControltxtSearchDate()
        parser.AddParsedSubObject(searchDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                <span>Doc #</span>" & vbCrLf & "                                                "))
        Dim searchDocNo As HtmlInputText = Me.__BuildControltxSearchtDocNo()
        parser.AddParsedSubObject(searchDocNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim searchButton As HtmlInputButton = Me.__BuildControlBtnSearchList()
        parser.AddParsedSubObject(searchButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(66499, 463, True))
        Dim searchRepeater As Repeater = Me.__BuildControlRptSearchList()
        parser.AddParsedSubObject(searchRepeater)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(66962, 258, True))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlcmbCharges() As HtmlSelect
        Dim ctrl As New HtmlSelect()
        cmbCharges = ctrl
        ctrl.ID = "cmbCharges"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxtChargesType() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtChargesType = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtChargesType"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxtAmount() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtAmount = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        ctrl.ID = "txtAmount"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlDivOtherCharges() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        DivOtherCharges = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "DivOtherCharges"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 50%; position: absolute;" & vbCrLf & "                            display: none; margin-top: -31%; margin-left: 29%;")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(67220, 1636, True))
        Dim charges As HtmlSelect = Me.__BuildControlcmbCharges()
        parser.AddParsedSubObject(charges)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
        Dim chargesType As HtmlInputText = Me.__BuildControltxtChargesType()
        parser.AddParsedSubObject(chargesType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: right;"">" & vbCrLf & "                                            "))
        Dim amount As HtmlInputText = Me.__BuildControltxtAmount()
        parser.AddParsedSubObject(amount)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(68856, 707, True))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control91(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim footerTools As HtmlGenericControl = Me.__BuildControldivFooterTools()
        parser.AddParsedSubObject(footerTools)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim quotationSlno As HtmlInputHidden = Me.__BuildControlhidQuotationSlno()
        parser.AddParsedSubObject(quotationSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim pendingPopup As HtmlGenericControl = Me.__BuildControlDivPopUpPendingPO()
        parser.AddParsedSubObject(pendingPopup)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim pendingList As HtmlGenericControl = Me.__BuildControlDivPendingList()
        parser.AddParsedSubObject(pendingList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim otherCharges As HtmlGenericControl = Me.__BuildControlDivOtherCharges()
        parser.AddParsedSubObject(otherCharges)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlUpdatePanel4() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel4 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control91))
        ctrl.ID = "UpdatePanel4"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlform1() As HtmlForm
        Dim ctrl As New HtmlForm()
        form1 = ctrl
        ctrl.ID = "form1"
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div>" & vbCrLf & "        "))
        Dim scriptManager As ScriptManager = Me.__BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Dim progress As UpdateProgress = Me.__BuildControlUpdateProgress1()
        parser.AddParsedSubObject(progress)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(69563, 884, True))
        Dim focusId As HtmlInputHidden = Me.__BuildControlhdnfocusid()
        parser.AddParsedSubObject(focusId)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim headerPanel As UpdatePanel = Me.__BuildControlUpdatePanel3()
        parser.AddParsedSubObject(headerPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(70447, 275, True))
        Dim itemPanel As UpdatePanel = Me.__BuildControlUpdatePanel1()
        parser.AddParsedSubObject(itemPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "                <div class=""DivContent"" id=""divbatch"" style=""border: 1px solid #ccc; height: 39.5%;"">" & vbCrLf & "                    "))
        Dim batchPanel As UpdatePanel = Me.__BuildControlUpdatePanel2()
        parser.AddParsedSubObject(batchPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                "))
        Dim footerPanel As UpdatePanel = Me.__BuildControlUpdatePanel4()
        parser.AddParsedSubObject(footerPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "                <iframe id=""ItemWiseSearch"" width=""100%"" height=""100%"" style=""display: none;""></iframe>" & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_returnstatement_aspx)
        Me.InitializeCulture()
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        Dim head As HtmlHead = Me.__BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        Dim form As HtmlForm = Me.__BuildControlform1()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1751207570
    End Function

    <DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
