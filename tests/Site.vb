Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Npgsql

' Form fields from name, value pairs.
Public Module FormFields
    ''' <summary>
    ''' Arguments alternate name, value, name, value. An odd count fails on the missing value, and a
    ''' repeated name keeps the later value.
    ''' </summary>
    Public Function Fields(ParamArray pairs() As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            result(pairs(i)) = pairs(i + 1)
        Next
        Return result
    End Function
End Module

' A browser's session on the running site: it signs in through the stand-in, opens the screen and
' posts the form back with __EVENTTARGET (or an image button's .x/.y), as a full postback does.
Public Class Site
    Public Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080/")
    Private Const PageUrl As String = "PharmacyStore/ReturnStatement.aspx"
    Private ReadOnly client As HttpClient
    Public Html As String
    Public Form As Dictionary(Of String, String)

    Public Sub New(Optional store As String = Nothing)
        ' The cookie container carries the session cookie from sign-in to every later request of
        ' this instance.
        client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = True}) With {.BaseAddress = New Uri(BaseUrl)}
        If store IsNot Nothing Then
            ' The store code is posted as the store counter. Each fixture has its own store, so
            ' sessions from different tests never share data.
            Send(client.PostAsync("Login.aspx", New FormUrlEncodedContent(New Dictionary(Of String, String) From {{"UserCode", "TESTER"}, {"StoreCounter", store}, {"HoCode", "HO1"}})))
        End If
    End Sub

    Public Function Open() As Site
        Return Send(client.GetAsync(PageUrl))
    End Function

    ' Posts the form back as the control named target does; values overwrite the form's fields.
    Public Function PostBack(target As String, Optional values As Dictionary(Of String, String) = Nothing) As Site
        ' The postback starts from every field of the last page received, including its view
        ' state, so Open must be called first. Given values replace same-named fields.
        Dim fields As New Dictionary(Of String, String)(Form)
        If values IsNot Nothing Then
            For Each pair In values
                fields(pair.Key) = pair.Value
            Next
        End If
        fields("__EVENTARGUMENT") = ""
        ' Image buttons are matched whichever attribute comes first. A browser posts name.x and
        ' name.y for them instead of an event target, and any click point will do, so 5,5 is used.
        If Regex.IsMatch(Html, "<input[^>]*type=""image""[^>]*name=""" & Regex.Escape(target) & """|<input[^>]*name=""" & Regex.Escape(target) & """[^>]*type=""image""") Then
            fields("__EVENTTARGET") = ""
            fields(target & ".x") = "5"
            fields(target & ".y") = "5"
        Else
            fields("__EVENTTARGET") = target
        End If
        Return Send(client.PostAsync(PageUrl, New FormUrlEncodedContent(fields)))
    End Function

    Public Function LoadAjax(paramData As String) As String
        ' The fragment is wrapped as {"paramData":{…}}. For example, ""Type"":""Supplier"" becomes
        ' {"paramData":{"Type":"Supplier"}}. The page method's reply arrives as {"d":"…"}, and
        ' only the unescaped string inside d is returned.
        Dim response = client.PostAsync(PageUrl & "/LoadAjax", New StringContent("{""paramData"":{" & paramData & "}}", Text.Encoding.UTF8, "application/json")).Result
        Return Regex.Unescape(Regex.Match(response.Content.ReadAsStringAsync().Result, """d"":""(.*)""}").Groups(1).Value)
    End Function

    Private _url As String

    Private Function Send(request As Threading.Tasks.Task(Of HttpResponseMessage)) As Site
        Dim response = request.Result
        ' RequestMessage belongs to the last request after redirects, so Path names the page that
        ' was finally shown.
        _url = response.RequestMessage.RequestUri.AbsolutePath
        Html = response.Content.ReadAsStringAsync().Result
        Form = New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input [^>]*>")
            Dim type = Attr(input.Value, "type"), name = Attr(input.Value, "name")
            ' The form is rebuilt as a browser would send it: unnamed inputs, buttons and
            ' unchecked checkboxes are left out. A ticked checkbox with no value attribute sends
            ' "on", and any other input without one sends "".
            If name Is Nothing OrElse type = "image" OrElse type = "button" OrElse type = "submit" OrElse (type = "checkbox" AndAlso Attr(input.Value, "checked") Is Nothing) Then Continue For
            Form(name) = If(Attr(input.Value, "value"), If(type = "checkbox", "on", ""))
        Next
        For Each sel As Match In Regex.Matches(Html, "<select name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            ' The regex expects the selected attribute to come before value. If no option is
            ' marked, the first option's value is posted, matching a browser's default.
            Dim chosen = Regex.Match(sel.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            Form(sel.Groups(1).Value) = If(chosen.Success, chosen, Regex.Match(sel.Groups(2).Value, "value=""([^""]*)""")).Groups(1).Value
        Next
        Return Me
    End Function

    Public Function Path() As String
        Return _url
    End Function

    Private Shared Function Attr(tag As String, name As String) As String
        ' This returns the HTML-decoded quoted value, "" for a bare attribute such as checked, or
        ' Nothing when the attribute is absent. For example, <input type="checkbox" checked> gives
        ' "" for checked, which counts as ticked.
        Dim m = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        If m.Success Then Return WebUtility.HtmlDecode(m.Groups(1).Value)
        Return If(Regex.IsMatch(tag, "\s" & name & "[\s/>]"), "", Nothing)
    End Function

    Public Function Value(name As String) As String
        ' It returns Nothing rather than throwing when the last page had no such field.
        Return If(Form.ContainsKey(name), Form(name), Nothing)
    End Function

    ' The messages that the server's scripts show, ShowError('kind','text').
    Public Function Messages() As String
        ' Calls are joined as kind:text with "|" and escaped quotes restored. The optional space
        ' drops one trailing space, so ShowError('Warning','Invalid date ') gives "Warning:Invalid
        ' date". With no calls, the result is "".
        Return String.Join("|", Regex.Matches(Html, "ShowError\('(\w+)','((?:\\'|[^'])*?) ?'\)").Cast(Of Match).Select(Function(m) m.Groups(1).Value & ":" & m.Groups(2).Value.Replace("\'", "'")))
    End Function

    ' The names of the item grid's rows, RptMed$ctl01 ...
    Public Function ItemRows() As List(Of String)
        ' Each grid row is recognised by its hidRowNum field, and the last segment is cut off:
        ' "RptMed$ctl01$hidRowNum" becomes "RptMed$ctl01".
        Return Form.Keys.Where(Function(k) k.StartsWith("RptMed$") AndAlso k.EndsWith("$hidRowNum")).Select(Function(k) k.Substring(0, k.LastIndexOf("$"c))).ToList()
    End Function

    ' Picks the supplier, lists its pending returns, ticks them all and takes them into the item grid.
    Public Function TakePending(supplier As String) As Site
        ' The supplier code is put in both the hidden and the visible box, so tests can pass a
        ' code where a name would normally be typed.
        PostBack("btnPending", Fields("hidSupplier", supplier, "txtSupplier", supplier))
        ' For every listed pending return, its checkbox is ticked by renaming the hidden key. For
        ' example, "rptPendingPO$ctl00$hidPRC_SLNO" becomes "rptPendingPO$ctl00$chkAddPO" with
        ' "on".
        Dim ticks = Form.Keys.Where(Function(k) k.StartsWith("rptPendingPO$") AndAlso k.EndsWith("$hidPRC_SLNO")).ToDictionary(Function(k) k.Replace("$hidPRC_SLNO", "$chkAddPO"), Function(k) "on")
        Return PostBack("btnOk", ticks)
    End Function
