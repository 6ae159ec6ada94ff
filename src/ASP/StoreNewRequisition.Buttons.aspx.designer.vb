Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class indent_storenewrequisition_aspx
    Inherits Global.StoreNewRequisition

    <DebuggerNonUserCode()>
    Private Function __BuildControlBackButton() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        BackButton = ctl
        ctl.TemplateControl = Me
        ctl.Name = "BackButton"
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        ctl.ID = "BackButton"
        ctl.Value = "New [Alt+N]"
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 30px; width: 110px;")
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "N")
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCancelButton() As Global.System.Web.UI.WebControls.Button
        Dim result As Global.System.Web.UI.WebControls.Button
        Dim ctl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        CancelButton = ctl
        ctl.TemplateControl = Me
        ctl.ApplyStyleSheetSkin(Me)
        ctl.ID = "CancelButton"
        ctl.Text = "New [Alt+N]"
        ctl.CssClass = "NewButton"
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 110px;")
        ctl.AccessKey = "N"
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnHidClear() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        btnHidClear = ctl
        ctl.TemplateControl = Me
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctl.ID = "btnHidClear"
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display:none;")
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSaveButton() As Global.System.Web.UI.WebControls.Button
        Dim result As Global.System.Web.UI.WebControls.Button
        Dim ctl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        SaveButton = ctl
        ctl.TemplateControl = Me
        ctl.ApplyStyleSheetSkin(Me)
        ctl.ID = "SaveButton"
        ctl.Text = "Save [Alt+S]"
        ctl.CssClass = "NewButton"
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 110px; display: none;")
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnSave() As Global.System.Web.UI.WebControls.Button
        Dim result As Global.System.Web.UI.WebControls.Button
        Dim ctl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        btnSave = ctl
        ctl.TemplateControl = Me
        ctl.ApplyStyleSheetSkin(Me)
        ctl.ID = "btnSave"
        ctl.Text = "Save [Alt+S]"
        ctl.CssClass = "NewButton"
        ctl.AccessKey = "S"
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 110px; left: 0px;")
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnPrint() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        btnPrint = ctl
        ctl.TemplateControl = Me
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctl.ID = "btnPrint"
        ctl.Value = "Print [Alt+P]"
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "P")
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 30px; width: 110px; display: none;")
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlMsgButton() As Global.System.Web.UI.WebControls.Button
        Dim result As Global.System.Web.UI.WebControls.Button
        Dim ctl As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        MsgButton = ctl
        ctl.TemplateControl = Me
        ctl.ApplyStyleSheetSkin(Me)
        ctl.ID = "MsgButton"
        ctl.Text = ""
        ctl.CssClass = "NewButton"
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 110px; display: none")
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnPrint() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        hdnPrint = ctl
        ctl.TemplateControl = Me
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hdnPrint"
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnLoadReOrder() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        btnLoadReOrder = ctl
        ctl.TemplateControl = Me
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctl.ID = "btnLoadReOrder"
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnReorderLevel() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        hdnReorderLevel = ctl
        ctl.TemplateControl = Me
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hdnReorderLevel"
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnLoadSales() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        btnLoadSales = ctl
        ctl.TemplateControl = Me
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctl.ID = "btnLoadSales"
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnSaleFDate() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        hdnSaleFDate = ctl
        ctl.TemplateControl = Me
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hdnSaleFDate"
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnSaleTDate() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        hdnSaleTDate = ctl
        ctl.TemplateControl = Me
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hdnSaleTDate"
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnSaleDays() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        hdnSaleDays = ctl
        ctl.TemplateControl = Me
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hdnSaleDays"
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnMtCode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        hdnMtCode = ctl
        ctl.TemplateControl = Me
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hdnMtCode"
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnaliasvisibility() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        hdnaliasvisibility = ctl
        ctl.TemplateControl = Me
        CType(ctl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hdnaliasvisibility"
        result = ctl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim hdnPageStateCtl, hdnReqFromCtl, hdnPharCodeCtl, hdnStoreCodeCtl, hdnStoreRemarksCtl, hdnActionStateCtl, hdnSrcSlnoCtl, hdnClinicCtl, hdnReqClinicCtl, hidItemCodeValueCtl, hidHoCodeCtl, hdnEdtDbSerialNoCtl, hidOuCodeCtl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim spHeadCtl As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim hidFlagCtl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim divLblDocIdCtl, divLblHospCtl, divClinicCtl, divSelPriorityCtl, divLblReqUserCtl, divLblSysDateCtl, divLblOutletCtl As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim hdnRequsetFromCtl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim divReqFromCtl, divSelReqFromCtl As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim selStoreListCtl, selPharmacyListCtl As Global.System.Web.UI.HtmlControls.HtmlSelect
        Dim divSelReqTypeCtl, divStockCtl, lblQtyinPackCtl As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim hidQtyinPackCtl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim lblQtyinBoxCtl As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim hidQtyinBoxCtl, hdnOutletCodeCtl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim txtFromDateCtl, txtToDateCtl, txtDocIdCtl As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim selClinicHistoryCtl As Global.System.Web.UI.WebControls.DropDownList
        Dim spnStoreHeadCtl As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim selStoreCtl As Global.System.Web.UI.HtmlControls.HtmlSelect
        Dim btnPendingSearchCtl, btnClearCtl As Global.System.Web.UI.HtmlControls.HtmlButton
        Dim rptrStoreRequestTableCtl, rptrStoreReqHistoryCtl As Global.System.Web.UI.WebControls.Repeater
        Dim hdnReqDocIdCtl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ipStatusbarCtl, divAssetCtl As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim backButtonCtl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim cancelButtonCtl As Global.System.Web.UI.WebControls.Button
        Dim btnHidClearCtl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim saveButtonCtl, btnSaveCtl As Global.System.Web.UI.WebControls.Button
        Dim btnPrintCtl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim msgButtonCtl As Global.System.Web.UI.WebControls.Button
        Dim hdnPrintCtl, hdnReqTypeCtl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim btnLoadReOrderCtl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim hdnReorderLevelCtl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim btnLoadSalesCtl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim hdnSaleFDateCtl, hdnSaleTDateCtl, hdnSaleDaysCtl, hdnMtCodeCtl, hdnAliasVisibilityCtl, hdnReqtByCtl, hdnPriorityCtl, hdnReqToCtl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                <div id=""SummaryDiv"" style=""margin-top: 37px; width: 100%; padding: 3px !important; box-sizing: border-box;"">" & vbCrLf & vbCrLf & "                    <div id=""div_PageStateValues"">" & vbCrLf & "                        "))
        hdnPageStateCtl = __BuildControlhdnPageState()
        parser.AddParsedSubObject(hdnPageStateCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnEdtDbSerialNoCtl = __BuildControlhdnEdtDbSerialNo()
        parser.AddParsedSubObject(hdnEdtDbSerialNoCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnRequsetFromCtl = __BuildControlhdnRequsetFrom()
        parser.AddParsedSubObject(hdnRequsetFromCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnOutletCodeCtl = __BuildControlhdnOutletCode()
        parser.AddParsedSubObject(hdnOutletCodeCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnReqDocIdCtl = __BuildControlhdnReqDocId()
        parser.AddParsedSubObject(hdnReqDocIdCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnReqTypeCtl = __BuildControlhdnReqType()
        parser.AddParsedSubObject(hdnReqTypeCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnReqtByCtl = __BuildControlhdnReqtBy()
        parser.AddParsedSubObject(hdnReqtByCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnPriorityCtl = __BuildControlhdnPriority()
        parser.AddParsedSubObject(hdnPriorityCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnReqToCtl = __BuildControlhdnReqTo()
        parser.AddParsedSubObject(hdnReqToCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnReqFromCtl = __BuildControlhdnReqFrom()
        parser.AddParsedSubObject(hdnReqFromCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnPharCodeCtl = __BuildControlhdnPharCode()
        parser.AddParsedSubObject(hdnPharCodeCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnStoreCodeCtl = __BuildControlhdnStoreCode()
        parser.AddParsedSubObject(hdnStoreCodeCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnStoreRemarksCtl = __BuildControlhdnStoreRemarks()
        parser.AddParsedSubObject(hdnStoreRemarksCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnActionStateCtl = __BuildControlhdnActionState()
        parser.AddParsedSubObject(hdnActionStateCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnSrcSlnoCtl = __BuildControlhdnSrcSlno()
        parser.AddParsedSubObject(hdnSrcSlnoCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnClinicCtl = __BuildControlhdnClinic()
        parser.AddParsedSubObject(hdnClinicCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hdnReqClinicCtl = __BuildControlhdnReqClinic()
        parser.AddParsedSubObject(hdnReqClinicCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hidItemCodeValueCtl = __BuildControlhidItemCodeValue()
        parser.AddParsedSubObject(hidItemCodeValueCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hidHoCodeCtl = __BuildControlhidHoCode()
        parser.AddParsedSubObject(hidHoCodeCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        hidOuCodeCtl = __BuildControlhidOuCode()
        parser.AddParsedSubObject(hidOuCodeCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    </div>" & vbCrLf & vbCrLf & "                   " & vbCrLf & "                        <div class=""TitleDisplay"">" & vbCrLf & "                            "))
        spHeadCtl = __BuildControlspHead()
        parser.AddParsedSubObject(spHeadCtl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(119604, 433, True))
        hidFlagCtl = __BuildControlhidFlag()
        parser.AddParsedSubObject(hidFlagCtl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(120037, 598, True))
        divLblDocIdCtl = __BuildControldiv_lblDocId()
        parser.AddParsedSubObject(divLblDocIdCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 8%;"">From Clinic</td>" & vbCrLf & "                                    <td style=""width: 16%;"">" & vbCrLf & "                                        "))
        divLblHospCtl = __BuildControldiv_lblHosp()
        parser.AddParsedSubObject(divLblHospCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & vbCrLf & "                                    <td style=""width: 6%;"">To Clinic</td>" & vbCrLf & "                                    <td style=""width: 15%;"">" & vbCrLf & "                                        "))
        divClinicCtl = __BuildControldivClinic()
        parser.AddParsedSubObject(divClinicCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & vbCrLf & "                                    <td style=""width: 10%;"">Priority</td>" & vbCrLf & "                                    <td style=""width: 8%;"">" & vbCrLf & "                                        "))
        divSelPriorityCtl = __BuildControldiv_SelPriority()
        parser.AddParsedSubObject(divSelPriorityCtl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(120635, 263, True))
        divLblReqUserCtl = __BuildControldiv_lblReqUser()
        parser.AddParsedSubObject(divLblReqUserCtl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(120898, 257, True))
        divLblSysDateCtl = __BuildControldiv_lblsysdate()
        parser.AddParsedSubObject(divLblSysDateCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>Outlet</td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        divLblOutletCtl = __BuildControldiv_lblOutlet()
        parser.AddParsedSubObject(divLblOutletCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        divReqFromCtl = __BuildControldiv_reqFrom()
        parser.AddParsedSubObject(divReqFromCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                  " & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
        divSelReqFromCtl = __BuildControldiv_SelReqFrom()
        parser.AddParsedSubObject(divSelReqFromCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        selStoreListCtl = __BuildControlSel_StoreList()
        parser.AddParsedSubObject(selStoreListCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        selPharmacyListCtl = __BuildControlSel_PharmacyList()
        parser.AddParsedSubObject(selPharmacyListCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            Requested Type</td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
        divSelReqTypeCtl = __BuildControldiv_SelReqType()
        parser.AddParsedSubObject(divSelReqTypeCtl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(121155, 408, True))
        divStockCtl = __BuildControlDivStock()
        parser.AddParsedSubObject(divStockCtl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(121563, 3325, True))
        lblQtyinPackCtl = __BuildControllblQtyinPack()
        parser.AddParsedSubObject(lblQtyinPackCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        hidQtyinPackCtl = __BuildControlhidQtyinPack()
        parser.AddParsedSubObject(hidQtyinPackCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td valign=""middle"" style=""overflow: hidden; max-width: 45%;"">Qty in Box" & vbCrLf & "                                "))
        lblQtyinBoxCtl = __BuildControllblQtyinBox()
        parser.AddParsedSubObject(lblQtyinBoxCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        hidQtyinBoxCtl = __BuildControlhidQtyinBox()
        parser.AddParsedSubObject(hidQtyinBoxCtl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(124888, 765, True))
        txtFromDateCtl = __BuildControltxtFromDate()
        parser.AddParsedSubObject(txtFromDateCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                      To" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        txtToDateCtl = __BuildControltxtToDate()
        parser.AddParsedSubObject(txtToDateCtl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(125653, 270, True))
        txtDocIdCtl = __BuildControltxtDocId()
        parser.AddParsedSubObject(txtDocIdCtl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(125923, 277, True))
        selClinicHistoryCtl = __BuildControlselClinicHistory()
        parser.AddParsedSubObject(selClinicHistoryCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        spnStoreHeadCtl = __BuildControlspnStoreHead()
        parser.AddParsedSubObject(spnStoreHeadCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td align=""left"">" & vbCrLf & "                                        "))
        selStoreCtl = __BuildControlselStore()
        parser.AddParsedSubObject(selStoreCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                      "))
        btnPendingSearchCtl = __BuildControlbtnPendingSearch()
        parser.AddParsedSubObject(btnPendingSearchCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                     " & vbCrLf & "                                    </td>" & vbCrLf & "                                     <td>" & vbCrLf & "                                    "))
        btnClearCtl = __BuildControlbtnClear()
        parser.AddParsedSubObject(btnClearCtl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(126200, 452, True))
        rptrStoreRequestTableCtl = __BuildControlRptrStoreRequestTable()
        parser.AddParsedSubObject(rptrStoreRequestTableCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        </div>" & vbCrLf & vbCrLf & "                        <div id=""div_PreviousReqListing"" style=""width: 100%; box-sizing: border-box; display: none;padding:5px;"">" & vbCrLf & "                            "))
        rptrStoreReqHistoryCtl = __BuildControlRptrStoreReqHistory()
        parser.AddParsedSubObject(rptrStoreReqHistoryCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            "))
        ipStatusbarCtl = __BuildControlIpStatusbar()
        parser.AddParsedSubObject(ipStatusbarCtl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(126652, 407, True))
        divAssetCtl = __BuildControldivAsset()
        parser.AddParsedSubObject(divAssetCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                      "))
        backButtonCtl = __BuildControlBackButton()
        parser.AddParsedSubObject(backButtonCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        cancelButtonCtl = __BuildControlCancelButton()
        parser.AddParsedSubObject(cancelButtonCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        btnHidClearCtl = __BuildControlbtnHidClear()
        parser.AddParsedSubObject(btnHidClearCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    <input type=""button"" class=""NewButton"" id=""viewList"" value=""View [Alt+V]""" & vbCrLf & "                        style=""height: 30px; width: 110px;"" onclick=""ChagePageView();"" accesskey=""V"" />" & vbCrLf & "                    "))
        saveButtonCtl = __BuildControlSaveButton()
        parser.AddParsedSubObject(saveButtonCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        btnSaveCtl = __BuildControlbtnSave()
        parser.AddParsedSubObject(btnSaveCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        btnPrintCtl = __BuildControlbtnPrint()
        parser.AddParsedSubObject(btnPrintCtl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(127059, 260, True))
        msgButtonCtl = __BuildControlMsgButton()
        parser.AddParsedSubObject(msgButtonCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        hdnPrintCtl = __BuildControlhdnPrint()
        parser.AddParsedSubObject(hdnPrintCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        btnLoadReOrderCtl = __BuildControlbtnLoadReOrder()
        parser.AddParsedSubObject(btnLoadReOrderCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        hdnReorderLevelCtl = __BuildControlhdnReorderLevel()
        parser.AddParsedSubObject(hdnReorderLevelCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        btnLoadSalesCtl = __BuildControlbtnLoadSales()
        parser.AddParsedSubObject(btnLoadSalesCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        hdnSaleFDateCtl = __BuildControlhdnSaleFDate()
        parser.AddParsedSubObject(hdnSaleFDateCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        hdnSaleTDateCtl = __BuildControlhdnSaleTDate()
        parser.AddParsedSubObject(hdnSaleTDateCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        hdnSaleDaysCtl = __BuildControlhdnSaleDays()
        parser.AddParsedSubObject(hdnSaleDaysCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        hdnMtCodeCtl = __BuildControlhdnMtCode()
        parser.AddParsedSubObject(hdnMtCodeCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        hdnAliasVisibilityCtl = __BuildControlhdnaliasvisibility()
        parser.AddParsedSubObject(hdnAliasVisibilityCtl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                " & vbCrLf & vbCrLf & "            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As Global.System.Web.UI.UpdatePanel
        Dim result As Global.System.Web.UI.UpdatePanel
        Dim ctl As Global.System.Web.UI.UpdatePanel = New Global.System.Web.UI.UpdatePanel()
        UpdatePanel1 = ctl
        ctl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control11))
        ctl.ID = "UpdatePanel1"
        result = ctl
        Return result
    End Function
End Class
End Namespace
