''' <summary>
''' Edits how a spell's damage dice scale, in a panel built from an ActionBox. Each DiceText in that
''' box's display gets a row holding a description label and a scaling text box; a rebuild also adds
''' rows for any pending DiceTexts in tmp_diceTexts. Each text box's Tag points to its label, and
''' the label's Tag points to its DiceText. Reset tears down and rebuilds the rows. Update_Xml
''' follows the Tags to copy each text box into its damage entry, and nothing is written until it is
''' called.
''' </summary>
Public Class SpellScalingEdit
    Inherits ActionText
    Public toEdit As ActionBox
    Public tmp_diceTexts As New List(Of DiceText)
    ''' <summary>
    ''' One font serves every row's label and text box, so building the grid and each Reset make no
    ''' new fonts that removing the rows would leave undisposed.
    ''' </summary>
    Private Shared ReadOnly RowFont As New Font("Microsoft Sans Serif", 9)

    Public Overrides Function EditingTextGen() As ActionText
        Return Nothing
    End Function

    Public Sub New(xwidth As Integer, spell_toEdit As ActionBox)
        MaxWidth = xwidth
        Me.Width = maxWidth
        toEdit = spell_toEdit
        ' A spell without damage info gets no rows, so the panel holds only its title.
        If toEdit.BoxInfo.DamageInfo IsNot Nothing Then
            Create_ScalingGrid(True)
        End If
        Label_title.Height = 20
        Label_title.Width = maxWidth
        Label_title.BackColor = toEdit.Label_title.BackColor
        TextCol = toEdit.Label_title.BackColor
        ' Sizing comes after the grid is built, because AdjustSize measures to the last control
        ' added.
        AdjustSize()
        ' Cantrips get level 0. Otherwise the level text goes through StringToInteger_Test with 1
        ' as its second argument, so "3" gives "Level 3 Spell".
        SetTitle(If(CType(toEdit.BoxInfo, XmlSpell).isCantrip, 0, StringToInteger_Test(CType(toEdit.BoxInfo, XmlSpell).Xml_level, 1)))
        isReady = True
    End Sub
    Public Sub SetTitle(xlevel As Integer)
        If xlevel = 0 Then
            title = "Cantrip"
        Else
            title = $"Level {xlevel} Spell"
        End If
    End Sub
    Private Sub AdjustSize()
        ' The height ends 3 pixels below the last control in the collection, which after a grid
        ' build is the bottom row's text box.
        Me.Height = Me.Controls(Me.Controls.Count - 1).Bottom + 3
        Me.Width = maxWidth
    End Sub
    Private Sub Create_ScalingGrid(Optional initial As Boolean = True)
        Dim grid_x As Integer = 0
        Dim grid_y As Integer = Label_title.Height
        ' Labels take a quarter of the width and text boxes 73%, with a 2-pixel gap. At 200
        ' pixels, a label is 50 wide and its box starts at 52 and is 146 wide.
        Dim L_Width As Double = maxWidth * 0.25
        Dim T_Width As Double = maxWidth * 0.73
        Dim damageTexts As List(Of DiceText) = toEdit.InfoDisplay.Controls.OfType(Of DiceText)().ToList
        ' On a rebuild, pending DiceTexts get their rows after those already shown in the
        ' ActionBox.
        If Not initial Then
            damageTexts.AddRange(tmp_diceTexts)
        End If
        For Each dicetext As DiceText In damageTexts
            Dim tmpdamage As XmlSpellDamage = CType(dicetext.TextXml, XmlSpellDamage)
            Dim Label_tmp As New Label With {.Text = tmpdamage.Xml_diceDescription, .Name = $"Label_{tmpdamage.Xml_diceDescription}", .Font = RowFont, .Margin = New Padding(0), .TextAlign = ContentAlignment.MiddleLeft, .Width = L_Width, .Location = New Point(grid_x, grid_y), .Tag = dicetext}
            Dim Tbox_tmp As New TextBox With {.Text = tmpdamage.Xml_scaling, .Name = $"Text_{tmpdamage.Xml_diceDescription}", .Font = RowFont, .Margin = New Padding(0), .Width = T_Width, .Location = New Point(grid_x + L_Width + 2, grid_y), .Tag = Label_tmp}
            grid_y += Label_tmp.Height
            Me.Controls.Add(Label_tmp)
            Me.Controls.Add(Tbox_tmp)
        Next
    End Sub
    Public Sub Reset()
        ' Works on snapshot lists so that removals don't change the collection being iterated.
        ' Every TextBox here is treated as a grid row, and its Tag is cast to the row's label.
        Dim grid_tboxes As List(Of TextBox) = Me.Controls.OfType(Of TextBox)().ToList
        Dim grid_labels = grid_tboxes.Select(Of Label)(Function(x) CType(x.Tag, Label)).ToList
        grid_labels.ForEach(Sub(x)
                                Me.Controls.Remove(x)
                            End Sub)
        grid_labels.ForEach(Sub(x)
                                x.Dispose()
                            End Sub)
        grid_tboxes.ForEach(Sub(x)
                                Me.Controls.Remove(x)
                            End Sub)
        grid_tboxes.ForEach(Sub(x)
                                x.Dispose()
                            End Sub)
        Create_ScalingGrid(False)
        AdjustSize()
        Me.Invalidate()
    End Sub
    Public Overrides Sub Update_Xml()
        Dim grid_tboxes As List(Of TextBox) = Me.Controls.OfType(Of TextBox)().ToList
        For Each tbox As TextBox In grid_tboxes
            ' The value is written into the Xml_scaling of the damage entry reached through the
            ' row label's DiceText.
            CType(CType(CType(tbox.Tag, Label).Tag, DiceText).TextXml, XmlSpellDamage).Xml_scaling = tbox.Text
        Next
    End Sub

End Class
