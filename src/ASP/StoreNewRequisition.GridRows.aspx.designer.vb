Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class indent_storenewrequisition_aspx
    Inherits Global.StoreNewRequisition

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal container As Control)
        Dim literal1 As DataBoundLiteralControl = __BuildControl__control20()
        Dim hidden9, hidden10, hidden11, hidden12, hidden13, hidden14, hidden15, hidden16, hidden17, hidden18, hidden1, hidden19, hidden20 As HtmlInputHidden
        Dim literal2 As DataBoundLiteralControl
        Dim select1 As HtmlSelect
        Dim hidden21, hidden22 As HtmlInputHidden
        Dim literal3 As DataBoundLiteralControl
        Dim text1 As HtmlInputText
        Dim literal4 As DataBoundLiteralControl
        Dim text2 As HtmlInputText
        Dim hidden2 As HtmlInputHidden
        Dim literal5 As DataBoundLiteralControl
        Dim button1, button2 As ImageButton
        Dim literal6 As DataBoundLiteralControl
        Dim hidden3, hidden4, hidden5, hidden6, hidden7, hidden8 As HtmlInputHidden
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(literal1)
        hidden1 = __BuildControl__control21()
        parser.AddParsedSubObject(hidden1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden2 = __BuildControl__control22()
        parser.AddParsedSubObject(hidden2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden3 = __BuildControl__control23()
        parser.AddParsedSubObject(hidden3)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden4 = __BuildControl__control24()
        parser.AddParsedSubObject(hidden4)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden5 = __BuildControl__control25()
        parser.AddParsedSubObject(hidden5)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden6 = __BuildControl__control26()
        parser.AddParsedSubObject(hidden6)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden7 = __BuildControl__control27()
        parser.AddParsedSubObject(hidden7)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden8 = __BuildControl__control28()
        parser.AddParsedSubObject(hidden8)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden9 = __BuildControl__control29()
        parser.AddParsedSubObject(hidden9)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden10 = __BuildControl__control30()
        parser.AddParsedSubObject(hidden10)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden11 = __BuildControl__control31()
        parser.AddParsedSubObject(hidden11)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden12 = __BuildControl__control32()
        parser.AddParsedSubObject(hidden12)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden13 = __BuildControl__control33()
        parser.AddParsedSubObject(hidden13)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden14 = __BuildControl__control34()
        parser.AddParsedSubObject(hidden14)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden15 = __BuildControl__control35()
        parser.AddParsedSubObject(hidden15)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden16 = __BuildControl__control36()
        parser.AddParsedSubObject(hidden16)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden17 = __BuildControl__control37()
        parser.AddParsedSubObject(hidden17)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden18 = __BuildControl__control38()
        parser.AddParsedSubObject(hidden18)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden19 = __BuildControl__control39()
        parser.AddParsedSubObject(hidden19)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden20 = __BuildControl__control40()
        parser.AddParsedSubObject(hidden20)
        literal2 = __BuildControl__control41()
        parser.AddParsedSubObject(literal2)
        select1 = __BuildControl__control42()
        parser.AddParsedSubObject(select1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                          " & vbCrLf & "                                            " & vbCrLf & "                                           " & vbCrLf & "                                         " & vbCrLf & "                                            "))
        hidden21 = __BuildControl__control46()
        parser.AddParsedSubObject(hidden21)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                             "))
        hidden22 = __BuildControl__control47()
        parser.AddParsedSubObject(hidden22)
        literal3 = __BuildControl__control48()
        parser.AddParsedSubObject(literal3)
        text1 = __BuildControl__control49()
        parser.AddParsedSubObject(text1)
        literal4 = __BuildControl__control50()
        parser.AddParsedSubObject(literal4)
        text2 = __BuildControl__control51()
        parser.AddParsedSubObject(text2)
        literal5 = __BuildControl__control52()
        parser.AddParsedSubObject(literal5)
        button1 = __BuildControl__control53()
        parser.AddParsedSubObject(button1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        button2 = __BuildControl__control54()
        parser.AddParsedSubObject(button2)
        literal6 = __BuildControl__control55()
        parser.AddParsedSubObject(literal6)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidFootItemSlno"
        hidden.Value = ""
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidFooterDbSerialNo"
        hidden.Value = "NIL"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidFooterItemCancel"
        hidden.Value = "N"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "HidFooterItemOrder"
        hidden.Value = ""
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control61() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnFooterAsset"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnFooterSQOH"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control63() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnFooterQOH"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control64() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        CType(hidden, IAttributeAccessor).SetAttribute("class", "hiddenBoxQty")
        hidden.ID = "hdnMedBoxQty"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control65() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        CType(hidden, IAttributeAccessor).SetAttribute("class", "hiddenStripsQty")
        hidden.ID = "hdnMedStripQty"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control66() As HtmlInputText
        Dim text As HtmlInputText = New HtmlInputText()
        text.TemplateControl = Me
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "txt_MedCat"
        CType(text, IAttributeAccessor).SetAttribute("class", "clsDictList jumpFocusToNext")
        CType(text, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 92%;")
        CType(text, IAttributeAccessor).SetAttribute("tabindex", "7")
        Return text
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control67() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnFooterMedCatCode"
        hidden.Value = ""
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As HtmlInputText
        Dim text As HtmlInputText = New HtmlInputText()
        text.TemplateControl = Me
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "txt_MedAlias"
        CType(text, IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList jumpFocusToNext")
        CType(text, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 88%;")
        CType(text, IAttributeAccessor).SetAttribute("tabindex", "8")
        Return text
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control69() As HtmlInputText
        Dim text As HtmlInputText = New HtmlInputText()
        text.TemplateControl = Me
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "txt_MedList"
        CType(text, IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList jumpFocusToNext")
        CType(text, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(text, IAttributeAccessor).SetAttribute("tabindex", "9")
        Return text
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        CType(hidden, IAttributeAccessor).SetAttribute("class", "HiddenFooterItemCode")
        hidden.ID = "hdnFooterMedCode"
        hidden.Value = ""
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "N"
        item.Text = "No."
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "S"
        item.Text = "Pack"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control74() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "B"
        item.Text = "Box"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control71() As HtmlSelect
        Dim unitSelect As HtmlSelect = New HtmlSelect()
        unitSelect.TemplateControl = Me
        unitSelect.ID = "Sel_Unit"
        CType(unitSelect, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext input_allocate  Mandatory SelectUnit disableText")
        CType(unitSelect, IAttributeAccessor).SetAttribute("style", "width:5em; height: 22px; font-size: 12px;")
        Dim numberItem As ListItem = __BuildControl__control72()
        Dim packItem, boxItem As ListItem
        Dim parser As IParserAccessor = CType(unitSelect, IParserAccessor)
        parser.AddParsedSubObject(numberItem)
        packItem = __BuildControl__control73()
        parser.AddParsedSubObject(packItem)
        boxItem = __BuildControl__control74()
        parser.AddParsedSubObject(boxItem)
        Return unitSelect
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control75() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnUnit"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control76() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnUnitQty"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control77() As HtmlInputText
        Dim text As HtmlInputText = New HtmlInputText()
        text.TemplateControl = Me
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "txt_Qty"
        CType(text, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext disableText")
        CType(text, IAttributeAccessor).SetAttribute("autocomplete", "off")
        text.MaxLength = 5
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 86%; text-align: right;")
        CType(text, IAttributeAccessor).SetAttribute("tabindex", "10")
        CType(text, IAttributeAccessor).SetAttribute("onkeypress", "return NumOnly(event)")
        Return text
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control78() As HtmlInputText
        Dim text As HtmlInputText = New HtmlInputText()
        text.TemplateControl = Me
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "txtUOM"
        CType(text, IAttributeAccessor).SetAttribute("class", "clsDictList jumpFocusToNext")
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 83%;  text-align: right;")
        CType(text, IAttributeAccessor).SetAttribute("tabindex", "13")
        text.Disabled = True
        CType(text, IAttributeAccessor).SetAttribute("autocomplete", "off")
        text.Value = "0"
        Return text
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As HtmlInputText
        Dim text As HtmlInputText = New HtmlInputText()
        text.TemplateControl = Me
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "txtPQty"
        CType(text, IAttributeAccessor).SetAttribute("class", "clsDictList jumpFocusToNext")
        CType(text, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
        CType(text, IAttributeAccessor).SetAttribute("tabindex", "11")
        text.Disabled = True
        text.Value = "0"
        Return text
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As HtmlInputText
        Dim text As HtmlInputText = New HtmlInputText()
        text.TemplateControl = Me
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "txtQOH"
        CType(text, IAttributeAccessor).SetAttribute("class", "clsDictList jumpFocusToNext")
        CType(text, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 85%; text-align: right;")
        CType(text, IAttributeAccessor).SetAttribute("tabindex", "12")
        text.Disabled = True
        text.Value = "0"
        Return text
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control81() As HtmlInputText
        Dim text As HtmlInputText = New HtmlInputText()
        text.TemplateControl = Me
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "txt_ReqLevel"
        text.Value = "0"
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 86%; text-align: right")
        text.Disabled = True
        CType(text, IAttributeAccessor).SetAttribute("tabindex", "14")
        CType(text, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return text
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control82() As HtmlInputText
        Dim text As HtmlInputText = New HtmlInputText()
        text.TemplateControl = Me
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "txt_ReoQty"
        text.Value = "0"
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 86%; text-align: right;")
        text.Disabled = True
        CType(text, IAttributeAccessor).SetAttribute("tabindex", "11")
        CType(text, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return text
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As HtmlTextArea
        Dim area As HtmlTextArea = New HtmlTextArea()
        area.TemplateControl = Me
        area.Cols = 1
        area.ID = "txtRemarks"
        CType(area, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext")
        CType(area, IAttributeAccessor).SetAttribute("style", "width: 85%; text-align: left; height: 14px; max-width: 170px; max-height: 30px;")
        CType(area, IAttributeAccessor).SetAttribute("tabindex", "12")
        area.Rows = 2
        CType(area, IAttributeAccessor).SetAttribute("maxlength", "100")
        CType(area, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return area
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As ImageButton
        Dim button As ImageButton = New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ImageUrl = "../Img/OK.png"
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px; width: 16px; height: 16px;")
        button.CommandName = "AddRow"
        button.CssClass = "NewButton"
        button.ID = "StoreReqImagebtnAdd"
        button.ToolTip = "Add Item"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As ImageButton
        Dim button As ImageButton = New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ImageUrl = "../Img/Clear.png"
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px; width: 16px; height: 16px;")
        button.CommandName = "ClearTxt"
        button.CssClass = "NewButton"
        button.ID = "StoreReqImagebtnClear"
        button.ToolTip = "Clear"
        Return button
    End Function
End Class
End Namespace
