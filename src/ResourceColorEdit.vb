''' <summary>
''' Shows the four colours of an XmlResourceGroup, stored under the keys mainon, mainoff, extraon
''' and extraoff, as button back colours, and writes edits back to the group. The isReady flag flips
''' the direction of the Cols indexer. Before the constructor finishes, reads come from ResInfo and
''' writes go to the button, so ReadColors paints the stored colours onto the buttons. Afterwards,
''' reads come from the button and writes go to ResInfo, so a click copies the new colour into the
''' group.
''' </summary>
Public Class ResourceColorEdit
    Public ResInfo As XmlResourceGroup
    Public isReady As Boolean = False
    Public ColButtons As New Dictionary(Of Button, String)
    Public Event ColorChanged(ByVal sender As Object)

    Public Sub New(xinfo As XmlResourceGroup)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ResInfo = xinfo
        ColButtons = New Dictionary(Of Button, String) _
            From {
                {Button_MainOn, "mainon"},
                {Button_MainOff, "mainoff"},
                {Button_ExtraOn, "extraon"},
                {Button_ExtraOff, "extraoff"}
            }
        ReadColors()
        isReady = True
    End Sub

    Public Overrides Property Text As String
        Get
            Return GroupBox1.Text
        End Get
        Set(value As String)
            GroupBox1.Text = value
        End Set
    End Property

    Public Sub ReadColors()
        ColButtons.Keys.ToList.ForEach(Sub(x) Cols(x) = Cols(x))
    End Sub

    Default Public Property Cols(key As Button) As Color
        Get
            If Not isReady Then
                Return ResInfo(ColButtons(key))
            Else
                Return key.BackColor
            End If
        End Get
        Set
            If isReady Then
                ResInfo(ColButtons(key)) = Value
            Else
                key.BackColor = Value
            End If
        End Set
    End Property


    Private Sub Button_Click(sender As Object, e As EventArgs) Handles Button_MainOn.Click, Button_MainOff.Click, Button_ExtraOn.Click, Button_ExtraOff.Click
        Dim xButt As Button = sender

        ' The button shows the colour returned by AskInput, and the group is updated only when
        ' that colour differs from the one shown before.
        Dim curCol As Color = Cols(xButt)
        xButt.BackColor = Form1.SheetColObj.AskInput(curCol)
        If Not curCol = Cols(xButt) Then
            Cols(xButt) = Cols(xButt)
            RaiseEvent ColorChanged(Me)
        End If
    End Sub

End Class
