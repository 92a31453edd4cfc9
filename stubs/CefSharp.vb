' Stand-in for CefSharp (the Chromium browser control), which cannot run here and no registry
' serves. It holds only the members the program calls: Cef.Initialize, CefSettings with its
' CefCommandLineArgs, and a ChromiumWebBrowser control that shows the address it was given. It
' browses nothing.
Namespace Global.CefSharp
    Public NotInheritable Class Cef
        Public Shared Function Initialize(settings As WinForms.CefSettings) As Boolean
            Return True
        End Function
    End Class
End Namespace

Namespace Global.CefSharp.WinForms
    Public Class CefSettings
        Public ReadOnly Property CefCommandLineArgs As New Dictionary(Of String, String)
    End Class

    Public Class ChromiumWebBrowser
        Inherits Label

        Public Sub New(address As String)
            Text = address
            Dock = DockStyle.Fill
            TextAlign = ContentAlignment.MiddleCenter
        End Sub
    End Class
End Namespace
