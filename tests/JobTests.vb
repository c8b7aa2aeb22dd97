Imports System.Globalization
Imports System.Text.RegularExpressions

' One test a job of ../shared/JOBS.md, through the running site.
Public Class JobTests
    ''' <summary>
    ''' Formatted like the page's dates (DD/MM/YYYY) so that it can be compared with field values as
    ''' text.
    ''' </summary>
    Private Shared ReadOnly Today As String = Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

    ' Takes the supplier's pending returns, enters 4 CN units on line 1 and 1 replaced unit on line 2 with the fixture's
    ' charge of 5.00, and saves: the screen as Save leaves it.
    Friend Shared Function SaveStatement(f As Fixture) As Site
        Return New Site(f.Store).Open().TakePending(f.Supplier).PostBack("btnSave", Fields(
            "txtRefNo", "INV" & f.Id, "RptMed$ctl01$txtCNQuantity", "4", "RptMed$ctl02$txtReplacedQuantity", "1",
            "txtCNAmount", "89.60", "txtReplacedAmount", "56.00", "txtRejectedAmount", "0.00",
            "hidChargesCode", f.Charge, "hidOtherChargesType", "A", "txtOtherAMount", "5.00"))
    End Function

    ' Lists the statements of Doc # 1.
    Friend Shared Function ListDocOne(site As Site) As Site
        ' An empty search date turns the date filter off, so only Doc # 1 narrows the list. Every
        ' fixture's first statement is numbered 1, which is why OpenSaved picks the row by
        ' supplier name.
        Return site.PostBack("BtnView").PostBack("BtnSearchList", Fields("txtSearchDate", "", "txSearchtDocNo", "1"))
    End Function

    ' Lists the statements of Doc # 1 and opens the fixture's.
    Friend Shared Function OpenSaved(site As Site, f As Fixture) As Site
        ' PostBack changes the same Site in place, so the list posted here is what the next line
        ' searches.
        ListDocOne(site)
        ' Singleline lets .*? cross lines, and because it is lazy it stops at the first edit
        ' button after the supplier's name.
        Return site.PostBack(Regex.Match(site.Html, f.SupplierName & ".*?name=""(RptSearchList\$ctl\d+\$btnedit)""", RegexOptions.Singleline).Groups(1).Value)
    End Function

    ''' <summary>
    ''' A fresh fixture's store has no statement yet, so the next number is 1. The charges list
    ''' opens with --Select-- at value 0, and the fixture's charge carries its type in data-Type.
    ''' </summary>
    <Fact>
    Public Sub J01_OpenScreen_ShowsTodayNextDocNoDecimalsAndCharges()
        Dim f As New Fixture
        Dim site = New Site(f.Store).Open()
        Assert.Equal(Today, site.Value("txtDate"))
        Assert.Equal(Today, site.Value("txtRefDate"))
        Assert.Equal("1", site.Value("txtDocNo"))
        Assert.Equal("2", site.Value("hidInventryecimal"))
        Assert.Matches("<select name=""cmbCharges""[^>]*>\s*<option value=""0"">--Select--</option>", site.Html)
        Assert.Contains("<option value=""" & f.Charge & """ data-Type=""A"">CHARGE " & f.Id & "</option>", site.Html)
    End Sub

    <Fact>
    Public Sub J02_SupplierLookup_ListsTheStoresSuppliersWithTheTextHighlighted()
        Dim f As New Fixture
        Dim html = New Site(f.Store).Open().LoadAjax("""Type"":""Supplier"",""sFilter"":""plier " & f.Id & """")
        Assert.Contains("InsertSupplier('Supplier " & f.Id & "','" & f.Supplier & "');", html)
        Assert.Contains("InsertSupplier('Igst Supplier " & f.Id & "','" & f.IgstSupplier & "');", html)
        Assert.Contains("Sup<span style='color:red'>plier " & f.Id & "</span>", html)
        f.Execute("INSERT INTO SUPPLIER VALUES ('Q' || @id, 'O''NEIL ' || @n, 'N', @s)")
        html = New Site(f.Store).Open().LoadAjax("""Type"":""Supplier"",""sFilter"":""o'neil""")
        Assert.Contains("InsertSupplier('O\u0027neil Supplier " & f.Id & "','Q" & f.Id & "');", html)
        Assert.Contains("No Data Found", New Site(New Fixture().Store).Open().LoadAjax("""Type"":""Supplier"",""sFilter"":""plier " & f.Id & """"))
    End Sub

    ''' <summary>
    ''' After the name, code and target control id, the last four arguments follow GetTaxes' column
    ''' order: TXN_PURPER, TXN_MRPPER, TXC_FREEQTYTAX and TXN_SALPER.
    ''' </summary>
    <Fact>
    Public Sub J03_TaxLookup_HandsTheTaxAndItsPercentagesToTheBatchRow()
        Dim f As New Fixture
        Dim html = New Site(f.Store).Open().LoadAjax("""Type"":""Taxes"",""sFilter"":""tax " & f.Id & """,""CtrlId"":""RptBatch_ctl01_txtTaxName_0""")
        Assert.Contains("InsertTaxes('Tax " & f.Id & " 12%','" & f.Tax & "','RptBatch_ctl01_txtTaxName_0','12.00','12.00','N','12.00');", html)
        Assert.Contains("No Data Found", New Site(f.Store).Open().LoadAjax("""Type"":""Taxes"",""sFilter"":""none " & f.Id & """,""CtrlId"":""x"""))
    End Sub

    ''' <summary>
    ''' Given a supplier, the name search keeps to that supplier's items, so BETA is left out. An
    ''' empty SupCode lists the store's items, here BETA with stock 5.00. A name search with no
    ''' match returns an empty string rather than No Data Found.
    ''' </summary>
    <Fact>
    Public Sub J04_ItemAndManufacturerLookups_ListTheStoresItemsWithStock()
        Dim f As New Fixture
        Dim site = New Site(f.Store).Open()
        Dim byName = site.LoadAjax("""Type"":""ItemName"",""sFilter"":""a " & f.Id & """,""SupCode"":""" & f.Supplier & """")
        Assert.Contains("SelectMedicine('ALPHA " & f.Id & "','A" & f.Id & "', 'AL" & f.Id & "', 'TABLET','TAB','25.00',", byName)
        Assert.DoesNotContain("BETA", byName)
        Dim byCode = site.LoadAjax("""Type"":""ItemCode"",""sFilter"":""be" & f.Id & """,""SupCode"":""""")
        Assert.Contains("SelectMedicineCode('BETA " & f.Id & "','B" & f.Id & "'", byCode)
        Assert.Contains("> 5.00</i>", byCode)
        Assert.Equal("", site.LoadAjax("""Type"":""ItemName"",""sFilter"":""none " & f.Id & """,""SupCode"":"""""))
        Assert.Contains("InsertManufacturer('Maker " & f.Id & "','M" & f.Id & "');", site.LoadAjax("""Type"":""Manufacturer"",""sFilter"":""maker " & f.Id & """"))
    End Sub

    ''' <summary>
    ''' Document 501 shows the sum of its pending lines, 10 + 4 = 14.00, with its slno in PRC_SLNO.
    ''' Expiry document 601 puts its slno in PCC_SLNO instead.
    ''' </summary>
    <Fact>
    Public Sub J05_Pending_ListsTheSuppliersDocumentsWithUnitsPending()
        Dim f As New Fixture
        Dim site = New Site(f.Store).Open().PostBack("btnPending", Fields("hidSupplier", f.Supplier, "txtSupplier", f.SupplierName))
        Assert.Matches("Purchase Return\s*<input[^>]*PCC_SLNO[^>]*/>\s*<input[^>]*PRC_SLNO[^>]*value=""\d+""[^>]*/>\s*</td>\s*<td>\s*501\s*</td>\s*<td>\s*" & Today & "\s*</td>\s*<td[^>]*>\s*14.00", site.Html)
        Assert.Matches("Expiry Return\s*<input[^>]*PCC_SLNO[^>]*value=""\d+""[^>]*/>\s*<input[^>]*PRC_SLNO[^>]*/>\s*</td>\s*<td>\s*601\s*</td>\s*<td>\s*" & Today & "\s*</td>\s*<td[^>]*>\s*3.00", site.Html)
        Assert.Contains("DataTable();", site.Html)
    End Sub

    <Fact>
    Public Sub J06_SelectingPendingReturns_FillsTheItemGridWithTheirPendingLines()
        Dim f As New Fixture
        Dim site = New Site(f.Store).Open().TakePending(f.Supplier)
        Assert.Equal(3, site.ItemRows().Count)
        Assert.Equal("R", site.Value("RptMed$ctl01$HidTypeCode"))
        Assert.Equal("501", site.Value("RptMed$ctl01$txtDocNo"))
        Assert.Equal("ALPHA " & f.Id, site.Value("RptMed$ctl01$txtMedicines"))
        Assert.Equal("10.00", site.Value("RptMed$ctl01$txtPending"))
        Assert.Equal("BA1", site.Value("RptMed$ctl01$hidBatchNo"))
        Assert.Equal("31/01/2030", site.Value("RptMed$ctl01$hidExpDate"))
        Assert.Equal("224.00", site.Value("RptMed$ctl01$hidAmount"))
        Assert.Equal("E", site.Value("RptMed$ctl03$HidTypeCode"))
        Assert.DoesNotContain("id=""DivPopUpPendingPO""", site.Html)
    End Sub

    <Fact>
    Public Sub J07_LoadBatch_ShowsTheLinesBatchAndWritesBackTheOneOpen()
        Dim f As New Fixture
        Dim site = New Site(f.Store).Open().TakePending(f.Supplier).PostBack("RptMed$ctl01$btnEditRow")
        Assert.Equal("BA1", site.Value("RptBatch$ctl01$txtBatch"))
        Assert.Equal("31/01/2030", site.Value("RptBatch$ctl01$txtExpDate"))
        Assert.Equal("N", site.Value("RptBatch$ctl01$CmbPurType"))
        Assert.Equal("20.00", site.Value("RptBatch$ctl01$txtRate"))
        Assert.Equal("TAX " & f.Id & " 12%", site.Value("RptBatch$ctl01$txtTaxName"))
        Assert.Equal("24.00", site.Value("RptBatch$ctl01$txtTaxAmount"))
        Assert.Equal("224.00", site.Value("RptBatch$ctl01$txtAmount"))
        Assert.Equal("30.00", site.Value("RptBatch$ctl01$txtMrp"))
        Assert.Equal("1", site.Value("HidKeyEdit"))
        Assert.Matches("<tr id=""RptMed_ctl01_RptRow[^""]*"" class=""RowStyle"" style=""background-color: ?#F3D8B7", site.Html)
        site.PostBack("RptMed$ctl02$btnEditRow", Fields("RptBatch$ctl01$txtBatch", "CHANGED"))
        Assert.Equal("CHANGED", site.Value("RptMed$ctl01$hidBatchNo"))
        Assert.Equal("BB1", site.Value("RptBatch$ctl01$txtBatch"))
    End Sub

    ''' <summary>
    ''' BtnAddBatch writes the batch grid into the open line and closes it: HidKeyEdit is emptied
    ''' and the grid has no row left, so Value gives Nothing rather than an empty string.
    ''' </summary>
    <Fact>
    Public Sub J08_UpdateBatch_WritesTheBatchGridBackIntoTheOpenLine()
        Dim f As New Fixture
        Dim site = New Site(f.Store).Open().TakePending(f.Supplier).PostBack("RptMed$ctl01$btnEditRow")
        site.PostBack("BtnAddBatch", Fields("RptBatch$ctl01$txtBatch", "NB1", "RptBatch$ctl01$txtExpDate", "15/06/2031",
                      "RptBatch$ctl01$CmbPurType", "B", "RptBatch$ctl01$txtMrp", "35", "RptBatch$ctl01$hidTaxid", f.Tax))
        Assert.Equal("NB1", site.Value("RptMed$ctl01$hidBatchNo"))
        Assert.Equal("15/06/2031", site.Value("RptMed$ctl01$hidExpDate"))
        Assert.Equal("B", site.Value("RptMed$ctl01$hidPurType"))
        Assert.Equal("35", site.Value("RptMed$ctl01$hidMrp"))
        Assert.Equal("", site.Value("HidKeyEdit"))
        Assert.Null(site.Value("RptBatch$ctl01$txtBatch"))
    End Sub

    <Fact>
    Public Sub J10_Save_StoresTheStatementSettlesItsUnitsAndClearsTheForm()
        Dim f As New Fixture
        Dim site = SaveStatement(f)
        Dim slno = f.Scalar("SELECT CR_SLNO FROM RETURNSTATEMENT WHERE ST_CODE = @s AND CR_NO = 1 AND CRC_BILLNO = 'INV' || @id AND CRN_OTHERMOUNT = 5")
        Assert.Contains("$('#divconfirmation').text('Data saved successfully,Do you want to print?'); ShowPrintDialog('" & slno & "');", site.Html)
        Assert.Equal("2", f.Scalar("SELECT COUNT(*) FROM RETURNSTATEMENTDETAIL WHERE CR_SLNO = @p0", CInt(slno)))
        Assert.Equal(f.Charge, f.Scalar("SELECT CH_CODE FROM RETURNSTATEMENTOTHER WHERE CR_SLNO = @p0 AND CHC_TYPE = 'A'", CInt(slno)))
        Assert.Equal(6D, f.Pending("A", "BA1"))
        Assert.Equal(3D, f.Pending("B", "BB1"))
        Assert.Equal("2", site.Value("txtDocNo"))
        Assert.Equal("", site.Value("txtSupplier"))
        Assert.Empty(site.ItemRows())
    End Sub

    ''' <summary>
    ''' View proposes today's date. The row shows CN 89.60, replaced 56.00, rejected 0.00 and net
    ''' 61.00, which is the 'A' charge of 5.00 added to the replaced amount.
    ''' </summary>
    <Fact>
    Public Sub J11_View_FindsTheStatementsOfThatDate()
        Dim f As New Fixture
        Dim site = SaveStatement(f).PostBack("BtnView")
        Assert.Equal(Today, site.Value("txtSearchDate"))
        site.PostBack("BtnSearchList")
        Assert.Matches("<td>\s*1\s*</td>\s*<td>\s*" & f.SupplierName & "\s*</td>\s*<td>\s*INV" & f.Id & "\s*</td>\s*<td>\s*" & Today &
                       "\s*</td>\s*<td[^>]*>\s*89.60\s*</td>\s*<td[^>]*>\s*56.00\s*</td>\s*<td[^>]*>\s*0.00\s*</td>\s*<td[^>]*>\s*61.00\s*</td>\s*<td[^>]*>\s*Saved", site.Html)
        site.PostBack("BtnCreditNoteClose")
        Assert.DoesNotContain("id=""DivPendingList""", site.Html)
    End Sub

    ''' <summary>
    ''' Quantities come back with two decimals and the net amount as 61 without them. Save and
    ''' Pending are hidden, while Delete and Print are shown.
    ''' </summary>
    <Fact>
    Public Sub J12_OpenSaved_FillsTheFormWithTheStatement()
        Dim f As New Fixture
        Dim site = OpenSaved(SaveStatement(f), f)
        Assert.Equal("1", site.Value("txtDocNo"))
        Assert.Equal(f.SupplierName, site.Value("txtSupplier"))
        Assert.Equal("INV" & f.Id, site.Value("txtRefNo"))
        Assert.Equal("5.00", site.Value("txtOtherAMount"))
        Assert.Equal("61", site.Value("txtNetAmount"))
        Assert.Equal("4.00", site.Value("RptMed$ctl01$txtCNQuantity"))
        Assert.Equal("1.00", site.Value("RptMed$ctl02$txtReplacedQuantity"))
        Assert.DoesNotContain("id=""btnSave""", site.Html)
        Assert.DoesNotContain("id=""btnPending""", site.Html)
        Assert.Contains("id=""BtnDelete""", site.Html)
        Assert.Contains("id=""btnPrint""", site.Html)
    End Sub

    <Fact>
    Public Sub J13_Delete_CancelsTheStatementAndMakesItsUnitsPendingAgain()
        Dim f As New Fixture
        Dim site = OpenSaved(SaveStatement(f), f).PostBack("btnTempDelete")
        Assert.Equal("Info:Data deleted", site.Messages())
        Assert.Equal("Y", f.Scalar("SELECT CRC_CANCEL FROM RETURNSTATEMENT WHERE ST_CODE = @s"))
        Assert.Equal(10D, f.Pending("A", "BA1"))
        ListDocOne(site)
        Assert.Matches(f.SupplierName & "(?:(?!</tr>).)*Cancelled\s*</td>\s*<td>\s*<input[^>]*hidCancelStatus[^>]*value=""Y""[^>]*/>\s*</td>", New Regex("\r?\n").Replace(site.Html, " "))
        Assert.Equal("Warning:Item not found for delete", New Site(f.Store).Open().PostBack("btnTempDelete").Messages())
    End Sub

    ''' <summary>
    ''' Cancel drops the opened statement. Since statement 1 now exists, the new form shows number
    ''' 2, with Save back and Delete gone.
    ''' </summary>
    <Fact>
    Public Sub J15_Cancel_ClearsTheFormBackToANewStatement()
        Dim f As New Fixture
        Dim site = OpenSaved(SaveStatement(f), f).PostBack("BtnCancel")
        Assert.Equal("2", site.Value("txtDocNo"))
        Assert.Equal("", site.Value("txtSupplier"))
        Assert.Equal("", site.Value("hidCrcSlno"))
        Assert.Empty(site.ItemRows())
        Assert.Contains("id=""btnSave""", site.Html)
        Assert.DoesNotContain("id=""BtnDelete""", site.Html)
    End Sub
End Class
