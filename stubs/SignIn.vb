' Stand-in for the hospital system's sign-in and main window, which are not part of this project.
' GET shows a form; POST puts the codes typed into the session, checking nothing, and shows a
' window whose one button opens the screen in a jQuery UI dialog holding iframe#CallingPageDiv.
Imports System.Web
Imports System.Web.SessionState

Public Class SignInStub
    Implements IHttpHandler, IRequiresSessionState

    Private Shared ReadOnly Fields() As String = {"UserCode", "UserName", "HoCode", "LbCode"}

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim page As String = "<!DOCTYPE html><html><head><title>Hospital</title>" &
            "<link rel=""stylesheet"" href=""/javascript/jquery-ui/themes/base/jquery-ui.min.css"" />" &
            "<script src=""/javascript/jquery/jquery.min.js""></script><script src=""/javascript/jquery-ui/jquery-ui.min.js""></script></head><body>"
        If context.Request.HttpMethod = "POST" Then
            For Each key As String In Fields
                context.Session(key) = context.Request.Form(key)
            Next
            page &= "<input type=""button"" id=""btnOpen"" value=""Outside Lab Delivery Marking"" onclick=""$('#CallingPageDiv').dialog({ title: this.value, width: 1150, height: 650 })" &
                ".css('width', '100%').attr('src', '/LabResult/OutsideLabDeliveryMarking.aspx?Module=LR');"" />" &
                "<div style=""display: none""><iframe id=""CallingPageDiv"" style=""border: 0px""></iframe></div>"
        Else
            page &= "<form method=""post"">"
            For Each key As String In Fields
                page &= "<p>" & key & " <input type=""text"" name=""" & key & """ /></p>"
            Next
            page &= "<input type=""submit"" value=""Sign in"" /></form>"
        End If
        context.Response.Write(page & "</body></html>")
    End Sub
End Class
