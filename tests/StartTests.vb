''' <summary>
''' Checks that start-up loads the sample sheet: the title, the main window, six attribute displays,
''' and non-empty resource, feature and note panels.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartLoadsTheSampleSheet()
        OnUi(Sub()
                 Assert.Equal("Aldric Vane", Form1.Text)
                 Assert.Same(Window, Form1)
                 Assert.Equal(6, Form1.AttributesPage.Controls.OfType(Of AttributeDisplay).Count)
                 Assert.NotEmpty(Form1.Flow_ResCombatDisp.Controls.OfType(Of ResourceBox))
                 Assert.NotEmpty(Form1.Flow_FeatureDisp.Controls.OfType(Of FeatureBox))
                 Assert.NotEmpty(Form1.Flow_NotesDisp.Controls.OfType(Of NoteBox))
             End Sub)
    End Sub
End Class
