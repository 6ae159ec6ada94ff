''' <summary>The rules, branches and error paths the jobs rest on, through the page as it runs.</summary>
Public Class RuleTests
    ''' <summary>
    ''' Two sign-ins are shown the same next number in hdnReqDocId, so showing it reserves nothing;
    ''' the first save takes that number and the second save gets the next one in six digits, e.g.
    ''' shown "000041" gives "000041" to the first save and "000042" to the second.
    ''' </summary>
    <Fact>
    Sub ShownNumberIsNotUsedUpUntilSaved()
        Dim first As New Browser("U01"), second As New Browser("U02")
        Dim shown = first.Fields("hdnReqDocId")
        Assert.Equal(shown, second.Fields("hdnReqDocId"))
        Assert.Equal(shown, JobTests.Saved(first, "PCM500", "N", "1"))
        Assert.Equal((CInt(shown) + 1).ToString("000000"), JobTests.Saved(second, "PCM500", "N", "1"))
    End Sub

    <Fact>
    Sub StoreRequisitionsDefaultToTheCentralStoreClinic()
        Try
            ' Makes MH02 the only central store clinic; the trailing SELECT 1 gives Scalar a row
            ' to read, since the UPDATE alone returns no rows.
            Scalar("UPDATE CLINIC SET MHC_CENTRALSTORECLINIC=IF(MH_CODE='MH02','Y','N'); SELECT 1")
            Dim store As New Browser("U01")
            Assert.Equal("MH02", store.Fields("ddlClinic"))
            Assert.Equal({"", "ST03"}, store.Options("Sel_StoreList"))
            ' Requisitions of type PH still default to MH01 while MH02 is the central store
            ' clinic.
            Assert.Equal("MH01", New Browser("U01", "Type=PH").Fields("ddlClinic"))
            ' With no clinic flagged, the page warns and falls back to MH01.
            Scalar("UPDATE CLINIC SET MHC_CENTRALSTORECLINIC='N'; SELECT 1")
            Dim unset As New Browser("U01")
            Assert.True(unset.Says("Warning", "Set Central Store Clinic"))
            Assert.Equal("MH01", unset.Fields("ddlClinic"))
        Finally
            ' Runs whatever the assertions did, leaving MH01 as the only flagged clinic for the
            ' tests that follow.
            Scalar("UPDATE CLINIC SET MHC_CENTRALSTORECLINIC=IF(MH_CODE='MH01','Y','N'); SELECT 1")
        End Try
    End Sub

    <Fact>
    Sub CancelIsRefusedOnceApprovalHasActed()
        Dim b As New Browser("U01")
        b.Fields("txtFromDate") = Date.Today.AddDays(-1).ToString("dd/MM/yyyy")
        ' Each pair is a requisition code and the reason the refusal must give for it.
        For Each pair In {("000003", "Approval Process Already Begin"), ("000004", "Requisition Rejected at Department Approval"), ("000005", "Requisition Rejected at General Approval")}
            ' The listing is searched again each round, so the delete button is looked up in a
            ' freshly listed page.
            b.Post("btnPendingSearch")
            b.Post(button:=JobTests.HistoryButton(b, pair.Item1, "ListingimgDelete"))
            Assert.True(b.Says("Warning", "Cannot Cancel Requisition, " & pair.Item2), pair.Item2)
            ' The refusal must come through ShowError alone, with no UserMsgBox call in the page.
            Assert.DoesNotContain("UserMsgBox(", b.Html)
        Next
        ' The database must agree that none of the three was cancelled.
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM STORE_REQ WHERE SRC_CODE IN ('000003','000004','000005') AND SRC_CANCEL='Y'")))
    End Sub

    <Fact>
    Sub PendingApprovalLeavesTheRequisitionEditable()
        Dim b As New Browser("U01")
        Dim number = JobTests.Saved(b, "GZR", "N", "2")
        ' With SRC_APPROVE at B the edit buttons stay visible; with D and SRC_DEPSTATUS at R the
        ' page hides them.
        Scalar("UPDATE STORE_REQ SET SRC_APPROVE='B' WHERE SRC_CODE=@p0; SELECT 1", number)
        Dim slno = JobTests.Slno(number)
        b.Open("/Indent/StoreNewRequisition.aspx?Type=ST&View=" & slno)
        Assert.DoesNotContain("$('.btnHide').hide();", b.Html)
        Scalar("UPDATE STORE_REQ SET SRC_APPROVE='D', SRC_DEPSTATUS='R' WHERE SRC_CODE=@p0; SELECT 1", number)
        b.Open("/Indent/StoreNewRequisition.aspx?Type=ST&View=" & slno)
        Assert.Contains("$('.btnHide').hide();", b.Html)
    End Sub

    <Fact>
    Sub RemovedLinesStayCancelledOnUpdate()
        Dim b As New Browser("U01")
        ' Saves two lines, removes the first in the grid and saves again.
        Dim slno = JobTests.Slno(JobTests.Saved(b, "PCM500", "N", "3", "GZR", "N", "4"))
        b.Open("/Indent/StoreNewRequisition.aspx?Type=ST&View=" & slno)
        b.Post(button:=b.Names("DietListingimgDelete").First())
        b.Post(button:="SaveButton")
        Dim lines = Table("SELECT IT_CODE, SRC_CANCEL FROM STORE_REQ_ITEM WHERE SRN_SLNO=@p0 ORDER BY SRN_ORDER", slno)
        ' The removed line stays in STORE_REQ_ITEM marked C instead of being deleted, e.g. "IT001
        ' C|IT004 N".
        Assert.Equal("IT001 C|IT004 N", String.Join("|", lines.Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1))))
        b.Open("/Indent/StoreNewRequisition.aspx?Type=ST&View=" & slno)
        Assert.Equal({"IT004"}, b.Lines("hdnMedCode"))
    End Sub

    <Fact>
    Sub OutletMaximumRefusesOnlyWhatIsAbove()
        Dim b As New Browser("U02")
        b.Choose("ST01", "General Store")
        ' A quantity exactly at the outlet's OIN_MAXQTY for IT003 is accepted as a line.
        b.AddLine("CFT1G", "N", Scalar("SELECT CAST(OIN_MAXQTY AS SIGNED) FROM OUTLET_ITEM WHERE OU_CODE='OU01' AND IT_CODE='IT003'").ToString())
        Assert.Equal({"IT003"}, b.Lines("hdnMedCode"))
        ' Priority N counts as no priority chosen.
        b.Choose("ST01", "General Store", "N")
        b.AddLine("GZR", "N", "1")
        Assert.True(b.Says("Warning", "Select Any Priority"))
        b.Choose("ST01", "General Store")
        b.AddLine("GZR", "N", "0")
        Assert.True(b.Says("Warning", "Qty Should be greater than Zero"))
        ' Neither refused add left a line behind.
        Assert.Equal({"IT003"}, b.Lines("hdnMedCode"))
    End Sub

    <Fact>
    Sub UnmarkedIssuesBlockWithinTheLookBackOnly()
        ' U03 is warned as soon as the page opens, and a save is refused without writing a
        ' requisition.
        Dim b As New Browser("U03")
        Assert.True(b.Says("Warning", "Please Do Store Issue Marking"))
        Dim count = Scalar("SELECT COUNT(*) FROM STORE_REQ")
        b.Choose("ST01", "General Store")
        b.AddLine("PCM500", "N", "1")
        b.Post(button:="SaveButton")
        Assert.True(b.Says("Warning", "Please Do Store Issue Marking"))
        Assert.Equal(count, Scalar("SELECT COUNT(*) FROM STORE_REQ"))
        Try
            ' Shrinking OU02's look-back to one day removes the warning; the Finally puts 30 back.
            Scalar("UPDATE OUTLET SET OUN_STREREQDAYS=1 WHERE OU_CODE='OU02'; SELECT 1")
            Assert.False(New Browser("U03").Says("Warning", "Please Do Store Issue Marking"))
        Finally
            Scalar("UPDATE OUTLET SET OUN_STREREQDAYS=30 WHERE OU_CODE='OU02'; SELECT 1")
        End Try
    End Sub

    <Fact>
    Sub PendingQuantityLeavesOutCancelledRequisitions()
        Dim b As New Browser("U01")
        Dim pending = Function() Regex.Match(b.PageMethod("GetPendingQty", "{""itemCode"":""IT005"",""outletCode"":""OU01""}"), "PendingQty\\u003e([\d.]+)").Groups(1).Value
        Dim before = CDec(pending())
        Dim number = JobTests.Saved(b, "PUMP", "N", "1")
        ' Saving a requisition for one unit raises the pending quantity by one, and cancelling it
        ' brings the quantity back down.
        Assert.Equal(before + 1, CDec(pending()))
        Scalar("UPDATE STORE_REQ SET SRC_CANCEL='Y' WHERE SRC_CODE=@p0; SELECT 1", number)
        Assert.Equal(before, CDec(pending()))
    End Sub
End Class
