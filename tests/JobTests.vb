''' <summary>Each job of the page through the started site and the database, as a browser drives it.</summary>
Public Class JobTests
    ''' <summary>
    ''' Gives the number the page should offer for the next requisition. It reads the highest
    ''' SRC_CODE as an unsigned integer, adds one and pads the result to six digits, so a highest
    ''' code of 000041 gives "000042". An empty table gives 0 through COALESCE, so the result is
    ''' "000001". Read it before a save, because the save moves the maximum.
    ''' </summary>
    Private Shared Function NextNumber() As String
        Return CInt(Scalar("SELECT COALESCE(MAX(CAST(SRC_CODE AS UNSIGNED)),0) FROM STORE_REQ") + 1).ToString("000000")
    End Function

    ''' <summary>A saved requisition of Ward One to General Store with the given lines; its number.</summary>
    Friend Shared Function Saved(b As Browser, ParamArray lines As String()) As String
        ' The lines come as flat triples of alias, unit and quantity, so the count must be a
        ' multiple of three. Saved(b) with no lines adds nothing and saves whatever lines the
        ' browser already holds, as Job12 does after loading sales.
        b.Choose("ST01", "General Store")
        For i = 0 To lines.Length - 1 Step 3
            b.AddLine(lines(i), lines(i + 1), lines(i + 2))
        Next
        ' The number is taken before the post, and the assertion checks that the save reported
        ' that same number.
        Dim number = NextNumber()
        b.Post(button:="SaveButton")
        Assert.Contains("Requisition No : " & number, b.Html)
        Return number
    End Function

    ''' <summary>The button of the history row that shows the number.</summary>
    Friend Shared Function HistoryButton(b As Browser, number As String, button As String) As String
        ' Finds the one hdnDocNo field that holds the number and puts the button's name in place
        ' of hdnDocNo, which reaches the button in the same history row. Single throws if no row,
        ' or more than one row, shows that number.
        Return b.Names("hdnDocNo").Single(Function(n) b.Fields(n) = number).Replace("hdnDocNo", button)
    End Function

    ''' <summary>Loads the items sold from fromDay to tillDay (days from today) for 7 days, as the page's script does.</summary>
    Friend Shared Sub LoadSales(b As Browser, fromDay As Integer, tillDay As Integer)
        ' The request type is set in both the visible select and its hidden copy, with a 7-day
        ' sale period. Dates are dd/MM/yyyy, so fromDay -10 and tillDay -1 span from ten days ago
        ' to yesterday.
        b.Fields("sel_ReqTyle") = "B" : b.Fields("hdnReqType") = "B" : b.Fields("hdnSaleDays") = "7" : b.Fields("hdnMtCode") = "0"
        b.Fields("hdnSaleFDate") = Date.Today.AddDays(fromDay).ToString("dd/MM/yyyy") : b.Fields("hdnSaleTDate") = Date.Today.AddDays(tillDay).ToString("dd/MM/yyyy")
        b.Post("btnLoadSales")
    End Sub

    ''' <summary>
    ''' Maps a requisition number to its SRN_SLNO, the key the line table uses and the one the View
    ''' query value and hdnEdtDbSerialNo take.
    ''' </summary>
    Friend Shared Function Slno(number As String) As String
        Return Scalar("SELECT SRN_SLNO FROM STORE_REQ WHERE SRC_CODE=@p0", number).ToString()
    End Function

    <Fact>
    Sub Job01_OpenNewRequisition()
        Dim store As New Browser("U01")
        Assert.Contains(">" & NextNumber() & "</div>", store.Html)
        Assert.Matches("div_lblReqUser[^>]*>Asha Nair<", store.Html)
        Assert.Matches("div_lblOutlet[^>]*>Ward One<", store.Html)
        Assert.Matches("div_lblHosp[^>]*>Central Clinic<", store.Html)
        Assert.Equal("L", store.Fields("hdnPriority"))
        Assert.Equal({"", "ST01", "ST02"}, store.Options("Sel_StoreList"))
        Assert.Contains("<option value=""T1"">Tablet</option>", store.Html)
        ' With Type=PH the user's pharmacy PH01 becomes the requesting outlet and is left out of
        ' the target list, so only PH02 is offered.
        Dim pharmacy As New Browser("U01", "Type=PH&Calfrom=PB")
        Assert.Equal("PH01", pharmacy.Fields("hidOuCode"))
        Assert.Equal({"", "PH02"}, pharmacy.Options("Sel_PharmacyList"))
        Dim dialysis As New Browser("U02", "Type=ST&Module=CD")
        Assert.Equal("OU01", dialysis.Fields("hdnOutletCode"))
        Assert.False(dialysis.Says("Warning", "Need to mark General Store"))
        ' Clears ST01's indent flag for one page load. The Finally sets it back even when the
        ' assertion fails, so later tests that choose ST01 still find it indent-enabled.
        Scalar("UPDATE STORE SET STC_INDENT='N' WHERE ST_CODE='ST01'; SELECT 1")
        Try
            Assert.True(New Browser("U01", "Type=ST&MDC=LD").Says("Warning", "Need to mark General Store as Indent enabled"))
        Finally
            Scalar("UPDATE STORE SET STC_INDENT='Y' WHERE ST_CODE='ST01'; SELECT 1")
        End Try
        Assert.True(New Browser("U03").Says("Warning", "Please Do Store Issue Marking"))
    End Sub

    <Fact>
    Sub Job02_ChangeToClinic()
        Dim b As New Browser("U01")
        ' Posting ddlClinic as the event target reloads the store list with the stores of clinic
        ' MH02 and records the choice in hdnClinic.
        b.Fields("ddlClinic") = "MH02"
        b.Post("ddlClinic")
        Assert.Equal({"", "ST03"}, b.Options("Sel_StoreList"))
        Assert.Equal("MH02", b.Fields("hdnClinic"))
    End Sub

    <Fact>
    Sub Job03_LookUpItem()
        Dim b As New Browser("U01")
        ' Filling stCode and leaving phCode empty asks for stock at the store, checked against the
        ' STOCK row with LOC_TYPE 'S'. The lookup of IT002 further down does the reverse and is
        ' checked against LOC_TYPE 'P'. An unknown alias yields no STATUS key at all.
        Dim store = b.PageMethod("GetRetrieved", "{""paramData"":{""hoCode"":""MH01"",""ouCode"":""OU01"",""medCode"":""PCM500"",""stCode"":""ST01"",""phCode"":""""}}")
        Assert.Contains("""MedCode"":""IT001""", store)
        Assert.Contains("""BOX"":""100""", store)
        Assert.Contains("""SQOH"":""" & Scalar("SELECT QOH FROM STOCK WHERE LOC_TYPE='S' AND LOC_CODE='ST01' AND IT_CODE='IT001'").ToString() & """", store)
        Assert.Contains("""STATUS"":""1""", store)
        Assert.DoesNotContain("STATUS", b.PageMethod("GetRetrieved", "{""paramData"":{""hoCode"":""MH01"",""ouCode"":""OU01"",""medCode"":""NOSUCH"",""stCode"":""ST01"",""phCode"":""""}}"))
        Dim pharmacy = b.PageMethod("GetRetrieved", "{""paramData"":{""hoCode"":""MH01"",""ouCode"":""OU01"",""medCode"":""IT002"",""stCode"":"""",""phCode"":""PH01""}}")
        Assert.Contains("""BOX"":""30""", pharmacy)
        Assert.Contains("""SQOH"":""" & Scalar("SELECT QOH FROM STOCK WHERE LOC_TYPE='P' AND LOC_CODE='PH01' AND IT_CODE='IT002'").ToString() & """", pharmacy)
        Dim pending = Scalar("SELECT SUM(L.SRN_QTY-L.SRN_ISSQTY) FROM STORE_REQ_ITEM L JOIN STORE_REQ R ON R.SRN_SLNO=L.SRN_SLNO WHERE L.IT_CODE='IT002' AND R.OU_CODE='OU01' AND R.SRC_CANCEL='N' AND L.SRC_CANCEL='N'")
        Assert.Contains("PendingQty\u003e" & pending.ToString() & "\u003c", b.PageMethod("GetPendingQty", "{""itemCode"":""IT002"",""outletCode"":""OU01""}"))
        ' This reply is JSON text carried inside a JSON string, so its quotes appear escaped
        ' twice.
        Dim previous = b.PageMethod("GetPrevReqQty", "{""itemCode"":""IT002"",""reqto"":""S"",""reqStPhCode"":""ST01""}")
        Assert.Contains("\""Medname\"":\""Amoxicillin 250mg\""", previous)
        Assert.Contains("\""MaxQty\"":100", previous)
    End Sub

    <Fact>
    Sub Job04_AddLine()
        Dim b As New Browser("U02")
        ' Before any store is chosen the line is refused with a warning.
        b.AddLine("PCM500", "N", "5")
        Assert.True(b.Says("Warning", "Select Any Store"))
        b.Choose("ST01", "General Store")
        b.AddLine("PCM500", "B", "2")
        b.AddLine("AMX250", "S", "3")
        Assert.Equal({"IT001", "IT002"}, b.Lines("hdnMedCode"))
        ' Quantities are turned into base units: 2 boxes of IT001 at 100 per box give 200, and 3
        ' strips of IT002 give 18, so 6 per strip.
        Assert.Equal({"200", "18"}, b.Lines("hdnMedUnitQty"))
        Assert.Equal({"B", "S"}, b.Lines("hdnMedUnit"))
        b.AddLine("PCM500", "N", "1")
        Assert.True(b.Says("Warning", "Request Item Already Added"))
        ' 51 single units and 6 boxes of CFT1G both break U02's maximum, and neither adds a row.
        ' U01 adds the same 51 without a warning.
        b.AddLine("CFT1G", "N", "51")
        Assert.True(b.Says("Warning", "Cannot Request Quantity greater than Maximum Quantity Allowed"))
        b.AddLine("CFT1G", "B", "6")
        Assert.True(b.Says("Warning", "Cannot Request Quantity greater than Maximum Quantity Allowed"))
        Assert.Equal(2, b.Lines("hdnMedCode").Count)
        Dim allowed As New Browser("U01")
        allowed.Choose("ST01", "General Store")
        allowed.AddLine("CFT1G", "N", "51")
        Assert.Equal({"IT003"}, allowed.Lines("hdnMedCode"))
    End Sub

    <Fact>
    Sub Job05to07_EditRemoveClear()
        Dim b As New Browser("U02", "Type=ST&View=1")
        Assert.Equal({"IT002", "IT004"}, b.Lines("hdnMedCode"))
        ' Editing the last line (IT004) loads it back into the footer with alias GZR and unit S.
        ' Re-adding it with quantity 4 gives 20 base units, 5 per strip.
        b.Post(button:=b.Names("DietListingimgEdit").Last())
        Assert.Equal("GZR", b.Fields(b.Names("txt_MedAlias").Single()))
        Assert.Equal("S", b.Fields(b.Names("Sel_Unit").Last()))
        b.Entry("txt_Qty", "4")
        b.Post(button:=b.Names("StoreReqImagebtnAdd").Single())
        Assert.Equal({"60", "4"}, b.Lines("hdnQty"))
        Assert.Equal({"60", "20"}, b.Lines("hdnMedUnitQty"))
        b.AddLine("PCM500", "N", "1")
        ' The QOH values of the lines after the first are saved beforehand. This checks that
        ' deleting the first row moves the others up with their own stock figures.
        Dim kept = b.Lines("hdnQOH").Skip(1).ToList()
        b.Post(button:=b.Names("DietListingimgDelete").First())
        Assert.Equal({"IT004", "IT001"}, b.Lines("hdnMedCode"))
        Assert.Equal(kept, b.Lines("hdnQOH"))
        ' Clear must empty both the typed alias and the hidden item code behind it.
        b.Entry("txt_MedAlias", "PCM500") : b.Entry("hdnFooterMedCode", "IT001")
        b.Post(button:=b.Names("StoreReqImagebtnClear").Single())
        Assert.Equal("", b.Fields(b.Names("txt_MedAlias").Single()))
        Assert.Equal("", b.Fields(b.Names("hdnFooterMedCode").Single()))
    End Sub

    <Fact>
    Sub Job08_Save()
        Dim b As New Browser("U01")
        ' Saving with no lines is refused before anything is written.
        b.Post(button:="SaveButton")
        Assert.True(b.Says("Warning", "Add Any Item"))
        Dim number = Saved(b, "PCM500", "B", "2", "AMX250", "N", "7")
        Dim header = Table("SELECT * FROM STORE_REQ WHERE SRC_CODE=@p0", number).Rows(0)
        ' The stored header is joined into one string: outlet, target type S, store, priority,
        ' user name, destination clinic and cancel flag N.
        Assert.Equal("OU01 S ST01 H Asha Nair MH01 N", String.Join(" ", header("OU_CODE"), header("SRC_REQTO"), header("ST_CODE"), header("SRC_PRIORITY"), header("SRC_USER"), header("SRC_DESTMHCODE"), header("SRC_CANCEL")))
        Dim lines = Table("SELECT IT_CODE, SRC_UOMTYPE, SRN_UOMQTY FROM STORE_REQ_ITEM WHERE SRN_SLNO=@p0 ORDER BY SRN_ORDER", header("SRN_SLNO"))
        ' Quantities come back from the database with two decimals, so 2 is compared as "2.00".
        Assert.Equal("IT001 B 2.00|IT002 N 7.00", String.Join("|", lines.Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2))))
        ' After the save the page already offers the following number.
        Assert.Contains(">" & NextNumber() & "</div>", b.Html)
    End Sub

    <Fact>
    Sub Job09_ConfirmationBox()
        Dim b As New Browser("U01")
        Dim number = Saved(b, "GZR", "N", "3")
        ' After a save the page waits in the Print state, and posting MsgButton answers with
        ' scripts that click print and cancel.
        Assert.Equal("Print", b.Fields("hdnActionState"))
        b.Post(button:="MsgButton")
        Assert.Contains("$('#btnPrint').trigger('click');", b.Html)
        Assert.Contains("$('#CancelButton').trigger('click');", b.Html)
        ' With the serial number and the CancelMasterEntry state, MsgButton cancels the
        ' requisition. The row stays in STORE_REQ and only its flag turns to Y.
        b.Fields("hdnEdtDbSerialNo") = Slno(number)
        b.Fields("hdnActionState") = "CancelMasterEntry"
        b.Post(button:="MsgButton")
        Assert.True(b.Says("Info", "Data Deleted Successfully"))
        Assert.Equal("Y", CStr(Scalar("SELECT SRC_CANCEL FROM STORE_REQ WHERE SRC_CODE=@p0", number)))
    End Sub

    <Fact>
    Sub Job10_History()
        Dim b As New Browser("U01")
        Dim number = Saved(b, "PCM500", "N", "1")
        ' The document filter is given the number without its padding, so "000042" becomes "42".
        b.Fields("txtDocId") = CInt(number).ToString()
        b.Post("btnPendingSearch")
        Assert.Equal({number}, b.Names("hdnDocNo").Select(Function(n) b.Fields(n)))
        b.Fields("txtDocId") = ""
        b.Fields("selStore") = "ST02"
        b.Post("btnPendingSearch")
        Assert.Empty(b.Names("hdnDocNo"))
        b.Fields("selStore") = "ST01"
        b.Fields("txtFromDate") = Date.Today.AddDays(-1).ToString("dd/MM/yyyy")
        b.Post("btnPendingSearch")
        ' The expected list repeats the page's filters (outlet, type S, store ST01, clinic MH01,
        ' from yesterday) with the newest first.
        Dim expected = Table("SELECT SRC_CODE FROM STORE_REQ WHERE OU_CODE='OU01' AND SRC_REQTO='S' AND ST_CODE='ST01' AND SRC_DESTMHCODE='MH01' AND SRD_DATE>=CURDATE()-INTERVAL 1 DAY ORDER BY SRN_SLNO DESC").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString())
        Assert.Equal(expected, b.Names("hdnDocNo").Select(Function(n) b.Fields(n)))
        b.Fields("txtFromDate") = Date.Today.AddDays(1).ToString("dd/MM/yyyy")
        b.Post("btnPendingSearch")
        Assert.True(b.Says("Warning", "From date cannot be greater than to date."))
        ' Clear resets the dates to yesterday and today, empties the document number and lists the
        ' new requisition again.
        b.Fields("txtDocId") = "1"
        b.Post("btnClear")
        Assert.Equal(Date.Today.AddDays(-1).ToString("dd/MM/yyyy") & " " & Date.Today.ToString("dd/MM/yyyy") & " ", b.Fields("txtFromDate") & " " & b.Fields("txtToDate") & " " & b.Fields("txtDocId"))
        Assert.Contains(number, b.Names("hdnDocNo").Select(Function(n) b.Fields(n)))
        ' Changing the history clinic reloads its store filter with "--All--" followed by that
        ' clinic's stores.
        b.Fields("selClinicHistory") = "MH02"
        b.Post("selClinicHistory")
        Assert.Equal({"--All--", "ST03"}, b.Options("selStore"))
    End Sub

    <Fact>
    Sub Job11_OpenPastRequisition()
        Dim b As New Browser("U01")
        b.Fields("txtDocId") = "1"
        b.Post("btnPendingSearch")
        ' Opening requisition 000001 from history loads its lines and puts the page in state E.
        b.Post(button:=HistoryButton(b, "000001", "ListingimgEdit"))
        Assert.Equal({"IT002", "IT004"}, b.Lines("hdnMedCode"))
        Assert.Equal("E", b.Fields("hdnPageState"))
        Assert.Contains(">000001</div>", b.Html)
        ' Seeded requisitions 2 to 6 each stand at a stage that forbids editing. Each must show
        ' its warning and hide the .btnHide buttons.
        For Each pair In {("2", "Item Issuing Started"), ("3", "Approval Process Already Begin"), ("4", "Requisition Rejected at Department Approval"), ("5", "Requisition Rejected at General Approval"), ("6", "Already Cancelled Request")}
            b.Open("/Indent/StoreNewRequisition.aspx?Type=ST&View=" & pair.Item1)
            Assert.True(b.Says("Warning", pair.Item2), pair.Item2)
            Assert.Contains("$('.btnHide').hide();", b.Html)
        Next
        Assert.DoesNotContain("name=""btnSave""", b.Html.Substring(0, 0) & New Browser("U01", "Type=ST&View=3").Html)
    End Sub

    <Fact>
    Sub Job12_Update()
        Dim b As New Browser("U01")
        b.Choose("ST01", "General Store")
        ' Sales are loaded before Saved is called with no lines, so the saved lines are the ones
        ' taken from sales. Reopening and saving unchanged must leave every stored column as it
        ' was.
        LoadSales(b, -10, -1)
        Dim requisition = Slno(Saved(b))
        Dim stored = Function() Table("SELECT SRN_QOH, IT_CODE, SRC_UOMTYPE, SRN_QTY, SRN_UOMQTY FROM STORE_REQ_ITEM WHERE SRN_SLNO=@p0 ORDER BY SRN_ORDER", requisition).Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).ToList()
        Dim view = "/Indent/StoreNewRequisition.aspx?Type=ST&View=" & requisition
        Dim fromSales = stored()
        b.Open(view)
        b.Post(button:="SaveButton")
        Assert.True(b.Says("Info", "Data saved successfully"))
        Assert.Equal(fromSales, stored())
        b.Open(view)
        b.Post(button:=b.Names("DietListingimgEdit").First())
        b.Entry("txt_Qty", "8")
        b.Post(button:=b.Names("StoreReqImagebtnAdd").Single())
        b.AddLine("AMX250", "B", "2")
        b.Post(button:="SaveButton")
        Dim edited = stored()
        ' The first line edited to 8 single units stores 8 in both quantity columns. 2 boxes of
        ' IT002 store 60, which is 30 per box.
        Assert.EndsWith(" N 8.00 8.00", edited.First())
        Assert.EndsWith(" IT002 B 2.00 60.00", edited.Last())
        b.Open(view)
        Assert.Equal("B 2", b.Lines("hdnMedUnit").Last() & " " & b.Lines("hdnQty").Last())
        ' A reopened line shows the outlet's stock (LOC_TYPE 'O') as its QOH.
        Assert.Equal(Scalar("SELECT QOH FROM STOCK WHERE LOC_TYPE='O' AND LOC_CODE='OU01' AND IT_CODE='IT002'").ToString(), b.Lines("hdnQOH").Last())
        b.Post(button:="SaveButton")
        Assert.Equal(edited, stored())
        ' Requisition 3 is past approval, so adding a line is refused and its single line IT003
        ' remains.
        Dim authorised As New Browser("U01", "Type=ST&View=3")
        authorised.AddLine("PCM500", "N", "1")
        Assert.True(authorised.Says("Warning", "Cannot Edit Entry, Check Authentication Status"))
        Assert.Equal({"IT003"}, authorised.Lines("hdnMedCode"))
    End Sub

    <Fact>
    Sub Job13_CancelFromHistory()
        Dim b As New Browser("U01")
        Dim number = Saved(b, "CFT1G", "N", "2")
        b.Fields("txtFromDate") = Date.Today.AddDays(-1).ToString("dd/MM/yyyy")
        b.Post("btnPendingSearch")
        ' Seeded requisition 000002 has issuing under way and cannot be cancelled. The new one
        ' first asks for confirmation and stays uncancelled until MsgButton is posted.
        b.Post(button:=HistoryButton(b, "000002", "ListingimgDelete"))
        Assert.True(b.Says("Warning", "Cannot Cancel Requisition, Item Issuing Started"))
        b.Post(button:=HistoryButton(b, number, "ListingimgDelete"))
        Assert.Contains("UserMsgBox('Cancel requestion for Doc No#:" & number, b.Html)
        Assert.Equal("N", CStr(Scalar("SELECT SRC_CANCEL FROM STORE_REQ WHERE SRC_CODE=@p0", number)))
        b.Post(button:="MsgButton")
        Assert.Equal("Y", CStr(Scalar("SELECT SRC_CANCEL FROM STORE_REQ WHERE SRC_CODE=@p0", number)))
    End Sub

    <Fact>
    Sub Job14_StartAfresh()
        For Each target In {"CancelButton", "BackButton", "btnHidClear"}
            Dim b As New Browser("U01", "Type=ST&View=1")
            Assert.Equal("E", b.Fields("hdnPageState"))
            If target = "CancelButton" Then b.Post(button:=target) Else b.Post(target)
            Assert.Equal("I", b.Fields("hdnPageState"))
            Assert.Empty(b.Lines("hdnMedCode"))
            Assert.Contains(">" & NextNumber() & "</div>", b.Html)
        Next
    End Sub

    <Fact>
    Sub Job15_ReorderLevelItems()
        Dim b As New Browser("U01")
        b.Choose("ST01", "General Store")
        b.Fields("sel_ReqTyle") = "S" : b.Fields("hdnReqType") = "S" : b.Fields("hdnReorderLevel") = "Y"
        b.Post("btnLoadReOrder")
        ' Items qualify where the outlet's stock, taken as 0 when there is none, is at or below
        ' the reorder level. Each comes with its reorder quantity, ordered by description.
        Dim expected = Table("SELECT M.IT_CODE, M.OIN_REOQTY FROM OUTLET_ITEM M JOIN ITEM I ON I.IT_CODE=M.IT_CODE LEFT JOIN STOCK O ON O.LOC_TYPE='O' AND O.LOC_CODE='OU01' AND O.IT_CODE=M.IT_CODE WHERE M.OU_CODE='OU01' AND COALESCE(O.QOH,0)<=M.OIN_REOLEVEL ORDER BY I.ITC_DESC")
        Assert.NotEmpty(expected.Rows)
        Assert.Equal(expected.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()), b.Lines("hdnMedCode"))
        Assert.Equal(expected.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(1)).ToString()), b.Lines("hdnQty"))
    End Sub

    <Fact>
    Sub Job16_ItemsFromSales()
        Dim b As New Browser("U01")
        b.Choose("ST01", "General Store")
        ' A from day later than the till day ends in the error message.
        LoadSales(b, 0, -10)
        Assert.True(b.Says("Error", "Something went wrong"))
        LoadSales(b, -10, -1)
        ' Sales over the ten days are scaled to 7 days and rounded up, so 25 sold gives 25×7/10 =
        ' 17.5, which becomes 18. Both lists are sorted before comparing, because the page's row
        ' order is not checked.
        Dim expected = Table("SELECT IT_CODE, CEILING(SUM(SAN_QTY)*7/10) FROM SALES WHERE OU_CODE='OU01' AND SAD_DATE BETWEEN CURDATE()-INTERVAL 10 DAY AND CURDATE()-INTERVAL 1 DAY GROUP BY IT_CODE ORDER BY IT_CODE")
        Assert.NotEmpty(expected.Rows)
        Assert.Equal(expected.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)) & " " & CInt(r(1))).ToList(), b.Lines("hdnMedCode").Zip(b.Lines("hdnQty"), Function(c, q) c & " " & q).OrderBy(Function(x) x).ToList())
    End Sub
End Class
