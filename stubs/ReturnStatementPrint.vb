' STAND-IN for the larger program's report renderer: shows one saved return statement (slno in the query string),
' header and lines read through PharmacyStoreBLL, and asks the browser to print it.
Imports Cylaza.Sysatro.CAS.Core

Public Class ReturnStatementPrint
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim slno As String = context.Request.QueryString("slno")
        Dim bll As New PharmacyStoreBLL
        Dim master As DataTable = bll.GetReturnStatementList(Nothing, "", slno)
        Dim html As New Text.StringBuilder("<!DOCTYPE html><html><head><title>Return Statement</title></head><body onload=""window.print()"">")
        If master.Rows.Count = 0 Then
            html.Append("<p>Statement not found</p>")
        Else
            Dim m As DataRow = master.Rows(0)
            html.AppendFormat("<h2>Return Statement {0}</h2><p>Supplier: {1}<br/>Date: {2:dd/MM/yyyy}<br/>Ref #: {3} of {4:dd/MM/yyyy}<br/>Status: {5}</p>",
                              m("cR_NO"), HttpUtility.HtmlEncode(m("SUC_NAME")), m("cRD_DATE"), HttpUtility.HtmlEncode(m("CRC_BILLNO")), m("CRD_BILLDT"), m("status"))
            html.Append("<table border=""1"" cellpadding=""4""><tr><th>Type</th><th>Doc #</th><th>Item</th><th>Batch</th><th>Qty</th><th>CN</th><th>Replaced</th><th>Rejected</th><th>Amount</th></tr>")
            For Each d As DataRow In bll.GetSavedReturnStatement(slno).Rows
                html.AppendFormat("<tr><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td>{4}</td><td>{5}</td><td>{6}</td><td>{7}</td><td>{8}</td></tr>",
                                  d("TypeString"), d("DocNo"), HttpUtility.HtmlEncode(d("ItName")), HttpUtility.HtmlEncode(d("BatchNo")), d("Qty"), d("CrnQty"), d("RpnQty"), d("RjnQty"), d("RpAmount"))
            Next
            html.AppendFormat("</table><p>CN amount: {0}<br/>Replaced amount: {1}<br/>Rejected amount: {2}<br/>Other charges: {3}<br/>Net amount: {4}</p>",
                              m("CRN_CRAMT"), m("CRN_REPAMT"), m("CRN_REJAMT"), m("CRN_OTHERMOUNT"), m("CRN_Amount"))
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write(html.Append("</body></html>").ToString())
    End Sub

End Class
