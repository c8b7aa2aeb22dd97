' The rules and the error paths that the jobs rest on.
Public Class RuleTests

    <Fact>
    Public Sub WithoutSession_ThePageSendsToSignInAndLookupsExpire()
        ' A site built without a store posts no sign-in, so the page request has no session and
        ' follows the redirect to the sign-in page; Path() reports the final address after that
        ' redirect.
        Dim site = New Site().Open()
        Assert.Equal("/Login.aspx", site.Path())
        ' The lookup web method is called without a session, and its reply text is expected to
        ' carry the expiry notice instead of supplier rows.
        Assert.Contains("Session Expired", site.LoadAjax("""Type"":""Supplier"",""sFilter"":""a"""))
    End Sub

    <Fact>
    Public Sub Gst_IgstSupplierTakesAllAsIgst_OtherSuppliersSplitByTheItemsCgstShare()
        Dim f As New Fixture
        Call New Site(f.Store).Open().TakePending(f.IgstSupplier).PostBack("btnSave", Fields("txtRefNo", "G1", "RptMed$ctl01$txtCNQuantity", "1"))
        ' The IGST supplier's return line moves the whole 12 % tax into IGSTPER and leaves CGST
        ' and SGST at zero.
        Assert.Equal("12.00/0.00/0.00", f.Scalar("SELECT IGSTPER || '/' || CGSTPER || '/' || SGSTPER FROM RETURNSTATEMENTDETAIL D JOIN RETURNSTATEMENT M ON M.CR_SLNO = D.CR_SLNO WHERE M.SU_CODE = @i"))
        Call New Site(f.Store).Open().TakePending(f.Supplier).PostBack("btnSave", Fields("txtRefNo", "G2", "RptMed$ctl01$txtCNQuantity", "1"))
        ' For the ordinary supplier, the 12 % tax is split by the item's CGST share of 40 %: 12 ×
        ' 0.40 = 4.80 CGST and the remaining 7.20 SGST.
        Assert.Equal("0.00/4.80/7.20", f.Scalar("SELECT IGSTPER || '/' || CGSTPER || '/' || SGSTPER FROM RETURNSTATEMENTDETAIL D JOIN RETURNSTATEMENT M ON M.CR_SLNO = D.CR_SLNO WHERE M.SU_CODE = @su"))
    End Sub

    <Fact>
    Public Sub Pending_PartlySettledLinesStayWithWhatIsLeft_SettledLinesLeaveTheGrid()
        Dim f As New Fixture
        ' Row 1 (return 501, item A, quantity 10) is settled by 3 credited and 2 rejected, which
        ' leaves 5. Row 2 (return 501, item B, quantity 4) is fully settled by 4 replaced.
        Call New Site(f.Store).Open().TakePending(f.Supplier).PostBack("btnSave", Fields("txtRefNo", "P1", "RptMed$ctl01$txtCNQuantity", "3",
            "RptMed$ctl01$txtRejectedQuantity", "2", "RptMed$ctl02$txtReplacedQuantity", "4"))
        Dim site = New Site(f.Store).Open().PostBack("btnPending", Fields("hidSupplier", f.Supplier, "txtSupplier", f.SupplierName))
        ' The pending list still shows return 501 with 5.00 left, because 10 − 3 − 2 = 5.
        Assert.Matches("501\s*</td>\s*<td>[^<]*</td>\s*<td[^>]*>\s*5.00", site.Html)
        site = New Site(f.Store).Open().TakePending(f.Supplier)
        ' Two rows remain: item A of 501 with what is left, and the single line of 601. The
        ' settled item B line is gone.
        Assert.Equal(2, site.ItemRows().Count)
        Assert.Equal("5.00", site.Value("RptMed$ctl01$txtPending"))
        Assert.Equal("601", site.Value("RptMed$ctl02$txtDocNo"))
        ' After one saved statement, the header's document number reads 2.
        Assert.Equal("2", site.Value("txtDocNo"))
    End Sub

    <Fact>
    Public Sub Pending_RefusesABlankSupplierAndOneWithNothingPending_AndAnEmptySelection()
        Dim f As New Fixture
        Dim site = New Site(f.Store).Open()
        Assert.Equal("Warning:Supplier cannot be blank", site.PostBack("btnPending").Messages())
        Assert.Equal("Warning:No pending PO's found against supplier", site.PostBack("btnPending", Fields("hidSupplier", "NOSUCH")).Messages())
        site.PostBack("btnPending", Fields("hidSupplier", f.Supplier))
        ' Pressing OK with no pending return ticked is refused, and the popup stays open, as the
        ' next assertion checks.
        Assert.Equal("Warning:No PO's selected", site.PostBack("btnOk").Messages())
        Assert.Contains("id=""DivPopUpPendingPO""", site.Html)
        Assert.DoesNotContain("id=""DivPopUpPendingPO""", site.PostBack("btnorderDilogClose").Html)
    End Sub

    <Fact>
    Public Sub UpdateBatch_RefusesABadDateAnMrpBelowTheRateAndNoOpenBatch()
        Dim f As New Fixture
        Dim site = New Site(f.Store).Open().TakePending(f.Supplier)
        ' No grid row has been opened for batch editing yet, so adding a batch finds nothing to
        ' update.
        Assert.Equal("Warning:Batch Not Found", site.PostBack("BtnAddBatch").Messages())
        site.PostBack("RptMed$ctl01$btnEditRow")
        ' 31 February does not exist, so the expiry is rejected as a date rather than as a range.
        Assert.Equal("Warning:Invalid date", site.PostBack("BtnAddBatch", Fields("RptBatch$ctl01$txtExpDate", "31/02/2030")).Messages())
        ' The line's purchase rate is 20.00, so an MRP of 19 is refused.
        Assert.Equal("Warning:MRP should be greater than purchase rate", site.PostBack("BtnAddBatch", Fields("RptBatch$ctl01$txtExpDate", "28/02/2030", "RptBatch$ctl01$txtMrp", "19")).Messages())
        ' The refused edits leave the grid row's hidden expiry at the seeded 31/01/2030, and the
        ' edit stays open on row 1.
        Assert.Equal("31/01/2030", site.Value("RptMed$ctl01$hidExpDate"))
        Assert.Equal("1", site.Value("HidKeyEdit"))
    End Sub

    <Fact>
    Public Sub Save_RefusesNoSupplierNoRefNoBadRefDateAndNoQuantities()
        Dim f As New Fixture
        Dim site = New Site(f.Store).Open().TakePending(f.Supplier)
        ' Contains is used here because a save can report several warnings at once. Each call
        ' fixes the previous fault and then checks the next one.
        Assert.Contains("Warning:Supplier cannot be blank", site.PostBack("btnSave", Fields("txtSupplier", "", "txtRefNo", "R1")).Messages())
        Assert.Contains("Warning:Ref # cannot be blank", site.PostBack("btnSave", Fields("txtSupplier", f.SupplierName, "txtRefNo", "")).Messages())
        Assert.Contains("Warning:Invalid Ref Date", site.PostBack("btnSave", Fields("txtRefNo", "R1", "txtRefDate", "30/02/2026")).Messages())
        Assert.Contains("Warning:No item found for save", site.PostBack("btnSave", Fields("txtRefDate", "01/02/2026")).Messages())
        site.PostBack("RptMed$ctl01$btnEditRow")
        ' A bad expiry in an open batch editor also blocks the save, even when a quantity is
        ' given.
        Assert.Contains("Warning:Invalid date", site.PostBack("btnSave", Fields("RptMed$ctl01$txtCNQuantity", "1", "RptBatch$ctl01$txtExpDate", "31/02/2030")).Messages())
        ' None of the refused saves wrote a statement for this store.
        Assert.Equal("0", f.Scalar("SELECT COUNT(*) FROM RETURNSTATEMENT WHERE ST_CODE = @s"))
    End Sub

    <Fact>
    Public Sub List_FiltersByDateOrDocNo_AndRefusesNoCriteriaOrABadDate()
        Dim f As New Fixture
        Dim site = JobTests.SaveStatement(f).PostBack("BtnView")
        ' The saved statement is found by document number 1 and not by 2. The field name is
        ' spelled as the page spells it.
        Assert.Contains(f.SupplierName, site.PostBack("BtnSearchList", Fields("txtSearchDate", "", "txSearchtDocNo", "1")).Html)
        Assert.DoesNotContain(f.SupplierName, site.PostBack("BtnSearchList", Fields("txtSearchDate", "", "txSearchtDocNo", "2")).Html)
        Assert.Equal("Warning:No data found", site.PostBack("BtnSearchList", Fields("txtSearchDate", "01/01/1999", "txSearchtDocNo", "")).Messages())
        Assert.Equal("Warning:Enter any search criteria", site.PostBack("BtnSearchList", Fields("txtSearchDate", "", "txSearchtDocNo", "")).Messages())
        ' A date in year-month-day form is refused, since the screen takes day/month/year.
        Assert.Equal("Warning:Enter valid date", site.PostBack("BtnSearchList", Fields("txtSearchDate", "2026-01-01")).Messages())
    End Sub
End Class
