Imports Cylaza.Sysatro.CAS.Domain
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Queries and saves behind the Return Statement screen; each method opens its own connection
    ''' through DataAccess, and only SaveReturnStatement groups its steps in a transaction.
    ''' </summary>
    Public Class PharmacyStoreBLL

        ' The columns of the item grid (RptMed), from PENDINGRETURNLINES (L) or RETURNSTATEMENTDETAIL (L).
        Private Const ItemGridColumns As String =
            "SELECT CASE {0} WHEN 'R' THEN 'Purchase Return' ELSE 'Expiry Return' END AS TypeString, {0} AS TypeChar, " &
            "ROW_NUMBER() OVER (ORDER BY {1}) AS RowNum, {2} AS DocNo, {3} AS DocSlno, {4} AS ItDocType, I.ITC_DESC AS ItName, " &
            "L.IT_CODE AS ItCode, {5} AS ItSlno, {6} AS CrItSlno, {7} AS ItDocNo, I.ITN_STRIP AS ItnStrip, I.ITN_PACK AS ItnPack, " &
            "{8} AS PendingQty, {9} AS CrnQty, {10} AS RpnQty, {11} AS RjnQty, L.ITC_BATCHNO AS BatchNo, " &
            "TO_CHAR(L.ITD_EXPDATE, 'DD/MM/YYYY') AS PcdExpDate, L.PDN_TAXAMT AS TaxAmount, L.TX_CODE AS TaxCode, T.TXC_DESC AS TaxDesc, " &
            "L.PDN_TAXPER AS TaxPercent, L.ITC_PURTYPE AS PurchType, L.PDN_RATE AS PdnRate, (L.PDN_RATE * L.PDN_QTY + L.PDN_TAXAMT)::NUMERIC(12, 2) AS RpAmount, " &
            "L.ITN_ORIGINALMRP AS ItnOriginalMrp, L.ITN_MRP AS ItnMrp, L.ITC_MRPTYPE AS MrpType, L.PRC_RETTYPE AS prc_rettype, " &
            "L.PDN_QTY AS Qty, L.PDN_BARCODE AS PdnBarCode " &
            "FROM {12} L JOIN ITEMS I ON I.IT_CODE = L.IT_CODE LEFT JOIN TAXES T ON T.TX_CODE = L.TX_CODE "

        Public Function GetInventorySettingsForHospital() As DataTable
            Return GetTable("SELECT HON_INVENTORYDECIMAL FROM INVENTORYSETTINGS")
        End Function

        ''' <summary>
        ''' An unknown store code gives an empty table.
        ''' </summary>
        Public Function GetStoreParams(ByVal store As String) As DataTable
            Return GetTable("SELECT ST_CODE, STC_DESC, PSN_GRNQTYDECIMAL FROM STORES WHERE ST_CODE = @p0", store)
        End Function

        ''' <summary>
        ''' Rows(0) needs INVENTORYSETTINGS to hold a row. An unknown store still yields one through
        ''' the LEFT JOIN, and COALESCE turns its missing PSN_GRNQTYDECIMAL into 0.
        ''' </summary>
        Public Function LoadCommonParameters(ByVal store As String, ByVal hoCode As String) As StoreParameterDto
            Dim dtbl As DataTable = GetTable("SELECT H.HON_INVENTORYDECIMAL, COALESCE(S.PSN_GRNQTYDECIMAL, 0) AS PSN_GRNQTYDECIMAL " &
                                             "FROM INVENTORYSETTINGS H LEFT JOIN STORES S ON S.ST_CODE = @p0", store)
            Return New StoreParameterDto With {.HON_INVENTORYDECIMAL = dtbl.Rows(0)("HON_INVENTORYDECIMAL"), .PSN_GRNQTYDECIMAL = dtbl.Rows(0)("PSN_GRNQTYDECIMAL")}
        End Function

        ' The store's next statement number, the one that SaveReturnStatement gives.
        Public Function GetDocNoForReturnStatement(ByVal store As String) As String
            ' MAX over no rows is NULL, so a store without statements gets 1, and one whose
            ' highest number is 3 gets 4. This runs without the lock, so another save can take the
            ' number first; SaveReturnStatement works the number out again when it saves.
            Return GetTable("SELECT COALESCE(MAX(CR_NO), 0) + 1 FROM RETURNSTATEMENT WHERE ST_CODE = @p0", store).Rows(0)(0).ToString()
        End Function

        Public Function GetSupplier(ByVal store As String, ByVal filter As String, ByVal supplierCode As String) As DataTable
            ' ILIKE with % on both sides finds names containing the text in any case, so an empty
            ' filter lists all of the store's suppliers. A % or _ in the filter acts as a
            ' wildcard.
            Return GetTable("SELECT SU_CODE, SUC_NAME, SUC_IGST FROM SUPPLIER WHERE ST_CODE = @p0 AND SUC_NAME ILIKE '%' || @p1 || '%' ORDER BY SUC_NAME", store, filter)
        End Function

        Public Function GetManufacturer(ByVal filter As String) As DataTable
            Return GetTable("SELECT MF_CODE, MFC_DESC FROM MANUFACTURER WHERE MFC_DESC ILIKE '%' || @p0 || '%' ORDER BY MFC_DESC", filter)
        End Function

        Public Function GetTaxes(ByVal filter As String) As DataTable
            Return GetTable("SELECT TX_CODE, TXC_DESC, TXN_PURPER, TXN_MRPPER, TXC_FREEQTYTAX, TXN_SALPER FROM TAXES WHERE TXC_DESC ILIKE '%' || @p0 || '%' ORDER BY TXC_DESC", filter)
        End Function

        Public Function GetCharges() As DataTable
            Return GetTable("SELECT CH_CODE, CHC_DESC, CHC_TYPE FROM CHARGES ORDER BY CHC_DESC")
        End Function

        Public Function GetPackStripQty(ByVal itemCode As String) As DataTable
            Return GetTable("SELECT ITN_STRIP, ITN_PACK, ITN_CGSTPER, ITN_SGSTPER FROM ITEMS WHERE IT_CODE = @p0", itemCode)
        End Function

        ' The supplier's return documents that still have units pending, with their pending quantity.
        Public Function GetPendingPO(ByVal supplier As String, ByVal store As String, ByVal docNo As String) As DataTable
            ' Gives one row per document (PR_SLNO, PR_TYPE, PR_NO and date), with qty summed over
            ' its lines still above 0, so lines pending 10 and 4 show 14. The slno goes in
            ' PRC_SLNO for type 'R' and in PCC_SLNO for 'E', leaving the other column NULL. Any
            ' type other than 'R' is labelled Expiry Return.
            Return GetTable("SELECT CASE PR_TYPE WHEN 'R' THEN 'Purchase Return' ELSE 'Expiry Return' END AS TYPE, " &
                            "CASE PR_TYPE WHEN 'E' THEN PR_SLNO END AS PCC_SLNO, CASE PR_TYPE WHEN 'R' THEN PR_SLNO END AS PRC_SLNO, " &
                            "PR_NO, PRD_DATE, SUM(PENDINGQTY) AS qty FROM PENDINGRETURNLINES " &
                            "WHERE SU_CODE = @p0 AND ST_CODE = @p1 AND PENDINGQTY > 0 " &
                            "GROUP BY PR_SLNO, PR_TYPE, PR_NO, PRD_DATE ORDER BY PRD_DATE, PR_NO", supplier, store)
        End Function

        ' The pending lines of the chosen documents; the slno lists come quoted from the page.
        Public Function GetPendingPOForReturnStatement(ByVal supplier As String, ByVal prcSlnos As String, ByVal pccSlnos As String) As DataTable
            ' Fills ItemGridColumns from PENDINGRETURNLINES: PendingQty holds the pending units,
            ' and the CN, replaced and rejected quantities are NULL because none are entered yet.
            ' An empty slno list becomes IN (NULL), which matches no row, so that return type adds
            ' nothing. RpAmount is rate times quantity plus tax, e.g. 20 × 10 + 24 = 224.00.
            Return GetTable(String.Format(ItemGridColumns, "L.PR_TYPE", "L.PR_SLNO, L.PRD_LINENO", "L.PR_NO", "L.PR_SLNO", "L.ITC_DOCTYPE",
                                          "L.PRD_LINENO", "L.PRD_SLNO", "L.ITC_DOCNO", "L.PENDINGQTY", "NULL", "NULL", "NULL", "PENDINGRETURNLINES") &
                            "WHERE L.SU_CODE = @p0 AND L.PENDINGQTY > 0 AND ((L.PR_TYPE = 'R' AND L.PR_SLNO IN (" & If(prcSlnos = "", "NULL", prcSlnos) & ")) " &
                            "OR (L.PR_TYPE = 'E' AND L.PR_SLNO IN (" & If(pccSlnos = "", "NULL", pccSlnos) & "))) ORDER BY RowNum", supplier)
        End Function

        ' Stores the statement, its lines and its other charge in one transaction under the store's next number;
        ' returns the new statement's slno, or "False".
        Public Function SaveReturnStatement(ByVal master As ReturnStatementMasterDTO, ByVal details As List(Of ReturnStatementDetailDTO), ByVal other As ReturnStatementOtherDTO) As String
            ' Opening the connection and starting the transaction happen outside the Try, so their
            ' failures reach the caller instead of giving "False".
            Using con As NpgsqlConnection = OpenConnection(), trans As NpgsqlTransaction = con.BeginTransaction()
                Try
                    ' EXCLUSIVE mode still lets plain SELECTs run but makes every other writer to
                    ' RETURNSTATEMENT wait until this transaction ends. As a result, two saves
                    ' cannot read the same MAX(CR_NO) and take the same number.
                    NewCommand(con, "LOCK TABLE RETURNSTATEMENT IN EXCLUSIVE MODE", {}).ExecuteNonQuery()
                    ' An aggregate SELECT without GROUP BY yields one row even when the store has
                    ' no statements, so the first statement gets CR_NO 1. RETURNING hands the new
                    ' CR_SLNO to ExecuteScalar, and the lines and the charge row below are keyed
                    ' on it.
                    Dim slno As Integer = NewCommand(con, "INSERT INTO RETURNSTATEMENT (CR_NO, ST_CODE, CRD_DATE, SU_CODE, CRC_BILLNO, CRD_BILLDT, CRN_CRAMT, CRN_REPAMT, CRN_REJAMT, CRN_OTHERMOUNT, CRC_REMARKS, MH_CODE, US_CODE) " &
                        "SELECT COALESCE(MAX(CR_NO), 0) + 1, @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11 FROM RETURNSTATEMENT WHERE ST_CODE = @p0 RETURNING CR_SLNO",
                        {master.StCode, master.CrDate, master.SuCode, master.RefNo, master.BillDate, master.CrAmount, master.CrRepAmount, master.CrRejAmount,
                         master.CrOtherAmount, master.Remark, master.MhCode, master.usCode}).ExecuteScalar()
                    For Each d As ReturnStatementDetailDTO In details
                        ' The 33 values bind to @p0 through @p32 by position, so they must stay in
                        ' the order of the column list. CInt of a non-numeric CRC_DOCSLNO or
                        ' CRC_ITCSLNO throws, which rolls the whole save back. Val, by contrast,
                        ' turns an empty or non-numeric ITC_SLNO into 0.
                        NewCommand(con, "INSERT INTO RETURNSTATEMENTDETAIL (CR_SLNO, CRC_TYPE, CRC_DOCSLNO, CRC_DOCNO, CRC_DOCTYPE, ITC_SLNO, CRC_ITCDOCNO, CRC_ITCSLNO, IT_CODE, ITN_STRIP, ITN_PACK, " &
                            "ITC_BATCHNO, ITD_EXPDATE, PDN_QTY, CRN_QTY, RPN_QTY, RJN_QTY, TX_CODE, PDN_TAXPER, PDN_TAXAMT, ITC_MRPTYPE, ITC_PURTYPE, ITN_MRP, ITN_ORIGINALMRP, " &
                            "PRC_RETTYPE, PDN_RATE, PDN_BARCODE, IGSTPER, CGSTPER, SGSTPER, CRC_MHCODE, ST_CODE, CRD_DATE) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, " &
                            "@p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22, @p23, @p24, @p25, @p26, @p27, @p28, @p29, @p30, @p31, @p32)",
                            {slno, CharValue(d.CRC_TYPE), CInt(d.CRC_DOCSLNO), d.CRC_DOCNO, d.CRC_DOCTYPE, CInt(Val(d.ITC_SLNO)), d.CRC_ITCDOCNO, CInt(d.CRC_ITCSLNO), d.IT_CODE,
                             d.ITN_STRIP, d.ITN_PACK, d.ITC_BATCHNO, d.ITD_EXPDATE, d.PDN_QTY, d.CrnQuantity, d.RPN_QTY, d.RJN_QTY, d.TX_CODE, d.PDN_TAXPER, d.PDN_TAXAMT,
                             CharValue(d.ITC_MRPTYPE), CharValue(d.ITC_PURTYPE), d.ITN_MRP, d.ITN_ORIGINALMRP, CharValue(d.PRC_RETTYPE), d.PDN_RATE, d.PDN_BARCODE,
                             d.IGSTPER, d.CGSTPER, d.SGSTPER, d.CRC_MHCODE, d.ST_CODE, d.CRD_DATE}).ExecuteNonQuery()
                    Next
                    ' When other is Nothing, the statement gets no charge row.
                    If other IsNot Nothing Then
                        NewCommand(con, "INSERT INTO RETURNSTATEMENTOTHER (CR_SLNO, CH_CODE, CHC_TYPE, CRN_AMOUNT, CRC_CANCEL, CRC_MHCODE, ST_CODE) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                                   {slno, other.CH_CODE, CharValue(other.CHC_TYPE), other.CRN_AMOUNT, CharValue(other.CRC_CANCEL), other.CRC_MHCODE, other.ST_CODE}).ExecuteNonQuery()
                    End If
                    trans.Commit()
                    Return slno.ToString()
                Catch ex As Exception
                    ' Undoes the statement, its lines and its charge row together, so a failed
                    ' save leaves no partial statement and takes no number.
                    trans.Rollback()
                    Call New GenFunction().AddToLogFile("Method : SaveReturnStatement , Exception: " & ex.Message, ex, "", "")
                    ' The caller gets the string "False" rather than an exception and must tell it
                    ' apart from a numeric slno.
                    Return "False"
                End Try
            End Using
        End Function

        ' Statements of that date (none when Nothing), Doc # and slno, each when given; CRN_Amount is the net amount.
        Public Function GetReturnStatementList(ByVal statementDate As Date, ByVal docNo As String, ByVal slno As String) As DataTable
            ' @p0 is True when statementDate is Nothing, i.e. Date.MinValue, which switches the
            ' date test off. An empty number or slno switches its test off; otherwise the value is
            ' compared as text, so "01" does not find statement 1. No store condition is applied.
            ' CRN_Amount adds the other amount when the charge row's type is 'A' and subtracts it
            ' otherwise, including when there is no charge row. For example, replaced 56.00 with
            ' an 'A' charge of 5.00 gives 61.00.
            Return GetTable("SELECT M.CR_SLNO AS cr_slno, M.CR_NO AS cR_NO, M.CRD_DATE AS cRD_DATE, M.SU_CODE, S.SUC_NAME, M.CRC_BILLNO, M.CRD_BILLDT, " &
                            "M.CRN_CRAMT, M.CRN_REPAMT, M.CRN_REJAMT, M.CRN_OTHERMOUNT, O.CHC_TYPE AS Chc_Type, " &
                            "M.CRN_REPAMT + CASE O.CHC_TYPE WHEN 'A' THEN 1 ELSE -1 END * COALESCE(M.CRN_OTHERMOUNT, 0) AS CRN_Amount, " &
                            "CASE M.CRC_CANCEL WHEN 'Y' THEN 'Cancelled' ELSE 'Saved' END AS status, M.CRC_CANCEL, M.CRC_REMARKS " &
                            "FROM RETURNSTATEMENT M JOIN SUPPLIER S ON S.SU_CODE = M.SU_CODE LEFT JOIN RETURNSTATEMENTOTHER O ON O.CR_SLNO = M.CR_SLNO " &
                            "WHERE (@p0 OR M.CRD_DATE = @p1) AND (@p2 = '' OR M.CR_NO::TEXT = @p2) AND (@p3 = '' OR M.CR_SLNO::TEXT = @p3) ORDER BY M.CR_NO",
                            statementDate = Nothing, statementDate, docNo, slno)
        End Function

        Public Function GetSavedReturnStatement(ByVal slno As String) As DataTable
            ' Reads the same grid columns back from a saved statement: PendingQty holds the saved
            ' PDN_QTY, and the entered CN, replaced and rejected quantities come back filled.
            ' Because CR_SLNO is compared as text, a non-numeric slno finds nothing instead of
            ' failing.
            Return GetTable(String.Format(ItemGridColumns, "L.CRC_TYPE", "L.CRD_SLNO", "L.CRC_DOCNO", "L.CRC_DOCSLNO", "L.CRC_DOCTYPE",
                                          "L.ITC_SLNO", "L.CRC_ITCSLNO", "L.CRC_ITCDOCNO", "L.PDN_QTY", "L.CRN_QTY", "L.RPN_QTY", "L.RJN_QTY", "RETURNSTATEMENTDETAIL") &
                            "WHERE L.CR_SLNO::TEXT = @p0 ORDER BY RowNum", slno)
        End Function

        ' Cancels the statement, which makes its units pending again.
        Public Function DeleteReturnStatement(ByVal slno As String) As Boolean
            ' The two updates run without a transaction, and each commits on its own.
            Using con As NpgsqlConnection = OpenConnection()
                NewCommand(con, "UPDATE RETURNSTATEMENTOTHER SET CRC_CANCEL = 'Y' WHERE CR_SLNO::TEXT = @p0", {slno}).ExecuteNonQuery()
                ' Only a statement still marked 'N' changes, so an unknown slno, an empty one or a
                ' second cancel returns False.
                Return NewCommand(con, "UPDATE RETURNSTATEMENT SET CRC_CANCEL = 'Y' WHERE CR_SLNO::TEXT = @p0 AND CRC_CANCEL = 'N'", {slno}).ExecuteNonQuery() > 0
            End Using
        End Function

    End Class

End Namespace
