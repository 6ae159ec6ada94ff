Imports MySqlConnector

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>Store and pharmacy requisitions (indents) of an outlet.</summary>
    Public Class IndentBLL
        Private Const ItemColumns As String = "I.MC_CODE AS MedCatCode, C.MCC_DESC AS MedCatName, I.ITC_ALIAS AS MedAlias, I.IT_CODE AS MEDCODE, I.ITC_DESC AS MedName, I.ITC_ASSESTITEM AS Asset, I.ITN_PACK*I.ITN_STRIPS AS Box, I.ITN_STRIPS AS MedStrips, 'N' AS Unit, '' AS REMARKS, 'NIL' AS DbSerialNo, 'N' AS ItemCancel, 0 AS SLNO, 0 AS ITEMSLNO, 0 AS ITEMORDER"
        Private Const HeaderSql As String = "SELECT R.SRN_SLNO AS StoreReqSlno, R.SRC_CODE AS SrNo, R.SRD_DATE AS ReqDate, R.SRC_USER AS ReqUser, R.SRC_REQTO AS ReqTo, R.ST_CODE AS StoreCode, S.STC_DESC AS StoreDesc, R.PH_CODE AS PharmCode, P.PHC_DESC AS PharmDesc, R.SRC_PRIORITY AS ReqPriprity, R.SRC_CANCEL AS ReqCancel, R.OU_CODE AS OutletCode, O.OUC_DESC AS OutletName, R.SRC_DESTMHCODE, R.SRC_TYPE AS ReqType FROM STORE_REQ R LEFT JOIN STORE S ON S.ST_CODE=R.ST_CODE LEFT JOIN PHARMACY P ON P.PH_CODE=R.PH_CODE LEFT JOIN OUTLET O ON O.OU_CODE=R.OU_CODE "
        Private Const NextNumberSql As String = "SELECT LPAD(COALESCE(MAX(CAST(SRC_CODE AS UNSIGNED)),0)+1,6,'0') FROM STORE_REQ"

        ''' <summary>The number the next saved requisition will get; nothing is reserved.</summary>
        Public Function GetNewStoreRequisitionNo() As String
            Return CStr(Query(NextNumberSql).Rows(0)(0))
        End Function

        Public Function GetJOutletList(ByVal outletCode As String, ByVal hoCode As String, ByVal a As String, ByVal b As String, ByVal c As String) As DataTable
            Return Query("SELECT OU_CODE, OUC_DESC, MH_CODE FROM OUTLET WHERE (@ou='' OR OU_CODE=@ou) AND (@ho='' OR MH_CODE=@ho)", "@ou", outletCode, "@ho", hoCode)
        End Function

        Public Function GetJHospList(ByVal hoCode As String) As DataTable
            Return Query("SELECT MH_CODE, MHC_DESC FROM CLINIC WHERE (@ho='' OR MH_CODE=@ho)", "@ho", hoCode)
        End Function

        ''' <summary>The outlet's settings; with no outlet given, the signed-in one's.</summary>
        Public Function GetOutletSettings(ByVal outletCode As String, ByVal hoCode As String) As OutletSettings
            If outletCode = "" Then outletCode = SessionValue("IndentOutletCode")
            Dim dt As DataTable = Query("SELECT OUC_PRIORITY FROM OUTLET WHERE OU_CODE=@ou", "@ou", outletCode)
            Dim settings As New OutletSettings
            If dt.Rows.Count > 0 Then settings.OutletPriority = CStr(dt.Rows(0)("OUC_PRIORITY"))
            Return settings
        End Function

        ''' <summary>The settings of the signed-in clinic.</summary>
        Public Function GetHospitalSettings() As HospitalSettings
            Dim dt As DataTable = Query("SELECT MHC_CENTRALHOSPITAL, MHC_CENTRALSTORE, MHN_DECIMAL FROM CLINIC WHERE MH_CODE=@ho", "@ho", SessionValue("HoCode"))
            Dim settings As New HospitalSettings
            If dt.Rows.Count > 0 Then
                settings.CentralHospital = CStr(dt.Rows(0)("MHC_CENTRALHOSPITAL")) = "Y"
                settings.CentralStore = CStr(dt.Rows(0)("MHC_CENTRALSTORE")) = "Y"
                settings.HospitalDecimal = CStr(dt.Rows(0)("MHN_DECIMAL"))
            End If
            Return settings
        End Function

        ''' <summary>The clinics; sqlFilter is appended to the WHERE clause as given.</summary>
        Public Function GetMultiHospitalList(ByVal hoCode As String, ByVal userCode As String, ByVal sqlFilter As String) As DataTable
            Return Query("SELECT MH_CODE, MHC_DESC FROM CLINIC WHERE (@ho='' OR MH_CODE=@ho) " & sqlFilter & " ORDER BY MHC_DESC", "@ho", hoCode)
        End Function

        Public Function GetAllStores(ByVal storeCode As String, ByVal hoCode As String) As DataTable
            Return Query("SELECT ST_CODE AS StoreCode, STC_DESC AS StoreDesc FROM STORE WHERE (@st='' OR ST_CODE=@st) AND (@ho='' OR MH_CODE=@ho) ORDER BY STC_DESC", "@st", storeCode, "@ho", hoCode)
        End Function

        ''' <summary>The pharmacies of the clinic, less the requesting outlet itself.</summary>
        Public Function GetAllPharmacies(ByVal pharmCode As String, ByVal hoCode As String, ByVal outletCode As String) As DataTable
            Return Query("SELECT PH_CODE AS PharmCode, PHC_DESC AS PharmName FROM PHARMACY WHERE (@ph='' OR PH_CODE=@ph) AND (@ho='' OR MH_CODE=@ho) AND PH_CODE<>@ou ORDER BY PHC_DESC", "@ph", pharmCode, "@ho", hoCode, "@ou", outletCode)
        End Function

        Public Function GetMedType(ByVal mtCode As String, ByVal filter As String) As DataTable
            Return Query("SELECT MT_CODE, MTC_DESC FROM MEDTYPE WHERE (@mt='' OR MT_CODE=@mt) ORDER BY MTC_DESC", "@mt", mtCode)
        End Function

        ''' <summary>With asList, the outlet's requisitions to the store or pharmacy side in the date range
        ''' (both ends included), filtered by doc no, store or pharmacy and destination clinic where given;
        ''' otherwise the one named by StoreReqSlno.</summary>
        Public Function GetStoreRequestsList(ByVal dto As StoreNewRequisitionDto, ByVal asList As Boolean) As DataTable
            If Not asList Then Return Query(HeaderSql & "WHERE R.SRN_SLNO=@slno", "@slno", dto.StoreReqSlno)
            Return Query(HeaderSql & "WHERE R.OU_CODE=@ou AND R.SRC_REQTO=@to AND DATE(R.SRD_DATE) BETWEEN @from AND @till AND (@sr='' OR R.SRC_CODE=@sr) AND (@st='' OR IF(R.SRC_REQTO='S',R.ST_CODE,R.PH_CODE)=@st) AND (@mh='' OR R.SRC_DESTMHCODE=@mh) ORDER BY R.SRN_SLNO DESC",
                         "@ou", dto.outletCode, "@to", dto.StoreRqtTo, "@from", dto.StoreReqFromDate.Date, "@till", dto.StoreReqToDate.Date, "@sr", dto.SrCode, "@st", dto.StoreCode, "@mh", dto.StoreDestMhcode)
        End Function

        ''' <summary>Stores a line: qty, the quantity as entered in the line's unit, in SRN_QTY; uomQty in SRN_UOMQTY.</summary>
        Private Sub InsertLine(ByVal conn As MySqlConnection, ByVal tx As MySqlTransaction, ByVal slno As Object, ByVal order As Object, ByVal line As StoreNewRequisItem, ByVal qty As Integer, ByVal uomQty As Integer)
            Command(conn, tx, "INSERT INTO STORE_REQ_ITEM (SRN_SLNO, SRN_ORDER, IT_CODE, SRN_REOLEVEL, SRN_REOQTY, SRN_QTY, SRN_QOH, SRN_REMARK, SRC_UOMTYPE, SRN_UOMQTY) VALUES (@slno, @ord, @it, @rl, @rq, @qty, @qoh, @rem, @ut, @uq)",
                    {"@slno", slno, "@ord", order, "@it", line.Item_Code, "@rl", Val(line.ReoLevel), "@rq", Val(line.ReoQty), "@qty", qty, "@qoh", Val(line.Srn_Qoh), "@rem", line.StoreReqRemarks, "@ut", line.Uom_Type, "@uq", uomQty}).ExecuteNonQuery()
        End Sub

        ''' <summary>Runs work in one transaction; False, with the failure logged, when it throws.</summary>
        Private Function InTransaction(ByVal name As String, ByVal work As Action(Of MySqlConnection, MySqlTransaction)) As Boolean
            Using conn As MySqlConnection = Connect()
                Dim tx As MySqlTransaction = conn.BeginTransaction()
                Try
                    work(conn, tx)
                    tx.Commit()
                    Return True
                Catch ex As Exception
                    tx.Rollback()
                    Call New Cylaza.Mediware.CAS.Core.GenFunction().AddToLogFile(name, ex, "", "")
                    Return False
                End Try
            End Using
        End Function

        ''' <summary>Stores the header and its lines in one transaction under the next number; returns the
        ''' header with StoreReqSlno and SrCode, or Nothing when it fails.</summary>
        Public Function InsertRequisitionRequest(ByVal dto As StoreNewRequisitionDto) As Object
            Dim stored As Boolean = InTransaction("InsertRequisitionRequest", Sub(conn, tx)
                Dim srCode As String = CStr(Command(conn, tx, NextNumberSql & " FOR UPDATE", {}).ExecuteScalar())
                Dim cmd As MySqlCommand = Command(conn, tx, "INSERT INTO STORE_REQ (SRC_CODE, SRD_DATE, OU_CODE, SRC_REQTO, ST_CODE, PH_CODE, SRC_TYPE, SRC_PRIORITY, SRC_USER, US_CODE, SRC_DESTMHCODE) VALUES (@sr, NOW(), @ou, @to, @st, @ph, @ty, @pr, @by, @us, @mh)",
                                                  {"@sr", srCode, "@ou", dto.outletCode, "@to", dto.StoreRqtTo, "@st", dto.StoreCode, "@ph", dto.PharmCode, "@ty", If(dto.StoreRqsType = "", "P", dto.StoreRqsType), "@pr", dto.StoreReqPriority, "@by", dto.StoreRqtBy, "@us", dto.UserCode, "@mh", dto.StoreDestMhcode})
                cmd.ExecuteNonQuery()
                For i As Integer = 0 To dto.ReqStoreItem.Count - 1
                    InsertLine(conn, tx, cmd.LastInsertedId, i + 1, dto.ReqStoreItem(i), dto.ReqStoreItem(i).Srn_Qty, dto.ReqStoreItem(i).Uom_Qty)
                Next
                dto.StoreReqSlno = CStr(cmd.LastInsertedId)
                dto.SrCode = srCode
            End Sub)
            Return If(stored, dto, Nothing)
        End Function

        ''' <summary>Adds the lines whose DbSerialNo is "NIL" and updates the others; a line once cancelled stays cancelled.
        ''' The page hands a line's quantity as entered in Uom_Qty here (in Srn_Qty to the insert), and its
        ''' quantity in units in Srn_Qty: each goes to the column the insert gives it.</summary>
        Public Function UpdateRequisitionRequest(ByVal dto As StoreNewRequisitionDto) As Boolean
            Return InTransaction("UpdateRequisitionRequest", Sub(conn, tx)
                Command(conn, tx, "UPDATE STORE_REQ SET SRC_PRIORITY=@pr WHERE SRN_SLNO=@slno", {"@pr", dto.StoreReqPriority, "@slno", dto.StoreReqSlno}).ExecuteNonQuery()
                For Each line As StoreNewRequisItem In dto.ReqStoreItem
                    If line.DbSerialNo = "NIL" Then
                        Dim order As Object = Command(conn, tx, "SELECT COALESCE(MAX(SRN_ORDER),0)+1 FROM STORE_REQ_ITEM WHERE SRN_SLNO=@slno", {"@slno", dto.StoreReqSlno}).ExecuteScalar()
                        InsertLine(conn, tx, dto.StoreReqSlno, order, line, line.Uom_Qty, line.Srn_Qty)
                    Else
                        Command(conn, tx, "UPDATE STORE_REQ_ITEM SET SRN_REOLEVEL=@rl, SRN_REOQTY=@rq, SRN_QTY=@qty, SRN_QOH=@qoh, SRN_REMARK=@rem, SRC_UOMTYPE=@ut, SRN_UOMQTY=@uq, SRC_CANCEL=IF(SRC_CANCEL='C','C',@c) WHERE SRC_SLNO=@id AND SRN_SLNO=@slno",
                                {"@rl", Val(line.ReoLevel), "@rq", Val(line.ReoQty), "@qty", line.Uom_Qty, "@qoh", Val(line.Srn_Qoh), "@rem", line.StoreReqRemarks, "@ut", line.Uom_Type, "@uq", line.Srn_Qty, "@c", line.Src_Cancel, "@id", line.DbSerialNo, "@slno", dto.StoreReqSlno}).ExecuteNonQuery()
                    End If
                Next
            End Sub)
        End Function

        Public Function CancelRequisitionRequset(ByVal dto As StoreNewRequisitionDto) As Boolean
            Return Execute("UPDATE STORE_REQ SET SRC_CANCEL='Y' WHERE SRN_SLNO=@slno AND SRC_CANCEL='N'", "@slno", dto.StoreReqSlno) > 0
        End Function

        Private Function Header(ByVal slno As String) As DataRow
            Dim dt As DataTable = Query("SELECT * FROM STORE_REQ WHERE SRN_SLNO=@slno", "@slno", slno)
            Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
        End Function

        ''' <summary>False for a cancelled requisition; "ISSUED", "DEP_REJECTED", "GEN_REJECTED", "AUTH" or
        ''' "NODATA" as its state says; else True.</summary>
        Public Function CheckForCancelRequisitionStatus(ByVal dto As StoreNewRequisitionDto) As Object
            Dim row As DataRow = Header(dto.StoreReqSlno)
            If row Is Nothing Then Return "NODATA"
            If CStr(row("SRC_CANCEL")) = "Y" Then Return False
            If CStr(row("SRC_ISSUED")) = "Y" Then Return "ISSUED"
            If row("SRC_DEPSTATUS").ToString() = "R" Then Return "DEP_REJECTED"
            If row("SRC_GENSTATUS").ToString() = "R" Then Return "GEN_REJECTED"
            If CStr(row("SRC_AUTH")) = "Y" OrElse row("SRC_DEPSTATUS").ToString() = "A" OrElse row("SRC_GENSTATUS").ToString() = "A" Then Return "AUTH"
            Return True
        End Function

        ''' <summary>False once approval or issue of the requisition has begun.</summary>
        Public Function CheckForIntentAuthentication(ByVal dto As StoreNewRequisitionDto) As Boolean
            Dim row As DataRow = Header(dto.StoreReqSlno)
            Return row IsNot Nothing AndAlso CStr(row("SRC_ISSUED")) = "N" AndAlso CStr(row("SRC_AUTH")) = "N" AndAlso IsDBNull(row("SRC_DEPSTATUS")) AndAlso IsDBNull(row("SRC_GENSTATUS"))
        End Function

        ''' <summary>For level "D" (department) or "G" (general): True while that level has not acted,
        ''' False once it approved, the reason (a String) once it rejected.</summary>
        Public Function CancelApproveDetails(ByVal slno As String, ByVal level As String, ByVal mode As String, ByVal reason As Object) As Object
            Dim row As DataRow = Header(slno)
            Dim status As String = row(If(level = "D", "SRC_DEPSTATUS", "SRC_GENSTATUS")).ToString()
            If status = "" Then Return True
            If status = "A" Then Return False
            Return If(row("SRC_REJECTREASON").ToString() = "", "REJECTED", row("SRC_REJECTREASON").ToString())
        End Function

        ''' <summary>True when qty is above the maximum mapped for the item in the outlet.</summary>
        Public Function CheckForOutletItemStockMaximum(ByVal qty As Object, ByVal itemCode As String, ByVal outletCode As String) As Boolean
            Dim dt As DataTable = Query("SELECT OIN_MAXQTY FROM OUTLET_ITEM WHERE OU_CODE=@ou AND IT_CODE=@it", "@ou", outletCode, "@it", itemCode)
            Return dt.Rows.Count > 0 AndAlso Val(qty) > CDbl(dt.Rows(0)("OIN_MAXQTY"))
        End Function

        ''' <summary>The requisition's lines; OQOH is the stock the page stored with the line (SRN_QOH), QOH the outlet's stock.</summary>
        Public Function GetRequestedItemList(ByVal dto As StoreNewRequisitionDto) As DataTable
            Return Query("SELECT ROW_NUMBER() OVER (ORDER BY L.SRN_ORDER) AS IndexSlno, ROW_NUMBER() OVER (ORDER BY L.SRN_ORDER) AS RowSlno, L.SRC_SLNO AS SrcSlno, L.SRC_CANCEL AS SrcCancel, L.SRN_ORDER AS OrderNo, L.IT_CODE AS ItemCode, I.ITC_DESC AS MedDesc, " &
                         "L.SRN_REOLEVEL AS ReorderLevel, L.SRN_REOQTY AS ReorderQty, L.SRN_QTY AS ItemQty, L.SRN_QOH AS OQOH, U.UNC_ALIAS, L.SRN_REMARK, I.ITC_ALIAS AS MedAlias, I.MC_CODE AS MedCatCode, C.MCC_DESC AS MedCatName, I.ITC_ASSESTITEM, COALESCE(S.QOH,0) AS QOH, " &
                         "I.ITN_PACK*I.ITN_STRIPS AS BOX, I.ITN_STRIPS AS MedStrips, L.SRC_UOMTYPE, L.SRN_UOMQTY, R.SRC_APPROVE AS APPROVE, L.SRN_QTY-L.SRN_ISSQTY AS PQty, L.SRN_ISSQTY AS SupQty " &
                         "FROM STORE_REQ_ITEM L JOIN STORE_REQ R ON R.SRN_SLNO=L.SRN_SLNO JOIN ITEM I ON I.IT_CODE=L.IT_CODE JOIN MEDCATEGORY C ON C.MC_CODE=I.MC_CODE JOIN UNIT U ON U.UN_CODE=I.UN_CODE " &
                         "LEFT JOIN STOCK S ON S.LOC_TYPE='O' AND S.LOC_CODE=R.OU_CODE AND S.IT_CODE=L.IT_CODE WHERE L.SRN_SLNO=@slno ORDER BY L.SRN_ORDER", "@slno", dto.StoreReqSlno)
        End Function

        ''' <summary>The quantity of the item still to be issued on the outlet's open requisitions; always one row.</summary>
        Public Function GetpendingQty(ByVal itemCode As Object, ByVal outletCode As Object) As DataTable
            Return Query("SELECT COALESCE(SUM(L.SRN_QTY-L.SRN_ISSQTY),0) AS PEND_QTY FROM STORE_REQ_ITEM L JOIN STORE_REQ R ON R.SRN_SLNO=L.SRN_SLNO WHERE L.IT_CODE=@it AND R.OU_CODE=@ou AND R.SRC_CANCEL='N' AND L.SRC_CANCEL<>'C' AND L.SRN_QTY>L.SRN_ISSQTY", "@it", itemCode, "@ou", outletCode)
        End Function

        ''' <summary>The signed-in outlet's multi-requisition setting and look-back days.</summary>
        Public Function CheckForStoreReqPendingList() As DataTable
            Return Query("SELECT OUC_MULTIREQ AS ouc_multireq, OUN_STREREQDAYS FROM OUTLET WHERE OU_CODE=@ou", "@ou", SessionValue("IndentOutletCode"))
        End Function

        ''' <summary>How many of the signed-in outlet's requisitions since fromDate were issued and not yet marked.</summary>
        Public Function CheckForStoreReqPendingListDetails(ByVal fromDate As Date, ByVal days As Integer) As DataTable
            Return Query("SELECT COUNT(*) AS countval FROM STORE_REQ WHERE OU_CODE=@ou AND SRC_CANCEL='N' AND SRC_ISSUED='Y' AND SRC_MARKED='N' AND SRD_DATE>=@from", "@ou", SessionValue("IndentOutletCode"), "@from", fromDate)
        End Function

        ''' <summary>The outlet's last three requisitions of the item to the store (reqto "S") or pharmacy side.</summary>
        Public Function GetStoreRequestionByItem(ByVal itemCode As String, ByVal outletCode As Object, ByVal hoCode As Object, ByVal reqTo As String, ByVal sortOrder As StoreItemSortOrder, ByVal a As String, ByVal b As String) As DataTable
            Return Query("SELECT R.SRD_DATE AS reqdate, L.IT_CODE AS medcode, I.ITC_DESC AS MEDITEMNAME, COALESCE(M.OIN_MAXQTY,0) AS maxqty, L.SRN_QTY AS totQty, COALESCE(OS.QOH,0) AS avalqty, L.SRN_ISSQTY AS fqty, L.SRN_QTY-L.SRN_ISSQTY AS sqty, " &
                         "COALESCE(M.OIN_FIXEDQTY,0) AS fixed_qty, COALESCE(M.OIN_CONSIGNQTY,0) AS consignment_qty, COALESCE(M.OIN_RETENTIONQTY,0) AS retention_qty, COALESCE(P.PHC_DESC,S.STC_DESC) AS PName " &
                         "FROM STORE_REQ_ITEM L JOIN STORE_REQ R ON R.SRN_SLNO=L.SRN_SLNO JOIN ITEM I ON I.IT_CODE=L.IT_CODE LEFT JOIN OUTLET_ITEM M ON M.OU_CODE=R.OU_CODE AND M.IT_CODE=L.IT_CODE " &
                         "LEFT JOIN STOCK OS ON OS.LOC_TYPE='O' AND OS.LOC_CODE=R.OU_CODE AND OS.IT_CODE=L.IT_CODE LEFT JOIN PHARMACY P ON P.PH_CODE=R.PH_CODE LEFT JOIN STORE S ON S.ST_CODE=R.ST_CODE " &
                         "WHERE L.IT_CODE=@it AND R.OU_CODE=@ou AND R.SRC_REQTO=@to AND R.SRC_CANCEL='N' AND L.SRC_CANCEL<>'C' ORDER BY I.ITC_DESC, R.SRD_DATE DESC LIMIT 3", "@it", itemCode, "@ou", outletCode, "@to", reqTo)
        End Function

        ''' <summary>The outlet's mapped items at or below their reorder level, with the reorder quantity;
        ''' OQOH is the stock of the store (pageType "S") or pharmacy named.</summary>
        Public Function GetReorderLevelItem(ByVal pageType As String, ByVal reorderLevel As String, ByVal outletCode As Object, ByVal storePharmCode As String, ByVal hoCode As String) As DataTable
            Return Query("SELECT " & ItemColumns & ", M.OIN_REOLEVEL AS ReoLevel, M.OIN_REOQTY AS ReoQty, M.OIN_REOQTY AS QTY, M.OIN_REOQTY AS UnitQty, COALESCE(O.QOH,0) AS QOH, COALESCE(S.QOH,0) AS OQOH " &
                         "FROM OUTLET_ITEM M JOIN ITEM I ON I.IT_CODE=M.IT_CODE JOIN MEDCATEGORY C ON C.MC_CODE=I.MC_CODE LEFT JOIN STOCK O ON O.LOC_TYPE='O' AND O.LOC_CODE=M.OU_CODE AND O.IT_CODE=M.IT_CODE " &
                         "LEFT JOIN STOCK S ON S.LOC_TYPE=@type AND S.LOC_CODE=@stph AND S.IT_CODE=M.IT_CODE WHERE M.OU_CODE=@ou AND M.OIN_REOQTY>0 AND COALESCE(O.QOH,0)<=M.OIN_REOLEVEL ORDER BY I.ITC_DESC",
                         "@type", pageType, "@stph", storePharmCode, "@ou", outletCode)
        End Function

        ''' <summary>The items the outlet sold from fromDate to toDate (of the medicine type, unless "0", and
        ''' stocked by the store, where one is named), with the quantity their sales call for in the given days.</summary>
        Public Function GetReqBasedonSales(ByVal fromDate As Date, ByVal toDate As Date, ByVal days As Double, ByVal outletCode As Object, ByVal storeCode As String, ByVal hoCode As String, ByVal mtCode As String) As DataTable
            Return Query("SELECT " & ItemColumns & ", 0 AS ReoLevel, 0 AS ReoQty, CEILING(SUM(SA.SAN_QTY)*@days/(DATEDIFF(@till,@from)+1)) AS Qty, COALESCE(MAX(O.QOH),0) AS QOH " &
                         "FROM SALES SA JOIN ITEM I ON I.IT_CODE=SA.IT_CODE JOIN MEDCATEGORY C ON C.MC_CODE=I.MC_CODE LEFT JOIN STOCK O ON O.LOC_TYPE='O' AND O.LOC_CODE=SA.OU_CODE AND O.IT_CODE=SA.IT_CODE " &
                         "WHERE SA.OU_CODE=@ou AND SA.SAD_DATE BETWEEN @from AND @till AND (@mt IN ('','0') OR I.MT_CODE=@mt) AND (@st='' OR EXISTS (SELECT 1 FROM STOCK X WHERE X.LOC_TYPE='S' AND X.LOC_CODE=@st AND X.IT_CODE=I.IT_CODE)) " &
                         "GROUP BY I.IT_CODE, I.MC_CODE, C.MCC_DESC, I.ITC_ALIAS, I.ITC_DESC, I.ITC_ASSESTITEM, I.ITN_PACK, I.ITN_STRIPS ORDER BY I.ITC_DESC",
                         "@days", days, "@from", fromDate.Date, "@till", toDate.Date, "@ou", outletCode, "@mt", mtCode, "@st", storeCode)
        End Function

        Private Function ItemStock(ByVal locType As String, ByVal locCode As String, ByVal outletCode As String, ByVal medCode As String) As DataTable
            Return Query("SELECT I.ITC_DESC AS MEDDESC, I.IT_CODE AS MEDCODE, I.ITC_ALIAS AS MEDALIAS, I.MC_CODE, C.MCC_DESC, I.ITN_SOQ AS SOQ, U.UNC_ALIAS, I.ITN_PACK, I.ITN_PACK AS MEDPACK, I.ITN_STRIPS AS MEDSTRIPS, COALESCE(O.QOH,0) AS O_QOH, COALESCE(S.QOH,0) AS QOH, I.ITC_ASSESTITEM " &
                         "FROM ITEM I JOIN MEDCATEGORY C ON C.MC_CODE=I.MC_CODE JOIN UNIT U ON U.UN_CODE=I.UN_CODE LEFT JOIN STOCK S ON S.LOC_TYPE=@type AND S.LOC_CODE=@loc AND S.IT_CODE=I.IT_CODE " &
                         "LEFT JOIN STOCK O ON O.LOC_TYPE='O' AND O.LOC_CODE=@ou AND O.IT_CODE=I.IT_CODE WHERE I.IT_CODE=@med OR I.ITC_ALIAS=@med", "@type", locType, "@loc", locCode, "@ou", outletCode, "@med", medCode)
        End Function

        ''' <summary>The item (by code or alias) with the pharmacy's (QOH) and the outlet's (O_QOH) stock.</summary>
        Public Function MedStockFromPharmacy(ByVal phCode As String, ByVal outletCode As String, ByVal shelfCode As String, ByVal batch As String, ByVal expiry As String, ByVal hoCode As String, ByVal medCode As String) As DataTable
            Return ItemStock("P", phCode, outletCode, medCode)
        End Function

        ''' <summary>The item (by code or alias) with the store's (QOH) and the outlet's (O_QOH) stock.</summary>
        Public Function MedStockDetailsForRequest(ByVal stCode As String, ByVal outletCode As String, ByVal shelfCode As String, ByVal medCode As String, ByVal expiry As String, ByVal hoCode As String) As DataTable
            Return ItemStock("S", stCode, outletCode, medCode)
        End Function
    End Class
End Namespace
