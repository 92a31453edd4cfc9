Namespace My
    ' The application framework starts Form1 as its main form, so Form1's default instance is the
    ' window that every part reaches as Form1.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DND_HP.Form1
        End Sub
    End Class
End Namespace
