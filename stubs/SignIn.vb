' Stand-in for the product's sign-in, which is not part of this page. It takes a user code (form or
' query), looks the user up in the USERS table, fills the Session keys the page reads and returns
' to the page it came from. An unknown code is refused. It checks no password.
Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.Domain

Public Class SignInStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = If(context.Request("ReturnUrl"), "")
        If Not returnUrl.StartsWith("/") Then returnUrl = "/Indent/StoreNewRequisition.aspx?Type=ST"
        Dim userCode As String = If(context.Request("UserCode"), "").Trim()
        Dim message As String = ""
        If userCode <> "" Then
            Dim dt As DataTable = Query("SELECT U.US_CODE, U.USC_NAME, U.MH_CODE, C.MHC_DESC, U.OU_CODE, O.OUC_DESC, U.USC_PHOUTLET, P.OUC_DESC AS PHNAME FROM USERS U JOIN CLINIC C ON C.MH_CODE=U.MH_CODE JOIN OUTLET O ON O.OU_CODE=U.OU_CODE LEFT JOIN OUTLET P ON P.OU_CODE=U.USC_PHOUTLET WHERE U.US_CODE=@us", "@us", userCode)
            If dt.Rows.Count > 0 Then
                Dim row As DataRow = dt.Rows(0)
                With context.Session
                    .Item("UserCode") = row("US_CODE") : .Item("UserName") = row("USC_NAME")
                    .Item("HoCode") = row("MH_CODE") : .Item("HoName") = row("MHC_DESC")
                    .Item("OutletCode") = row("OU_CODE") : .Item("IndentOutletCode") = row("OU_CODE") : .Item("IndentOutletName") = row("OUC_DESC")
                    .Item("PHCode") = row("USC_PHOUTLET").ToString() : .Item("PHOUTLET") = row("PHNAME").ToString()
                End With
                context.Response.Redirect(returnUrl, False)
                Return
            End If
            message = "<p>Unknown user code.</p>"
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post"" action=""?ReturnUrl=" & HttpUtility.UrlEncode(returnUrl) & """>" & message &
                               "<label>User code <input name=""UserCode"" autofocus /></label> <input type=""submit"" value=""Sign in"" /></form></body></html>")
    End Sub
End Class
