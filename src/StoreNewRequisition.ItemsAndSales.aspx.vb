' Serves the item-entry and history parts of a store requisition page. GetRetrieved is a shared
' web method that looks up one medicine's stock details, from the pharmacy when a pharmacy code is
' given and from the store otherwise, and returns them as a string dictionary carrying a STATUS
' flag. The server-click handlers reset the entry or history controls and queue client script
' through _genfun.RunScript. btnLoadSales_ServerClick checks the sales dates and day count held in
' hidden fields, then fetches sales-based requisition rows. It adds pending quantity and numbering
' to each row and binds the rows that have a positive quantity to the request repeater.
Imports System.Web
Imports System.Web.Services
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Globalization

Partial Public Class StoreNewRequisition
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns details from the first matching row only. A lookup with no rows gives back an empty
    ''' dictionary with no STATUS key, whereas any exception gives STATUS "0".
    ''' </summary>
    <WebMethod()>
    Public Shared Function GetRetrieved(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim retData As New Dictionary(Of String, String)

        Dim objIndentBll As New IndentBLL
        Dim dt As New DataTable
        Dim _genfun As New GenFunction

        Dim hoCode As String = ""
        Dim ouCode As String = ""
        Dim medCode As String = ""
        Dim stCode As String = ""
        Dim phCode As String = ""
        Dim shelfCode As String = ""
        Dim ProdBatch As String = ""
        Dim Expiry As String = ""

        Try

            ' The settings call sits inside the Try, so a failure here is also reported to the
            ' client as STATUS "0".
            Dim hospitalDecimal As String = objIndentBll.GetHospitalSettings.HospitalDecimal

            ' The Dictionary indexer throws KeyNotFoundException when a key is absent, and the
            ' Catch turns that into STATUS "0".
            hoCode = paramData("hoCode")
            ouCode = paramData("ouCode")
            medCode = paramData("medCode")
            stCode = paramData("stCode")
            phCode = paramData("phCode")

            ' Trim makes a whitespace-only phCode count as blank, so such a request takes the
            ' store branch.
            If Len(Trim(phCode)) > 0 Then
                ' shelfCode, ProdBatch and Expiry are always passed as empty strings here.
                dt = objIndentBll.MedStockFromPharmacy(phCode, ouCode, shelfCode, ProdBatch, Expiry, hoCode, medCode)
                If dt.Rows.Count > 0 Then
                    retData.Add("MedDesc", dt.Rows(0).Item("MEDDESC").ToString)
                    retData.Add("MedCode", dt.Rows(0).Item("MEDCODE").ToString)
                    retData.Add("MedAlias", dt.Rows(0).Item("MEDALIAS").ToString)
                    retData.Add("MgCode", dt.Rows(0).Item("MC_CODE").ToString)
                    retData.Add("MgName", dt.Rows(0).Item("MCC_DESC").ToString)
                    retData.Add("SOQ", dt.Rows(0).Item("SOQ").ToString)
                    retData.Add("UNC_ALIAS", dt.Rows(0).Item("UNC_ALIAS").ToString)
                    ' BOX is pack size times strips, so ITN_PACK 10 and MEDSTRIPS 3 gives 30. An
                    ' empty or DBNull value makes CDbl throw, leaving the keys added so far in
                    ' place beside STATUS "0".
                    retData.Add("BOX", CDbl(dt.Rows(0).Item("ITN_PACK").ToString) * CDbl(dt.Rows(0).Item("MEDSTRIPS").ToString))
                    retData.Add("MedStrips", dt.Rows(0).Item("MEDSTRIPS").ToString)
                    retData.Add("QOH", dt.Rows(0).Item("O_QOH").ToString)
                    ' The QOH column feeds both ITN_QOH and SQOH, while the QOH key carries O_QOH.
                    retData.Add("ITN_QOH", dt.Rows(0).Item("QOH").ToString)
                    retData.Add("ASSET", dt.Rows(0).Item("ITC_ASSESTITEM").ToString)
                    retData.Add("SQOH", dt.Rows(0).Item("QOH").ToString)
                    ' STATUS is added last, so the Add in the Catch cannot collide with an
                    ' existing STATUS key.
                    retData.Add("STATUS", "1")

                End If
            Else
                ' The store lookup takes its codes in a different order from the pharmacy call and
                ' receives no batch argument.
                dt = objIndentBll.MedStockDetailsForRequest(stCode, ouCode, shelfCode, medCode, Expiry, hoCode)
                If dt.Rows.Count > 0 Then
                    retData.Add("MedDesc", dt.Rows(0).Item("MEDDESC").ToString)
                    retData.Add("MedCode", dt.Rows(0).Item("MEDCODE").ToString)
                    retData.Add("MedAlias", dt.Rows(0).Item("MEDALIAS").ToString)
                    retData.Add("MgCode", dt.Rows(0).Item("MC_CODE").ToString)
                    retData.Add("MgName", dt.Rows(0).Item("MCC_DESC").ToString)
                    retData.Add("SOQ", dt.Rows(0).Item("SOQ").ToString)
                    retData.Add("UNC_ALIAS", dt.Rows(0).Item("UNC_ALIAS").ToString)
                    ' The store row supplies its pack size as MEDPACK, where the pharmacy row uses
                    ' ITN_PACK.
                    retData.Add("BOX", CDbl(dt.Rows(0).Item("MEDPACK").ToString) * CDbl(dt.Rows(0).Item("MEDSTRIPS").ToString))
                    retData.Add("MedStrips", dt.Rows(0).Item("MEDSTRIPS").ToString)
                    retData.Add("QOH", dt.Rows(0).Item("O_QOH").ToString)
                    retData.Add("ITN_QOH", dt.Rows(0).Item("QOH").ToString)
                    retData.Add("ASSET", dt.Rows(0).Item("ITC_ASSESTITEM").ToString)
                    retData.Add("SQOH", dt.Rows(0).Item("QOH").ToString)
                    retData.Add("STATUS", "1")
                End If
            End If

            Return retData
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().[Name] & " , Exception: " & ex.Message & _
                                     " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            retData.Add("STATUS", "0")
            Return retData

        End Try
    End Function
    ''' <summary>
    ''' This handler has no Try. A missing or empty Type query value makes Substring throw and the
    ''' error surfaces unhandled.
    ''' </summary>
    Protected Sub selClinicHistory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles selClinicHistory.SelectedIndexChanged
        setDropdownForStoreRequisitionHistory(Request.QueryString("Type").Substring(0, 1))
        _genfun.RunScript(Me, "ChagePageView();", True)
    End Sub
    ''' <summary>
    ''' Returns the entry form to its initial state. Page data loads first, then the repeater is
    ''' reset, then the store and pharmacy list is rebuilt with empty filters. Page state goes back
    ''' to "I", the selected pharmacy and store codes are cleared, and the request type is set to
    ''' "P".
    ''' </summary>
    Protected Sub btnHidClear_ServerClick(sender As Object, e As EventArgs) Handles btnHidClear.ServerClick
        Try
            LoadPageInitData()
            initializeRepeater()
            LoadStorePharmacyList("", "")
            ' Re-enables the request type selector and hides the reorder elements on the client.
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
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().[Name] & " , Exception: " & ex.Message & _
                                 " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub
    ''' <summary>
    ''' Resets the history filters to the default window, from the previous day to today, and reruns
    ''' the history search with those defaults.
    ''' </summary>
    Protected Sub btnClear_ServerClick(sender As Object, e As EventArgs) Handles btnClear.ServerClick

        Try

            ' The invariant culture keeps the dd/MM/yyyy text independent of the server's regional
            ' settings.
            txtToDate.Value = Date.Now.Date.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            txtFromDate.Value = Date.Now.Date.AddDays(-1).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            txtDocId.Value = ""
            ' Empty filter arguments rebind the full clinic list.
            selClinicHistory.DataSource = _IndentBLL.GetMultiHospitalList("", "", "")
            selClinicHistory.DataValueField = "MH_CODE"
            selClinicHistory.DataTextField = "MHC_DESC"
            selClinicHistory.DataBind()
            selStore.SelectedIndex = 0
            GetStoreRequisitionHistory()
            _genfun.RunScript(Me, "ChagePageView();", True)
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().[Name] & " , Exception: " & ex.Message & _
                                 " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the list first so that repeated calls do not duplicate entries. If GetMedType throws,
    ''' the insert below is skipped and the list stays empty.
    ''' </summary>
    Public Sub LoadMedType()
        Dim dt As New DataTable
        Try
            ddlMedType.Items.Clear()
            dt = _IndentBLL.GetMedType("", "")
            If dt.Rows.Count > 0 Then
                ddlMedType.DataSource = dt
                ddlMedType.DataValueField = "MT_CODE"
                ddlMedType.DataTextField = "MTC_DESC"
                ddlMedType.DataBind()
            End If
            ' The "All" entry with value "0" is added even when the query returns no rows.
            ddlMedType.Items.Insert(0, New ListItem("--- All--- ", "0"))


        Catch ex As Exception
            _genfun.AddToLogFile("Method Name : " & System.Reflection.MethodBase.GetCurrentMethod().[Name] & " , Exception Name: " +
                                  ex.Message & " Exception Path : " & Request.RawUrl & " Exception Source : " & ex.Source, Nothing, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Every validation failure throws into the Catch. The Catch logs the error, resets the
    ''' selectors, re-enables the controls and shows a generic error; the Finally then hides the
    ''' progress message.
    ''' </summary>
    Protected Sub btnLoadSales_ServerClick(sender As Object, e As EventArgs) Handles btnLoadSales.ServerClick
        Dim dtSales As New DataTable
        Dim dtModifiedSales As New DataTable
        Dim dtPendingQty As New DataTable
        Dim FromDate As Date
        Dim ToDate As Date
        Dim StoreCode As String = ""
        Dim ReqTo As String = ""
        Dim _checkRowCount As Integer = 0
        Try
            If Not _genfun.ConvertToDate(hdnSaleFDate.Value, FromDate, "dd/MM/yyyy") Then
                Throw New Exception("Error in From Date")
            End If
            If Not _genfun.ConvertToDate(hdnSaleTDate.Value, ToDate, "dd/MM/yyyy") Then
                Throw New Exception("Error in To Date")
            End If
            ' A negative day difference means the from date is later; equal dates pass.
            If DateDiff("d", FromDate, ToDate) < 0 Then
                Throw New Exception("From Date cannot be greater than To Date")
            End If

            If hdnSaleDays.Value = "" Then
                Throw New Exception("Days cannot be Blank")
            End If
            ' Val reads leading digits only, so "abc" counts as zero and is rejected, while "7x"
            ' is taken as 7.
            If Val(hdnSaleDays.Value) = 0 Then
                Throw New Exception("Days cannot be Zero")
            End If
            ' A store code is passed only when the Type query value starts with "S"; otherwise an
            ' empty code goes through.
            If Request.QueryString("Type").Substring(0, 1) = "S" Then
                StoreCode = hdnStoreCode.Value
            End If

            dtSales = _IndentBLL.GetReqBasedonSales(FromDate, ToDate, Val(hdnSaleDays.Value), HttpContext.Current.Session("IndentOutletCode"), StoreCode, hdnClinic.Value, hdnMtCode.Value)
            ' A Nothing result falls through without any warning, and only the Finally script
            ' runs.
            If Not IsNothing(dtSales) Then
                If dtSales.Rows.Count > 0 Then
                    ' The added columns have no declared type, so they hold strings. Clone then
                    ' copies this widened schema with no rows.
                    dtSales.Columns.Add("PQTY")
                    dtSales.Columns.Add("ADD")
                    dtSales.Columns.Add("OQOH")
                    dtSales.Columns.Add("UnitQty")
                    dtSales.Columns.Add("SupQty")
                    dtModifiedSales = dtSales.Clone

                    Dim _SLNO As Integer = 0
                    For Each dtrow As DataRow In dtSales.Rows
                        _checkRowCount += 1
                        ' Runs one pending-quantity query per sales row. If that query returns no
                        ' rows, Rows(0) throws and the whole load drops into the Catch.
                        dtPendingQty = _IndentBLL.GetpendingQty(dtrow("MEDCODE"), HttpContext.Current.Session("IndentOutletCode"))
                        If Not dtPendingQty.Rows(0)("PEND_QTY") = 0 Then
                            dtrow("PQTY") = dtPendingQty.Rows(0)("PEND_QTY")
                        Else
                            dtrow("PQTY") = 0
                        End If
                        dtrow("OQOH") = If(IsDBNull(dtrow("QOH")), 0, dtrow("QOH"))
                        dtrow("ADD") = "N"
                        ' Columns returned by the query may be read-only, so each one is unlocked
                        ' before it is written.
                        dtSales.Columns("ITEMSLNO").ReadOnly = False
                        dtSales.Columns("ITEMORDER").ReadOnly = False
                        dtSales.Columns("SLNO").ReadOnly = False
                        ' ITEMSLNO and ITEMORDER both take the running row position 1, 2, 3 and so
                        ' on.
                        dtrow("ITEMSLNO") = _checkRowCount
                        dtrow("ITEMORDER") = _checkRowCount
                        dtrow("UnitQty") = 0
                        ' Only rows with a positive Qty advance SLNO, and non-positive or null
                        ' quantities are forced to 0. Quantities 5, 0, 3 give SLNO 1, 1, 2.
                        If (If(IsDBNull(dtrow("Qty")), 0, dtrow("Qty")) <= 0) Then
                            dtSales.Columns("Qty").ReadOnly = False
                            dtrow("Qty") = 0
                        Else
                            _SLNO += 1
                        End If

                        dtrow("SLNO") = _SLNO
                        dtModifiedSales.ImportRow(dtrow)

                    Next
                    Dim dtReqItems As New DataTable
                    If dtModifiedSales.Rows.Count > 0 Then
                        _genfun.RunScript(Me, "$('.Sales').show();", True)
                        Dim _dvReqItems As New DataView
                        If dtModifiedSales.Rows.Count > 0 Then
                            ' Only rows with a positive quantity are bound. If there are none,
                            ' dtReqItems stays an empty table, so the warning is shown and the Sub
                            ' exits, with the Finally still running.
                            If dtModifiedSales.Select("Qty > 0").Count > 0 Then
                                dtReqItems = dtModifiedSales.Select("Qty > 0").CopyToDataTable
                            End If
                        End If


                        _dvReqItems = dtReqItems.DefaultView
                        If _dvReqItems.Count > 0 Then
                            RptrStoreRequestTable.DataSource = _dvReqItems
                            RptrStoreRequestTable.DataBind()
                            ' The sales columns for type "B" requests are revealed only after a
                            ' successful bind.
                            If sel_ReqTyle.Value = "B" Then
                                _genfun.RunScript(Me, "$('.BSales').show();", True)
                            End If
                        Else
                            _genfun.RunScript(Me, "ShowError('Warning','Sales not found');", False)
                            Exit Sub
                        End If
                        ' When requesting to a store, the first row from GetAllStores supplies the
                        ' store description shown as the requested-from value, and the list is
                        ' locked. The InnerText assignment replaces the InnerHtml set just before
                        ' it.
                        If hdnReqTo.Value = "S" Then
                            div_reqFrom.InnerText = "Store"
                            ReqTo = _IndentBLL.GetAllStores(hdnStoreCode.Value, "")(0).Item("StoreDesc")
                            div_SelReqFrom.InnerHtml = ReqTo
                            div_SelReqFrom.InnerText = ReqTo
                            hdnRequsetFrom.Value = ReqTo
                            _genfun.RunScript(Me, " disableReqFromList();", True)
                        End If
                        ddlMedType.SelectedIndex = 0
                    Else

                        sel_ReqTyle.SelectedIndex = 0
                        ddlMedType.SelectedIndex = 0
                        If hdnReqTo.Value = "S" Then
                            _genfun.RunScript(Me, "$('#Sel_StoreList').removeAttr('disabled');", True)
                        End If
                        _genfun.RunScript(Me, " $('#sel_ReqTyle').removeAttr('disabled');", True)
                        _genfun.RunScript(Me, "$('#ddlClinic').removeAttr('disabled', true);", True)
                        _genfun.RunScript(Me, "ShowError('Warning','Sales not found');", False)
                    End If

                Else
                    ' An empty sales result resets the selectors, re-enables the locked controls
                    ' and warns the user.
                    sel_ReqTyle.SelectedIndex = 0
                    ddlMedType.SelectedIndex = 0
                    If hdnReqTo.Value = "S" Then
                        _genfun.RunScript(Me, "$('#Sel_StoreList').removeAttr('disabled');", True)
                    End If
                    _genfun.RunScript(Me, " $('#sel_ReqTyle').removeAttr('disabled');", True)
                    _genfun.RunScript(Me, "$('#ddlClinic').removeAttr('disabled', true);", True)
                    _genfun.RunScript(Me, "ShowError('Warning','Sales not found');", False)
                End If
            End If
        Catch ex As Exception
            _genfun.AddToLogFile("Method Name : " & System.Reflection.MethodBase.GetCurrentMethod().[Name] & " , Exception Name: " +
                                  ex.Message & "  Exception Source : " & ex.Source, Nothing, "", "")
            sel_ReqTyle.SelectedIndex = 0
            ddlMedType.SelectedIndex = 0
            If hdnReqTo.Value = "S" Then
                _genfun.RunScript(Me, "$('#Sel_StoreList').removeAttr('disabled');", True)
            End If
            _genfun.RunScript(Me, " $('#sel_ReqTyle').removeAttr('disabled');$('#ddlClinic').removeAttr('disabled', true);", True)
            _genfun.RunScript(Me, "ShowError('Error','Something went wrong');", False)
        Finally
            ' Runs on every path, including the early Exit Sub and the error path.
            _genfun.RunScript(Me, "$('.divNormalMessage').hide();", False)
        End Try
    End Sub

End Class
