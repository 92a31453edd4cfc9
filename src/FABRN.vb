''' <summary>
''' Turns entries of Form1.PlayerStat into generated controls on Form1's panels, and writes edits
''' made through those controls back into the same entries. AttacksInitialise, FeatureInitialise and
''' ExtraNotesInitalise build rows from the dictionaries at indices 6 to 8, 9 and 13. The event
''' handlers later find their sibling controls by rebuilding names such as Ammobar2_3 from their own
''' name, so those names and each dictionary's key order must stay matched. Handlers that depend on
''' the tab pick the dictionary from TabControl1.SelectedIndex: 0 to 2 for the three attack lists, 3
''' for features and 4 for notes. Deleting goes through FABRN_Subitem_Click, which removes the
''' entry, disposes the panel's controls with FeaturePanelReset and rebuilds the panel.
''' </summary>
Public Class FABRN

    ''' <summary>
    ''' ToHitM and ToHitMLab are parallel lists: the number at position i is the base value shown by
    ''' the label at position i. AttacksInitialise appends a pair for each option whose to-hit field
    ''' parses as an integer and whose flags contain M, and ToHitMeleeModChange rewrites those
    ''' labels from the stored numbers.
    ''' </summary>
    Public Shared ToHitM As New List(Of Integer)
    Public Shared ToHitMLab As New List(Of Label)
    ''' <summary>
    ''' Same pairing as ToHitM, filled for options flagged R. R is only checked when M is absent, so
    ''' an option flagged with both lands in the M lists alone.
    ''' </summary>
    Public Shared ToHitR As New List(Of Integer)
    Public Shared ToHitRLab As New List(Of Label)

    ''' <summary>
    ''' Builds one collapsible sub-panel per entry of the chosen attack dictionary. Each entry's
    ''' value has the form "options|tooltip", where options are ";"-separated groups like
    ''' "{a,b,c,flags}". Every control is named with the 1-based entry number and option number,
    ''' which the click and change handlers below parse back.
    ''' </summary>
    Public Shared Sub AttacksInitialise(xtype As String)
        Dim xpanel As Panel = Nothing
        Dim xidx As Integer = -1
        Dim xcolr As Color = Color.Transparent

        Select Case xtype
            Case "Action"
                xpanel = Form1.ActionPanel
                xidx = 6
                xcolr = Color.MediumSeaGreen
            Case "Bonus"
                xpanel = Form1.BonusPanel
                xidx = 7
                xcolr = Color.RosyBrown
            Case "Reaction"
                xpanel = Form1.ReactionPanel
                xidx = 8
                xcolr = Color.CadetBlue
        End Select

        ' Probe: any exception while reading the dictionary's count ends the method before
        ' anything is built, so a missing list leaves the panel empty.
        Try
            Dim test As Integer = Form1.PlayerStat(xidx).Count
        Catch ex As Exception
            Exit Sub
        End Try

        Dim stackpos As Integer = 0

        For wpnidx As Integer = 1 To Form1.PlayerStat(xidx).Count

            Dim newsubpanel As New Panel With {.Location = New Point(0, stackpos), .AutoSize = True, .Name = "WeapPanel" & wpnidx}
            xpanel.Controls.Add(newsubpanel)

            Dim xmargin As Integer = 0
            Dim ystackpos As Integer = 0
            ' wpnidx is 1-based because it also goes into control names; the key is taken by
            ' position, so the handlers that later use Keys(wpnidx - 1) rely on the dictionary
            ' keeping this order.
            Dim wpnname As String = Form1.PlayerStat(xidx).Keys(wpnidx - 1)

            Dim wpn As New Button With {.Text = wpnname, .AutoSize = True, .MaximumSize = New Size(275, 200), .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold), .FlatStyle = FlatStyle.Flat, .TextAlign = ContentAlignment.TopLeft, .Location = New Point(xmargin, ystackpos), .BackColor = xcolr, .Name = "Weaplab" & wpnidx}
            Dim wpnbnt As New Button With {.Text = "**", .Size = New Size(25, 25), .FlatStyle = FlatStyle.Flat, .TextAlign = ContentAlignment.TopLeft, .Location = New Point(250, ystackpos), .BackColor = xcolr, .Name = "WeapExpand" & wpnidx}

            wpn.FlatAppearance.BorderSize = 0
            wpnbnt.FlatAppearance.BorderSize = 0

            AddHandler wpn.Click, AddressOf ActionLabelClick
            AddHandler wpnbnt.Click, AddressOf ActionLabelExpand

            newsubpanel.Controls.Add(wpn)
            newsubpanel.Controls.Add(wpnbnt)

            wpn.BringToFront()
            wpnbnt.BringToFront()


            Dim tooltipoptions As String
            tooltipoptions = Form1.PlayerStat(xidx).Item(wpnname)

            Dim xstr() As String = Split(tooltipoptions, "|")
            ' The text after the first "|" becomes the weapon button's tooltip; a value without
            ' "|" has no xstr(1).
            Form1.ToolTip1.SetToolTip(wpn, xstr(1))

            ystackpos = ystackpos + wpn.Height + 3

            wpn.ContextMenuStrip = Form1.FABRNMenuStrip

            ' The button's auto-sized height is measured first, then width is fixed at 275 and the
            ' sub-panel is clamped to that same height, so only the weapon button shows until the
            ' expand button is used.
            Dim bntHghtFixed As Integer = wpn.Height
            wpn.AutoSize = False
            wpn.Size = New Size(275, bntHghtFixed)
            newsubpanel.AutoSize = False
            newsubpanel.Size = New Size(275, bntHghtFixed)

            Dim ystr() As String = Split(xstr(0), ";")
            For optform = 1 To ystr.Count
                ' Braces are stripped and the group split on commas. For example "{X,+5,Y,M}"
                ' gives X, +5, Y, M, and field 3 holds the flags, so every group needs at least
                ' four fields.
                Dim xstr2() As String = Split(ystr(optform - 1).Replace("{", "").Replace("}", ""), ",")
                ' A flag containing A makes a counter row: field 1 is the track bar maximum and
                ' field 2 its current value, so both must parse as integers and the value must lie
                ' within 0 to the maximum.
                If xstr2(3).Contains("A") Then
                    Dim Fire As New Button With {.Text = "Fire", .Size = New Size(50, 20), .Location = New Point(xmargin + 5, ystackpos), .Name = "Fire" & wpnidx & "_" & optform}
                    Dim Ammobar As New TrackBar With {.TickStyle = TickStyle.None, .TickFrequency = 1, .Minimum = 0, .Maximum = Integer.Parse(xstr2(1)), .Value = Integer.Parse(xstr2(2)), .BackColor = Color.White, .Width = 175, .Location = New Point(xmargin + Fire.Width + 5, ystackpos), .Name = "Ammobar" & wpnidx & "_" & optform}
                    Dim Ammoval As New TextBox With {.Text = xstr2(2), .Size = New Size(30, 20), .Location = New Point(xmargin + Fire.Width + Ammobar.Width + 6, ystackpos), .Name = "Ammoval" & wpnidx & "_" & optform}
                    newsubpanel.Controls.Add(Fire)
                    newsubpanel.Controls.Add(Ammobar)
                    newsubpanel.Controls.Add(Ammoval)
                    Ammobar.BringToFront()
                    ystackpos = ystackpos + Fire.Height + 3
                    AddHandler Fire.Click, AddressOf Ammofire
                    AddHandler Ammobar.ValueChanged, AddressOf Ammochange
                    AddHandler Ammoval.TextChanged, AddressOf Ammotype
                Else
                    Dim optnbnt As New Button With {.Text = xstr2(0), .Size = New Size(100, 25), .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular), .FlatStyle = FlatStyle.Flat, .TextAlign = ContentAlignment.TopCenter, .Location = New Point(xmargin, ystackpos), .BackColor = xcolr, .Name = "Handlab" & wpnidx & "_" & optform}
                    Dim toHit As New Label With {.Text = xstr2(1), .Size = New Size(39, 25), .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular), .TextAlign = ContentAlignment.MiddleCenter, .Location = New Point(xmargin + optnbnt.Width + 3, ystackpos), .BackColor = xcolr, .Name = "Rolllab" & wpnidx & "_" & optform}
                    Dim optLab As New Label With {.Text = xstr2(2), .Size = New Size(130, 25), .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular), .TextAlign = ContentAlignment.MiddleCenter, .Location = New Point(xmargin + optnbnt.Width + toHit.Width + 6, ystackpos), .BackColor = xcolr, .Name = "Dmglab" & wpnidx & "_" & optform}

                    optnbnt.FlatAppearance.BorderSize = 0
                    newsubpanel.Controls.Add(optnbnt)
                    newsubpanel.Controls.Add(toHit)
                    newsubpanel.Controls.Add(optLab)
                    optnbnt.BringToFront()
                    toHit.BringToFront()
                    optLab.BringToFront()
                    AddHandler optnbnt.Click, AddressOf ActionOptionNote
                    ' The option only joins a to-hit list when field 1 is an integer, so a label
                    ' such as "DC 13" keeps its text and is left untouched by the modifier
                    ' methods.
                    If Integer.TryParse(xstr2(1), Nothing) And xstr2(3).Contains("M") Then
                        ToHitM.Add(Integer.Parse(xstr2(1)))
                        ToHitMLab.Add(toHit)

                    ElseIf Integer.TryParse(xstr2(1), Nothing) And xstr2(3).Contains("R") Then
                        ToHitR.Add(Integer.Parse(xstr2(1)))
                        ToHitRLab.Add(toHit)
                    End If
                    ystackpos = ystackpos + optnbnt.Height + 3
                End If
            Next

            ' Panels are stacked by their collapsed height, because each sub-panel was fixed to
            ' the weapon button's height above.
            stackpos = stackpos + newsubpanel.Height

        Next
    End Sub

    ''' <summary>
    ''' Toggles one sub-panel between auto-size (showing all option rows) and the weapon button's
    ''' height, switching the button text between "**" and "^^", then restacks every sibling panel
    ''' from the top in collection order, so the panels below move to follow the new height.
    ''' </summary>
    Public Shared Sub ActionLabelExpand(sender As Button, e As EventArgs)
        Dim senderpnl As Panel = CType(sender.Parent, Panel)

        If sender.Text = "**" Then
            senderpnl.AutoSize = True

            Dim stackpos As Integer = 0
            For Each ctrl In senderpnl.Parent.Controls
                ctrl.Location = New Point(0, stackpos)
                stackpos += ctrl.Height
            Next

            sender.Text = "^^"
        Else
            senderpnl.AutoSize = False

            ' The panel name WeapPanel{n} supplies n for finding the Weaplab{n} button whose
            ' height is the collapsed size.
            Dim idx As String = senderpnl.Name.Replace("WeapPanel", "")
            Dim wpnbnt As Button = CType(senderpnl.Controls.Find("Weaplab" & idx, False).FirstOrDefault(), Button)
            senderpnl.Height = wpnbnt.Height

            Dim stackpos As Integer = 0
            For Each ctrl In senderpnl.Parent.Controls
                ctrl.Location = New Point(0, stackpos)
                stackpos += ctrl.Height
            Next

            sender.Text = "**"
        End If

    End Sub

    ''' <summary>
    ''' Lays out one button per feature in PlayerStat(9), stacked with a 2-pixel gap. The text is
    ''' "[name]" plus, when the part before the first "|" is not empty, a new line and that part.
    ''' FABRN_Subitem_Click relies on the bracketed first line to recover the key.
    ''' </summary>
    Public Shared Sub FeatureInitialise()

        Dim xmargin As Integer = 0
        Dim yposit As Integer = 0

        Try
            Dim test As Integer = Form1.PlayerStat(9).Count
        Catch ex As Exception
            Exit Sub
        End Try

        For y = 1 To Form1.PlayerStat(9).Count

            Dim ftname As String = Form1.PlayerStat(9).Keys(y - 1)
            Dim ftdesc As String = ""

            If Form1.PlayerStat(9)(ftname).Split("|")(0) = "" Then
                ftdesc = "[" & ftname & "]"
            Else
                ftdesc = "[" & ftname & "]" & vbNewLine & Form1.PlayerStat(9)(ftname).Split("|")(0)
            End If

            Dim ft As New Button With {.Text = ftdesc, .Width = 275, .AutoSize = True, .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular), .TextAlign = ContentAlignment.TopLeft, .Location = New Point(xmargin, yposit), .BackColor = Color.LemonChiffon, .FlatStyle = FlatStyle.Flat, .Name = "Featurelab_" & y}
            ft.ContextMenuStrip = Form1.FABRNMenuStrip

            AddHandler ft.Click, AddressOf FABRN_Item_Click
            ft.FlatAppearance.BorderSize = 0
            ft.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SkyBlue
            Form1.FeaturePanel.Controls.Add(ft)

            ' As with the weapon buttons, the height is taken from auto-size before fixing the
            ' width at 275.
            Dim bntHghtFixed As Integer = ft.Height
            ft.AutoSize = False
            ft.Size = New Size(275, bntHghtFixed)
            yposit = yposit + bntHghtFixed + 2

            Dim str() As String = Form1.PlayerStat(9)(ftname).Split("|")(1).Split("^")
        Next
    End Sub

    ''' <summary>
    ''' Builds one button per note in PlayerStat(13), named Note_1, Note_2 and so on in dictionary
    ''' order. Each "^" in the stored text becomes a line break, and buttons stack with a 1-pixel
    ''' gap.
    ''' </summary>
    Public Shared Sub ExtraNotesInitalise()

        Dim idx As Integer = 1
        Dim stckheight As Integer = 0

        For Each note In Form1.PlayerStat(13)

            Dim newNotesBnt As New Button With {.Text = note.Value.ToString.Replace("^", vbNewLine), .Size = New Size(Form1.NotePage.Width - 20, 41), .Location = New Point(0, stckheight), .Name = "Note_" & idx}
            Form1.NotePage.Controls.Add(newNotesBnt)
            AddHandler newNotesBnt.Click, AddressOf Note_Click
            newNotesBnt.ContextMenuStrip = Form1.FABRNMenuStrip

            stckheight += newNotesBnt.Height + 1
            idx = idx + 1

        Next

    End Sub

    ''' <summary>
    ''' Opens the Notes window for the clicked note button and passes it the button and its name. A
    ''' button whose text equals its own name gets the placeholder text instead.
    ''' </summary>
    Public Shared Sub Note_Click(sender As Object, e As EventArgs)
        Dim notesfrm As New Notes
        notesfrm.notename = sender.Name
        notesfrm.notesender = CType(sender, Button)

        If sender.Text = sender.Name Then
            notesfrm.RichTextBox1.Text = "Write your notes here"
        Else
            notesfrm.RichTextBox1.Text = sender.Text
        End If

        notesfrm.Show()
        notesfrm.TopMost = True
    End Sub


    ''' <summary>
    ''' With the box blank or "0", each label goes back to its stored base value in black. Otherwise
    ''' the parsed modifier is added and shown in blue. Because &amp; binds more loosely than +,
    ''' base 5 with modifier 2 shows "+7", and base -1 with modifier -2 shows "-3". Text that does
    ''' not parse adds 0 but still turns the labels blue.
    ''' </summary>
    Public Shared Sub ToHitMeleeModChange(xmod As TextBox)
        If (xmod.Text = "" Or xmod.Text = "0") Then
            For idx = 0 To ToHitM.Count - 1
                If ToHitM.Item(idx) >= 0 Then
                    ToHitMLab.Item(idx).Text = "+" & ToHitM.Item(idx)
                Else
                    ToHitMLab.Item(idx).Text = ToHitM.Item(idx)
                End If

                ToHitMLab.Item(idx).ForeColor = Color.Black
            Next
        Else
            Dim modextra As Integer = 0
            Integer.TryParse(xmod.Text, modextra)
            For idx = 0 To ToHitM.Count - 1
                ToHitMLab.Item(idx).ForeColor = Color.Blue
                If ToHitM.Item(idx) + modextra >= 0 Then
                    ToHitMLab.Item(idx).Text = "+" & ToHitM.Item(idx) + modextra
                Else
                    ToHitMLab.Item(idx).Text = ToHitM.Item(idx) + modextra
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Mirrors ToHitMeleeModChange for the R lists, marking modified values in red instead of blue.
    ''' </summary>
    Public Shared Sub ToHitRangeModChange(xmod As TextBox)
        If (xmod.Text = "" Or xmod.Text = "0") Then
            For idx = 0 To ToHitR.Count - 1
                If ToHitR.Item(idx) >= 0 Then
                    ToHitRLab.Item(idx).Text = "+" & ToHitR.Item(idx)
                Else
                    ToHitRLab.Item(idx).Text = ToHitR.Item(idx)
                End If
                ToHitRLab.Item(idx).ForeColor = Color.Black
            Next
        Else
            Dim modextra As Integer = 0
            Integer.TryParse(xmod.Text, modextra)
            For idx = 0 To ToHitR.Count - 1
                ToHitRLab.Item(idx).ForeColor = Color.Red

                If ToHitR.Item(idx) + modextra >= 0 Then
                    ToHitRLab.Item(idx).Text = "+" & ToHitR.Item(idx) + modextra
                Else
                    ToHitRLab.Item(idx).Text = ToHitR.Item(idx) + modextra
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the action-notes box on click only while it still holds the placeholder text.
    ''' </summary>
    Public Shared Sub ActionNotes_Click(sender As Object, e As EventArgs)
        If sender.text = "Write Other Notes Here" Then
            sender.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Enter commits the text: input made only of spaces turns back into the placeholder, the
    ''' result is copied into ActionNotes, TextBox1 and TextBox2, and e.Handled keeps the Enter from
    ''' being typed.
    ''' </summary>
    Public Shared Sub ActionNotes_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            If sender.Text.Replace(" ", "") = "" Then
                sender.Text = "Write Other Notes Here"
            End If
            Form1.ActionNotes.Text = sender.Text
            Form1.TextBox1.Text = sender.Text
            Form1.TextBox2.Text = sender.Text
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens a Notes window summarising one option row. It strips "Handlab" from the sender's name
    ''' to get e.g. "2_3", then finds Weaplab2, Rolllab2_3 and Dmglab2_3 in the same sub-panel. With
    ''' a to-hit label of "+5", the second line reads "&lt;option&gt;  1d20+5".
    ''' </summary>
    Public Shared Sub ActionOptionNote(sender As Button, e As EventArgs)
        Dim notesfrm As New Notes
        notesfrm.notesender = sender

        Dim atkname As String
        Dim atkidx As String
        Dim wpnidx As String
        Dim toHit As String
        Dim Dmgtxt As String
        Dim ActNts As String

        atkname = sender.Text
        atkidx = sender.Name.Replace("Handlab", "")
        wpnidx = atkidx.Split("_")(0)
        wpnidx = sender.Parent.Controls.Find("Weaplab" & wpnidx, True).FirstOrDefault().Text
        toHit = sender.Parent.Controls.Find("Rolllab" & atkidx, True).FirstOrDefault().Text
        Dmgtxt = sender.Parent.Controls.Find("Dmglab" & atkidx, True).FirstOrDefault().Text
        ActNts = ""

        ' The shared action note is appended only when it is not the placeholder.
        If Form1.ActionNotes.Text <> "Write Other Notes Here" Then ActNts = Form1.ActionNotes.Text

        notesfrm.RichTextBox1.Text = wpnidx & vbNewLine
        notesfrm.RichTextBox1.AppendText(atkname & "  1d20" & toHit & vbNewLine)
        notesfrm.RichTextBox1.AppendText(Dmgtxt & vbNewLine)
        notesfrm.RichTextBox1.AppendText(ActNts & vbNewLine)
        notesfrm.BackColor = sender.BackColor
        notesfrm.RichTextBox1.BackColor = sender.BackColor
        notesfrm.RichTextBox1.Font = New Font(notesfrm.RichTextBox1.Font.FontFamily, 12)
        notesfrm.Show()
        notesfrm.TopMost = True
    End Sub

    ''' <summary>
    ''' Lowers the matching Ammobar by one. Setting Value below Minimum makes a TrackBar throw,
    ''' which is caught here, so the count stops at the minimum. The resulting ValueChanged event
    ''' runs Ammochange, which updates the text box and the stored entry.
    ''' </summary>
    Public Shared Sub Ammofire(sender As Button, e As EventArgs)
        Dim atkidx As String
        Dim firebar As TrackBar

        atkidx = sender.Name.Replace("Fire", "")
        firebar = CType(sender.Parent.Controls.Find("Ammobar" & atkidx, True).FirstOrDefault(), TrackBar)

        Try
            firebar.Value -= 1
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Keeps the text box and the stored entry in step with the track bar. The option is rewritten
    ''' as "{," &amp; maximum &amp; "," &amp; value &amp; ",A}", so a stored "{,20,12,A}" whose bar
    ''' drops to 11 becomes "{,20,11,A}", and the tooltip part after "|" is kept.
    ''' </summary>
    Public Shared Sub Ammochange(sender As TrackBar, e As EventArgs)
        Dim atkidx As String = sender.Name.Replace("Ammobar", "")
        Dim optidx As String = atkidx.Split("_")(1)
        Dim wpnidx As String = atkidx.Split("_")(0)
        Dim ammoval As TextBox = CType(sender.Parent.Controls.Find("Ammoval" & atkidx, True).FirstOrDefault(), TextBox)
        Dim idx As Integer = 0

        ' The dictionary is chosen from the current tab, which assumes the bar being changed sits
        ' on the tab now shown.
        If Form1.TabControl1.SelectedIndex = 0 Then
            idx = 6
        ElseIf Form1.TabControl1.SelectedIndex = 1 Then
            idx = 7
        ElseIf Form1.TabControl1.SelectedIndex = 2 Then
            idx = 8
        End If

        ' The comparison stops the two ammo handlers from re-triggering each other. Setting the
        ' text box fires Ammotype, which finds the bar already at that value and does nothing.
        ' Text that is blank or not a number differs too, so it is replaced by the bar's value.
        If ammoval.Text <> sender.Value.ToString Then
            ammoval.Text = sender.Value.ToString

            Dim wpnname As String = Form1.PlayerStat(idx).Keys(wpnidx - 1)
            Dim athk() As String = Form1.PlayerStat(idx)(wpnname).Split("|")(0).Split(";")
            Dim dmgstr As String = athk(optidx - 1).Split(",")(1)

            athk(optidx - 1) = "{," & dmgstr & "," & sender.Value.ToString & ",A}"
            Form1.PlayerStat(idx).Item(wpnname) = Join(athk, ";") & "|" & Form1.PlayerStat(idx)(wpnname).Split("|")(1)

        End If

    End Sub

    ''' <summary>
    ''' Applies a typed count to the bar and the stored entry, mirroring Ammochange. Setting the
    ''' bar's Value fires Ammochange, which finds the text already equal and does nothing, so the
    ''' entry is written once, here.
    ''' </summary>
    Public Shared Sub Ammotype(sender As TextBox, e As EventArgs)
        Dim idx As String = sender.Name.Replace("Ammoval", "")
        Dim optidx As String = idx.Split("_")(1)
        Dim wpnidx As String = idx.Split("_")(0)
        Dim wpnname As String = sender.Parent.Controls.Find("Weaplab" & wpnidx, True).FirstOrDefault().Text
        Dim ammostack As TrackBar = CType(sender.Parent.Controls.Find("Ammobar" & idx, True).FirstOrDefault(), TrackBar)
        Dim ammoval As Integer = 0

        ' Text that is not an integer, including a blank box while typing, is ignored without
        ' changing anything.
        Try
            ammoval = Integer.Parse(sender.Text)
        Catch ex As Exception
            Exit Sub
        End Try

        Dim pgeidx As Integer = 0

        If Form1.TabControl1.SelectedIndex = 0 Then
            pgeidx = 6
        ElseIf Form1.TabControl1.SelectedIndex = 1 Then
            pgeidx = 7
        ElseIf Form1.TabControl1.SelectedIndex = 2 Then
            pgeidx = 8
        End If

        ' A count below the bar's minimum is ignored, as text that is not a number is.
        If (Integer.Parse(sender.Text) <> ammostack.Value) And Integer.Parse(sender.Text) <= ammostack.Maximum And Integer.Parse(sender.Text) >= ammostack.Minimum Then

            ammostack.Value = Integer.Parse(sender.Text)

            Dim sourcewpn = Form1.PlayerStat(pgeidx).Keys(wpnidx - 1)
            Dim athk() As String = Form1.PlayerStat(pgeidx)(sourcewpn).Split("|")(0).Split(";")
            Dim dmgstr As String = athk(optidx - 1).Split(",")(1)

            athk(optidx - 1) = "{," & dmgstr & "," & ammoval & ",A}"
            Form1.PlayerStat(pgeidx).Item(sourcewpn) = Join(athk, ";") & "|" & Form1.PlayerStat(pgeidx)(sourcewpn).Split("|")(1)

        ElseIf Integer.Parse(sender.Text) > ammostack.Maximum Then
            MessageBox.Show("Entered Value is greater thatn Quiver Size. To Update Quiver size, click on the weapon name to edit.")
        End If

    End Sub

    Public Shared Sub FeaturePanelReset(xpage As Control)
        ' The removed controls are disposed.
        Dim removed As New List(Of Control)(xpage.Controls.Cast(Of Control))
        xpage.Controls.Clear()
        removed.ForEach(Sub(x) x.Dispose())
    End Sub

    ''' <summary>
    ''' Acts on the current tab: tab 3 opens Feature_Prompt in Add mode, tab 4 adds a note directly,
    ''' and any other tab opens Actions in Add mode.
    ''' </summary>
    Public Shared Sub FABRN_Additem_Click(sender As ToolStripMenuItem, e As EventArgs)

        If Form1.TabControl1.SelectedIndex = 3 Then
            Dim FeatureEdit As New Feature_Prompt With {.FeatureMode = "Add", .FeatureSlot = Nothing}
            FeatureEdit.Show()
            FeatureEdit.TopMost = True
        ElseIf Form1.TabControl1.SelectedIndex = 4 Then
            Dim xstckpos As Integer = 0
            Dim idx As Integer = 0
            Dim ctl As Control
            Dim nbtn As Button

            ' A new note's number is one more than the number in the last note button's name, and
            ' it is placed below that button. On an empty page it becomes Note_0 at the top.
            If Form1.NotePage.Controls.Count > 0 Then
                ctl = Form1.NotePage.Controls(Form1.NotePage.Controls.Count - 1)
                idx = ctl.Name.Replace("Note_", "") + 1
                xstckpos = ctl.Top + ctl.Height + 1
            End If

            nbtn = New Button With {.Text = "New Note", .Size = New Size(Form1.NotePage.Width - 20, 41), .Location = New Point(0, xstckpos), .Name = "Note_" & idx}
            Form1.NotePage.Controls.Add(nbtn)
            AddHandler nbtn.Click, AddressOf Note_Click
            xstckpos = xstckpos + nbtn.Height + 1
            nbtn.ContextMenuStrip = Form1.FABRNMenuStrip
            ' The note is stored before PerformClick opens its editor, so the entry exists under
            ' the button's name when Notes is shown.
            Form1.PlayerStat(13).Add("Note_" & idx, "New Note")
            nbtn.PerformClick()

        Else
            Dim NewAction As New Actions With {.ActionSlot = Nothing, .ActionMode = "Add"}
            NewAction.Show()
            NewAction.TopMost = True
        End If

    End Sub

    ''' <summary>
    ''' Feature buttons open an edit prompt only while the features tab (3) is shown.
    ''' </summary>
    Public Shared Sub FABRN_Item_Click(sender As Button, e As EventArgs)

        If Form1.TabControl1.SelectedIndex = 3 Then
            Dim FeatureEdit As New Feature_Prompt With {.FeatureMode = "Edit", .FeatureSlot = sender}
            FeatureEdit.Show()
            FeatureEdit.TopMost = True
        End If

    End Sub
    ''' <summary>
    ''' Opens Actions in Edit mode for the clicked weapon button, passing the button itself as the
    ''' slot.
    ''' </summary>
    Public Shared Sub ActionLabelClick(sender As Button, e As EventArgs)
        Dim ActionEdit As New Actions With {.ActionSlot = sender, .ActionMode = "Edit"}
        ActionEdit.Show()
        ActionEdit.TopMost = True
    End Sub

    ''' <summary>
    ''' Deletes the entry behind the control that opened the context menu, then disposes and
    ''' rebuilds the matching panel. Features are keyed by the first line of the button text with
    ''' its brackets removed, notes by the button name, and attacks by the weapon button text.
    ''' </summary>
    Public Shared Sub FABRN_Subitem_Click(sender As ToolStripMenuItem, e As EventArgs)
        If Form1.TabControl1.SelectedIndex = 3 Then
            Dim deletegroup As String = Form1.FABRNMenuStrip.SourceControl.Text.Split(vbNewLine)(0).Replace("[", "").Replace("]", "")
            Form1.PlayerStat(9).Remove(deletegroup)
            FeaturePanelReset(Form1.FeaturePanel)
            FeatureInitialise()
        ElseIf Form1.TabControl1.SelectedIndex = 4 Then
            Dim deletegroup As String = Form1.FABRNMenuStrip.SourceControl.Name
            Form1.PlayerStat(13).Remove(deletegroup)
            ' After a removal the remaining notes are renumbered Note_1 upward in their existing
            ' order. This keeps the keys equal to the names ExtraNotesInitalise gives the rebuilt
            ' buttons, which later lookups by button name depend on.
            Dim notes As New Dictionary(Of String, String)
            Dim idx As Integer = 1
            For Each note In Form1.PlayerStat(13)
                notes.Add("Note_" & idx, note.Value)
                idx = idx + 1

            Next
            Form1.PlayerStat(13).Clear()
            For Each note In notes
                Form1.PlayerStat(13).Add(note.Key, note.Value)
            Next
            FeaturePanelReset(Form1.NotePage)
            ExtraNotesInitalise()


        ElseIf Form1.TabControl1.SelectedIndex = 0 Then
            'delete from playerstat collection
            Dim deletegroup As String = Form1.FABRNMenuStrip.SourceControl.Text
            Form1.PlayerStat(6).Remove(deletegroup)
            'iterate through control panel display and recreate display
            FeaturePanelReset(Form1.ActionPanel)
            AttacksInitialise("Action")
        ElseIf Form1.TabControl1.SelectedIndex = 1 Then
            Dim deletegroup As String = Form1.FABRNMenuStrip.SourceControl.Text
            Form1.PlayerStat(7).Remove(deletegroup)
            FeaturePanelReset(Form1.BonusPanel)
            AttacksInitialise("Bonus")
        ElseIf Form1.TabControl1.SelectedIndex = 2 Then
            Dim deletegroup As String = Form1.FABRNMenuStrip.SourceControl.Text
            Form1.PlayerStat(8).Remove(deletegroup)
            FeaturePanelReset(Form1.ReactionPanel)
            AttacksInitialise("Reaction")
        End If

    End Sub

End Class
