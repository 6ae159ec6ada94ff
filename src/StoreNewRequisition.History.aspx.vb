' Loads saved store requisitions from the history list for editing or cancelling, and binds their
' item lines. A history row command reads the requisition header, copies its source (store or
' pharmacy) and outlet into hidden fields, then either opens the requisition through
' RptrStoreRequestEdit or checks whether it may be cancelled and asks for confirmation. Editing
' fills the header labels and hidden fields, renames the item table's columns to the names the
' item repeater binds, and binds it. The status checks return either a Boolean or a status string,
' so every caller tests the runtime type before comparing.
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Imports System.Object
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.Page
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Web.Script.Serialization
Imports System.Web.Services

Partial Public Class StoreNewRequisition
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs for each bound item row; header and footer rows are skipped because they lack these
    ''' hidden fields.
    ''' </summary>
    Protected Sub RptrStoreRequestTable_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles RptrStoreRequestTable.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            ' Lines flagged "C" or "Y" are hidden, not removed, so they still appear in
            ' RptrStoreRequestTable.Items.
            If DirectCast(e.Item.FindControl("hdnItemCancel"), HtmlInputHidden).Value = "C" Or DirectCast(e.Item.FindControl("hdnItemCancel"), HtmlInputHidden).Value = "Y" Then
                e.Item.Visible = False
            End If

            ' The unit dropdown has no data binding of its own, so each row's saved unit is copied
            ' into it from the hidden field after binding.
            DirectCast(e.Item.FindControl("Sel_Unit"), HtmlSelect).Value = DirectCast(e.Item.FindControl("hdnMedUnit"), HtmlInputHidden).Value
        End If

    End Sub

    ''' <summary>
    ''' CommandArgument carries the requisition serial number of the clicked history row, and
    ''' CommandName picks edit or cancel.
    ''' </summary>
    Protected Sub RptrStoreReqHistory_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptrStoreReqHistory.ItemCommand
        Dim obj As New StoreNewRequisitionDto
        Try
            obj.StoreReqSlno = e.CommandArgument.ToString()
            Dim dt As DataTable = _IndentBLL.GetStoreRequestsList(obj, False)
            ' dt(0) assumes the lookup returned at least one row; an empty table throws, and the
            ' catch only logs it.
            hdnReqTo.Value = dt(0)("ReqTo")
            ' "S" marks a store source; any other value is treated as a pharmacy, and only the
            ' matching code field is filled.
            If hdnReqTo.Value = "S" Then
                hdnStoreCode.Value = dt(0)("StoreCode")
                hdnRequsetFrom.Value = dt(0)("StoreDesc")
            Else
                hdnPharCode.Value = dt(0)("PharmCode")
                hdnRequsetFrom.Value = dt(0)("PharmDesc")
            End If
            hdnOutletCode.Value = dt(0)("OutletCode")
            obj.StoreRqtTo = hdnReqTo.Value
            obj.StoreCode = hdnStoreCode.Value
            obj.PharmCode = hdnPharCode.Value
            obj.outletCode = hdnOutletCode.Value

            Select Case e.CommandName
                Case "EditRow"
                    ' In edit mode the source cannot change, so both source lists are hidden and a
                    ' disabled div shows the saved source.
                    _genfun.RunScript(Me, "disableReqFromList();", True)
                    Sel_StoreList.Visible = False
                    Sel_PharmacyList.Visible = False
                    div_SelReqFrom.Visible = True
                    div_SelReqFrom.Disabled = True
                    ' False means the request is already cancelled and stops here. True or any
                    ' status string opens the editor, which checks the status again and shows the
                    ' matching message.
                    Dim Statuscan = _IndentBLL.CheckForCancelRequisitionStatus(obj)
                    If TypeOf (Statuscan) Is Boolean Then
                        If Not Statuscan Then
                            _genfun.RunScript(Me, "ShowError('Warning','Already Cancelled Request')", False)
                            _genfun.RunScript(Me, "ChagePageView();", True)
                        Else
                            RptrStoreRequestEdit(e.CommandArgument.ToString())
                        End If
                    Else
                        RptrStoreRequestEdit(e.CommandArgument.ToString())
                    End If
                ' Cancelling is refused for each known status string. An unknown string matches
                ' nothing and is not Boolean, so the handler ends without a message. Boolean True
                ' is the only path to the confirmation prompt.
                Case "DeleteRow"

                    Dim Statuscan = _IndentBLL.CheckForCancelRequisitionStatus(obj)
                    If TypeOf (Statuscan) Is String Then
                        If Statuscan = "ISSUED" Then
                            _genfun.RunScript(Me, "ShowError('Warning','Cannot Cancel Requisition, Item Issuing Started')", False)
                            _genfun.RunScript(Me, "ChagePageView();", True)
                            Exit Sub
                        ElseIf Statuscan = "AUTH" Then
                            _genfun.RunScript(Me, "ShowError('Warning','Cannot Cancel Requisition, Approval Process Already Begin')", False)
                            _genfun.RunScript(Me, "ChagePageView();", True)
                            Exit Sub
                        ElseIf Statuscan = "DEP_REJECTED" Then
                            _genfun.RunScript(Me, "ShowError('Warning','Cannot Cancel Requisition, Requisition Rejected at Department Approval')", False)
                            _genfun.RunScript(Me, "ChagePageView();", True)
                            Exit Sub
                        ElseIf Statuscan = "GEN_REJECTED" Then
                            _genfun.RunScript(Me, "ShowError('Warning','Cannot Cancel Requisition, Requisition Rejected at General Approval')", False)
                            _genfun.RunScript(Me, "ChagePageView();", True)
                            Exit Sub
                        ElseIf Statuscan = "NODATA" Then
                            _genfun.RunScript(Me, "ShowError('Error','Something went Wrong')", False)
                            _genfun.RunScript(Me, "ChagePageView();", True)
                            Exit Sub
                        End If
                    End If
                    If TypeOf (Statuscan) Is Boolean Then
                        If Not Statuscan Then
                            _genfun.RunScript(Me, "ShowError('Warning','Already Cancelled Request')", False)
                            _genfun.RunScript(Me, "ChagePageView();", True)
                            Exit Sub

                        End If

                        ' Finds the document number by matching the serial against each history
                        ' row's hidden serial; if no row matches, the prompt shows an empty
                        ' number.
                        Dim DocNo As String = ""
                        For Each item As RepeaterItem In RptrStoreReqHistory.Items
                            If e.CommandArgument.ToString() = Trim(DirectCast(item.FindControl("hidSlno"), HtmlInputHidden).Value) Then
                                DocNo = Trim(DirectCast(item.FindControl("hdnDocNo"), HtmlInputHidden).Value)
                                Exit For
                            End If
                        Next
                        ' The serial and the pending "CancelMasterEntry" action go into hidden
                        ' fields, so the values travel with the page and the confirmation shown
                        ' next has them.
                        hdnEdtDbSerialNo.Value = e.CommandArgument.ToString()
                        hdnActionState.Value = "CancelMasterEntry"
                        _genfun.RunScript(Me, "UserMsgBox('Cancel requestion for Doc No#:" & DocNo & "','Cancel Operation')", False)
                        _genfun.RunScript(Me, "ChagePageView();", True)
                    End If
            End Select

        Catch ex As Exception
            ' Failures are logged with the method name and request URL; the user sees no message.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().[Name] & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Switches the page to edit state "E" for the given serial. It loads the header, flags states
    ''' that block changes by hiding ".btnHide" elements on the client, and binds the item lines.
    ''' Blocking states still let the data display.
    ''' </summary>
    Public Sub RptrStoreRequestEdit(Slno As String)
        Dim dt_RequestDetails As DataTable = New DataTable()
        Dim dt_RptrContent As DataTable = New DataTable()
        Dim obj As New StoreNewRequisitionDto
        Try
            hdnPageState.Value = "E"
            hdnSrcSlno.Value = Slno
            obj.StoreReqSlno = Slno
            ' The print button carries the serial in a data attribute for the client-side print
            ' action.
            btnPrint.Attributes.Add("data-code", Slno)
            dt_RequestDetails = _IndentBLL.GetStoreRequestsList(obj, False)
            ' Like the history handler, this assumes the header lookup returned a row; otherwise
            ' the catch logs and nothing binds.
            hdnOutletCode.Value = dt_RequestDetails(0)("OutletCode")
            obj.outletCode = hdnOutletCode.Value


            hdnReqTo.Value = dt_RequestDetails(0)("ReqTo")
            obj.StoreRqtTo = dt_RequestDetails(0)("ReqTo")
            If hdnReqTo.Value = "S" Then
                div_reqFrom.InnerText = "Store"
                hdnStoreCode.Value = dt_RequestDetails(0)("StoreCode")
                div_SelReqFrom.InnerHtml = dt_RequestDetails(0)("StoreDesc")
                ' Setting InnerText after InnerHtml replaces the content with encoded text, so the
                ' description is shown as plain text.
                div_SelReqFrom.InnerText = dt_RequestDetails(0)("StoreDesc")
                hdnRequsetFrom.Value = dt_RequestDetails(0)("StoreDesc")
            Else
                div_reqFrom.InnerText = "Pharmacy"
                hdnPharCode.Value = dt_RequestDetails(0)("PharmCode")
                div_SelReqFrom.InnerHtml = dt_RequestDetails(0)("PharmDesc")
                div_SelReqFrom.InnerText = dt_RequestDetails(0)("PharmDesc")
                hdnRequsetFrom.Value = dt_RequestDetails(0)("PharmDesc")
            End If
            obj.StoreRqtTo = hdnReqTo.Value
            obj.StoreCode = hdnStoreCode.Value
            obj.PharmCode = hdnPharCode.Value

            ' Destination hospital details are filled only when a destination code is stored and
            ' the trimmed lookup returns rows.
            If Not IsDBNull(dt_RequestDetails(0)("SRC_DESTMHCODE")) Then
                Dim HospDetails As DataTable = New DataTable
                HospDetails = _IndentBLL.GetJHospList(dt_RequestDetails(0)("SRC_DESTMHCODE").TRIM)
                If Not IsNothing(HospDetails) AndAlso HospDetails.Rows.Count > 0 Then
                    div_lblOutlet.InnerText = dt_RequestDetails(0)("OutletName")
                    hdnReqClinic.Value = HospDetails.Rows(0)("MHC_DESC")
                    hdnClinic.Value = dt_RequestDetails(0)("SRC_DESTMHCODE")
                    obj.StoreDestMhcode = dt_RequestDetails(0)("SRC_DESTMHCODE")
                End If
            End If

            ' A cancelled header gets a warning and hidden buttons, but loading continues so its
            ' content is still shown read-only.
            If dt_RequestDetails.Rows(0)("ReqCancel") = "Y" Then
                _genfun.RunScript(Me, "ShowError('Warning','Cannot Edit Entry, Already Cancel');", True)
                _genfun.RunScript(Me, "$('.btnHide').hide();", True)
            End If

            ' Uses the same status values as cancelling, but here they only warn and hide buttons.
            ' "AUTH" also removes the save button on the server side.
            Dim Statuscan = _IndentBLL.CheckForCancelRequisitionStatus(obj)
            If TypeOf (Statuscan) Is String Then
                If Statuscan = "ISSUED" Then
                    _genfun.RunScript(Me, "ShowError('Warning','Item Issuing Started')", False)

                    _genfun.RunScript(Me, "$('.btnHide').hide();", True)

                ElseIf Statuscan = "DEP_REJECTED" Then
                    _genfun.RunScript(Me, "ShowError('Warning','Requisition Rejected at Department Approval')", False)
                    _genfun.RunScript(Me, "$('.btnHide').hide();", True)
                ElseIf Statuscan = "GEN_REJECTED" Then
                    _genfun.RunScript(Me, "ShowError('Warning','Requisition Rejected at General Approval')", False)
                    _genfun.RunScript(Me, "$('.btnHide').hide();", True)
                ElseIf Statuscan = "AUTH" Then
                    _genfun.RunScript(Me, "ShowError('Warning','Approval Process Already Begin')", False)
                    _genfun.RunScript(Me, "$('.btnHide').hide();", True)
                    btnSave.Visible = False
                ElseIf Statuscan = "NODATA" Then
                    _genfun.RunScript(Me, "ShowError('Error','Something went Wrong')", False)
                    _genfun.RunScript(Me, "$('.btnHide').hide();", True)
                End If
            End If
            If TypeOf (Statuscan) Is Boolean Then
                If Not Statuscan Then
                    _genfun.RunScript(Me, "ShowError('Warning','Already Cancelled Request')", False)
                    _genfun.RunScript(Me, "$('.btnHide').hide();", True)
                End If
            End If

            hdnReqDocId.Value = dt_RequestDetails(0)("SrNo")
            div_lblDocId.InnerText = dt_RequestDetails(0)("SrNo")
            hdnReqType.Value = dt_RequestDetails(0)("ReqType")
            ' Any request type other than "P" is shown as "S".
            If (hdnReqType.Value = "P") Then
                sel_ReqTyle.Value = "P"
            Else
                sel_ReqTyle.Value = "S"
            End If
            div_lblsysdate.InnerText = _genfun.GetDateString(dt_RequestDetails(0)("ReqDate"), "dd/MM/yyyy hh:mm:ss tt")
            hdnReqtBy.Value = dt_RequestDetails(0)("ReqUser")
            div_lblReqUser.InnerText = dt_RequestDetails(0)("ReqUser")
            hdnPriority.Value = dt_RequestDetails(0)("ReqPriprity")
            If hdnPriority.Value = "H" Then
                Sel_Priority.Value = hdnPriority.Value
            Else
                Sel_Priority.Value = hdnPriority.Value
            End If
            ' Priority is shown from the stored value and locked, so it cannot be changed while
            ' editing.
            Sel_Priority.Disabled = True
            hdnEdtDbSerialNo.Value = dt_RequestDetails(0)("StoreReqSlno")
            ' Item lines are fetched with the serial, outlet, request type and source codes
            ' gathered in obj above.
            dt_RptrContent = _IndentBLL.GetRequestedItemList(obj)

            Dim ApproveStatus As String = "N"

            ' Only store requisitions get per-item approval checks. APPROVE "N" is skipped, "B"
            ' checks department ("D") then general ("G") approval, and "D" or "G" checks that
            ' level alone. A string result or False hides the buttons. Example: an item with "B"
            ' whose "D" check returns True and whose "G" check returns a string hides the buttons
            ' at k = 1.
            If hdnReqTo.Value = "S" Then
                For i = 0 To dt_RptrContent.Rows.Count - 1
                    ApproveStatus = dt_RptrContent.Rows(i)("APPROVE")
                    If ApproveStatus <> "N" Then
                        If ApproveStatus = "B" Then

                            ' k = 0 checks department approval and k = 1 checks general approval,
                            ' in that order.
                            For k = 0 To 1
                                If k = 0 Then
                                    Statuscan = _IndentBLL.CancelApproveDetails(Slno, "D", "CHECK", Nothing)
                                Else
                                    Statuscan = _IndentBLL.CancelApproveDetails(Slno, "G", "CHECK", Nothing)
                                End If
                                If TypeOf (Statuscan) Is String Then
                                    _genfun.RunScript(Me, "$('.btnHide').hide();", True)
                                    ' Exit For leaves only the k loop; the outer loop goes on with
                                    ' the next item row.
                                    Exit For
                                End If
                                If TypeOf (Statuscan) Is Boolean Then
                                    ' Continue For here moves to the next k, not the next item
                                    ' row.
                                    If Statuscan Then Continue For
                                    _genfun.RunScript(Me, "$('.btnHide').hide();", True)
                                End If

                            Next

                        ElseIf ApproveStatus = "G" Or ApproveStatus = "D" Then
                            Statuscan = _IndentBLL.CancelApproveDetails(Slno, ApproveStatus, "CHECK", Nothing)
                            If TypeOf (Statuscan) Is String Then
                                _genfun.RunScript(Me, "$('.btnHide').hide();", True)
                            End If
                            If TypeOf (Statuscan) Is Boolean Then
                                ' Continue For here advances the outer loop to the next item row.
                                If Statuscan Then Continue For
                                _genfun.RunScript(Me, "$('.btnHide').hide();", True)
                            End If
                        End If
                    End If
                Next
            End If

            ' Renames the item-list columns to the field names the item repeater template binds.
            ' Columns() returns Nothing for a missing name, so an absent column throws and leaves
            ' the table unbound.
            dt_RptrContent.Columns("IndexSlno").ColumnName = "Slno"
            dt_RptrContent.Columns("RowSlno").ColumnName = "ItemSlno"
            dt_RptrContent.Columns("SrcSlno").ColumnName = "DbSerialNo"
            dt_RptrContent.Columns("SrcCancel").ColumnName = "ItemCancel"
            dt_RptrContent.Columns("OrderNo").ColumnName = "ItemOrder"
            dt_RptrContent.Columns("ItemCode").ColumnName = "MedCode"
            dt_RptrContent.Columns("MedDesc").ColumnName = "MedName"
            dt_RptrContent.Columns("ReorderLevel").ColumnName = "ReoLevel"
            dt_RptrContent.Columns("ReorderQty").ColumnName = "ReoQty"
            dt_RptrContent.Columns("ItemQty").ColumnName = "Qty"
            ' Renaming a column to its own name changes nothing, but it still throws if the column
            ' is absent.
            dt_RptrContent.Columns("QOH").ColumnName = "QOH"

            dt_RptrContent.Columns("UNC_ALIAS").ColumnName = "UOM"
            dt_RptrContent.Columns("SRN_REMARK").ColumnName = "REMARKS"

            dt_RptrContent.Columns("MedAlias").ColumnName = "MedAlias"
            dt_RptrContent.Columns("MedCatCode").ColumnName = "MedCatCode"
            dt_RptrContent.Columns("MedCatName").ColumnName = "MedCatName"

            dt_RptrContent.Columns("ITC_ASSESTITEM").ColumnName = "Asset"
            dt_RptrContent.Columns("OQOH").ColumnName = "OQOH"
            dt_RptrContent.Columns("BOX").ColumnName = "Box"
            dt_RptrContent.Columns("MedStrips").ColumnName = "MedStrips"

            dt_RptrContent.Columns("SRC_UOMTYPE").ColumnName = "Unit"
            dt_RptrContent.Columns("SRN_UOMQTY").ColumnName = "UnitQty"
            ' The print button is shown only after the header and status checks have run without
            ' error.
            _genfun.RunScript(Me, "$('#btnPrint').show();", True)
            Me.RptrStoreRequestTable.DataSource = dt_RptrContent
            RptrStoreRequestTable.DataBind()
            Me.CancelButton.Enabled = True


        Catch ex As Exception
            ' Any failure during loading is only logged, so the page shows whatever was filled
            ' before it.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().[Name] & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
        End Try

    End Sub
End Class
