Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Reads the pharmacy store's settings, purchase bills, purchase lines and batches from
    ''' PostgreSQL, on the PharmacyStore connection string of web.config.
    ''' </summary>
    Public Class PharmacyStoreBLL

        ''' <summary>The hospital's inventory settings; HON_DECIMAL is the number of decimals shown.</summary>
        Public Function GetInventorySettingsForHospital() As DataTable
            Return Fill("SELECT hon_decimal FROM hospital")
        End Function

        ''' <summary>The purchase bills of one store counter whose supplier bill number is billno.</summary>
        Public Function GetSupdetails(ByVal billno As String, ByVal storeid As String) As DataTable
            Return Fill("SELECT p.puc_slno, s.suc_name, p.pu_no, p.pud_date, p.puc_billno, p.pud_billdate, p.pun_amount" &
                        " FROM purchase p JOIN supplier s ON s.su_code = p.su_code" &
                        " WHERE p.puc_billno = @billno AND p.puc_storecounter = @storeid ORDER BY p.puc_slno",
                        New NpgsqlParameter("billno", billno), New NpgsqlParameter("storeid", storeid))
        End Function

        ''' <summary>The lines of one purchase, one row a line however many batches it has.</summary>
        Public Function GetPuchaseDetails(ByVal slno As String) As DataTable
            Return Fill("SELECT DISTINCT d.puc_slno, d.pdc_type, d.pdc_docno AS docno, d.it_code, d.pdc_doctype, d.pdd_docdt," &
                        " i.itc_desc, i.itc_uom AS uom, t.txc_desc" &
                        " FROM purchase_detail d JOIN item i ON i.it_code = d.it_code JOIN tax t ON t.tx_code = d.tx_code" &
                        " WHERE d.puc_slno = @slno ORDER BY d.pdc_type, docno, d.it_code, d.pdc_doctype",
                        New NpgsqlParameter("slno", slno))
        End Function

        ''' <summary>The batches of one purchase line, matched on all five of its keys.</summary>
        Public Function GetPuchaseinDetails(ByVal purslno As String, ByVal type As String, ByVal docno As String, ByVal itcode As String, ByVal pdcdoctype As String) As DataTable
            Return Fill("SELECT b.itc_batchno, b.itd_expdate, d.pdn_qty, d.pdn_free, d.pdn_rate, d.pdn_taxamt, d.pdn_disamt," &
                        " d.pdn_value AS value, b.itn_mrp, b.itn_originalmrp, d.pdn_barcode" &
                        " FROM purchase_detail d JOIN item_batch b ON b.it_code = d.it_code AND b.itc_batchno = d.itc_batchno" &
                        " WHERE d.puc_slno = @purslno AND d.pdc_type = @type AND d.pdc_docno = @docno" &
                        " AND d.it_code = @itcode AND d.pdc_doctype = @pdcdoctype ORDER BY b.itc_batchno",
                        New NpgsqlParameter("purslno", purslno), New NpgsqlParameter("type", type), New NpgsqlParameter("docno", docno),
                        New NpgsqlParameter("itcode", itcode), New NpgsqlParameter("pdcdoctype", pdcdoctype))
        End Function

        Private Function Fill(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As DataTable
            Dim table As New DataTable
            Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("PharmacyStore").ConnectionString)
                Using adapter As New NpgsqlDataAdapter(sql, connection)
                    adapter.SelectCommand.Parameters.AddRange(parameters)
                    adapter.Fill(table)
                End Using
            End Using
            Return table
        End Function
    End Class
End Namespace
