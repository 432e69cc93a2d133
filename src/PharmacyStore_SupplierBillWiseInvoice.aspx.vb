' Lets a user look up purchases by supplier bill number and drill down in three levels: matching
' purchases, then the items of the chosen purchase, then the batch lines of the chosen item. Each
' level is an ASP.NET repeater filled from a PharmacyStoreBLL query, with keys taken from hidden
' fields that client script sets when a row is picked. When a level has no data, its FillRepeater
' method binds an empty table, so the repeater renders no rows. Each button clears the levels
' below the one it loads, so no grid shows data from an earlier selection.
Imports System.Data
Imports System.Reflection
Imports Cylaza.Mediware.CAS.Domain

Partial Class PharmacyStore_SupplierBillWiseInvoice
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    ''' <summary>
    ''' Shared instance used for the session check and script registration; the other methods create
    ''' their own GenFunction for logging.
    ''' </summary>
    Dim objGenFun As New GenFunction
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        objGenFun.CheckSession()
        ' These client-side table setup scripts are registered on every load, postbacks included,
        ' not only the first request.
        objGenFun.RunScript(Me, "SetDataTable();", True)
        objGenFun.RunScript(Me, "SetDataTablePur();", True)
        objGenFun.RunScript(Me, "SetDataTablePurindetl();", True)
        If Not Page.IsPostBack Then
            Try

                ' If the settings table has no rows, Rows(0) throws, and the three fill calls
                ' below are skipped; only the log entry remains.
                Dim dtable As DataTable = (New PharmacyStoreBLL).GetInventorySettingsForHospital()
                hidHospitalRateRound.Value = dtable.Rows(0).Item("HON_DECIMAL")
                Call FillRepeaterSup()
                Call FillRepeaterPur()
                Call FillRepeaterPurindetl()

            Catch ex As Exception
                Dim objGenfunc As New GenFunction
                ' The log line carries the method name, the exception message and the raw request
                ' URL.
                objGenfunc.AddToLogFile("Method : " & (MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl), ex, "", "")

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Binds a table with column names but no rows, so the repeater renders no rows. Returns True
    ''' on success and False if binding throws; no caller reads the result.
    ''' </summary>
    Private Function FillRepeaterSup() As Boolean
        FillRepeaterSup = False

        Try
            Dim dtb As DataTable
            dtb = New DataTable()
            dtb.Columns.Add("Pur#")
            dtb.Columns.Add("Pur. Date")
            dtb.Columns.Add("Supplier")
            dtb.Columns.Add("Bill#")
            dtb.Columns.Add("Bill Date")

            rptList.DataSource = dtb
            rptList.DataBind()
            FillRepeaterSup = True
        Catch ex As Exception
            Dim objGenfunc As New GenFunction
            objGenfunc.AddToLogFile("Method : " & (MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl), ex, "", "")

        End Try

    End Function
    ''' <summary>
    ''' Same empty-bind pattern for the item list of a purchase.
    ''' </summary>
    Private Function FillRepeaterPur() As Boolean
        FillRepeaterPur = False

        Try
            Dim dtb As DataTable
            dtb = New DataTable()
            dtb.Columns.Add("SLno")
            dtb.Columns.Add("Type")
            dtb.Columns.Add("PO Doc#")
            dtb.Columns.Add("PO Date")
            dtb.Columns.Add(" Item")
            dtb.Columns.Add("Unit")
            dtb.Columns.Add("Tax A/C")

            rptpurlist.DataSource = dtb
            rptpurlist.DataBind()
            FillRepeaterPur = True
        Catch ex As Exception
            Dim objGenfunc As New GenFunction
            objGenfunc.AddToLogFile("Method : " & (MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl), ex, "", "")

        End Try

    End Function
    ''' <summary>
    ''' Same empty-bind pattern for the batch-level grid.
    ''' </summary>
    Private Function FillRepeaterPurindetl() As Boolean
        FillRepeaterPurindetl = False

        Try
            Dim dtb As DataTable
            dtb = New DataTable()
            dtb.Columns.Add("Batch#")
            dtb.Columns.Add("Exp Date")
            dtb.Columns.Add("Qty")
            dtb.Columns.Add("Free Qty")
            dtb.Columns.Add("Rate")
            dtb.Columns.Add("Tax Amt")
            dtb.Columns.Add("Dis Amt")
            dtb.Columns.Add("Value")
            dtb.Columns.Add("MRP")
            dtb.Columns.Add("Original MRP")
            dtb.Columns.Add("Bar Code")
            rptpurindetail.DataSource = dtb
            rptpurindetail.DataBind()
            FillRepeaterPurindetl = True
        Catch ex As Exception
            Dim objGenfunc As New GenFunction
            objGenfunc.AddToLogFile("Method : " & (MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl), ex, "", "")

        End Try

    End Function
    ''' <summary>
    ''' Fills the top grid with purchases matching the entered bill number within the current store.
    ''' </summary>
    Private Sub Loadsupplier()
        Dim dvtable As New DataTable
        Dim objBLL As New PharmacyStoreBLL
        Dim objGenfunc As New GenFunction
        Dim storeid As String = ""
        Dim billno As String = ""
        Try

            ' An empty bill number, or one of spaces only, shows a warning and the empty list, and
            ' looks nothing up.
            billno = txtbillno.Text.Trim
            If billno = "" Then
                objGenFun.RunScript(Me, "ShowError('Warning','Please enter  bill#');", True)
                FillRepeaterSup()
                Exit Sub
            End If
            ' The store key comes from session, so the same bill number can give different results
            ' per store.
            storeid = Session("StoreCounter")

            dvtable = objBLL.GetSupdetails(billno, storeid)

            ' A lookup with no rows falls back to the empty-table binding.
            If dvtable.Rows.Count > 0 Then


                rptList.DataSource = dvtable
                rptList.DataBind()

            Else
                FillRepeaterSup()
            End If
        Catch ex As Exception
            objGenfunc.AddToLogFile("Method : " & (MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl), ex, "", "")

        End Try

    End Sub
    ''' <summary>
    ''' Loads the items of the purchase whose serial number the client wrote into hdnslno.
    ''' </summary>
    Private Sub LoadPurchasedetails()
        Dim dvtable As New DataTable
        Dim objBLL As New PharmacyStoreBLL
        Dim objGenfunc As New GenFunction
        Dim slno As String = ""
        Try
            slno = hdnslno.Value.Trim()
            dvtable = objBLL.GetPuchaseDetails(slno)

            If dvtable.Rows.Count > 0 Then

                rptpurlist.DataSource = dvtable
                rptpurlist.DataBind()

            Else


                ' Clears the grid first, then binds the empty table instead of leaving the
                ' previous rows.
                rptpurlist.DataSource = Nothing
                rptpurlist.DataBind()
                FillRepeaterPur()

            End If
            ' The selected item name is HTML-encoded so it is shown as text inside the heading
            ' markup.
            purchhead.InnerHtml = "Purchase Details" + "<label style='color:red;'>(" & Server.HtmlEncode(hdnitname.Value) & ")"
        Catch ex As Exception
            objGenfunc.AddToLogFile("Method : " & (MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl), ex, "", "")

        End Try

    End Sub
    ''' <summary>
    ''' Loads batch lines for one item; all five keys come from hidden fields set on the client.
    ''' </summary>
    Private Sub LoadPurchaseindetails()
        Dim dvtable As New DataTable
        Dim objBLL As New PharmacyStoreBLL
        Dim objGenfunc As New GenFunction
        Dim purslno As String = ""
        Dim type As String = ""
        Dim docno As String = ""
        Dim itcode As String = ""
        Dim pdcdoctype As String = ""
        Try
            purslno = hdnpurslno.Value.Trim()
            type = hdntype.Value.Trim()
            docno = hdndocno.Value.Trim()
            itcode = hdnitcode.Value.Trim()
            pdcdoctype = hdnpdcdoctype.Value.Trim()
            ' Arguments go in this order: purchase serial, type, document number, item code,
            ' document type.
            dvtable = objBLL.GetPuchaseinDetails(purslno, type, docno, itcode, pdcdoctype)

            If dvtable.Rows.Count > 0 Then

                rptpurindetail.DataSource = dvtable
                rptpurindetail.DataBind()
            Else


                rptpurindetail.DataSource = Nothing
                rptpurindetail.DataBind()
                FillRepeaterPurindetl()
            End If
        Catch ex As Exception
            objGenfunc.AddToLogFile("Method : " & (MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl), ex, "", "")

        End Try

    End Sub
    ''' <summary>
    ''' Reloads the purchase list, then empties both lower grids, so a new search never shows items
    ''' or batches of an earlier purchase.
    ''' </summary>
    Protected Sub btndisplay_ServerClick(sender As Object, e As EventArgs) Handles btndisplay.ServerClick
        Call FillRepeaterSup()
        rptList.DataSource = Nothing
        rptList.DataBind()
        Call Loadsupplier()
        rptpurindetail.DataSource = Nothing
        rptpurindetail.DataBind()
        Call FillRepeaterPurindetl()
        rptpurlist.DataSource = Nothing
        rptpurlist.DataBind()
        Call FillRepeaterPur()

    End Sub
    ''' <summary>
    ''' Batch lines belong to the previous item, so they are cleared before the new item list is
    ''' loaded.
    ''' </summary>
    Protected Sub btnpurchasedisp_ServerClick(sender As Object, e As EventArgs) Handles btnpurchasedisp.ServerClick
        rptpurindetail.DataSource = Nothing
        rptpurindetail.DataBind()
        Call FillRepeaterPurindetl()
        Call LoadPurchasedetails()
    End Sub
    ''' <summary>
    ''' Only the batch grid changes here; the purchase and item grids keep their current rows.
    ''' </summary>
    Protected Sub btnpurchaseindisp_ServerClick(sender As Object, e As EventArgs) Handles btnpurchaseindisp.ServerClick
        Call LoadPurchaseindetails()
    End Sub
    ''' <summary>
    ''' Protected so page markup can call it for each bound row. A DBNull value gives an empty
    ''' string; any other value is formatted as two-digit day, two-digit month and four-digit year,
    ''' separated by slashes.
    ''' </summary>
    Protected Function DateNULLcheck(ByVal ObjDate) As String
        DateNULLcheck = ""
        If IsDBNull(ObjDate) = True Then
            DateNULLcheck = ""
        Else

            Dim genfun As New GenFunction
            DateNULLcheck = (genfun.GetDateString(ObjDate, "dd/MM/yyyy"))
        End If

    End Function
End Class
