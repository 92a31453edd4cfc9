''' <summary>
''' Lets the user edit one feature box's long text, short text, name and origin in a dialog. Each of
''' the four private properties changes direction with isReady: while it is false, reading returns
''' the XmlFeature value and writing fills the editor control; while it is true, reading returns the
''' editor text and writing stores it into the XmlFeature. Read_Feature assigns each property to
''' itself, so it copies the model into the editors or the editors into the model, depending on
''' isReady. FeatureInfo must therefore be set before the first Read_Feature call, and isReady may
''' turn true only afterward.
''' </summary>
Public Class Feature_Prompt
    Public FeatureSlot As Button = Nothing
    Public FeatureMode As String = ""
    Private Property Feature_Long As String
        Get
            If Not isReady Then
                Return FeatureInfo.Xml_Long
            End If
            Return FeatureEditor_Long.Text
        End Get
        Set(value As String)
            If isReady Then
                FeatureInfo.Xml_Long = value
            Else
                FeatureEditor_Long.Text = value
            End If
        End Set
    End Property

    Private Property Feature_Short As String
        Get
            If Not isReady Then
                Return FeatureInfo.Xml_Short
            End If
            Return FeatureEditor_Short.Text
        End Get
        Set(value As String)
            If isReady Then
                FeatureInfo.Xml_Short = value
            Else
                FeatureEditor_Short.Text = value
            End If
        End Set
    End Property

    Private Property Feature_Title As String
        Get
            If Not isReady Then
                Return FeatureInfo.BoxName
            End If
            Return FeatureEditor_Name.Text
        End Get
        Set(value As String)
            If isReady Then
                FeatureInfo.BoxName = value
            Else
                FeatureEditor_Name.Text = value
            End If
        End Set
    End Property

    Private Property Feature_Origin As String
        Get
            If Not isReady Then
                Return FeatureInfo.Xml_Origin
            End If
            Return FeatureEditor_origin.Text
        End Get
        Set(value As String)
            If isReady Then
                FeatureInfo.Xml_Origin = value
            Else
                FeatureEditor_origin.Text = value
            End If
        End Set
    End Property


    Public Sub New(xbox As FeatureBox)

        ' This call is required by the designer.
        InitializeComponent()
        CurrentFeature = xbox
        FeatureInfo = xbox.BoxInfo
        ' isReady is still False here, so this fills the editors from BoxInfo.
        Read_Feature()
        ' Add any initialization after the InitializeComponent() call.
        isReady = True
    End Sub


    Public isReady As Boolean = False

    Public FeatureInfo As XmlFeature
    Public CurrentFeature As FeatureBox

    Public Sub Read_Feature()
        Feature_Long = Feature_Long
        Feature_Short = Feature_Short
        Feature_Title = Feature_Title
        Feature_Origin = Feature_Origin
    End Sub

    Private Sub Save_click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' With isReady True, this writes the edited text back into FeatureInfo before the box
        ' redraws; closing the dialog any other way leaves FeatureInfo unchanged.
        Read_Feature()
        CurrentFeature.UpdateUi()
        Me.Close()
    End Sub

    Private Sub Clear_Click(sender As Object, e As EventArgs) Handles ClearButton.Click
        ' Turning isReady off sends these setters to the editors only, so Clear blanks the form
        ' while FeatureInfo keeps its values until Save.
        isReady = False
        Feature_Long = ""
        Feature_Short = ""
        Feature_Title = "Empty"
        Feature_Origin = "Nothing"
        isReady = True
    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        ' The same switch makes Read_Feature copy FeatureInfo back into the editors, which
        ' discards unsaved edits.
        isReady = False
        Read_Feature()
        isReady = True
    End Sub

    Private Sub FontUp_Click(sender As Object, e As EventArgs) Handles FontUp.Click
        Dim fs As Single = FeatureEditor_Long.Font.Size
        ' Only the long-text editor is resized, so a size of 9 becomes 10.
        FeatureEditor_Long.Font = New Font(FeatureEditor_Long.Font.FontFamily, fs + 1)
    End Sub

    Private Sub FontDown_Click(sender As Object, e As EventArgs) Handles FontDown.Click
        Dim fs As Single = FeatureEditor_Long.Font.Size
        ' The guard keeps the size positive: 2 goes to 1, but 1 stays at 1.
        If fs > 1 Then
            FeatureEditor_Long.Font = New Font(FeatureEditor_Long.Font.FontFamily, fs - 1)
        End If
    End Sub


End Class
