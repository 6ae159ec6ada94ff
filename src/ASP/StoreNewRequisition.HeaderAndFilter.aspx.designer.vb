Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class indent_storenewrequisition_aspx
    Inherits Global.StoreNewRequisition

    <DebuggerNonUserCode()>
    Private Function __BuildControlSel_Priority() As HtmlSelect
        Dim ctrl As HtmlSelect = New HtmlSelect()
        Sel_Priority = ctrl
        ctrl.ID = "Sel_Priority"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext input_allocate  Mandatory ")
        CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "2")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%; height: 22px; font-size: 12px;")
        Dim item1 As ListItem = __BuildControl__control12()
        Dim item2, item3 As ListItem
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(item1)
        item2 = __BuildControl__control13()
        parser.AddParsedSubObject(item2)
        item3 = __BuildControl__control14()
        parser.AddParsedSubObject(item3)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldiv_SelPriority() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        div_SelPriority = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "div_SelPriority"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; width: 100%;")
        Dim selectCtrl As HtmlSelect
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        selectCtrl = __BuildControlSel_Priority()
        parser.AddParsedSubObject(selectCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldiv_lblReqUser() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        div_lblReqUser = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "div_lblReqUser"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; width: 100%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldiv_lblsysdate() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        div_lblsysdate = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "div_lblsysdate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; width: 100%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldiv_lblOutlet() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        div_lblOutlet = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "div_lblOutlet"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-transform: uppercase; border: none; width: 100%;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldiv_reqFrom() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        div_reqFrom = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt1")
        ctrl.ID = "div_reqFrom"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <caption>" & vbCrLf & "                                                Requisition From (Store)" & vbCrLf & "                                            </caption>" & vbCrLf & "                                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldiv_SelReqFrom() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        div_SelReqFrom = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "div_SelReqFrom"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; width: 100%; text-transform: uppercase;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                              " & vbCrLf & "                                            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSel_StoreList() As HtmlSelect
        Dim ctrl As HtmlSelect = New HtmlSelect()
        Sel_StoreList = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Sel_StoreList"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate  Mandatory jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%; height: 22px;font-size:12px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "6")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSel_PharmacyList() As HtmlSelect
        Dim ctrl As HtmlSelect = New HtmlSelect()
        Sel_PharmacyList = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Sel_PharmacyList"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate  Mandatory jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%; height: 22px;font-size:12px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "6")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "P"
        item.Text = "Specific"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "S"
        item.Text = "Stock"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "B"
        item.Text = "Based on Sales"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlsel_ReqTyle() As HtmlSelect
        Dim ctrl As HtmlSelect = New HtmlSelect()
        sel_ReqTyle = ctrl
        ctrl.ID = "sel_ReqTyle"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate  Mandatory jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%; height: 22px; font-size: 12px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "1")
        Dim item1 As ListItem = __BuildControl__control15()
        Dim item2, item3 As ListItem
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(item1)
        item2 = __BuildControl__control16()
        parser.AddParsedSubObject(item2)
        item3 = __BuildControl__control17()
        parser.AddParsedSubObject(item3)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldiv_SelReqType() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        div_SelReqType = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "div_SelReqType"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; width: 100%;")
        Dim selectCtrl As HtmlSelect
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        selectCtrl = __BuildControlsel_ReqTyle()
        parser.AddParsedSubObject(selectCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDivStock() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        DivStock = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "DivStock"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "FuctionButtonStyle")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <span class=""FKey"">F3</span>Last 3 Requisition" & vbCrLf & "                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblQtyinPack() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        lblQtyinPack = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblQtyinPack"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "RedBoxValue FS14 MR0")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border-radius: 5px; margin-left: 8px !important; margin-top: -4px !important;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidQtyinPack() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidQtyinPack = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidQtyinPack"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblQtyinBox() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        lblQtyinBox = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblQtyinBox"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "RedBoxValue FS14 MR0")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border-radius: 5px; margin-left: 8px !important; margin-top: -4px !important;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidQtyinBox() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidQtyinBox = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidQtyinBox"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtFromDate() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtFromDate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "serchdateclass")
        ctrl.ID = "txtFromDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:90%; position: relative;")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "From Date")
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "From Date")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtToDate() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtToDate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "serchdateclass")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.ID = "txtToDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:90%;position: relative;")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "To Date")
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "To Date")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtDocId() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtDocId = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "serchdateclass")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        ctrl.ID = "txtDocId"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:90%; position: relative;")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Doc #")
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Doc#")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlselClinicHistory() As DropDownList
        Dim ctrl As DropDownList = New DropDownList()
        selClinicHistory = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "selClinicHistory"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:90%;")
        ctrl.AutoPostBack = True
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlspnStoreHead() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
        spnStoreHead = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "spnStoreHead"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        Store" & vbCrLf & "                                            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlselStore() As HtmlSelect
        Dim ctrl As HtmlSelect = New HtmlSelect()
        selStore = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate")
        ctrl.ID = "selStore"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 22px;width:90%; position: relative;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnPendingSearch() As HtmlButton
        Dim ctrl As HtmlButton = New HtmlButton()
        btnPendingSearch = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnPendingSearch"
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "R")
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Click to search")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;height:30px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        Search [Alt+R]"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnClear() As HtmlButton
        Dim ctrl As HtmlButton = New HtmlButton()
        btnClear = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "submit")
        ctrl.ID = "btnClear"
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "C")
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Click to Clear")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;height:30px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        Clear [Alt+C]"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(114322, 2270, True))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                    <tr style=""height: 30px;"" class=""GetRow"" id=""rowId_")
        ctrl.SetStaticString(1, """>" & vbCrLf & "                                        <td style=""width: 1%; font-size: 12px;"">" & vbCrLf & "                                            <input type=""text"" class=""Orangeview"" style=""cursor: pointer; width: 1px; border: 0px none; text-indent: -9999em;"" id='txtForFocus_")
        ctrl.SetStaticString(2, "' />" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: left; width: 2%;"">" & vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control20
        Return ctrl
    End Function

    Public Sub __DataBind__control20(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemId"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control21
        Return ctrl
    End Function

    Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        Dim dataItem As Object = container.DataItem
        target.Value = Convert.ToString(dataItem("ItemSlno"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDBSerialNo"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control22
        Return ctrl
    End Function

    Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        Dim dataItem As Object = container.DataItem
        target.Value = Convert.ToString(dataItem("DbSerialNo"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemCancel"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control23
        Return ctrl
    End Function

    Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        Dim dataItem As Object = container.DataItem
        target.Value = Convert.ToString(dataItem("ItemCancel"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemOrder"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control24
        Return ctrl
    End Function
End Class
End Namespace
