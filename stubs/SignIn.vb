''' <summary>
''' STAND-IN for the sign-in of the larger hospital program, which is not here. It asks for the
''' store counter, puts it into Session("StoreCounter") and sends the browser on to the Supplier
''' Bill Wise Invoice page. It checks no password and makes up no user.
''' </summary>
Public Class SignInStandIn
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim storeCounter As String = context.Request.Form("StoreCounter")
        If Not String.IsNullOrEmpty(storeCounter) Then
            context.Session("StoreCounter") = storeCounter
            context.Response.Redirect("~/PharmacyStore/SupplierBillWiseInvoice.aspx", False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body>" &
            "<form method=""post""><label for=""StoreCounter"">Store counter</label> " &
            "<input id=""StoreCounter"" name=""StoreCounter"" /> <input type=""submit"" value=""Sign in"" /></form></body></html>")
    End Sub
End Class
