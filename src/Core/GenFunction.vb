Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.Hosting
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>Helpers that the hospital system's pages share.</summary>
    Public Class GenFunction
        ''' <summary>Sends a visitor with no signed-in user to the sign-in page named in the settings.</summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session("UserCode") Is Nothing Then
                context.Response.Redirect(ConfigurationManager.AppSettings("SignInPage"))
            End If
        End Sub

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Parses text written in exactly that format; False when it doesn't fit.</summary>
        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        ''' <summary>Appends the message and the exception to the log file named in the settings.</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception)
            File.AppendAllText(HostingEnvironment.MapPath(ConfigurationManager.AppSettings("LogFile")),
                               Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & Environment.NewLine & ex.ToString() & Environment.NewLine)
        End Sub

        ''' <summary>Has the browser run the script once the page's controls are loaded.</summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String)
            RunScript(page, script, True)
        End Sub

        ''' <summary>
        ''' Has the browser run the script after the page's controls (isStartupScript True) or before
        ''' them (False), on full and partial postbacks alike.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal isStartupScript As Boolean)
            If isStartupScript Then
                ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, True)
            Else
                ScriptManager.RegisterClientScriptBlock(page, page.GetType(), script, script, True)
            End If
        End Sub
    End Class
End Namespace
