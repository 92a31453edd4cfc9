''' <summary>
''' A dialog that edits a NoteBox's long text in a RichTextBox. Button1 writes the text back,
''' refreshes the box and closes; the trackbar sets window opacity as a percentage.
''' </summary>
Public Class Notes
    Public toEdit As NoteBox
    Public Sub New(xnote As NoteBox)
        InitializeComponent()
        toEdit = xnote
        RichTextBox1.Text = toEdit.BoxInfo.Xml_Long
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        toEdit.BoxInfo.Xml_Long = RichTextBox1.Text
        toEdit.UpdateUi()
        Me.Close()
    End Sub

    Private Sub Track_Transparency_ValueChanged(sender As Object, e As EventArgs) Handles Track_Transparency.ValueChanged
        Me.Opacity = Track_Transparency.Value / 100
    End Sub
End Class
