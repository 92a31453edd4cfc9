Imports System.IO.Path
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports CefSharp.WinForms
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Visible only inside Form1. Pairs a control with the grid cell and span it had before a
    ''' resize. The properties are plain auto-properties with no checks, so a zero or negative span
    ''' is stored exactly as given.
    ''' </summary>
    Private Class ControlPosition
        ''' <summary>
        ''' Holds a reference to the live control itself, so changes made through it act on the
        ''' control on the form.
        ''' </summary>
        Public Property Control As Control
        ''' <summary>
        ''' The column the control was in previously to the form being resized.
        ''' </summary>
        Public Property OldColumn As Integer
        ''' <summary>
        ''' The row the control was in previously to the form being resized.
        ''' </summary>
        Public Property OldRow As Integer
        ''' <summary>
        ''' The column span of the control previously to the form being resized.
        ''' </summary>
        Public Property OldColumnSpan As Integer
        ''' <summary>
        ''' The row span of the control previously to the form being resized.
        ''' </summary>
        Public Property OldRowSpan As Integer
    End Class

End Class
