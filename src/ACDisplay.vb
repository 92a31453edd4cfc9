''' <summary>
''' Works out an armor class from three toggle boxes and a hand-entered bonus, and shows it in
''' AC_val. A box counts as up when its background is MediumSpringGreen, and setting PBox_Up writes
''' the computed AC plus BonusAc into AC_val. When the user edits AC_val directly, the difference
''' from the computed AC is stored as BonusAc and the number is colored by its sign. The isReady
''' flag keeps the click path's own writes from being read back as bonus. PBoxes is only filled on
''' Load, so both indexers need Load to have run first.
''' </summary>
Public Class ACDisplay
    Public BaseAC As Integer = 10
    Public ShieldAC As Integer = 0
    Public MiscAC As Integer = 0
    Public ArmorAc As New DynamicAC
    Public BonusAc As Integer = 0

    Default Public Property PBox_Up(key As String) As Boolean
        Get
            If PBoxes(key).BackColor = Color.MediumSpringGreen Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            If value = True Then
                PBoxes(key).BackColor = Color.MediumSpringGreen
            Else
                PBoxes(key).BackColor = Color.Transparent
            End If
            AC_val.Value = Current_AC + BonusAc
        End Set
    End Property

    Public Property PBox_Disabled(key As String) As Boolean
        Get
            If PBoxes(key).Enabled Then
                Return False
            Else
                Return True
            End If
        End Get
        Set(value As Boolean)
            If value = True Then
                PBoxes(key).Enabled = False
                ' Gray reads as not up, so Current_AC skips a disabled box and the shown AC drops
                ' its amount. Re-enabling it keeps the Gray until it is clicked.
                PBoxes(key).BackColor = Color.Gray
                AC_val.Value = Current_AC + BonusAc
            Else
                PBoxes(key).Enabled = True
            End If
        End Set
    End Property

    Private ReadOnly Property Current_AC As Integer
        Get
            Dim ACout As Integer = BaseAC
            ' Armor replaces the base of 10 instead of adding to it, so armor 14 with the shield
            ' (2) up gives 16, and misc adds on top.
            If Me.PBox_Up("armor") Then ACout = ArmorAc.AC
            If Me.PBox_Up("shield") Then ACout += ShieldAC
            If Me.PBox_Up("misc") Then ACout += MiscAC
            Return ACout
        End Get
    End Property

    Public PBoxes As Dictionary(Of String, PictureBox)
    Public isReady As Boolean = False

    Private Sub ACDisplay_Load(sender As Object, e As EventArgs) Handles Me.Load
        PBoxes = New Dictionary(Of String, PictureBox) From {
            {"shield", PBox_Shield},
            {"armor", PBox_Armor},
            {"misc", PBox_Misc}
        }
    End Sub

    Private Sub PBoxes_Click(sender As Object, e As EventArgs) Handles PBox_Shield.Click, PBox_Armor.Click, PBox_Misc.Click
        ' This is cleared so the AC_val write inside the setter does not recompute BonusAc.
        ' isReady starts False, so hand edits made before the first click are not kept as bonus.
        isReady = False
        ' Each box's Tag must be one of the PBoxes keys, or the lookup throws.
        If PBox_Up(sender.Tag) Then
            PBox_Up(sender.Tag) = False
        Else
            PBox_Up(sender.Tag) = True
        End If
        isReady = True
    End Sub

    Private Sub AC_val_ValueChanged(sender As Object, e As EventArgs) Handles AC_val.ValueChanged
        If isReady Then
            ' With a computed AC of 16, typing 18 gives a BonusAc of 2 and blue text, and typing
            ' 15 gives -1 and red text.
            BonusAc = AC_val.Value - Me.Current_AC
            If BonusAc > 0 Then
                AC_val.ForeColor = Color.Blue
            ElseIf BonusAc < 0 Then
                AC_val.ForeColor = Color.Red
            Else
                AC_val.ForeColor = Color.Black
            End If
        End If
    End Sub
End Class
