Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Globalization

Partial Public Class StoreNewRequisition
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Binding an empty table with these columns clears any lines bound earlier, such as sales
    ''' lines from btnLoadSales, so the request grid renders with no rows; btnHidClear and Page_Load
    ''' call this to start a new requisition.
    ''' </summary>
    Sub initializeRepeater()
        Try
            Dim tbl As New DataTable
            tbl.Columns.Add("slno")
            tbl.Columns.Add("ItemSlno")
            tbl.Columns.Add("DbSerialNo")
            tbl.Columns.Add("ItemCancel")
            tbl.Columns.Add("ItemOrder")
            tbl.Columns.Add("MedCatCode")
            tbl.Columns.Add("MedCatName")
            tbl.Columns.Add("MedAlias")
            tbl.Columns.Add("MedCode")
            tbl.Columns.Add("MedName")
            tbl.Columns.Add("ReoLevel")
            tbl.Columns.Add("ReoQty")
            tbl.Columns.Add("Qty")
            tbl.Columns.Add("Asset")
            tbl.Columns.Add("SQOH")
            tbl.Columns.Add("Box")
            tbl.Columns.Add("MedStrips")
            RptrStoreRequestTable.DataSource = tbl
            RptrStoreRequestTable.DataBind()

            ' The same request type B check btnLoadSales makes after binding, so the BSales
            ' columns are shown again after the grid is rebound.
            If sel_ReqTyle.Value = "B" Then
                _genfun.RunScript(Me, "$('.BSales').show();", True)
            End If
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a filter from the history panel's dates, document id, store and clinic, and binds the
    ''' matching requisitions to RptrStoreReqHistory. Each validation failure shows a warning,
    ''' focuses the field and exits before any rebind, so the previous history stays on screen.
    ''' Called from btnClear, CancelMasterListEntry and the first Page_Load.
    ''' </summary>
    Sub GetStoreRequisitionHistory()
        Dim dt As New DataTable
        Dim storeDto As New StoreNewRequisitionDto
        Try
            storeDto.outletCode = Session("IndentOutletCode").ToString
            ' Only the first character of Type is kept; a missing Type throws here and is only
            ' logged by the Catch.
            storeDto.StoreRqtTo = Request.QueryString("Type").Substring(0, 1)
            Dim dtFrom As DateTime
            Dim dtTo As DateTime

            ' Blank fields are checked before parsing so the user gets a specific message for
            ' each.
            If txtFromDate.Value = "" Then
                _genfun.RunScript(Me, "ShowError('Warning','Enter From Date');", False)
                txtFromDate.Focus()
                Exit Sub
            End If
            If txtToDate.Value = "" Then
                _genfun.RunScript(Me, "ShowError('Warning','Enter To Date');", False)
                txtToDate.Focus()
                Exit Sub
            End If
            If Not _genfun.ConvertToDate(txtFromDate.Value, dtFrom, "dd/MM/yyyy") Then
                _genfun.RunScript(Me, "ShowError('Warning','Error in From Date');", False)
                txtFromDate.Focus()
                Exit Sub

            End If
            If Not _genfun.ConvertToDate(txtToDate.Value, dtTo, "dd/MM/yyyy") Then
                _genfun.RunScript(Me, "ShowError('Warning','Error in To Date');", False)
                txtToDate.Focus()
                Exit Sub
            End If

            ' Only a From date strictly later than To is refused; the same day on both passes.
            If dtFrom > dtTo Then
                _genfun.RunScript(Me, "ShowError('Warning','From date cannot be greater than to date.');", True)
                txtToDate.Focus()
                Exit Sub
            End If

            storeDto.StoreReqFromDate = dtFrom
            storeDto.StoreReqToDate = dtTo
            If txtDocId.Value.Trim <> "" Then
                ' A typed document id is padded with leading zeros to six characters, so "42"
                ' becomes "000042"; a blank id leaves SrCode unset.
                storeDto.SrCode = txtDocId.Value.Trim.PadLeft(6, "0"c)
            End If

            ' The first assignment is always replaced by the If below. Index 0 is the "--All--"
            ' item, whose value is its own text, so it is sent as an empty store code instead.
            storeDto.StoreCode = selStore.Value
            If selStore.SelectedIndex = 0 Then
                storeDto.StoreCode = ""
            Else
                storeDto.StoreCode = selStore.Value
            End If

            ' With no clinic chosen the list is rebound. A DropDownList with items reports index 0
            ' after binding, so its first clinic's code is then used as the filter.
            If selClinicHistory.SelectedIndex <= 0 Then
                selClinicHistory.DataSource = _IndentBLL.GetMultiHospitalList("", "", "")
                selClinicHistory.DataValueField = "MH_CODE"
                selClinicHistory.DataTextField = "MHC_DESC"
                selClinicHistory.DataBind()
            End If

            ' SelectedIndex stays -1 only when the clinic list has no items; StoreDestMhcode then
            ' keeps its default.
            If selClinicHistory.SelectedIndex > -1 Then
                storeDto.StoreDestMhcode = selClinicHistory.SelectedValue
            End If

            ' With "--All--" selected, the store or pharmacy list is refilled for the current
            ' clinic; the refill puts "--All--" back at index 0, which matches the filter already
            ' taken.
            If selStore.SelectedIndex = 0 Then
                setDropdownForStoreRequisitionHistory(storeDto.StoreRqtTo)
            End If


            dt = _IndentBLL.GetStoreRequestsList(storeDto, True)
            If dt.Rows.Count > 0 Then
                RptrStoreReqHistory.DataSource = dt
                RptrStoreReqHistory.DataBind()
            Else
                ' An empty table is bound so results from an earlier search do not stay on screen.
                RptrStoreReqHistory.DataSource = New DataTable
                RptrStoreReqHistory.DataBind()
                selStore.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Fills selStore with stores when requestType is "S" and with pharmacies otherwise, limited to
    ''' the selected clinic, then inserts "--All--" at index 0. That item's value equals its text,
    ''' so callers test SelectedIndex = 0, not the value.
    ''' </summary>
    Sub setDropdownForStoreRequisitionHistory(ByVal requestType As String)
        Dim dt As DataTable
        If requestType = "S" Then
            ' An index below 0 means no clinic is selected, so every store is listed unfiltered.
            ' The pharmacy branch passes SelectedValue as it is in every case.
            If selClinicHistory.SelectedIndex < 0 Then
                dt = _IndentBLL.GetAllStores("", "")
            Else
                dt = _IndentBLL.GetAllStores("", selClinicHistory.SelectedValue)
            End If

            selStore.DataSource = dt
            selStore.DataValueField = "StoreCode"
            selStore.DataTextField = "StoreDesc"
            selStore.DataBind()
            selStore.Items.Insert(0, "--All--")
        Else
            dt = _IndentBLL.GetAllPharmacies("", selClinicHistory.SelectedValue, "")
            selStore.DataSource = dt
            selStore.DataValueField = "PharmCode"
            selStore.DataTextField = "PharmName"
            selStore.DataBind()
            selStore.Items.Insert(0, "--All--")
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the grid has at least one line and the pending issue check passes;
    ''' any exception is logged and returns False.
    ''' </summary>
    Function ValidatePage() As Boolean
        Try
            '---- Check for Number of Items in Table
            If RptrStoreRequestTable.Items.Count < 1 Then
                _genfun.RunScript(Me, "ShowError('Warning','Add Any Item');", False)
                ' With no item rows, focus goes to txt_MedList, searched for in the first child of
                ' the repeater's last child control.
                Dim tmpCtrl As Control = RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count - 1).Controls(0)
                CType(tmpCtrl.FindControl("txt_MedList"), HtmlInputText).Focus()
                tmpCtrl = Nothing
                Return False
            End If
            ' The pending check runs second, so an empty grid reports "Add Any Item" first.
            If Not CheckForStoreReqPendingList() Then
                _genfun.RunScript(Me, "ShowError('Warning','Please Do Store Issue Marking ');", False)
                _genfun.RunScript(Me, "disableReqFromList();", True)
                Return False
            End If
            Return True
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies the header from hidden fields and the session, then adds one line per repeater row
    ''' not marked cancelled. Returns the result of InsertRequisitionRequest, "N" when no row is
    ''' left to save, and Nothing after an exception.
    ''' </summary>
    Function SaveData()
        Try

            Dim objHeaderDto As New StoreNewRequisitionDto
            objHeaderDto.SrCode = hdnReqDocId.Value
            objHeaderDto.outletCode = Session("IndentOutletCode").ToString  '--Mandatory
            objHeaderDto.StoreRqsType = hdnReqType.Value    '--Mandatory
            objHeaderDto.StoreReqPriority = hdnPriority.Value   '--Mandatory    Norma/ Emergency
            objHeaderDto.StoreRqtBy = hdnReqtBy.Value   '--Mandatory  St / PH
            objHeaderDto.StoreRqtTo = hdnReqTo.Value    '--Mandatory  St / PH
            objHeaderDto.StoreCode = hdnStoreCode.Value
            objHeaderDto.PharmCode = hdnPharCode.Value
            objHeaderDto.UserCode = Session("UserCode").ToString    '--Mandatory
            objHeaderDto.StoreDestMhcode = hdnClinic.Value

            With RptrStoreRequestTable
                Dim iCounter As Integer
                For iCounter = 0 To RptrStoreRequestTable.Items.Count - 1
                    ' Rows marked "C" are left out here. On update, only cancelled rows that were
                    ' never stored are left out.
                    If CType(.Items(iCounter).FindControl("hdnItemCancel"), HtmlInputHidden).Value <> "C" Then
                        Dim objRptDto As New StoreNewRequisItem
                        objRptDto.Item_Code = CType(.Items(iCounter).FindControl("hdnMedCode"), HtmlInputHidden).Value
                        objRptDto.ReoLevel = CType(.Items(iCounter).FindControl("hdnReoLevel"), HtmlInputHidden).Value
                        objRptDto.ReoQty = CType(.Items(iCounter).FindControl("hdnReoQty"), HtmlInputHidden).Value
                        ' An empty or non-numeric quantity makes CInt throw. The insert then never
                        ' runs, because it comes after the loop.
                        objRptDto.Srn_Qty = CInt(CType(.Items(iCounter).FindControl("hdnQty"), HtmlInputHidden).Value)
                        objRptDto.Srn_Qoh = CType(.Items(iCounter).FindControl("hdnSQOH"), HtmlInputHidden).Value
                        objRptDto.StoreReqRemarks = CType(.Items(iCounter).FindControl("hdnRemarks"), HtmlInputHidden).Value
                        ' A new line takes its unit from the row's Sel_Unit select and the unit
                        ' quantity from the txtUOM box.
                        objRptDto.Uom_Type = CType(.Items(iCounter).FindControl("Sel_Unit"), HtmlSelect).Value
                        objRptDto.Uom_Qty = CInt(CType(.Items(iCounter).FindControl("txtUOM"), HtmlInputText).Value)
                        objHeaderDto.ReqStoreItem.Add(objRptDto)
                    End If
                Next
            End With

            If objHeaderDto.ReqStoreItem.Count > 0 Then
                Return _IndentBLL.InsertRequisitionRequest(objHeaderDto)
            Else
                Return "N"
            End If
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds the same header as SaveData plus StoreReqSlno from hdnEdtDbSerialNo, and sends the
    ''' lines to UpdateData. An exception leaves oCompleted at its default False.
    ''' </summary>
    Function UpdateData() As Boolean
        Dim objHeaderDto As New StoreNewRequisitionDto
        Dim oCompleted As Boolean
        Try
            objHeaderDto.StoreReqSlno = hdnEdtDbSerialNo.Value
            objHeaderDto.outletCode = Session("IndentOutletCode").ToString  '--Mandatory
            objHeaderDto.StoreRqsType = hdnReqType.Value    '--Mandatory
            objHeaderDto.StoreReqPriority = hdnPriority.Value   '--Mandatory    Norma/ Emergency
            objHeaderDto.StoreRqtBy = hdnReqtBy.Value   '--Mandatory  St / PH
            objHeaderDto.StoreRqtTo = hdnReqTo.Value    '--Mandatory  St / PH
            objHeaderDto.StoreCode = hdnStoreCode.Value
            objHeaderDto.PharmCode = hdnPharCode.Value
            objHeaderDto.SrCode = hdnReqDocId.Value
            objHeaderDto.UserCode = Session("UserCode").ToString    '--Mandatory
            objHeaderDto.StoreDestMhcode = hdnClinic.Value   'multi hospital code

            With RptrStoreRequestTable
                Dim iCounter As Integer
                For iCounter = 0 To RptrStoreRequestTable.Items.Count - 1
                    ' The empty Then branch skips rows that are cancelled and also have "NIL" as
                    ' their stored serial. A cancelled row with a real serial is still sent, with
                    ' Src_Cancel "C".
                    If CType(.Items(iCounter).FindControl("hdnItemCancel"), HtmlInputHidden).Value = "C" And CType(.Items(iCounter).FindControl("hdnDBSerialNo"), HtmlInputHidden).Value = "NIL" Then
                    Else
                        Dim objRptDto As New StoreNewRequisItem
                        objRptDto.DbSerialNo = CType(.Items(iCounter).FindControl("hdnDBSerialNo"), HtmlInputHidden).Value
                        objRptDto.SrItem_Order = CType(.Items(iCounter).FindControl("hdnItemOrder"), HtmlInputHidden).Value
                        objRptDto.Src_Cancel = CType(.Items(iCounter).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                        objRptDto.Item_Code = CType(.Items(iCounter).FindControl("hdnMedCode"), HtmlInputHidden).Value
                        objRptDto.ReoLevel = CType(.Items(iCounter).FindControl("hdnReoLevel"), HtmlInputHidden).Value
                        objRptDto.ReoQty = CType(.Items(iCounter).FindControl("hdnReoQty"), HtmlInputHidden).Value
                        ' Here Srn_Qty comes from hdnMedUnitQty and Uom_Qty from hdnQty, whereas
                        ' SaveData takes Srn_Qty from hdnQty and Uom_Qty from txtUOM.
                        objRptDto.Srn_Qty = CInt(CType(.Items(iCounter).FindControl("hdnMedUnitQty"), HtmlInputHidden).Value)
                        objRptDto.StoreReqRemarks = CType(.Items(iCounter).FindControl("hdnRemarks"), HtmlInputHidden).Value
                        objRptDto.Srn_Qoh = CType(.Items(iCounter).FindControl("hdnSQOH"), HtmlInputHidden).Value
                        objRptDto.Uom_Type = CType(.Items(iCounter).FindControl("hdnMedUnit"), HtmlInputHidden).Value
                        objRptDto.Uom_Qty = CInt(CType(.Items(iCounter).FindControl("hdnQty"), HtmlInputHidden).Value)
                        objHeaderDto.ReqStoreItem.Add(objRptDto)
                    End If
                Next
            End With

            oCompleted = _IndentBLL.UpdateRequisitionRequest(objHeaderDto)

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

        Return oCompleted
    End Function

    Sub pageStateInsert()
        ' "I" is the insert state, the same value btnHidClear sets.
        hdnPageState.Value = "I"
    End Sub

    ''' <summary>
    ''' An empty message clears and hides divMessage. Otherwise the message is shown and, unless
    ''' bAutoHide is False, fades out after 4000 ms.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)
        Dim script As String
        If sMessage = "" Then
            script = "$('#divMessage').html('').hide();"
        Else
            script = "$('#divMessage').html('" & sMessage & "');" & _
            "$('#divMessage').show();"
            If bAutoHide Then
                script = script & "$('#divMessage').delay(4000).fadeOut('slow');"
            End If
        End If
        ' The key joins the time to the second with a random number. RegisterClientScriptBlock
        ' ignores a second block with the same type and key, so each call in a request gets its
        ' own key.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), _
        DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(500)), _
        script, True)
    End Sub

    ''' <summary>
    ''' Cancels the requisition whose serial is in hdnEdtDbSerialNo and reloads the history only on
    ''' success; ChagePageView is run on both outcomes.
    ''' </summary>
    Private Function CancelMasterListEntry() As Boolean
        Try
            Dim dto As New StoreNewRequisitionDto
            dto.StoreReqSlno = hdnEdtDbSerialNo.Value.Trim

            If _IndentBLL.CancelRequisitionRequset(dto) Then
                _genfun.RunScript(Me, "ShowError('Info','Data Deleted Successfully')", False)
                GetStoreRequisitionHistory()
                _genfun.RunScript(Me, "ChagePageView()", True)
                Return True
            Else
                _genfun.RunScript(Me, "ShowError('Error','Error on Cancelling Entry')", False)
                _genfun.RunScript(Me, "ChagePageView()", True)
                Return False
            End If

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim CommFun As New GenFunction
        ' CheckSession runs before the Try, so anything it throws is not handled by this method's
        ' Catch.
        CommFun.CheckSession()
        hidHoCode.Value = Session("HoCode").ToString.Trim
        Try
            ' hdnReqTo is what SaveData and UpdateData send as StoreRqtTo, and what btnLoadSales
            ' tests for "S".
            hdnReqTo.Value = Request.QueryString("Type").Substring(0, 1)

            ' Only the exact value "ST" gives store headings; any other Type gets pharmacy
            ' headings.
            If Request.QueryString("Type") = "ST" Then
                spHead.InnerHtml = "Store "
                spnStoreHead.InnerHtml = "Store "
            Else
                spHead.InnerHtml = "Pharmacy "
                spnStoreHead.InnerHtml = "Pharmacy "
            End If

            If Len(Request("Calfrom")) > 0 Then
                If Request("Calfrom") = "TH" Then
                    CommFun.RunScript(Me, "$('#spHead').text('Item ');", True)
                End If
            End If

            If Len(Request("Calfrom")) > 0 Then
                If Request("Calfrom") = "PB" Then
                    If Request.QueryString("Type") = "ST" Then
                        CommFun.RunScript(Me, "$('#spHead').text('Store ');", True)
                    Else
                        CommFun.RunScript(Me, "$('#spHead').text('Pharmacy ');", True)
                    End If

                    ' This must stay before the read of IndentOutletCode below, so that hidOuCode
                    ' and every later outlet lookup in the page use the pharmacy code.
                    Session("IndentOutletCode") = Session("PHCode")
                End If
            End If

            hidOuCode.Value = Session("IndentOutletCode").ToString.Trim
            ' First request only. The history range defaults to yesterday through today, and the
            ' sales range to one calendar month back through today.
            If (Not IsPostBack) Then
                txtToDate.Value = Date.Now.Date.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                txtFromDate.Value = Date.Now.Date.AddDays(-1).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                ' Date.Now carries the time, but the format keeps only the day, so the stored
                ' value is the same as with .Date.
                txtSaleFDate.Value = Date.Now.AddMonths(-1).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                txtSaleTDate.Value = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                LoadPageInitData()
                LoadStorePharmacyList("First", "")
                LoadMedType()
                '---------------------- Showing Alerts when redirected from Laundry Indent page
                If Len(Request("MDC")) > 0 Then
                    If Request("MDC") = "LD" Then
                        Dim dDal As New LaundryBLL
                        Dim genStoreCnt As Integer
                        genStoreCnt = dDal.GetGeneralStoreCount(Trim(CStr(Session("HoCode"))))
                        ' A count of zero or less means no general store is marked as indent
                        ' enabled, so a warning is shown.
                        If genStoreCnt <= 0 Then
                            CommFun.RunScript(Me, "ShowError('Warning','Need to mark General Store as Indent enabled');", True)
                        End If
                    End If
                End If
                '--------------------------------------------------
                If Request.QueryString("Type") = "ST" Then
                    div_reqFrom.InnerHtml = "Store"
                Else
                    div_reqFrom.InnerHtml = "Pharmacy"
                End If
                ' History loads before the View check, so both panels are filled on the first
                ' request.
                GetStoreRequisitionHistory()
                If Not IsNothing(Request.QueryString("View")) Then
                    ' A non-empty View opens that requisition through RptrStoreRequestEdit with
                    ' the selection controls disabled on the client. The list for the current Type
                    ' is hidden and div_SelReqFrom is shown instead.
                    If Request.QueryString("View").Length > 0 Then
                        CommFun.RunScript(Me, "disableReqFromList();$('#sel_ReqTyle').attr('disabled','disabled');$('#Sel_Priority').attr('disabled','disabled');", True)

                        If Request.QueryString("Type") = "ST" Then
                            Sel_StoreList.Visible = False
                        Else
                            Sel_PharmacyList.Visible = False
                        End If
                        div_SelReqFrom.Visible = True
                        RptrStoreRequestEdit(Request.QueryString("View"))
                    Else

                        initializeRepeater()
                        ' When the pending check fails, Exit Sub leaves the whole method, so
                        ' ClientSideJavaScriptExecute below is skipped for that request.
                        If Not CheckForStoreReqPendingList() Then
                            CommFun.RunScript(Me, "ShowError('Warning','Please Do Store Issue Marking');", True)
                            CancelButton.Visible = False
                            Exit Sub
                        End If
                    End If

                Else

                    initializeRepeater()
                    If Not CheckForStoreReqPendingList() Then
                        CommFun.RunScript(Me, "ShowError('Warning','Please Do Store Issue Marking');", True)
                        CancelButton.Visible = False
                        Exit Sub
                    End If
                End If

                ' Every first-load path that does not exit early or throw reaches this line, so
                ' such a load ends with the cancel button hidden.
                CancelButton.Visible = False
            End If


            ' Runs on postbacks as well as the first request, unless an earlier step exits or
            ' throws.
            ClientSideJavaScriptExecute()

        Catch ex As Exception
            ' Failures are only logged; the page renders with whatever values were set before the
            ' exception.
            CommFun.AddToLogFile("Method : " & Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
