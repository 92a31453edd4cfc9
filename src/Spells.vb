''' <summary>
''' Edits one spell card: it shows the card's fields, lets the user save, recolour, remove or cast
''' it, and writes the result into Form1.PlayerStat(12) under keys made of the card's name plus
''' suffixes such as "-Land" and "-Upcast". The caller is expected to set SpellSlot, SpellnameIni,
''' UpcastInfo and the field texts before the window loads, because Load reads them at once.
''' Form1.CastingSpell counts the open spell windows, and while it is above zero every button inside
''' the panels of Form1.SpellSlotPage stays disabled. Saving and removing end with SpellReset
''' copying the name and colour onto the slot button. Casting picks the panel for the chosen level
''' and clicks one of its buttons.
''' </summary>
Public Class Spells
    ''' <summary>
    ''' The colour written to the slot button and stored as an ARGB integer; Load replaces it with
    ''' the name box's colour, and Remove sets it to Gray.
    ''' </summary>
    Public SelectedColor As Color = Color.SkyBlue
    ''' <summary>
    ''' Read as dice increase, minimum level and level step, with the die size at index 3 in the
    ''' full case; the first part decides which upcast layout Load uses.
    ''' </summary>
    Public UpcastInfo() As String

    Public SpellSlot As Button

    ''' <summary>
    ''' These three stay 0 when the card has no upcasting, and the level buttons then stay hidden.
    ''' </summary>
    Dim Minlevel As Integer = 0
    Dim LevelStep As Integer = 0
    Dim DiceStep As Integer = 0


    ''' <summary>
    ''' The name the card had when the window opened; the stored keys under this name are the ones
    ''' updated, even if the name box has changed.
    ''' </summary>
    Public SpellnameIni As String = ""

    Private Sub Item_Save_Click(sender As Object, e As EventArgs) Handles Item_Save.Click
        SpellSlotUnFreezer()
        ' The card's keys are the name followed by "-Land", "-Damage" and similar suffixes, so the
        ' name loses every "-" and ":" before any key is built from it.
        Spellname.Text = Spellname.Text.Replace(":", "").Replace("-", " ").Replace("Color", "Colour")
        ' The long text is stored with its lines joined by "^", so a typed "^" becomes "*" and
        ' cannot be mistaken for a line break.
        Spelllong.Text = Spelllong.Text.Replace("^", "*")

        ' Saving an untouched placeholder turns the card back into an empty slot, numbered from
        ' the slot button's name, so a button named "Slot_3" gives "Empty_3".
        If Spellname.Text = "Insert Name" Then
            Dim SlotNum As String = SpellSlot.Name.Split("_")(1)
            Spellname.Text = "Empty_" + SlotNum
            Spelltype.Text = " "
            Spellland.Text = " "
            Spelldamage.Text = " "
            Spellinfo1.Text = ""
            Spellinfo2.Text = ""
            Spellinfo3.Text = ""
            Spellinfo4.Text = ""
            Spelllong.Text = " "
        End If
        ' The stored keys start with the card's name, so a rename to another card's name is
        ' refused and the window stays open, with the slots locked again.
        If Spellname.Text <> SpellnameIni AndAlso Form1.PlayerStat(12).ContainsKey(Spellname.Text) Then
            MessageBox.Show("Another spell card already has this name.")
            SpellSlotFreezer()
            Exit Sub
        End If
        ' SpellModify must run first because it still compares the name box with SpellnameIni;
        ' SpellReset then shows the saved name on the button.
        SpellModify()
        SpellReset()
        If Form1.CastingSpell > 0 Then
            SpellSlotFreezer()
        End If
        Me.Close()
    End Sub

    Private Sub Item_Close_Click(sender As Object, e As EventArgs) Handles Item_Close.Click
        ' Each exit path re-enables all slot buttons, then freezes them again while the counter is
        ' still above zero, so other open spell windows keep them locked. The counter itself goes
        ' down once, in SpellCast_Close, which Me.Close() reaches.
        SpellSlotUnFreezer()
        If Form1.CastingSpell > 0 Then
            SpellSlotFreezer()
        End If
        Me.Close()
    End Sub
    Private Sub Item_Remove_Click(sender As Object, e As EventArgs) Handles Item_Remove.Click
        SpellSlotUnFreezer()
        ' The slot number is the part after the first "_" in the button's name, as in
        ' Item_Save_Click.
        Dim SlotNum As String = SpellSlot.Name.Split("_")(1)
        SelectedColor = Color.Gray
        Spellname.Text = "Empty_" + SlotNum
        Spelltype.Text = " "
        Spellland.Text = " "
        Spelldamage.Text = " "
        Spellinfo1.Text = ""
        Spellinfo2.Text = ""
        Spellinfo3.Text = ""
        Spellinfo4.Text = ""
        Spelllong.Text = " "
        ' The fields are blanked before SpellRemove, because it writes their current contents
        ' under the new "Empty_" name.
        SpellRemove()
        SpellReset()
        If Form1.CastingSpell > 0 Then
            SpellSlotFreezer()
        End If
        Me.Close()
    End Sub

    Private Sub SpellCast_Click(sender As Object, e As EventArgs) Handles SpellCast.Click
        ' PerformClick raises Click only when the button can be selected, which needs it visible
        ' and enabled; so the slot tab is shown and the slots unfrozen before SpellCasted clicks
        ' one.
        Form1.ResourceTabs.SelectTab(Form1.SpellSlotPage)
        SpellSlotUnFreezer()
        SpellCasted()
        If Form1.CastingSpell > 0 Then
            SpellSlotFreezer()
        End If
        Me.Close()
    End Sub
    Private Sub SpellCast_Close() Handles Me.Closed
        ' Runs on every close, whichever button caused it, so each window takes back exactly the
        ' one count that Load added.
        Form1.CastingSpell -= 1
        SpellSlotUnFreezer()
        If Form1.CastingSpell > 0 Then
            SpellSlotFreezer()
        End If
    End Sub

    Private Sub ColorButton_Click(sender As Button, e As EventArgs) Handles ColorButton.Click
        ' The dialog opens on the button's current colour; on Cancel nothing changes.
        Form1.ColorEditor.Color = sender.BackColor
        If Form1.ColorEditor.ShowDialog() = DialogResult.OK Then
            SelectedColor = Form1.ColorEditor.Color
            sender.BackColor = SelectedColor
            Spellname.BackColor = SelectedColor
            Spellname.BackColor = SelectedColor
            Spelltype.BackColor = SelectedColor
            Spellland.BackColor = SelectedColor
            Spelldamage.BackColor = SelectedColor
            Spellinfo1.BackColor = SelectedColor
            Spellinfo2.BackColor = SelectedColor
            Spellinfo3.BackColor = SelectedColor
            Spellinfo4.BackColor = SelectedColor
            ' A colour change raises no TextChanged, so Save is enabled here directly.
            Item_Save.Enabled = True
        End If
    End Sub

    Private Sub Spells_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Counted before freezing, so the handlers of other spell windows can tell that this one
        ' is still open.
        Form1.CastingSpell += 1
        SpellSlotFreezer()
        ' The caller sets the name box's colour, so saving without choosing a new colour keeps the
        ' card's existing one.
        SelectedColor = Spellname.BackColor()
        ColorButton.BackColor = SelectedColor
        ' An empty first part means no upcasting: the level controls are hidden, the damage box
        ' moves down 15 pixels, and the cast button is placed 3 pixels below the damage box's new
        ' top.
        If UpcastInfo(0) = "" Then
            Upcast.Visible = False
            DownCast.Visible = False
            UpcastCurrLvl.Visible = False
            UpcastDmgDice.Visible = False
            UpcastDmgPlus.Visible = False
            Label1.Visible = False
            Label4.Visible = False
            Spelldamage.Location = New System.Drawing.Point(Spelldamage.Location.X, Spelldamage.Location.Y + 15)
            SpellCast.Location = New System.Drawing.Point(SpellCast.Location.X, Spelldamage.Location.Y + 3)
        ElseIf UpcastInfo(0) = "0" Then
            UpcastDmgDice.Visible = False
            UpcastDmgPlus.Visible = False
            Label1.Visible = False
            DiceStep = CInt(UpcastInfo(0))
            Minlevel = CInt(UpcastInfo(1))
            LevelStep = CInt(UpcastInfo(2))
            ' Setting the level text raises UpcastCurrLvl_Change, which sets the arrow buttons and
            ' checks the slots for this level.
            UpcastCurrLvl.Text = Minlevel
        Else
            DiceStep = CInt(UpcastInfo(0))
            Minlevel = CInt(UpcastInfo(1))
            LevelStep = CInt(UpcastInfo(2))
            ' For example, a stored die size of "6" shows "d6".
            UpcastDmgDice.Text = "d" + UpcastInfo(3)
            UpcastCurrLvl.Text = Minlevel
        End If


        ' Load's own text changes have already enabled Save through Spell_TextChanged, so it is
        ' disabled again and only later edits enable it.
        Item_Save.Enabled = False
        If Not Spellname.Text = "Insert Name" And Not Spellname.BackColor = Color.White Then
            Item_Remove.Enabled = True
            Check_SpellSlots()
        End If
    End Sub

    Private Sub Upcast_Click(sender As Object, e As EventArgs) Handles Upcast.Click
        ' Raises the level by one, with the bonus recomputed only at step levels: with Minlevel 1,
        ' LevelStep 2 and DiceStep 2, going from 2 to 3 gives (3-1) Mod 2 = 0 and a bonus of
        ' Floor(2/2)*2 = 2.
        UpcastCurrLvl.Text = Integer.Parse(UpcastCurrLvl.Text) + 1
        If (Integer.Parse(UpcastCurrLvl.Text) - Minlevel) Mod LevelStep = 0 Then
            UpcastDmgPlus.Text = Math.Floor((UpcastCurrLvl.Text - Minlevel) / LevelStep) * DiceStep
        End If
    End Sub

    Private Sub DownCast_Click(sender As Object, e As EventArgs) Handles DownCast.Click
        If Integer.Parse(UpcastCurrLvl.Text) > Minlevel Then
            UpcastCurrLvl.Text = Integer.Parse(UpcastCurrLvl.Text) - 1
            ' The bonus drops when the level left (one above) was a step level: with Minlevel 1
            ' and LevelStep 2, from 5 to 4 it goes from +2 to +1.
            If (Integer.Parse(UpcastCurrLvl.Text) + 1 - Minlevel) Mod LevelStep = 0 Then
                UpcastDmgPlus.Text = Math.Floor((UpcastCurrLvl.Text - Minlevel) / LevelStep) * DiceStep
            End If
        End If
    End Sub

    Private Sub Check_SpellSlots()
        ' Each level's slots sit in a panel named "Panel" plus the level number, searched through
        ' nested controls too, so level 3 finds "Panel3".
        Dim Slot As Panel = Form1.SpellSlotPage.Controls.Find("Panel" + UpcastCurrLvl.Text, True).FirstOrDefault()
        If Not Slot Is Nothing Then
            Dim i = 0
            For Each Button_active As Object In Slot.Controls
                ' Only buttons whose colour is the first or third of Form1.RBSystemColors are
                ' counted; casting is allowed only when at least one exists at this level.
                If Button_active.BackColor = Form1.RBSystemColors(0) Or Button_active.BackColor = Form1.RBSystemColors(2) Then
                    i += 1
                End If
            Next
            If i > 0 Then
                SpellCast.Enabled = True
            Else
                SpellCast.Enabled = False
            End If
        Else
            SpellCast.Enabled = False
        End If
    End Sub

    Private Sub UpcastCurrLvl_Change(sender As Object, e As EventArgs) Handles UpcastCurrLvl.TextChanged
        Try
            ' Indexing fails when UpcastInfo is Nothing or empty, and the handler then leaves
            ' before parsing the level.
            Dim x = UpcastInfo(0)
        Catch ex As Exception
            Exit Sub
        End Try
        ' The level cannot drop below the card's minimum, and Upcast_Click stops at level 9.
        If Integer.Parse(UpcastCurrLvl.Text) <= Minlevel Then
            DownCast.Enabled = False
        Else
            DownCast.Enabled = True
        End If
        If Integer.Parse(UpcastCurrLvl.Text) >= 9 Then
            Upcast.Enabled = False
        Else
            Upcast.Enabled = True
        End If
        ' Each level has its own panel, so the cast button is checked again for the new level.
        Check_SpellSlots()
    End Sub

    Private Sub Spell_TextChanged(sender As Object, e As EventArgs) Handles Spellname.TextChanged, Spelltype.TextChanged, Spellland.TextChanged, Spelllong.TextChanged, Spelldamage.TextChanged, Spellinfo1.TextChanged, Spellinfo2.TextChanged, Spellinfo3.TextChanged, Spellinfo4.TextChanged, Spelldiceloc.ValueChanged
        ' Any edit to a field or to the dice selector enables Save.
        Item_Save.Enabled = True
    End Sub

    Private Sub SpellCasted()
        ' Counts the matching buttons the same way as Check_SpellSlots, then clicks the control at
        ' position count minus one in the panel's control order.
        Dim Slot As Panel = Form1.SpellSlotPage.Controls.Find("Panel" + UpcastCurrLvl.Text, True).FirstOrDefault()
        If Not Slot Is Nothing Then
            Dim i = 0
            For Each Button_active As Object In Slot.Controls
                If Button_active.BackColor = Form1.RBSystemColors(0) Or Button_active.BackColor = Form1.RBSystemColors(2) Then
                    i += 1
                End If
            Next
            Dim y As Button = Slot.Controls(i - 1)
            y.PerformClick()
        End If

    End Sub

    Private Sub SpellSlotFreezer()
        For Each Slot As Object In Form1.SpellSlotPage.Controls
            Try
                ' Non-panel controls on the slot page fail this conversion and are skipped by the
                ' Catch, so only buttons inside panels are disabled.
                Dim CurrentSlot As Panel = Slot
                For Each Button_active As Object In CurrentSlot.Controls
                    Button_active.Enabled = False
                Next
            Catch ex As Exception
                Exit Try
            End Try
        Next
    End Sub

    Private Sub SpellSlotUnFreezer()
        For Each Slot As Object In Form1.SpellSlotPage.Controls
            Try
                Dim CurrentSlot As Panel = Slot
                For Each Button_active As Object In CurrentSlot.Controls
                    Button_active.Enabled = True
                Next
            Catch ex As Exception
                Exit Try
            End Try
        Next
    End Sub

    Private Sub SpellModify()
        ' A topmost form stays above other windows, including the upcasting prompts that follow.
        Me.TopMost = False
        Dim DiceValue As Integer = 0
        ' The selector's position picks the die size: 0 gives 100, 1 gives 20, and so on down to
        ' 6, which gives 4; any other position stores 0.
        If Spelldiceloc.Value = 0 Then
            DiceValue = 100
        ElseIf Spelldiceloc.Value = 1 Then
            DiceValue = 20
        ElseIf Spelldiceloc.Value = 2 Then
            DiceValue = 12
        ElseIf Spelldiceloc.Value = 3 Then
            DiceValue = 10
        ElseIf Spelldiceloc.Value = 4 Then
            DiceValue = 8
        ElseIf Spelldiceloc.Value = 5 Then
            DiceValue = 6
        ElseIf Spelldiceloc.Value = 6 Then
            DiceValue = 4
        End If
        ' Without a rename, each key of this card is overwritten in place, which keeps its
        ' position in the dictionary.
        If SpellnameIni = Spellname.Text Then
            Form1.PlayerStat(12)(SpellnameIni) = Spelltype.Text
            Form1.PlayerStat(12)(SpellnameIni + "-Land") = Spellland.Text
            ' Damage lines are joined with "^" and the four info fields with ";", so one string
            ' per key holds several parts.
            Form1.PlayerStat(12)(SpellnameIni + "-Damage") = Join(Spelldamage.Lines, "^")
            Form1.PlayerStat(12)(SpellnameIni + "-Info") = Spellinfo1.Text + ";" + Spellinfo2.Text + ";" + Spellinfo3.Text + ";" + Spellinfo4.Text
            Try
                Form1.PlayerStat(12)(SpellnameIni + "-LongInfo") = Join(Spelllong.Lines, "^").Replace(":", "-")
            Catch ex As Exception
                Form1.PlayerStat(12)(SpellnameIni + "-LongInfo") = " "
            End Try
            Form1.PlayerStat(12)(SpellnameIni + "-Dice") = DiceValue
            ' The dictionary holds strings, so the dice size and the ARGB colour are stored as
            ' their number text.
            Form1.PlayerStat(12)(SpellnameIni + "-Color") = SelectedColor.ToArgb()
            ' The user enters "a-b-c", which is stored as "a;b;c". "--" gives ";;", which is the
            ' entry for no upcasting. Otherwise the window reads the three parts with CInt when it
            ' opens and takes Mod by the level step c, so each must be a number and c not 0. The
            ' prompt repeats until the check passes.
            Dim UpcastInput As String = InputBox("Enter Information on Upcasting" + vbCrLf + "Dice Increase-Minimum level-Level Increments Required. Enter -- for cantrip", "Upcasting information", UpcastInfo(0) + "-" + UpcastInfo(1) + "-" + UpcastInfo(2))
            Dim Accepted As Boolean = False
            While Not Accepted
                Try
                    ' Asking for the third part makes input with fewer than two "-" fail; Cancel
                    ' returns an empty string, which also fails, so the prompt comes back.
                    Dim y = UpcastInput.Split("-")(2)
                    ' "1-3-2" passes and is stored as "1;3;2"; with an empty first part, as in
                    ' "--", the numbers are not checked.
                    If UpcastInput.Split("-")(0) <> "" AndAlso UpcastInput.Split("-").Take(3).Select(Function(p) CInt(p)).ToArray()(2) = 0 Then Throw New FormatException()
                    Form1.PlayerStat(12)(SpellnameIni + "-Upcast") = UpcastInput.Replace("-", ";")
                    Accepted = True
                Catch ex As Exception
                    UpcastInput = InputBox("Wrong Format" + vbCrLf + "Dice Increase-Minimum leve-;Level Increments Required. Enter -- for cantrip", "Upcasting information", UpcastInput)
                End Try
            End While
        Else
            ' On a rename, the dictionary is rebuilt rather than changed during the loop, because
            ' changing a Dictionary while enumerating it throws. Item_Save_Click refuses a new name
            ' that another card already has.
            Dim Res As New Dictionary(Of String, String)
            ' The card's keys are rewritten under the new name and all other entries are copied
            ' unchanged, so the rebuilt dictionary keeps the original order.
            For Each item In Form1.PlayerStat(12)
                If item.Key = SpellnameIni Then
                    Res.Add(Spellname.Text, Spelltype.Text)
                ElseIf item.Key = SpellnameIni + "-Land" Then
                    Res.Add(Spellname.Text + "-Land", Spellland.Text)
                ElseIf item.Key = SpellnameIni + "-Damage" Then
                    Res.Add(Spellname.Text + "-Damage", Join(Spelldamage.Lines, "^"))
                ElseIf item.Key = SpellnameIni + "-Info" Then
                    Res.Add(Spellname.Text + "-Info", Spellinfo1.Text + ";" + Spellinfo2.Text + ";" + Spellinfo3.Text + ";" + Spellinfo4.Text)
                ElseIf item.Key = SpellnameIni + "-LongInfo" Then
                    Try
                        Res.Add(Spellname.Text + "-LongInfo", Join(Spelllong.Lines, "^").Replace(":", "-"))
                    Catch ex As Exception
                        Res.Add(Spellname.Text + "-LongInfo", "")
                    End Try
                ElseIf item.Key = SpellnameIni + "-Dice" Then
                    Res.Add(Spellname.Text + "-Dice", DiceValue)
                ElseIf item.Key = SpellnameIni + "-Color" Then
                    Res.Add(Spellname.Text + "-Color", SelectedColor.ToArgb())
                ElseIf item.Key = SpellnameIni + "-Upcast" Then
                    ' The upcasting prompt only appears when the card already has an "-Upcast"
                    ' key.
                    Dim UpcastInput As String = InputBox("Enter Information on Upcasting" + vbCrLf + "Dice Increase-Minimum level-Level Increments Required. Enter -- for cantrip", "Upcasting information", UpcastInfo(0) + "-" + UpcastInfo(1) + "-" + UpcastInfo(2))
                    Dim Accepted As Boolean = False
                    While Not Accepted
                        Try
                            Dim y = UpcastInput.Split("-")(2)
                            If UpcastInput.Split("-")(0) <> "" AndAlso UpcastInput.Split("-").Take(3).Select(Function(p) CInt(p)).ToArray()(2) = 0 Then Throw New FormatException()
                            Res.Add(Spellname.Text + "-Upcast", UpcastInput.Replace("-", ";"))
                            Accepted = True
                        Catch ex As Exception
                            UpcastInput = InputBox("Wrong Format" + vbCrLf + "Dice Increase-Minimum level-Level Increments Required. Enter -- for cantrip", "Upcasting information", UpcastInput)
                        End Try
                    End While
                Else
                    Res.Add(item.Key, item.Value)
                End If
            Next
            ' The dictionary is emptied and filled again in place, so every other reference to
            ' Form1.PlayerStat(12) sees the rebuilt entries.
            Form1.PlayerStat(12).Clear()
            For Each val As KeyValuePair(Of String, String) In Res
                Form1.PlayerStat(12).Add(val.Key, val.Value)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Rewrites the card's keys under the name that Item_Remove_Click set, using the blanked
    ''' fields, Gray and no upcasting.
    ''' </summary>
    Sub SpellRemove()
        Dim DiceValue As Integer = 0
        If Spelldiceloc.Value = 0 Then
            DiceValue = 100
        ElseIf Spelldiceloc.Value = 1 Then
            DiceValue = 20
        ElseIf Spelldiceloc.Value = 2 Then
            DiceValue = 12
        ElseIf Spelldiceloc.Value = 3 Then
            DiceValue = 10
        ElseIf Spelldiceloc.Value = 4 Then
            DiceValue = 8
        ElseIf Spelldiceloc.Value = 5 Then
            DiceValue = 6
        ElseIf Spelldiceloc.Value = 6 Then
            DiceValue = 4
        End If
        Dim Res As New Dictionary(Of String, String)
        For Each item In Form1.PlayerStat(12)
            If item.Key = SpellnameIni Then
                Res.Add(Spellname.Text, Spelltype.Text)
            ElseIf item.Key = SpellnameIni + "-Land" Then
                Res.Add(Spellname.Text + "-Land", Spellland.Text)
            ElseIf item.Key = SpellnameIni + "-Damage" Then
                Res.Add(Spellname.Text + "-Damage", Join(Spelldamage.Lines, "^"))
            ElseIf item.Key = SpellnameIni + "-Info" Then
                Res.Add(Spellname.Text + "-Info", Spellinfo1.Text + ";" + Spellinfo2.Text + ";" + Spellinfo3.Text + ";" + Spellinfo4.Text)
            ElseIf item.Key = SpellnameIni + "-LongInfo" Then
                Try
                    Res.Add(Spellname.Text + "-LongInfo", Join(Spelllong.Lines, "^").Replace(":", "-"))
                Catch ex As Exception
                    Res.Add(Spellname.Text + "-LongInfo", "")
                End Try
            ElseIf item.Key = SpellnameIni + "-Dice" Then
                Res.Add(Spellname.Text + "-Dice", DiceValue)
            ElseIf item.Key = SpellnameIni + "-Color" Then
                Res.Add(Spellname.Text + "-Color", SelectedColor.ToArgb())
            ElseIf item.Key = SpellnameIni + "-Upcast" Then
                ' ";;" splits into empty parts, so the next Load picks the layout without
                ' upcasting.
                Res.Add(Spellname.Text + "-Upcast", ";;")
            Else
                Res.Add(item.Key, item.Value)
            End If
        Next
        Form1.PlayerStat(12).Clear()
        For Each val As KeyValuePair(Of String, String) In Res
            Form1.PlayerStat(12).Add(val.Key, val.Value)
        Next
    End Sub
    ''' <summary>
    ''' Shows the saved or removed spell on its slot button.
    ''' </summary>
    Sub SpellReset()
        SpellSlot.Text = Spellname.Text
        SpellSlot.BackColor = SelectedColor
    End Sub

    Private Sub FontUp_Click(sender As Object, e As EventArgs) Handles FontUp.Click
        Dim fontSize = Spelllong.Font.Size
        ' Each click adds one point to the long text's font size, keeping its family.
        Spelllong.Font = New Font(Spelllong.Font.FontFamily, fontSize + 1)
    End Sub
    Private Sub FontDown_Click(sender As Object, e As EventArgs) Handles FontDown.Click
        Dim fontSize = Spelllong.Font.Size
        ' Font sizes of zero or less make the Font constructor throw, so a size of 1 or less stays.
        If fontSize > 1 Then Spelllong.Font = New Font(Spelllong.Font.FontFamily, fontSize - 1)
    End Sub

End Class
