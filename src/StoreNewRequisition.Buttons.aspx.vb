' Handles the button postbacks of a store requisition page: saving or updating a requisition,
' going back to a blank entry, searching past requisitions and loading reorder-level items, plus
' two static page methods that return pending and previous quantities to the browser. Hidden
' fields hold the shared state. hdnPageState ("I" insert, "E" edit) chooses between SaveData and
' UpdateData, and hdnActionState tells MsgButton_Click what the last confirmation box was for.
' hdnPharCode, hdnStoreCode and hdnReqTo hold the chosen source. Messages reach the user as client
' script queued through _genfun.RunScript, and most handlers log exceptions instead of rethrowing
' them.
Imports System.Web
Imports System.Web.Services
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports System.Text
Imports Cylaza.Mediware.CAS.Domain


Partial Class StoreNewRequisition
    Inherits System.Web.UI.Page



    ''' <summary>
    ''' Validates the page, then branches on hdnPageState. The insert result is read three ways:
    ''' Nothing means the save failed, the string "N" means no item rows were entered, and any other
    ''' value is read late-bound for its StoreReqSlno and SrCode members. The history grid is
    ''' refreshed afterwards even when validation or saving failed, as long as the date range is
    ''' valid.
    ''' </summary>
    Protected Sub SaveButton_Click(sender As Object, e As System.EventArgs) Handles SaveButton.Click
        Try
            CancelButton.Enabled = True
            If ValidatePage() Then
                If hdnPageState.Value = "I" Then
                    Dim nSrSerialNo = SaveData()
                    If IsNothing(nSrSerialNo) Then
                        _genfun.RunScript(Me, "ShowError('Warning','Error Cannot Save')", False)

                        _genfun.RunScript(Me, "disableReqFromList();", True)
                    ElseIf TypeOf (nSrSerialNo) Is String Then
                        If nSrSerialNo = "N" Then
                            _genfun.RunScript(Me, "ShowError('Warning','Add any item')", False)
                            ' The footer is the repeater's last child control, and its first child
                            ' holds the txt_MedList input, so focus returns to item entry. A
                            ' repeater with no child controls makes the index -1, which throws and
                            ' ends in the Catch below.
                            Dim footer = RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count() - 1)
                            Dim footRow = footer.Controls(0)
                            CType(footRow.FindControl("txt_MedList"), HtmlInputText).Focus()

                            _genfun.RunScript(Me, "disableReqFromList();", True)

                        End If
                    Else
                        ' The print button carries StoreReqSlno in data-code, while the user is
                        ' shown SrCode as the requisition number.
                        btnPrint.Attributes.Add("data-code", nSrSerialNo.StoreReqSlno)
                        initializeRepeater()
                        LoadPageInitData()
                        Sel_StoreList.SelectedIndex = 0
                        _genfun.RunScript(Me, "ShowError('Info','Data saved successfully')", False)
                        hdnPharCode.Value = ""
                        hdnStoreCode.Value = ""
                        sel_ReqTyle.SelectedIndex = 0
                        ' Setting "Print" here makes the MsgButton_Click that follows the
                        ' confirmation box trigger the print and cancel buttons.
                        hdnActionState.Value = "Print"
                        _genfun.RunScript(Me, "UserMsgBox('Requisition No : " & nSrSerialNo.SrCode & ".Do you want to print ?','Print Confirmation')", False)
                        pageStateInsert()
                        div_SelReqFrom.Focus()


                        sel_ReqTyle.Disabled = False
                        Sel_Priority.Disabled = False
                        LoadPageInitData()
                        initializeRepeater()
                        hdnPharCode.Value = ""
                        hdnStoreCode.Value = ""
                    End If

                ElseIf (hdnPageState.Value = "E") Then
                    ' UpdateData reports success as a Boolean. The displayed number comes from
                    ' hdnReqDocId, JavaScript-string-encoded so that it can't break out of the
                    ' quoted script. The print code comes from hdnEdtDbSerialNo.
                    If UpdateData() Then
                        _genfun.RunScript(Me, "UserMsgBox('Requisition No : " & HttpUtility.JavaScriptStringEncode(hdnReqDocId.Value) & ".Do you want to print ?','Print Confirmation')", False)
                        btnPrint.Attributes.Add("data-code", hdnEdtDbSerialNo.Value)
                        hdnPharCode.Value = ""
                        hdnStoreCode.Value = ""
                        pageStateInsert()
                        sel_ReqTyle.Disabled = False
                        Sel_Priority.Disabled = False
                        LoadPageInitData()
                        initializeRepeater()
                        div_SelReqFrom.Focus()
                        LoadStorePharmacyList("", "")
                        sel_ReqTyle.Disabled = False
                        Sel_Priority.Disabled = False
                        ' As in the insert branch, "Print" tells the later MsgButton postback to
                        ' print and then clear the form.
                        hdnActionState.Value = "Print"
                        _genfun.RunScript(Me, "ShowError('Info','Data saved successfully')", False)
                    Else
                        _genfun.RunScript(Me, "disableReqFromList();", True)
                        _genfun.RunScript(Me, "ShowError('Warning','Error Cannot Update')", False)
                    End If
                End If

            End If
            ' This runs whether or not anything was saved. A blank or reversed date range shows
            ' its own warning and skips the refresh.
            If ValidatePrevData() Then
                GetStoreRequisitionHistory()
            End If
        Catch ex As Exception
            ' Errors are only logged, and this catch shows the user no message.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        Finally
            ' btnSave is re-enabled whatever the outcome, including after an exception.
            btnSave.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Registers a startup script under the key "ShowAlert" that asks to print and, on OK, clicks
    ''' btnPrint. An empty serial registers an empty script, and a Nothing serial throws at Length.
    ''' </summary>
    Private Sub ShowPopUp(ByVal nSerialNo As String)
        Dim sPopUpMessage As String = ""
        If nSerialNo.Length > 0 Then
            sPopUpMessage = "var cnfm=confirm('Do you want to print ?'); if (cnfm) { $('#btnPrint').trigger('click'); } "
        End If
        ScriptManager.RegisterStartupScript(Page, Me.GetType(), "ShowAlert", sPopUpMessage, True)
    End Sub

    ''' <summary>
    ''' Acts on whatever hdnActionState the earlier handler left. The two checks are independent
    ''' Ifs, so a single value selects at most one action.
    ''' </summary>
    Protected Sub MsgButton_Click(sender As Object, e As EventArgs) Handles MsgButton.Click
        If hdnActionState.Value = "CancelMasterEntry" Then
            CancelMasterListEntry()
        End If
        If hdnActionState.Value = "Print" Then
            ' Clicks print first and then cancel, so the saved requisition is printed before the
            ' form is cleared.
            _genfun.RunScript(Me, "$('#btnPrint').trigger('click');", True)
            _genfun.RunScript(Me, "$('#CancelButton').trigger('click');", True)
        End If

    End Sub
    ''' <summary>
    ''' A script-callable page method that returns DataSet XML holding one table with one row and
    ''' one PendingQty column. For example, a PEND_QTY of 5 yields a single PendingQty element
    ''' containing 5, and no rows or a zero yields "0". It is shared, so it builds its own IndentBLL
    ''' and GenFunction. On error it logs and returns Nothing.
    ''' </summary>
    <WebMethod()>
    Public Shared Function GetPendingQty(ByVal itemCode As String, ByVal outletCode As String) As String
        Try

            Dim objIndentBll As New Cylaza.Mediware.CAS.Domain.IndentBLL
            Dim pendingDt As DataTable
            pendingDt = objIndentBll.GetpendingQty(itemCode, outletCode)
            Dim ds As New DataSet()
            Dim dt As New DataTable()
            dt.Columns.Add("PendingQty")
            Dim row = dt.NewRow()
            ' An empty result table is treated the same as a zero pending quantity.
            If pendingDt.Rows.Count <> 0 Then
                If Not pendingDt.Rows(0)("PEND_QTY") = 0 Then
                    row("PendingQty") = pendingDt.Rows(0)("PEND_QTY")
                Else
                    row("PendingQty") = "0"
                End If
            Else
                row("PendingQty") = "0"
            End If
            dt.Rows.Add(row)
            ds.Tables.Add(dt)
            Return ds.GetXml
        Catch ex As Exception
            Call New GenFunction().AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try


    End Function
    Public Function FormatDecimal(ByVal sNumber As String) As String
        Dim purchaseCount As String = "0.00"
        Return purchaseCount
    End Function

    ''' <summary>
    ''' Returns the page to its initial state. It reloads the form, clears the source codes and
    ''' switches hdnPageState back to "I". It also resets the history filter to yesterday through
    ''' today, rebinds the clinic list and runs the history search with those defaults.
    ''' </summary>
    Protected Sub BackButton_ServerClick(sender As Object, e As EventArgs) Handles BackButton.ServerClick
        _genfun.RunScript(Me, "changeToPageLoadView();", True)
        LoadPageInitData()
        initializeRepeater()
        hdnPharCode.Value = ""
        hdnStoreCode.Value = ""
        LoadStorePharmacyList("", "")
        sel_ReqTyle.Disabled = False
        Sel_Priority.Disabled = False
        hdnPageState.Value = "I"
        hdnStoreCode.Value = ""
        SetPriorityOutlet()
        ' The dates are written in dd/MM/yyyy with the invariant culture, the same format
        ' ValidatePrevData parses. That keeps the default range valid: if today is the 10th, From
        ' is the 9th and To is the 10th.
        txtToDate.Value = DateTime.Now.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        txtFromDate.Value = DateTime.Now.Date.AddDays(-1).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        txtDocId.Value = ""
        ' The value and text fields are set before DataBind so that each option takes MH_CODE as
        ' its value and MHC_DESC as its label.
        selClinicHistory.DataSource = _IndentBLL.GetMultiHospitalList("", "", "")
        selClinicHistory.DataValueField = "MH_CODE"
        selClinicHistory.DataTextField = "MHC_DESC"
        selClinicHistory.DataBind()
        selStore.SelectedIndex = 0
        GetStoreRequisitionHistory()

    End Sub

    ''' <summary>
    ''' Refreshes the history with the current filter, then switches the client view. Unlike
    ''' SaveButton_Click, it does not call ValidatePrevData first.
    ''' </summary>
    Protected Sub btnPendingSearch_ServerClick(sender As Object, e As EventArgs) Handles btnPendingSearch.ServerClick
        Try

            GetStoreRequisitionHistory()
            _genfun.RunScript(Me, "ChagePageView();", True)

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try

    End Sub
    ''' <summary>
    ''' Clears the form for a new requisition. It re-enables the request type through client script,
    ''' hides the reorder columns, sets the insert state and defaults the request type to "P".
    ''' </summary>
    Protected Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        Try
            LoadPageInitData()
            initializeRepeater()
            btnSave.Visible = True
            LoadStorePharmacyList("", "")


            _genfun.RunScript(Me, "$('#sel_ReqTyle').removeAttr('disabled');$('.Reorder').hide();", True)
            Sel_Priority.Disabled = False
            ddlClinic.Enabled = True
            hdnPageState.Value = "I"
            SetPriorityOutlet()
            hdnPharCode.Value = ""
            hdnStoreCode.Value = ""
            ddlClinic.Focus()
            sel_ReqTyle.Value = "P"
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub
    ''' <summary>
    ''' Any exception logs and returns False.
    ''' </summary>
    Private Function ValidatePrevData() As Boolean
        ' The checks run in order, and the first one that fails shows its warning, focuses its
        ' field and returns False. Both dates must be non-empty and parse as dd/MM/yyyy, and From
        ' must not be later than To.
        Try
            Dim fromDate As Date, toDate As Date
            If txtFromDate.Value = "" Then
                _genfun.RunScript(Me, "ShowError('Warning','Enter From Date')", False)
                txtFromDate.Focus()
                Return False
            End If
            If txtToDate.Value = "" Then
                _genfun.RunScript(Me, "ShowError('Warning','Enter To Date')", False)
                txtToDate.Focus()
                Return False
            End If
            If Not _genfun.ConvertToDate(txtFromDate.Value, fromDate, "dd/MM/yyyy") Then
                _genfun.RunScript(Me, "ShowError('Warning','Error in From Date')", False)
                txtFromDate.Focus()
                Return False
            End If
            If Not _genfun.ConvertToDate(txtToDate.Value, toDate, "dd/MM/yyyy") Then
                _genfun.RunScript(Me, "ShowError('Warning','Error in To Date')", False)
                txtToDate.Focus()
                Return False
            End If
            ' DateDiff in days is To minus From. Equal dates give 0 and pass, while a From one day
            ' after To gives -1 and fails.
            If DateDiff("d", fromDate, toDate) < 0 Then
                _genfun.RunScript(Me, "ShowError('Warning','From Date cannot be greater than To Date')", False)
                txtFromDate.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Blocks a new requisition when the outlet disallows multiple requisitions and items from the
    ''' look-back window still await issue marking. No settings row means True. A null ouc_multireq
    ''' counts as "N", and a null day count counts as 0. Any exception returns False, which blocks
    ''' as well.
    ''' </summary>
    Function CheckForStoreReqPendingList() As Boolean

        Dim countList As New DataTable
        Try
            countList = _IndentBLL.CheckForStoreReqPendingList
            If Not IsNothing(countList) Then
                If countList.Rows.Count > 0 Then
                    If IIf(IsDBNull(countList.Rows(0)("ouc_multireq")) = True, "N", countList.Rows(0)("ouc_multireq")) = "N" Then
                        ' With a day count of 3, the window starts three days before today.
                        Dim day As Integer = IIf(IsDBNull(countList.Rows(0)("OUN_STREREQDAYS")) = True, 0, countList.Rows(0)("OUN_STREREQDAYS"))
                        ' The date is formatted and then parsed back, so fromdateCheck is a
                        ' date-only value in the same format used elsewhere. The parse result is
                        ' not checked.
                        Dim fromdate As String = DateTime.Today.Date.AddDays(-day).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                        Dim fromdateCheck As Date
                        _genfun.ConvertToDate(fromdate, fromdateCheck, "dd/MM/yyyy")
                        ' countList is reused for the detail query, whose first row must exist. An
                        ' empty result throws and returns False through the Catch.
                        countList = _IndentBLL.CheckForStoreReqPendingListDetails(fromdateCheck, day)
                        If countList.Rows(0)("countval") > 0 Then
                            _genfun.RunScript(Me, "ShowError('Warning','Please Do Store Issue Marking ');", False)
                            Return False
                        End If
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns an "A" badge as HTML for any value that is not DBNull, "N" or blank, so "Y" gets a
    ''' badge and "N" gets an empty string. If an exception is caught, AssetDisplay is still
    ''' unassigned and Nothing is returned.
    ''' </summary>
    Protected Function AssetItem(ByVal Asset As Object) As String
        Dim AssetDisplay As String
        Try
            If IsDBNull(Asset) Then
                AssetDisplay = ""
            ElseIf Asset = "N" Then
                AssetDisplay = ""
            ElseIf Asset.ToString().Trim() = "" Then
                AssetDisplay = ""
            Else
                AssetDisplay = "<b><span title='Asset Item' class='ItemType'>A</span></b>"

            End If
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
        Return AssetDisplay

    End Function

    ''' <summary>
    ''' A script-callable page method that fetches earlier requisition rows for one item. It uses
    ''' the session's outlet and head-office codes and the requested destination, sorted by item
    ''' name. Each row becomes an anonymous object, and the list is serialized as a JSON array. On
    ''' error it logs and returns Nothing.
    ''' </summary>
    <WebMethod()>
    Public Shared Function GetPrevReqQty(ByVal itemCode As String, ByVal reqto As String, ByVal reqStPhCode As String) As String
        Dim _genfun As New GenFunction
        Try
            Dim objIndentBll As New Cylaza.Mediware.CAS.Domain.IndentBLL
            Dim previousReqMaxDt As New DataTable
            Dim jss As New System.Web.Script.Serialization.JavaScriptSerializer()
            previousReqMaxDt = objIndentBll.GetStoreRequestionByItem(itemCode, HttpContext.Current.Session("IndentOutletCode"), HttpContext.Current.Session("HoCode"), reqto, StoreItemSortOrder.Name, "", "")
            Dim res = previousReqMaxDt.AsEnumerable().[Select](Function(dr) New With {
           Key .LastReqDate = dr("reqdate"),
           Key .Medcode = dr("medcode"),
           Key .Medname = dr("MEDITEMNAME"),
           Key .MaxQty = dr("maxqty"),
           Key .TotalQty = dr("totQty"),
           Key .avalQty = dr("avalqty"),
           Key .Fqty = dr("fqty"),
           Key .Sqty = dr("sqty"),
           Key .Fixedqty = dr("fixed_qty"),
           Key .Consignmentqty = dr("consignment_qty"),
           Key .Retentionqty = dr("retention_qty"),
           Key .PName = IIf(reqto = "S", "", dr("PName"))
          })
            ' Select is lazy, so missing columns or bad rows surface during Serialize, inside the
            ' Try.
            Return jss.Serialize(res)
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fills the item repeater with reorder-level items for the chosen source. Unless the user's
    ''' menu rights include REQ_ABOVE_MAXQTY, items whose quantity would exceed the outlet's stock
    ''' maximum are dropped. For example, if four items come back and the second exceeds the
    ''' maximum, the kept three are numbered 1, 2 and 3.
    ''' </summary>
    Protected Sub btnLoadReOrder_ServerClick(sender As Object, e As EventArgs) Handles btnLoadReOrder.ServerClick
        Dim indentBLL As New Cylaza.Mediware.CAS.Domain.IndentBLL
        Dim reorderItems As New DataTable
        Dim reorderSelList As New DataTable
        Dim PendingDt As New DataTable
        Dim reoderSerial As Integer = 0
        Try
            Dim AlldetailsData As DataTable = New Cylaza.Mediware.CAS.Domain.MenuBLL().GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "IT", "S", "")
            Dim row() As DataRow = AlldetailsData.Select("CMENU_UNIQUEID='REQ_ABOVE_MAXQTY'")
            Dim aboveMaxAllowed As Boolean
            If row.Length > 0 Then
                aboveMaxAllowed = True
            Else
                aboveMaxAllowed = False
            End If

            ' Only the first character of the Type query value is used. A missing Type throws and
            ' ends in the error branch.
            Dim pageType As String = Request.QueryString("Type").Substring(0, 1)
            Dim reqStPhCode As String

            ' reqStPhCode gets the store code for a store request and the pharmacy code for a
            ' pharmacy page. Any other combination leaves it Nothing.
            If hdnReqTo.Value = "S" Then
                reqStPhCode = hdnStoreCode.Value
            ElseIf pageType = "P" Then
                reqStPhCode = hdnPharCode.Value
            End If
            reorderItems = indentBLL.GetReorderLevelItem(pageType, hdnReorderLevel.Value, HttpContext.Current.Session("IndentOutletCode"), reqStPhCode, hdnClinic.Value)

            If Not IsNothing(reorderItems) Then
                If reorderItems.Rows.Count > 0 Then
                    _genfun.RunScript(Me, "$('.MedName').css('width','10%');", False)
                    _genfun.RunScript(Me, "$('.Reorder').show();", False)
                    Dim max_status As Boolean
                    reorderItems.Columns.Add("PQTY")
                    reorderItems.Columns.Add("ADD")
                    reorderItems.Columns.Add("SupQty")
                    ' Clone copies the schema, including the three columns just added, so that
                    ' ImportRow keeps PQTY, ADD and SupQty.
                    reorderSelList = reorderItems.Clone()
                    For Each dr As DataRow In reorderItems.Rows
                        If Not aboveMaxAllowed Then
                            max_status = indentBLL.CheckForOutletItemStockMaximum(dr("QTY"), dr("MEDCODE"), HttpContext.Current.Session("IndentOutletCode"))
                        Else
                            max_status = False
                        End If
                        If Not max_status Then
                            reoderSerial = reoderSerial + 1
                            ' PendingDt must contain a row. If it is empty, Rows(0) throws and the
                            ' whole load falls into the Catch.
                            PendingDt = indentBLL.GetpendingQty(dr("MEDCODE"), HttpContext.Current.Session("IndentOutletCode"))

                            If Not PendingDt.Rows(0)("PEND_QTY") = 0 Then
                                dr("PQTY") = PendingDt.Rows(0)("PEND_QTY")
                            Else
                                dr("PQTY") = 0
                            End If

                            dr("ADD") = "N"
                            ' The serial columns are made writable before being overwritten,
                            ' because assigning to a read-only column throws.
                            reorderItems.Columns("ITEMSLNO").ReadOnly = False
                            reorderItems.Columns("ITEMORDER").ReadOnly = False
                            reorderItems.Columns("SLNO").ReadOnly = False

                            dr("ITEMSLNO") = reoderSerial
                            dr("ITEMORDER") = reoderSerial
                            dr("SLNO") = reoderSerial


                            reorderSelList.ImportRow(dr)
                        End If
                    Next

                    ' The header shows the name of the chosen store or pharmacy, looked up from
                    ' the first row its query returns.
                    If reorderSelList.Rows.Count > 0 Then
                        RptrStoreRequestTable.DataSource = reorderSelList
                        RptrStoreRequestTable.DataBind()
                        If hdnReqTo.Value = "S" Then
                            div_reqFrom.InnerText = "Store"
                            ' ElementAtOrDefault gives Nothing on an empty table, so Item then
                            ' throws and the error branch runs.
                            Dim storename = CStr(indentBLL.GetAllStores(hdnStoreCode.Value, "").AsEnumerable().ElementAtOrDefault(0).Item("StoreDesc"))
                            div_SelReqFrom.InnerHtml = storename
                            div_SelReqFrom.InnerText = storename
                            hdnRequsetFrom.Value = storename
                        ElseIf hdnReqTo.Value = "P" Then
                            div_reqFrom.InnerText = "Pharmacy"
                            Dim pharname = CStr(indentBLL.GetAllPharmacies(hdnPharCode.Value, hdnClinic.Value, "").AsEnumerable().ElementAtOrDefault(0).Item("PharmName"))
                            div_SelReqFrom.InnerHtml = pharname
                            div_SelReqFrom.InnerText = pharname
                            hdnRequsetFrom.Value = pharname
                        End If

                        _genfun.RunScript(Me, " disableReqFromList();", True)
                        CancelButton.Enabled = True
                    Else
                        ' When every item was dropped, the request type is reset and the source,
                        ' type and clinic selectors are re-enabled so the user can choose again.
                        sel_ReqTyle.SelectedIndex = 0
                        If hdnReqTo.Value = "S" Then
                            _genfun.RunScript(Me, "$('#Sel_StoreList').removeAttr('disabled');", True)
                        ElseIf hdnReqTo.Value = "P" Then
                            _genfun.RunScript(Me, "$('#Sel_PharmacyList').removeAttr('disabled');", True)
                        End If

                        _genfun.RunScript(Me, " $('#sel_ReqTyle').removeAttr('disabled');", True)
                        _genfun.RunScript(Me, "$('#ddlClinic').removeAttr('disabled');", True)
                        _genfun.RunScript(Me, "ShowError('Warning','Reorder level Items not found');", False)
                        SetPriorityOutlet()
                    End If

                Else
                    sel_ReqTyle.SelectedIndex = 0
                    If hdnReqTo.Value = "S" Then
                        _genfun.RunScript(Me, "$('#Sel_StoreList').removeAttr('disabled');", True)
                    ElseIf hdnReqTo.Value = "P" Then
                        _genfun.RunScript(Me, "$('#Sel_PharmacyList').removeAttr('disabled');", True)
                    End If

                    _genfun.RunScript(Me, " $('#sel_ReqTyle').removeAttr('disabled');", True)
                    _genfun.RunScript(Me, "$('#ddlClinic').removeAttr('disabled', true);", True)
                    _genfun.RunScript(Me, "ShowError('Warning','Reorder level Items not found');", False)
                    SetPriorityOutlet()
                End If

            End If
        Catch ex As Exception
            ' The error path logs the failure, shows a generic message and re-enables the same
            ' selectors as the empty case.
            sel_ReqTyle.SelectedIndex = 0
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genfun.RunScript(Me, "ShowError('Error','Something went wrong');", False)
            If hdnReqTo.Value = "S" Then
                _genfun.RunScript(Me, "$('#Sel_StoreList').removeAttr('disabled');", True)
            ElseIf hdnReqTo.Value = "P" Then
                _genfun.RunScript(Me, "$('#Sel_PharmacyList').removeAttr('disabled');", True)
            End If

            _genfun.RunScript(Me, " $('#sel_ReqTyle').removeAttr('disabled');", True)
            _genfun.RunScript(Me, " $('#ddlClinic').removeAttr('disabled');", True)
        Finally
            ' Hides the normal-message panel in every outcome, including errors.
            _genfun.RunScript(Me, "$('.divNormalMessage').hide();", True)
        End Try

    End Sub
End Class
