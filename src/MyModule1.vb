' An HTTP module that stores the application it is given, so that application's LogRequest events
' reach OnLogRequest, whose body is empty.
Imports System.Web.Mail
Imports System.Web

Public Class MyModule1
    Implements IHttpModule
    Private WithEvents _context As HttpApplication

    Public Sub Dispose() Implements System.Web.IHttpModule.Dispose
    End Sub

    Public Sub Init(ByVal context As HttpApplication) Implements System.Web.IHttpModule.Init
        ' Assigning the WithEvents field is what attaches OnLogRequest to this application's
        ' LogRequest event.
        _context = context
    End Sub


    Public Sub OnLogRequest(ByVal source As Object, ByVal e As EventArgs) Handles _context.LogRequest

    End Sub
End Class