End Class

' Rows of this test's own, under codes no other test uses.
Public Class Fixture
    Public Shared ReadOnly ConnectionString As String = If(Environment.GetEnvironmentVariable("DB_CONNECTION"), "Host=127.0.0.1;Port=55432;Database=pharmacystore;Username=postgres")
    Private Shared ReadOnly Random As New Random()
    ''' <summary>
    ''' A six-digit number is drawn once per fixture and suffixes every code below, so one fixture's
    ''' rows do not mix with another's.
    ''' </summary>
    Public ReadOnly Id As String = Random.Next(100000, 999999).ToString()
    Public ReadOnly Store As String = "T" & Id
    Public ReadOnly Supplier As String = "S" & Id
    Public ReadOnly IgstSupplier As String = "I" & Id
    Public ReadOnly SupplierName As String = "SUPPLIER " & Id
    Public ReadOnly Tax As String = "X" & Id
    Public ReadOnly Charge As String = "C" & Id

    ' A store with a supplier, an IGST supplier, two items (CGST share 40 %), a 12 % tax, a charge that adds,
    ' and three returns: R 501 (two lines: 10 x 20.00 + tax 24.00, 4 x 50.00 + tax 24.00), E 601 (one line), and R 502 from the IGST supplier.
    Public Sub New()
        ' TAB and STR are shared by all fixtures, so ON CONFLICT lets later inserts pass. Each
        ' WITH … RETURNING links the detail lines to the return's generated serial. The tax
        ' amounts are 12 % of quantity × rate: 10 × 20 = 200 gives 24, 4 × 50 = 200 gives 24, 3 ×
        ' 20 = 60 gives 7.2, and 2 × 50 = 100 gives 12.
        Execute("INSERT INTO STORES VALUES (@s, 'TEST STORE', 0);
            INSERT INTO SUPPLIER VALUES (@su, @n, 'N', @s), (@i, 'IGST ' || @n, 'Y', @s);
            INSERT INTO MANUFACTURER VALUES ('M' || @id, 'MAKER ' || @id) ON CONFLICT DO NOTHING;
            INSERT INTO ITEMCATEGORY (MC_CODE, MCC_ALIAS) VALUES ('TAB', 'TABLET') ON CONFLICT DO NOTHING;
            INSERT INTO UNITS VALUES ('STR', 'STRIP') ON CONFLICT DO NOTHING;
            INSERT INTO ITEMS (IT_CODE, ITC_DESC, ITC_ALIAS, MC_CODE, UN_CODE, MF_CODE, SU_CODE, ITN_MRP, ITN_ORIGINALMRP, ITN_CGSTPER, ITN_SGSTPER) VALUES
                ('A' || @id, 'ALPHA ' || @id, 'AL' || @id, 'TAB', 'STR', 'M' || @id, @su, 30, 30, 40, 60),
                ('B' || @id, 'BETA ' || @id, 'BE' || @id, 'TAB', 'STR', 'M' || @id, @i, 70, 70, 40, 60);
            INSERT INTO STOCK VALUES (@s, 'A' || @id, 25), (@s, 'B' || @id, 5);
            INSERT INTO TAXES VALUES (@x, 'TAX ' || @id || ' 12%', 12, 12, 'N', 12);
            INSERT INTO CHARGES VALUES (@c, 'CHARGE ' || @id, 'A');
            WITH R AS (INSERT INTO PURCHASERETURN (PR_TYPE, PR_NO, PRD_DATE, SU_CODE, ST_CODE) VALUES ('R', 501, CURRENT_DATE, @su, @s) RETURNING PR_SLNO)
            INSERT INTO PURCHASERETURNDETAIL (PR_SLNO, PRD_LINENO, IT_CODE, ITC_BATCHNO, ITD_EXPDATE, PDN_QTY, PDN_RATE, TX_CODE, PDN_TAXPER, PDN_TAXAMT, ITN_MRP, ITN_ORIGINALMRP)
                SELECT PR_SLNO, 1, 'A' || @id, 'BA1', DATE '2030-01-31', 10, 20, @x, 12, 24, 30, 30 FROM R UNION ALL
                SELECT PR_SLNO, 2, 'B' || @id, 'BB1', DATE '2030-02-28', 4, 50, @x, 12, 24, 70, 70 FROM R;
            WITH R AS (INSERT INTO PURCHASERETURN (PR_TYPE, PR_NO, PRD_DATE, SU_CODE, ST_CODE) VALUES ('E', 601, CURRENT_DATE, @su, @s) RETURNING PR_SLNO)
            INSERT INTO PURCHASERETURNDETAIL (PR_SLNO, PRD_LINENO, IT_CODE, ITC_BATCHNO, ITD_EXPDATE, PDN_QTY, PDN_RATE, TX_CODE, PDN_TAXPER, PDN_TAXAMT, ITN_MRP, ITN_ORIGINALMRP)
                SELECT PR_SLNO, 1, 'A' || @id, 'BA2', DATE '2027-03-31', 3, 20, @x, 12, 7.2, 30, 30 FROM R;
            WITH R AS (INSERT INTO PURCHASERETURN (PR_TYPE, PR_NO, PRD_DATE, SU_CODE, ST_CODE) VALUES ('R', 502, CURRENT_DATE, @i, @s) RETURNING PR_SLNO)
            INSERT INTO PURCHASERETURNDETAIL (PR_SLNO, PRD_LINENO, IT_CODE, ITC_BATCHNO, ITD_EXPDATE, PDN_QTY, PDN_RATE, TX_CODE, PDN_TAXPER, PDN_TAXAMT, ITN_MRP, ITN_ORIGINALMRP)
                SELECT PR_SLNO, 1, 'B' || @id, 'BB2', DATE '2030-04-30', 2, 50, @x, 12, 12, 70, 70 FROM R;")
    End Sub

    ''' <summary>
    ''' Each call opens and closes its own connection, so no transaction spans calls.
    ''' </summary>
    Public Sub Execute(sql As String)
        Using con As New NpgsqlConnection(ConnectionString)
            con.Open()
            Command(con, sql).ExecuteNonQuery()
        End Using
    End Sub

    ' The first value of a query on this fixture's rows (@s, @su, @i, @n, @x, @c, @id as in New; @p0, @p1 ... the values).
    Public Function Scalar(sql As String, ParamArray values() As Object) As String
        Using con As New NpgsqlConnection(ConnectionString)
            con.Open()
            ' Invariant culture keeps decimals in the form "12.00" whatever the machine's locale.
            ' A query with no row or a NULL value gives "".
            Return Convert.ToString(Command(con, sql, values).ExecuteScalar(), Globalization.CultureInfo.InvariantCulture)
        End Using
    End Function

    Public Function Pending(item As String, batch As String) As Decimal
        ' The item prefix is joined to the fixture id in SQL, so Pending("A", "BA1") reads item
        ' 'A' plus the id with batch BA1. If no such line exists, Scalar gives "" and CDec throws.
        Return CDec(Scalar("SELECT PENDINGQTY FROM PENDINGRETURNLINES WHERE ST_CODE = @s AND IT_CODE = @p0 || @id AND ITC_BATCHNO = @p1", item, batch))
    End Function

    Private Function Command(con As NpgsqlConnection, sql As String, ParamArray values() As Object) As NpgsqlCommand
        Dim cmd As New NpgsqlCommand(sql, con)
        ' The fixture's named parameters are bound on every command, so any query may use them.
        For Each pair In New Dictionary(Of String, String) From {{"s", Store}, {"su", Supplier}, {"i", IgstSupplier}, {"n", SupplierName}, {"x", Tax}, {"c", Charge}, {"id", Id}}
            cmd.Parameters.AddWithValue(pair.Key, pair.Value)
        Next
        For i As Integer = 0 To values.Length - 1
            ' Extra values bind in order as p0, p1, and so on, as Pending does for the item and
            ' batch.
            cmd.Parameters.AddWithValue("p" & i, values(i))
        Next
        Return cmd
    End Function
End Class
