' Mirrors every CardBox whose prepAs mentions SysType as an action control on a flow panel.
' List_Actions and DispPanel.Controls are kept in step, so one index finds both a card and its
' control, and each add, delete and update touches them together. Shared helpers turn XML damage
' nodes into display strings for modifiers, cantrip dice and to-hit or save DCs. The nested panels
' let the user pick dice counts and stat modifiers. DynamicAC reports whatever its delegate
' computes.
Imports System.Text.RegularExpressions

Public Class ActionSystem
    Public Dict_Spells As New Dictionary(Of CardBox, ActionBox)
    ''' <summary>
    ''' The panel whose child controls line up one-to-one, by index, with List_Actions.
    ''' </summary>
    Public DispPanel As FlowLayoutPanel


    ''' <summary>
    ''' Entry i here owns control i of DispPanel; every method below relies on that, so the two must
    ''' only be changed together.
    ''' </summary>
    Public List_Actions As New List(Of CardBox)

    ''' <summary>
    ''' Only cards whose BoxInfo.prepAs contains this text are shown on this system's panel.
    ''' </summary>
    Public SysType As String

    ''' <summary>
    ''' Matches squashed scaling entries such as "5thlevel(2d10)": group 1 is the level threshold
    ''' and group 2 the dice used from that level on.
    ''' </summary>
    Private Shared cantripRegex As String = "(\d+)(?:st|nd|rd|th)level\((.+)\)"

    ''' <summary>
    ''' Raised only when an existing entry's control is replaced in place, with the panel as sender.
    ''' </summary>
    Public Event ActionUpdated(sender As Object)

    Sub New(xflow As FlowLayoutPanel, xtype As String)
        DispPanel = xflow
        SysType = xtype
    End Sub

    ' Weapon equipping system
    Public Sub WeaponCreated(xitem As CardBox)
        ' Appending to both collections together keeps the new card's index equal to its control's
        ' index.
        If xitem.ActionUi IsNot Nothing AndAlso xitem.BoxInfo.prepAs.Contains(SysType) Then
            DispPanel.Controls.Add(CopyActionUi(xitem.ActionUi))
            List_Actions.Add(xitem)
        End If
    End Sub

    ' Spell casting system
    Public Sub SpellCreated(xspell As CardBox)
        If xspell.ActionUi IsNot Nothing AndAlso xspell.BoxInfo.prepAs.Contains(SysType) Then
            DispPanel.Controls.Add(CopyActionUi(xspell.ActionUi))
            List_Actions.Add(xspell)
        End If
    End Sub
    Public Sub SpellDelete(xspell As CardBox)
        ' Disposing the control also takes it out of the panel's collection, so both collections
        ' shrink at the same index and stay aligned.
        Dim loc_index As Integer = List_Actions.IndexOf(xspell)
        If loc_index <> -1 Then
            DispPanel.Controls.Item(loc_index).Dispose()
            List_Actions.RemoveAt(loc_index)
        End If
    End Sub
    Public Sub SpellUpdated(xspell As CardBox, newUi As ActionBox)
        ' The card no longer belongs to this system, so any shown control is dropped, but the new
        ' UI is still stored on the card.
        If Not xspell.BoxInfo.prepAs.Contains(SysType) Then
            SpellDelete(xspell)
            xspell.ActionUi = newUi
            Exit Sub
        End If
        ' A card without an ActionUi was never listed, so it is appended rather than replaced.
        If xspell.ActionUi Is Nothing Then
            If newUi Is Nothing Then
                MessageBox.Show("Rare bug occurred. Contact Rowan to fix this")
                Exit Sub
            End If
            xspell.ActionUi = newUi
            DispPanel.Controls.Add(CopyActionUi(xspell.ActionUi))
            List_Actions.Add(xspell)
            Exit Sub
        End If
        ' The card qualifies but is not listed yet, for example after its prepAs changed to
        ' include SysType, so it is appended at the end.
        Dim loc_index As Integer = List_Actions.IndexOf(xspell)
        If loc_index = -1 Then
            xspell.ActionUi = newUi
            DispPanel.Controls.Add(CopyActionUi(xspell.ActionUi))
            List_Actions.Add(xspell)
            Exit Sub
        End If

        ' The old control is removed before disposal, so the replacement appended next can be
        ' moved back to the same index.
        Dim removed_caster As Control = DispPanel.Controls.Item(loc_index)
        DispPanel.Controls.RemoveAt(loc_index)
        removed_caster.Dispose()

        xspell.ActionUi = newUi
        Dim castAction As ActionBox = CopyActionUi(xspell.ActionUi)
        DispPanel.Controls.Add(castAction)
        ' Moving the new control back to loc_index restores the pairing that Add broke by putting
        ' it last.
        List_Actions(loc_index) = xspell
        DispPanel.Controls.SetChildIndex(castAction, loc_index)

        RaiseEvent ActionUpdated(DispPanel)
    End Sub

    ''' <summary>
    ''' Builds a separate control from the same BoxInfo, so the panel never takes over the card's
    ''' own ActionUi instance.
    ''' </summary>
    Public Shared Function CopyActionUi(xbox As ActionBox) As ActionBox
        Return New ActionBox(xbox.BoxInfo)
    End Function

    Public Shared Function Write_SpellDamage(xdamage As XmlSpellDamage) As DiceText
        ' Both colours come from the damage node's grandparent, and the node itself is kept in Tag
        ' for later lookup.
        Return New DiceText(0.42, xdamage) With {
            .Title = xdamage.Xml_diceDescription,
            .TextCol = xdamage.ParentNode.ParentNode.BoxCol,
            .DiceCol = xdamage.ParentNode.ParentNode.BoxCol,
            .Ready = True,
            .Tag = xdamage
        }
    End Function

    Public Shared Function Write_ItemDamage(xdamage As XmlDamage) As DiceText
        Return New DiceText(0.42, xdamage) With {
            .Title = xdamage.Xml_diceDescription,
            .TextCol = xdamage.ParentNode.ParentNode.BoxCol,
            .DiceCol = xdamage.ParentNode.ParentNode.BoxCol,
            .Ready = True,
            .Tag = xdamage
        }
    End Function

    Public Shared Function GenerateDamageString(xdamage As XmlDamage) As String
        ' Adds the flat bonus to the modifier of each comma-separated stat; empty pieces such as
        ' the one left by a trailing comma count as 0. With flat 2 and "str" giving +3, the total
        ' is 5 and the result is "+5 fire".
        Dim totalmod As Integer = CInt(xdamage.Xml_extraflatdmg)
        totalmod += xdamage.Xml_extramoddmg.Split(",").Sum(Function(x)
                                                               Return If(String.IsNullOrEmpty(x), 0, Form1.GetMod(x))
                                                           End Function)

        ' A total of zero adds no sign text, so the result then starts with a space before the
        ' damage type.
        Dim damageModString As String = ""
        If totalmod > 0 Then
            damageModString = $"+{totalmod}"
        ElseIf totalmod < 0 Then
            damageModString = CStr(totalmod)
        End If

        Dim damageSaveHalfString As String = If(xdamage.Xml_damageSaveHalf, " or half", "")

        Return $"{damageModString} {xdamage.Xml_damageType}{damageSaveHalfString}"
    End Function
    Public Shared Function GenerateSpellDiceString(xdamage As XmlSpellDamage) As String
        Dim curdice As String
        Dim damageGroup As XmlSpellDamageGroup = xdamage.ParentNode
        If String.IsNullOrEmpty(xdamage.Xml_scaling) Or Not damageGroup.isCantrip Then
            curdice = xdamage.Xml_basedice
        Else
            curdice = xdamage.Xml_basedice
            ' "5th level (2d10), 11th level (3d10)" becomes "5thlevel(2d10)" and "11thlevel(3d10)"
            ' once "and" and spaces are gone.
            Dim levelranges As String() = xdamage.Xml_scaling.Replace("and", "").Replace(" ", "").Split(",")
            For Each item In levelranges
                Dim minlevel As Match = Regex.Match(item, cantripRegex)
                If minlevel.Success Then
                    Dim levelVal As Integer = CInt(minlevel.Groups(1).Value)
                    ' Each threshold the character meets overwrites curdice, so with ascending
                    ' entries the highest one wins: a level 12 character passes 5 and 11 and gets
                    ' 3d10.
                    If Form1.Current_Character.Char_Level >= levelVal Then
                        curdice = minlevel.Groups(2).Value
                    End If
                End If
            Next
        End If
        Return curdice
    End Function

    Public Shared Function GenerateToHitString(xdamage As XmlDamage) As String
        ' An empty to-hit type means the action has no attack roll or save, so no text is shown.
        If String.IsNullOrEmpty(xdamage.Xml_tohittype) Then Return ""

        ' Proficiency is added only when the node asks for it, then each listed stat's modifier is
        ' summed in the same way as for damage.
        Dim tohit_attack As Integer = CInt(xdamage.Xml_tohitflat + If(xdamage.Xml_tohitProf, Form1.Current_Character.Proficiency, 0))
        tohit_attack += xdamage.Xml_tohitmod.Split(",").Sum(Function(x)
                                                                Return If(String.IsNullOrEmpty(x), 0, Form1.GetMod(x))
                                                            End Function)
        Dim tohit_attack_string As String = ""
        ' A save shows a DC of 8 plus the bonus: a bonus of 5 gives "DC13", while an attack roll
        ' with the same bonus gives "+5".
        If xdamage.Xml_tohittype.Contains("Save") Then
            tohit_attack += 8
            tohit_attack_string = $"DC{tohit_attack}"
        Else
            tohit_attack_string = If(tohit_attack >= 0, $"+{tohit_attack}", tohit_attack)
        End If

        Return $"{xdamage.Xml_tohittype} {tohit_attack_string}"
    End Function


    Public Class DiceList
        Inherits Panel
        Public ReadOnly Property SelectedDice As String
            Get
                Dim diceList As New List(Of String)
                ' Only dice with a count above zero are listed, and the die size comes back from
                ' the control's "Val_" name, so counts of 2 for 6 and 1 for 8 give "2d6+1d8".
                For Each item In Controls.OfType(Of NumericUpDown)().Where(Function(x) x.Value > 0)
                    diceList.Add($"{item.Value}d{item.Name.Replace("Val_", "")}")
                Next
                Return String.Join("+", diceList)
            End Get
        End Property
        Sub New(dicecounts As Dictionary(Of String, Integer))
            Dim pointx As Integer = 0
            Dim pointy As Integer = 0

            Dim dicetext As New Label() With {
                .Text = "Base Dice to roll (excluding upcasting and cantrip scaling)",
                .AutoSize = True,
                .Location = New Point(pointx, pointy),
                .TextAlign = ContentAlignment.MiddleCenter
            }
            Controls.Add(dicetext)

            pointy += dicetext.Height
            ' Each die gets a picture above its counter, laid out left to right in the
            ' dictionary's order, 3 pixels apart.
            For Each kvp In dicecounts
                Dim xdice As New DiceNCounter(0.33) With {
                    .DiceType = kvp.Key,
                    .Location = New Point(pointx, pointy)
                }
                Dim xnumeric As New NumericUpDown With {
                    .Name = $"Val_{kvp.Key}",
                    .Width = xdice.Width,
                    .Font = New Font("Microsoft Sans Serif", 11),
                    .TextAlign = HorizontalAlignment.Right,
                    .Location = New Point(pointx, xdice.Bottom),
                    .Value = kvp.Value
                }
                Controls.Add(xdice)
                Controls.Add(xnumeric)

                pointx += xnumeric.Width + 3
            Next
            Width = pointx
            ' Last needs at least one counter, so dicecounts must not be empty.
            Height = pointy + Controls.OfType(Of NumericUpDown).Last.Bottom + 5
        End Sub
    End Class
    Public Class DamageModList
        Inherits Panel

        Public val_extra As NumericUpDown
        Public option_type As ComboBox
        Public check_condition As CheckBox
        Public ReadOnly Property selectedType As String
            Get
                Return option_type.SelectedItem
            End Get
        End Property
        Public ReadOnly Property xFlat As Integer
            Get
                Return val_extra.Value
            End Get
        End Property
        Public ReadOnly Property selectedMod As String
            Get
                ' The condition box is skipped, so its empty-text checked state stays out of the
                ' joined list and the box stays on the panel.
                Dim checklist = Controls.OfType(Of CheckBox)().Where(Function(x) x.Checked AndAlso x IsNot check_condition).Select(Function(x) x.Text.ToLower).ToList
                Return String.Join(",", checklist)
            End Get
        End Property

        Sub New(ticked_mods As String, extra As Integer)
            Dim pointx As Integer = 0
            Dim pointy As Integer = 0
            Dim modWidth As Integer = 55

            option_type = New ComboBox() With {.Location = New Point(pointx, pointy)}
            Me.Controls.Add(option_type)
            pointy += option_type.Height
            Dim lastrow As Integer = 0

            ' Boxes stack downwards, and after the third one the column moves right and restarts
            ' under the combo box, so every later box lands in the second column.
            For Each statmod In Form1.StatModsSys.Keys
                ' Contains is a substring test on the whole ticked_mods text, so a box is ticked
                ' when its name appears anywhere in it.
                Dim xChck As New CheckBox() With {
                    .Text = statmod.ToUpper,
                    .Name = $"Check_{statmod}",
                    .Checked = ticked_mods.Contains(statmod.ToLower),
                    .Width = modWidth,
                    .Margin = New Padding(0),
                    .Location = New Point(pointx + 15, pointy)
                }
                Me.Controls.Add(xChck)
                pointy += xChck.Height - 5

                lastrow += 1
                If lastrow = 3 Then
                    pointx += modWidth
                    pointy = option_type.Height
                End If
            Next
            pointy += 5

            ' The panel is as wide as the last stat box reaches, and the combo box is stretched to
            ' that width at the end.
            Me.Width = Controls.OfType(Of CheckBox).Last.Right

            check_condition = New CheckBox() With {
                .Text = "",
                .Name = "Check_Condition",
                .Width = modWidth,
                .Margin = New Padding(0),
                .Location = New Point(0, pointy)
            }

            Dim lblExtra As New Label With {
                .Text = "Extra",
                .Location = New Point(pointx - 3, pointy),
                .Width = 35,
                .Height = 20,
                .TextAlign = ContentAlignment.MiddleCenter
            }
            ' The Extra label and counter start at the last column's x position, on the row below
            ' the stat boxes.
            val_extra = New NumericUpDown() With {
                .Value = extra,
                .Location = New Point(pointx - 3 + lblExtra.Width, pointy),
                .Width = 40
            }
            Me.Controls.Add(check_condition)
            Me.Controls.Add(lblExtra)
            Me.Controls.Add(val_extra)

            Me.Height = val_extra.Bottom
            option_type.Width = Me.Width
        End Sub

    End Class

End Class

Public Class DynamicAC
    Public CalculateAC As Func(Of Integer) = Nothing

    Public ReadOnly Property AC As Integer
        Get
            ' The delegate runs on every read, so the value follows whatever it reads at that
            ' moment, and 0 is returned when no delegate is set.
            If CalculateAC IsNot Nothing Then Return CalculateAC.Invoke
            Return 0
        End Get
    End Property

End Class
