' Handles the commands raised by the requisition item repeater, whose item list is read back from
' the hidden fields of each rendered repeater item on every postback. Each command rebuilds a
' DataTable from those fields, changes it, and rebinds the repeater, while the footer row acts as
' the entry form for a new or edited item. AddRow validates the header selections and the footer
' entry, converts the quantity to base units, checks the outlet maximum, and then inserts or
' updates a row. EditRow copies one row into the footer so that a later AddRow saves it back,
' DeleteRow marks a row cancelled, and ClearTxt resets the footer. Validation failures are
' reported through client script, and exceptions are logged, not rethrown.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.Services
Imports System.IO
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core

Partial Public Class StoreNewRequisition
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Every branch finds the footer the same way: the footer item is the last entry in the
    ''' repeater's Controls collection, and its first child is searched for the footer inputs.
    ''' AddRow and EditRow share state only through the footer's hidden fields. EditRow fills them,
    ''' and AddRow then sees hidFootItemSlno set and updates that row instead of adding a new one.
    ''' </summary>
    Protected Sub RptrStoreRequestTable_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptrStoreRequestTable.ItemCommand

        Dim dt As New DataTable
        Dim FunctionCall As New GenFunction
        Dim Menu_ReqFrom As String
        Dim iCount As Integer = 0
        Dim newCount As Integer = 0
        ' Although named like a string, this holds the ItemSlno of the last repeater item read,
        ' and a new item is numbered one above it.
        Dim strSlno As Integer = 0
        Dim ItmUnit As String
        Dim BoxQty As Integer = 0
        Dim StpQty As Integer = 0
        Dim UnitQty As Integer = 0

        Dim ITStoreReq As New StoreNewRequisitionDto

        Try

            ' Case-sensitive Select filters mean that flag values such as 'N' and 'C' must match
            ' exactly in case.
            dt.CaseSensitive = True
            ' Columns added by name only are String columns, so every value here is kept as text.
            ' AddRow and DeleteRow fill the same set, and the rebound repeater reads them back
            ' from it.
            dt.Columns.Add("slno")
            dt.Columns.Add("ItemSlno")
            dt.Columns.Add("DbSerialNo")
            dt.Columns.Add("ItemOrder")
            dt.Columns.Add("ItemCancel")
            dt.Columns.Add("MedCatCode")
            dt.Columns.Add("MedCatName")
            dt.Columns.Add("MedAlias")
            dt.Columns.Add("MedCode")
            dt.Columns.Add("MedName")
            dt.Columns.Add("PQty")
            dt.Columns.Add("QOH")
            dt.Columns.Add("UOM")
            dt.Columns.Add("ReoLevel")
            dt.Columns.Add("ReoQty")
            dt.Columns.Add("Qty")
            dt.Columns.Add("Remarks")
            dt.Columns.Add("Asset")
            dt.Columns.Add("OQOH")
            dt.Columns.Add("Box")
            dt.Columns.Add("MedStrips")
            dt.Columns.Add("Unit")
            dt.Columns.Add("UnitQty")
            dt.Columns.Add("SupQty")


            Select Case e.CommandName
                Case "AddRow"


                    ' In edit mode the saved requisition, identified by the header hidden fields,
                    ' must pass the authentication check before any row can change. On failure the
                    ' edit buttons are hidden and nothing is added.
                    If hdnPageState.Value = "E" Then
                        ITStoreReq.StoreReqSlno = hdnSrcSlno.Value
                        ITStoreReq.outletCode = hdnOutletCode.Value
                        ITStoreReq.StoreRqtTo = hdnReqTo.Value
                        ITStoreReq.StoreCode = hdnStoreCode.Value
                        ITStoreReq.PharmCode = hdnPharCode.Value

                        If _IndentBLL.CheckForIntentAuthentication(ITStoreReq) = False Then
                            FunctionCall.RunScript(Me, "ShowError('Warning','Cannot Edit Entry, Check Authentication Status');", True)
                            FunctionCall.RunScript(Me, "$('.btnHide').hide();", True)
                            Exit Sub
                        End If
                    End If

                    ' A Type=PH query string means the request comes from a pharmacy, so a
                    ' pharmacy code is required. Otherwise a store code is required. Both paths
                    ' also need a request-from value.
                    If Request.QueryString("Type") = "PH" Then
                        If hdnPharCode.Value = "" Or hdnRequsetFrom.Value = "" Then
                            FunctionCall.RunScript(Me, "ShowError('Warning','Select Any Pharmacy');", False)
                            div_SelReqFrom.Focus()
                            Exit Sub
                        Else
                            FunctionCall.RunScript(Me, "disableReqFromList();", True)
                        End If
                    Else
                        If hdnStoreCode.Value = "" Or hdnRequsetFrom.Value = "" Then
                            FunctionCall.RunScript(Me, "ShowError('Warning','Select Any Store');", False)
                            div_SelReqFrom.Focus()
                            Exit Sub
                        Else
                            FunctionCall.RunScript(Me, "disableReqFromList();", True)
                            Sel_StoreList.Visible = False
                            div_SelReqFrom.Visible = True
                        End If
                    End If
                    'Check for priority Selection
                    If hdnPriority.Value = "N" Then
                        ' A priority of "N" is treated as no selection. The dropdown is re-enabled
                        ' so the user can choose one.
                        FunctionCall.RunScript(Me, "$('#Sel_Priority').removeAttr('disabled');", True)
                        FunctionCall.RunScript(Me, "ShowError('Warning','Select Any Priority');", False)
                        Sel_Priority.Focus()
                        Exit Sub
                    Else
                        FunctionCall.RunScript(Me, "disableReqFromList();", True)
                    End If

                    '----- to check for entry in Repeater Footer if no entry then avoid saving
                    Dim rptRow As Control = RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count - 1).Controls(0)
                    Dim UnitSplit As String
                    ' An empty footer hdnUnit means no unit has been carried over yet, for example
                    ' after ClearTxt, so the current Sel_Unit choice is copied into it.
                    UnitSplit = CType(rptRow.FindControl("hdnUnit"), HtmlInputHidden).Value

                    If UnitSplit = "" Then
                        ItmUnit = CType(rptRow.FindControl("Sel_Unit"), HtmlSelect).Value
                        CType(rptRow.FindControl("hdnUnit"), HtmlInputHidden).Value = ItmUnit
                    End If

                    ' An item counts as selected only when its name, alias and code are all
                    ' non-empty. A typed name with no chosen code is rejected.
                    If CType(rptRow.FindControl("txt_MedList"), HtmlInputText).Value.Length = 0 Or CType(rptRow.FindControl("txt_MedAlias"), HtmlInputText).Value.Length = 0 Or CType(rptRow.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value.Length = 0 Then
                        FunctionCall.RunScript(Me, "ShowError('Warning','Select any Item');", False)
                        CType(rptRow.FindControl("txt_MedList"), HtmlInputText).Focus()
                        Exit Sub
                    ElseIf CType(rptRow.FindControl("txt_Qty"), HtmlInputText).Value.Trim() = "" Then
                        FunctionCall.RunScript(Me, "ShowError('Warning','Enter Qty');", False)
                        CType(rptRow.FindControl("txt_Qty"), HtmlInputText).Focus()
                        Exit Sub
                    ElseIf Val(CType(rptRow.FindControl("txt_Qty"), HtmlInputText).Value) <= 0 Then
                        FunctionCall.RunScript(Me, "ShowError('Warning','Qty Should be greater than Zero');", False)
                        CType(rptRow.FindControl("txt_Qty"), HtmlInputText).Focus()
                        Exit Sub

                    End If

                    ''----------- to get Box & Strip Qty----------   

                    BoxQty = CType(rptRow.FindControl("hdnMedBoxQty"), HtmlInputHidden).Value
                    ' These assignments convert the hidden text to Integer. An empty or
                    ' non-numeric value throws, and the Catch block logs it, so the row is not
                    ' added.
                    StpQty = CType(rptRow.FindControl("hdnMedStripQty"), HtmlInputHidden).Value

                    UnitQty = CType(rptRow.FindControl("txt_Qty"), HtmlInputText).Value

                    ' The entered quantity is converted to base units by unit code. For example,
                    ' with Qty 3 and a strip size of 10, "S" gives 30. With a box size of 100, "B"
                    ' gives 300. "N" keeps 3.
                    If CType(rptRow.FindControl("hdnUnit"), HtmlInputHidden).Value = "N" Then
                        CType(rptRow.FindControl("hdnUnitQty"), HtmlInputHidden).Value = CStr(UnitQty)
                    ElseIf CType(rptRow.FindControl("hdnUnit"), HtmlInputHidden).Value = "S" Then
                        CType(rptRow.FindControl("hdnUnitQty"), HtmlInputHidden).Value = CStr(UnitQty * StpQty)
                    ElseIf CType(rptRow.FindControl("hdnUnit"), HtmlInputHidden).Value = "B" Then
                        CType(rptRow.FindControl("hdnUnitQty"), HtmlInputHidden).Value = CStr(UnitQty * BoxQty)
                    Else
                        ' Any other unit code stops the add and reports it as a quantity problem.
                        FunctionCall.RunScript(Me, "ShowError('Warning','Enter Qty');", False)
                        CType(rptRow.FindControl("txt_Qty"), HtmlInputText).Focus()
                        Exit Sub
                    End If

                    ' to restrict Qty based on max qty in the outlet stock mapping

                    Dim dtUserMenu As DataTable
                    ' The user's menu rights are loaded to decide whether the outlet maximum
                    ' applies to this user.
                    dtUserMenu = New MenuBLL().GetUserMenuData(CStr(Session("HoCode")), CStr(Session("UserCode")), CStr(Session("UserName")), "IT", "S", "")


                    Dim row_arr As DataRow()
                    row_arr = dtUserMenu.[Select]("CMENU_UNIQUEID='REQ_ABOVE_MAXQTY'")
                    ' A user who holds the REQ_ABOVE_MAXQTY menu entry may request above the
                    ' outlet maximum, so the check below is skipped entirely.
                    If row_arr.Length > 0 Then
                        GoTo SkipMaxQtyCheck
                    End If

                    ' True means the quantity in base units is above the maximum mapped for this
                    ' item in the outlet held in session.
                    If _IndentBLL.CheckForOutletItemStockMaximum(CType(rptRow.FindControl("hdnUnitQty"), HtmlInputHidden).Value, CType(rptRow.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value, CStr(Session("IndentOutletCode"))) = True Then
                        FunctionCall.RunScript(Me, "ShowError('Warning','Cannot Request Quantity greater than Maximum Quantity Allowed');", True)
                        CType(rptRow.FindControl("txt_Qty"), HtmlInputText).Focus()
                        Exit Sub
                    End If

' Both the allowed path and the skip path meet here before the item list is rebuilt.
SkipMaxQtyCheck:
                    rptRow = Nothing

                    Dim lstStoreRequestTable As Repeater = RptrStoreRequestTable
                    Dim dr As DataRow
                    dt.Clear()

                    ' The table is rebuilt from the repeater items in display order, and slno is
                    ' renumbered 1..n. Cancelled rows are counted too, unlike in DeleteRow.
                    For iCount = 0 To RptrStoreRequestTable.Items.Count - 1
                        dr = dt.NewRow()
                        newCount += 1
                        dr("slno") = newCount

                        dr("ItemSlno") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnItemId"), HtmlInputHidden).Value
                        dr("DbSerialNo") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnDBSerialNo"), HtmlInputHidden).Value
                        dr("ItemCancel") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                        dr("ItemOrder") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnItemOrder"), HtmlInputHidden).Value
                        dr("MedCatCode") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedCatCode"), HtmlInputHidden).Value
                        dr("MedCatName") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedCatName"), HtmlInputHidden).Value
                        dr("MedAlias") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedAlias"), HtmlInputHidden).Value
                        dr("MedCode") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedCode"), HtmlInputHidden).Value
                        dr("MedName") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedName"), HtmlInputHidden).Value
                        dr("PQty") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnPQty"), HtmlInputHidden).Value
                        dr("QOH") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnQOH"), HtmlInputHidden).Value
                        dr("UOM") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnUOM"), HtmlInputHidden).Value
                        dr("Remarks") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnRemarks"), HtmlInputHidden).Value
                        dr("ReoLevel") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnReoLevel"), HtmlInputHidden).Value
                        dr("ReoQty") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnReoQty"), HtmlInputHidden).Value
                        dr("Qty") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnQty"), HtmlInputHidden).Value
                        dr("Asset") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnAsset"), HtmlInputHidden).Value
                        dr("OQOH") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnsQOH"), HtmlInputHidden).Value
                        dr("Box") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedBoxQty"), HtmlInputHidden).Value
                        dr("MedStrips") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedStripQty"), HtmlInputHidden).Value
                        dr("Unit") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedUnit"), HtmlInputHidden).Value
                        dr("UnitQty") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedUnitQty"), HtmlInputHidden).Value
                        ' After the loop this holds the last item's ItemSlno, not the largest.
                        ' With items numbered 1, 2 and 5 it ends as 5. With no items it stays 0,
                        ' so a new row gets 1.
                        strSlno = dr("ItemSlno")
                        dt.Rows.Add(dr)
                    Next
                    lstStoreRequestTable = Nothing

                    ' The footer is looked up again because the earlier reference was released.
                    Dim Mrow As Control = RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count - 1).Controls(0)

                    ' A non-empty hidFootItemSlno that matches a row means the footer was loaded
                    ' by EditRow. That row is reused, and the field assignments below update it in
                    ' place.
                    If dt.[Select]("ItemSlno='" & CType(Mrow.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").Count() <> 0 Then
                        dr = (From myrow In dt.[Select]("ItemSlno='" & CType(Mrow.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'")).FirstOrDefault()

                    Else

                        ' A new item is refused when a non-cancelled row ('N') already has the
                        ' same item code.
                        If dt.[Select](" MedCode='" & CType(Mrow.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value & "' AND ItemCancel='N'  ").Count() = 0 Then
                            If hdnPageState.Value = "E" Then
                                Dim strItemSlno As String
                                Dim strItemCode As String
                                strItemSlno = CType(Mrow.FindControl("hidFootItemSlno"), HtmlInputHidden).Value
                                strItemCode = CType(Mrow.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value
                                ' AND binds tighter than OR in this filter. It therefore matches a
                                ' row with the same ItemSlno, or any row with the same item code
                                ' that is not cancelled.
                                If dt.[Select]("ItemSlno='" & strItemSlno & "' or MedCode='" & strItemCode & "' AND ItemCancel<>'C' ").Count() <> 0 Then
                                    FunctionCall.RunScript(Me, "ShowError('Warning','Request Item Already Added');", False)
                                    CType(Mrow.FindControl("txt_MedList"), HtmlInputText).Focus()
                                    FunctionCall.RunScript(Me, "ResetRepeater();", False)
                                    Exit Sub
                                Else
                                    dr = dt.NewRow()
                                    newCount += 1
                                    dr("SlNo") = newCount
                                    ' The new row is numbered one above the last item. If the last
                                    ' ItemSlno is 5, it gets 6.
                                    dr("ItemSlno") = strSlno + 1
                                End If
                            Else
                                dr = dt.NewRow()
                                newCount += 1
                                dr("SlNo") = newCount
                                dr("ItemSlno") = strSlno + 1
                            End If
                        Else
                            FunctionCall.RunScript(Me, "ShowError('Warning','Request Item Already Added');", False)
                            CType(Mrow.FindControl("txt_MedList"), HtmlInputText).Focus()
                            FunctionCall.RunScript(Me, "ResetRepeater();", False)
                            Exit Sub
                        End If
                    End If

                    ' The same assignments serve both a new row and a reused one. ReoQty and Qty
                    ' both take the entered quantity in the chosen unit, while UnitQty takes the
                    ' base-unit amount computed above.
                    dr("DbSerialNo") = CType(Mrow.FindControl("hidFooterDbSerialNo"), HtmlInputHidden).Value
                    dr("ItemOrder") = CType(Mrow.FindControl("hidFooterItemOrder"), HtmlInputHidden).Value
                    dr("ItemCancel") = CType(Mrow.FindControl("hidFooterItemCancel"), HtmlInputHidden).Value
                    dr("MedCatCode") = CType(Mrow.FindControl("hdnFooterMedCatCode"), HtmlInputHidden).Value
                    dr("MedCatName") = CType(Mrow.FindControl("txt_MedCat"), HtmlInputText).Value
                    dr("MedAlias") = CType(Mrow.FindControl("txt_MedAlias"), HtmlInputText).Value
                    dr("MedCode") = CType(Mrow.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value
                    dr("MedName") = CType(Mrow.FindControl("txt_MedList"), HtmlInputText).Value
                    dr("ReoLevel") = CType(Mrow.FindControl("txt_ReqLevel"), HtmlInputText).Value
                    dr("ReoQty") = CType(Mrow.FindControl("txt_Qty"), HtmlInputText).Value
                    dr("Qty") = CType(Mrow.FindControl("txt_Qty"), HtmlInputText).Value
                    dr("PQty") = CType(Mrow.FindControl("txtPQty"), HtmlInputText).Value
                    dr("QOH") = CType(Mrow.FindControl("hdnFooterQOH"), HtmlInputHidden).Value
                    dr("UOM") = CType(Mrow.FindControl("txtUOM"), HtmlInputText).Value
                    dr("Remarks") = CType(Mrow.FindControl("txtRemarks"), HtmlTextArea).Value
                    dr("Asset") = CType(Mrow.FindControl("hdnFooterAsset"), HtmlInputHidden).Value
                    dr("OQOH") = CType(Mrow.FindControl("hdnFooterSQOH"), HtmlInputHidden).Value
                    dr("Box") = CType(Mrow.FindControl("hdnMedBoxQty"), HtmlInputHidden).Value
                    dr("MedStrips") = CType(Mrow.FindControl("hdnMedStripQty"), HtmlInputHidden).Value
                    dr("Unit") = CType(Mrow.FindControl("hdnUnit"), HtmlInputHidden).Value
                    dr("UnitQty") = CType(Mrow.FindControl("hdnUnitQty"), HtmlInputHidden).Value

                    ' The row is added only when no row with this item code and cancel flag
                    ' exists. A row reused from EditRow is found by this check, because it is
                    ' already in the table, so it is not added a second time.
                    If dt.[Select]("MedCode='" & CType(Mrow.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value & "' and ItemCancel='" & CType(Mrow.FindControl("hidFooterItemCancel"), HtmlInputHidden).Value & "' ").Count() = 0 Then
                        dt.Rows.Add(dr)
                        FunctionCall.RunScript(Me, "disableReqFromList();", True)
                    End If

                    Mrow = Nothing

                    ' Once an item is in the list, the request type and priority are locked so
                    ' later rows share them.
                    sel_ReqTyle.Disabled = True
                    Sel_Priority.Disabled = True

                    ' Rebinding recreates every item and the footer from the table. The next
                    ' postback reads the list back from these new controls.
                    dt.AcceptChanges()
                    RptrStoreRequestTable.DataSource = dt
                    RptrStoreRequestTable.DataBind()

                    ' The footer is fetched again after DataBind because the old footer controls
                    ' were replaced. Focus goes to the category field, ready for the next entry.
                    RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count - 1).Controls(0).FindControl("txt_MedCat").Focus()


                    ' With at least one item entered, the cancel button becomes available.
                    CancelButton.Enabled = True


                ' EditRow only loads the chosen row into the footer and does not rebind. The
                ' change takes effect when AddRow is raised with the footer still holding that
                ' row's ItemSlno.
                Case "EditRow"
                    FunctionCall.RunScript(Me, "disableReqFromList();", True)

                    Dim lstStoreRequestTable As Repeater = RptrStoreRequestTable
                    dt.Clear()
                    For iCount = 0 To RptrStoreRequestTable.Items.Count - 1
                        ' The command argument carries the ItemSlno of the clicked row and is
                        ' compared with each item's hdnItemId.
                        If e.CommandArgument = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnItemId"), HtmlInputHidden).Value Then

                            ''------- Repeater row /footer ------
                            Dim footRow As Control = RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count - 1).Controls(0)
                            CType(footRow.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnItemId"), HtmlInputHidden).Value
                            CType(footRow.FindControl("hidFooterDbSerialNo"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnDBSerialNo"), HtmlInputHidden).Value
                            CType(footRow.FindControl("hidFooterItemCancel"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                            CType(footRow.FindControl("hidFooterItemOrder"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnItemOrder"), HtmlInputHidden).Value
                            CType(footRow.FindControl("txt_MedAlias"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnMedAlias"), HtmlInputHidden).Value
                            CType(footRow.FindControl("txt_MedCat"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnMedCatName"), HtmlInputHidden).Value
                            CType(footRow.FindControl("hdnFooterMedCatCode"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnMedCatCode"), HtmlInputHidden).Value
                            CType(footRow.FindControl("txt_MedList"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnMedName"), HtmlInputHidden).Value
                            CType(footRow.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnMedCode"), HtmlInputHidden).Value
                            CType(footRow.FindControl("txt_ReqLevel"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnReoLevel"), HtmlInputHidden).Value
                            CType(footRow.FindControl("txt_ReoQty"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnReoQty"), HtmlInputHidden).Value
                            ' The stored quantity is formatted with no decimal places before it is
                            ' shown for editing. For example, "12.00" is shown as "12".
                            CType(footRow.FindControl("txt_Qty"), HtmlInputText).Value = FormatNumber(CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnQty"), HtmlInputHidden).Value, 0, TriState.False)
                            CType(footRow.FindControl("txtPQty"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnPQty"), HtmlInputHidden).Value
                            CType(footRow.FindControl("txtQOH"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnQOH"), HtmlInputHidden).Value
                            CType(footRow.FindControl("txtUOM"), HtmlInputText).Value = FormatNumber(CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnUOM"), HtmlInputHidden).Value, 0, TriState.False)
                            CType(footRow.FindControl("txtRemarks"), HtmlTextArea).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnRemarks"), HtmlInputHidden).Value
                            CType(footRow.FindControl("hdnFooterAsset"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnAsset"), HtmlInputHidden).Value
                            CType(footRow.FindControl("hdnFooterSQOH"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnSQOH"), HtmlInputHidden).Value
                            CType(footRow.FindControl("hdnFooterQOH"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnQOH"), HtmlInputHidden).Value


                            CType(footRow.FindControl("hdnMedBoxQty"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnMedBoxQty"), HtmlInputHidden).Value
                            CType(footRow.FindControl("hdnMedStripQty"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnMedStripQty"), HtmlInputHidden).Value

                            ' The unit code comes from the item's own unit dropdown. It is mapped
                            ' back to the footer dropdown position: N to 0, S to 1, B to 2. Any
                            ' other code leaves the footer selection unchanged.
                            CType(footRow.FindControl("hdnUnit"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("Sel_Unit"), HtmlSelect).Value

                            If CType(footRow.FindControl("hdnUnit"), HtmlInputHidden).Value = "N" Then
                                CType(footRow.FindControl("Sel_Unit"), HtmlSelect).SelectedIndex = 0
                            ElseIf CType(footRow.FindControl("hdnUnit"), HtmlInputHidden).Value = "S" Then
                                CType(footRow.FindControl("Sel_Unit"), HtmlSelect).SelectedIndex = 1
                            ElseIf CType(footRow.FindControl("hdnUnit"), HtmlInputHidden).Value = "B" Then
                                CType(footRow.FindControl("Sel_Unit"), HtmlSelect).SelectedIndex = 2
                            End If

                            ' The base-unit amount is carried over too, so an AddRow that keeps
                            ' the unit still has a value to save.
                            CType(footRow.FindControl("hdnUnitQty"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(iCount).FindControl("hdnMedUnitQty"), HtmlInputHidden).Value

                            footRow = Nothing
                        End If
                    Next
                    lstStoreRequestTable = Nothing

                    ' Client script moves focus to the footer quantity box for the edit.
                    FunctionCall.RunScript(Me, "$('.btnHide').focus();$('#RptrStoreRequestTable_txt_Qty').focus();", False)


                ' Deletion is soft: the row stays in the table with ItemCancel set to "C", so its
                ' DbSerialNo and other values are kept.
                Case "DeleteRow"
                    newCount = 0
                    Dim lstStoreRequestTable As Repeater = RptrStoreRequestTable
                    Dim dr As DataRow
                    dt.Clear()
                    For iCount = 0 To RptrStoreRequestTable.Items.Count - 1
                        dr = dt.NewRow()
                        Dim Cancel As String = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                        ' Only rows that remain active get a serial. The target row and rows
                        ' already cancelled get no slno, and the rest are numbered 1..n in order.
                        If CType(lstStoreRequestTable.Items(iCount).FindControl("hdnItemId"), HtmlInputHidden).Value <> e.CommandArgument.ToString() Then
                            If Cancel <> "C" Then
                                newCount += 1
                                dr("slno") = newCount
                            End If

                        End If
                        dr("ItemSlno") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnItemId"), HtmlInputHidden).Value
                        dr("DbSerialNo") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnDBSerialNo"), HtmlInputHidden).Value
                        dr("ItemCancel") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                        dr("ItemOrder") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnItemOrder"), HtmlInputHidden).Value
                        dr("MedCatCode") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedCatCode"), HtmlInputHidden).Value
                        dr("MedCatName") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedCatName"), HtmlInputHidden).Value
                        dr("MedAlias") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedAlias"), HtmlInputHidden).Value
                        dr("MedCode") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedCode"), HtmlInputHidden).Value
                        dr("MedName") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedName"), HtmlInputHidden).Value
                        dr("ReoLevel") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnReoLevel"), HtmlInputHidden).Value
                        dr("ReoQty") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnReoQty"), HtmlInputHidden).Value
                        dr("Qty") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnQty"), HtmlInputHidden).Value
                        dr("PQty") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnPQty"), HtmlInputHidden).Value
                        dr("QOH") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnQOH"), HtmlInputHidden).Value
                        dr("UOM") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnUOM"), HtmlInputHidden).Value
                        dr("Remarks") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnRemarks"), HtmlInputHidden).Value
                        dr("Asset") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnAsset"), HtmlInputHidden).Value
                        dr("OQOH") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnSQOH"), HtmlInputHidden).Value
                        dr("Box") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedBoxQty"), HtmlInputHidden).Value
                        dr("MedStrips") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedStripQty"), HtmlInputHidden).Value
                        dr("Unit") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedUnit"), HtmlInputHidden).Value
                        dr("UnitQty") = CType(lstStoreRequestTable.Items(iCount).FindControl("hdnMedUnitQty"), HtmlInputHidden).Value

                        dt.Rows.Add(dr)

                    Next
                    lstStoreRequestTable = Nothing

                    ' If no row carries the given ItemSlno, FirstOrDefault returns Nothing and the
                    ' assignment below throws. The Catch block then logs the error, and the
                    ' repeater is not rebound.
                    dr = (From myrow In dt.[Select]("ItemSlno='" & e.CommandArgument.ToString() & "'")).FirstOrDefault()
                    dr("ItemCancel") = "C"

                    dt.AcceptChanges()
                    RptrStoreRequestTable.DataSource = dt
                    RptrStoreRequestTable.DataBind()

                    FunctionCall.RunScript(Me, "disableReqFromList();", True)

                ' ClearTxt puts the footer back to new-entry defaults. An empty ItemSlno makes the
                ' next AddRow create a row, "NIL" is the serial for a row not yet saved, and "N"
                ' is the active cancel flag that AddRow's duplicate and insert checks rely on.
                Case "ClearTxt"
                    ''------- Repeater row /footer ------
                    Dim FootRow As Control = RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count - 1).Controls(0)
                    CType(FootRow.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = ""
                    CType(FootRow.FindControl("hidFooterDbSerialNo"), HtmlInputHidden).Value = "NIL"
                    CType(FootRow.FindControl("hidFooterItemCancel"), HtmlInputHidden).Value = "N"
                    CType(FootRow.FindControl("HidFooterItemOrder"), HtmlInputHidden).Value = ""
                    CType(FootRow.FindControl("txt_MedAlias"), HtmlInputText).Value = ""
                    CType(FootRow.FindControl("txt_MedCat"), HtmlInputText).Value = ""
                    CType(FootRow.FindControl("hdnFooterMedCatCode"), HtmlInputHidden).Value = ""
                    CType(FootRow.FindControl("txt_MedList"), HtmlInputText).Value = ""
                    CType(FootRow.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value = ""
                    CType(FootRow.FindControl("txt_ReqLevel"), HtmlInputText).Value = ""
                    ' Numeric zeros are assigned to string properties and become "0".
                    CType(FootRow.FindControl("txt_ReoQty"), HtmlInputText).Value = 0
                    CType(FootRow.FindControl("txt_Qty"), HtmlInputText).Value = 0
                    CType(FootRow.FindControl("txtPQty"), HtmlInputText).Value = 0
                    CType(FootRow.FindControl("txtUOM"), HtmlInputText).Value = 0
                    CType(FootRow.FindControl("txtQOH"), HtmlInputText).Value = 0
                    CType(FootRow.FindControl("txtRemarks"), HtmlTextArea).Value = ""
                    CType(FootRow.FindControl("hdnFooterAsset"), HtmlInputHidden).Value = ""
                    CType(FootRow.FindControl("hdnFooterSQOH"), HtmlInputHidden).Value = ""
                    CType(FootRow.FindControl("hdnFooterQOH"), HtmlInputHidden).Value = ""
                    CType(FootRow.FindControl("hdnMedBoxQty"), HtmlInputHidden).Value = ""
                    CType(FootRow.FindControl("hdnMedStripQty"), HtmlInputHidden).Value = ""
                    ' Clearing hdnUnit makes the next AddRow take the unit from the Sel_Unit
                    ' dropdown again.
                    CType(FootRow.FindControl("hdnUnit"), HtmlInputHidden).Value = ""
                    CType(FootRow.FindControl("hdnUnitQty"), HtmlInputHidden).Value = ""

                    CType(FootRow.FindControl("txt_MedCat"), HtmlInputText).Focus()


                    FootRow = Nothing


            End Select

        Catch ex As Exception
            ' The method name, exception message and raw request URL are written to the log.
            ' Nothing is shown to the user, so a failed command just leaves the page as it was.
            FunctionCall.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        Finally
        End Try

    End Sub
End Class
