''' <summary>
''' The Supplier Bill Wise Invoice page as a user runs it, served by run.sh test on its own database.
''' Each test starts from the same rows: two decimals; bill INV-9 of store counter SC1 (P1, two
''' lines, the first with two batches), the same bill# at store SC2 (P2) and bill INV-10 at SC1 (P3).
''' </summary>
Public Class SupplierBillWiseInvoiceTests
    ''' <summary>
    ''' Connection string of the test database, used only by Execute to seed rows directly, apart
    ''' from the site's own PharmacyStore connection.
    ''' </summary>
    Private Shared ReadOnly Database As String = Environment.GetEnvironmentVariable("TEST_DATABASE")
    Private ReadOnly _page As New PageClient

    ''' <summary>
    ''' Seeds fresh data before each test so no test sees another's rows; TRUNCATE empties all seven
    ''' tables in one statement before any insert.
    ''' </summary>
    Public Sub New()
        Execute("TRUNCATE hospital, supplier, tax, item, item_batch, purchase, purchase_detail")
        Insert("hospital", "H1", 2)
        Insert("supplier", "S1", "ABC PHARMA DISTRIBUTORS")
        Insert("supplier", "S2", "XYZ MEDICALS")
        Insert("tax", "T5", "GST 5%")
        Insert("item", "I1", "PARACETAMOL TABLET", "STRIP")
        Insert("item", "I2", "AMOXICILLIN CAPSULE", "BOTTLE")
        Insert("item_batch", "I1", "B001", #3/5/2027#, 25.5D, 26D)
        Insert("item_batch", "I1", "B002", #6/30/2027#, 25.5D, 25.5D)
        Insert("item_batch", "I2", "C001", #1/31/2028#, 110D, 115D)
        ' P1's amount 12345.678 is expected back as "12345.68", rounded to the two decimals set in
        ' the hospital row above.
        Insert("purchase", "P1", "PU-101", #12/1/2026#, "S1", "INV-9", #11/30/2026#, 12345.678D, "SC1")
        Insert("purchase", "P2", "PU-102", #12/2/2026#, "S2", "INV-9", #12/1/2026#, 500D, "SC2")
        Insert("purchase", "P3", "PU-103", #12/3/2026#, "S2", "INV-10", #12/2/2026#, 700D, "SC1")
        Insert("purchase_detail", "P1", "PO", "D1", "I1", "GRN", #11/20/2026#, "T5", "B001", 10D, 1D, 20.5D, 10.25D, 2D, 205D, "0001234")
        Insert("purchase_detail", "P1", "PO", "D1", "I1", "GRN", #11/20/2026#, "T5", "B002", 5D, 0D, 20.5D, 5.125D, 0D, 102.5D, "0001235")
        ' Passing Nothing here stores a NULL document date, which the line list shows as an empty
        ' cell.
        Insert("purchase_detail", "P1", "PO", "D2", "I2", "GRN", Nothing, "T5", "C001", 3D, 0D, 99D, 14.85D, 1D, 296D, "0009999")
    End Sub

    Private Shared Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Using connection As New NpgsqlConnection(Database)
            connection.Open()
            Using command As New NpgsqlCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
                Next
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Private Shared Sub Insert(ByVal table As String, ByVal ParamArray values() As Object)
        Execute("INSERT INTO " & table & " VALUES (" & String.Join(", ", Enumerable.Range(0, values.Length).Select(Function(i) "@p" & i)) & ")", values)
    End Sub

    ''' <summary>
    ''' SignIn puts the counter into the session cookie that the GET then carries; the GET also
    ''' loads the form fields that later postbacks send back.
    ''' </summary>
    Private Sub OpenSignedIn(ByVal storeCounter As String)
        _page.SignIn(storeCounter)
        Assert.Equal(HttpStatusCode.OK, _page.Get(PageClient.PagePath).StatusCode)
    End Sub

    ''' <summary>
    ''' Sets the Bill# box, then posts as the display button would inside UpdatePanel1.
    ''' </summary>
    Private Sub Search(ByVal billNo As String)
        _page.SetField("txtbillno", billNo)
        _page.PartialPostBack("btndisplay")
    End Sub

    <Fact>
    Public Sub Open_ShowsTheThreeListsAndTheDecimalsSetting()
        OpenSignedIn("SC1")

        For Each header As String In {"<th>Sl#</th>", "<th>SLno</th>", "<th>Batch#</th>"}
            Assert.Contains(header, _page.Html)
        Next
        Assert.Matches("Bill#</label>\s*</td>\s*<td>\s*<input [^>]*name=""txtbillno""", _page.Html)
        Assert.Contains("id=""hidHospitalRateRound"" type=""hidden"" value=""2""", _page.Html)
    End Sub

    <Fact>
    Public Sub Open_WithoutSigningIn_EndsAtTheSignInPage()
        ' With no session the page redirects; HttpClient follows redirects, so LastUrl ends at the
        ' sign-in handler.
        _page.Get(PageClient.PagePath)

        Assert.Equal("/Account/SignIn.aspx", _page.LastUrl.AbsolutePath)
        Assert.Contains("name=""StoreCounter""", _page.Html)
    End Sub

    <Fact>
    Public Sub Open_WithoutSettingsRow_LogsPageLoadAndLeavesListsUnbound()
        Execute("DELETE FROM hospital")
        Dim log As String = Path.Combine(Environment.GetEnvironmentVariable("TEST_SITE_DIR"), "App_Data", "ErrorLog.txt")
        ' Counts matching log entries rather than checking existence, because the log file is
        ' appended to across runs.
        Dim pageLoadErrors As Func(Of Integer) = Function() If(File.Exists(log), Regex.Matches(File.ReadAllText(log), "Method : Page_Load , Exception: There is no row at position 0\.").Count, 0)
        Dim before As Integer = pageLoadErrors()

        OpenSignedIn("SC1")

        Assert.DoesNotContain("<table id=""tblSupplier""", _page.Html)
        Assert.True(pageLoadErrors() > before)
    End Sub

    <Fact>
    Public Sub Search_ListsThatStoresBillsOnly_AndAnUnknownBillShowsTheEmptyList()
        OpenSignedIn("SC1")

        ' The padding tests that the bill number is trimmed; P2 shares INV-9 but belongs to SC2,
        ' and P3 has another bill number, so only P1 remains.
        Search(" INV-9 ")

        Dim bill As KeyValuePair(Of String, String()) = Assert.Single(_page.Rows("tblSupplier"))
        Assert.Equal("<tr class=""TableData"" data-slno='P1' data-itname='Abc Pharma Distributors'>", bill.Key)
        ' Dates show as dd/MM/yyyy and the supplier name comes back in title case.
        Assert.Equal({"1", "PU-101", "01/12/2026", "Abc Pharma Distributors", "INV-9", "30/11/2026", "12345.68"}, bill.Value)

        Search("NO-SUCH-BILL")

        Assert.Contains("<table id=""tblSupplier""", _page.Html)
        Assert.Empty(_page.Rows("tblSupplier"))
    End Sub

    <Fact>
    Public Sub Search_WithEmptyBillNo_WarnsThroughShowError()
        OpenSignedIn("SC1")

        Search("")

        ' The double space is part of the page's exact message text.
        Assert.Contains(_page.Scripts, Function(script) script.Contains("ShowError('Warning','Please enter  bill#');"))
        Assert.Contains(_page.Scripts, Function(script) script.Contains("SetDataTable();"))
        Assert.Empty(_page.Rows("tblSupplier"))
    End Sub

    <Fact>
    Public Sub PickingABill_ListsItsLinesOnceEach()
        OpenSignedIn("SC1")
        Search("INV-9")

        ' These hidden fields are the ones a row click fills from the row's data-slno and
        ' data-itname.
        _page.SetField("hdnslno", "P1")
        _page.SetField("hdnitname", "Abc Pharma Distributors")
        _page.PartialPostBack("btnpurchasedisp")

        Assert.Contains("Purchase Details<label style='color:red;'>(Abc Pharma Distributors)", _page.Html)
        Dim lines As List(Of KeyValuePair(Of String, String())) = _page.Rows("tblPurchase")
        ' P1 has three detail rows, but D1's two batches collapse under DISTINCT, leaving two
        ' lines.
        Assert.Equal(2, lines.Count)
        Assert.Equal({"1", "PO", "D1", "20/11/2026", "Paracetamol Tablet", "STRIP", "GST 5%"}, lines(0).Value)
        Assert.Equal({"2", "PO", "D2", "", "Amoxicillin Capsule", "BOTTLE", "GST 5%"}, lines(1).Value)
        Assert.Matches("data-slno='P1' data-type='PO'\s+data-docno='D2' data-itcode='I2'\s+data-pdcdoctype='GRN'", lines(1).Key)
    End Sub

    <Fact>
    Public Sub PickingALine_ListsThatLinesBatchesOnly()
        OpenSignedIn("SC1")
        Search("INV-9")
        ' These five fields carry the keys that GetPuchaseinDetails matches on.
        For Each key As String() In {({"hdnpurslno", "P1"}), ({"hdntype", "PO"}), ({"hdndocno", "D1"}), ({"hdnitcode", "I1"}), ({"hdnpdcdoctype", "GRN"})}
            _page.SetField(key(0), key(1))
        Next

        _page.PartialPostBack("btnpurchaseindisp")

        Dim batches As List(Of KeyValuePair(Of String, String())) = _page.Rows("tblPurchaseIn")
        Assert.Equal(2, batches.Count)
        ' Numbers come back with two decimals, e.g. quantity 10 as "10.00"; the batch columns come
        ' from item_batch and the rest from the purchase line.
        Assert.Equal({"B001", "05/03/2027", "10.00", "1.00", "20.50", "10.25", "2.00", "205.00", "25.50", "26.00", "0001234"}, batches(0).Value)
        Assert.Equal("B002", batches(1).Value(0))
    End Sub
End Class
