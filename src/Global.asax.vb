Imports System.ComponentModel

Public Class [Global]
    Inherits System.Web.HttpApplication

    ''' <summary>
    ''' ASP.NET may create several instances of this class to serve concurrent requests. Any
    ''' field added here is per instance, not shared across the application.
    ''' </summary>
    Public Sub New()
        MyBase.new()

        '  This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    '  Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    '  NOTE: The following procedure is required by the Component Designer
    '  It can be modified using the Component Designer.  Do not modify it
    '  using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
        '  Application is starting up.

    End Sub

    Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
        '  Session is starting up.

    End Sub

    Sub Application_BeginRequest(ByVal sender As Object, ByVal e As EventArgs)
        '  Start of HTTP request.

    End Sub

    Sub Application_AuthenticateRequest(ByVal sender As Object, ByVal e As EventArgs)
        '  Attempt to obtain security credentials.
    End Sub

    ''' <summary>
    ''' This handler does nothing. Unhandled exceptions, such as a SOAP fault from the page's
    ''' button handler, go to the default ASP.NET error handling.
    ''' </summary>
    Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)
        '  EventHandler Error Occurs.

    End Sub

    Sub Session_End(ByVal sender As Object, ByVal e As EventArgs)
        '  Session has ended.

    End Sub

    Sub Application_End(ByVal sender As Object, ByVal e As EventArgs)
        '  Application has ended.

    End Sub

End Class
