Imports System.Web

Namespace ASP
''' <summary>
''' The application class of the site; the site has no Global.asax code of its own.
''' </summary>
Public Class global_asax
    Inherits HttpApplication
End Class
End Namespace
