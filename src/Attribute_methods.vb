' Builds and maintains the attribute tab of a character sheet. It parses each attribute's
' comma-separated entry from Form1.PlayerStat(5) into the shared Attributes and Skills
' dictionaries, then draws one coloured panel per attribute. Each panel holds a modifier spinner,
' a score label and a value/name label pair for each skill. Controls are named with a prefix plus
' the attribute or skill key, and the handlers recover the key by stripping that prefix, so those
' names tie the UI back to the dictionaries. An overflow button opens a larger copy of a panel on
' the form, and a shrink button copies its edits back; AttributeWrite reverses the parsing,
' turning the panels' current state back into PlayerStat(5) in the same format the readers accept.
Imports DND_HP.Form1
Public Class Attribute_methods
    ''' <summary>
    ''' Keyed by attribute name, such as the "STR" tested in AttributeInitialise; filled by
    ''' AttributeReader and replaced entry by entry in AttributeWrite.
    ''' </summary>
    Public Shared Attributes As New Dictionary(Of String, DNDattributes)
    ''' <summary>
    ''' Keyed by the attribute key followed directly by the skill name, e.g. "DEX" &amp; "Stealth"
    ''' gives "DEXStealth"; SkillsPopulate strips the attribute key off again for display.
    ''' </summary>
    Public Shared Skills As New Dictionary(Of String, DNDskills)
    Public Shared ColorCode As New Dictionary(Of String, Color) From {{"Red", Color.IndianRed}, {"Blue", Color.SkyBlue},
                                                                      {"Orange", Color.Orange}, {"Purple", Color.MediumPurple},
                                                                      {"Green", Color.PaleGreen}, {"Yellow", Color.Moccasin}}
    ''' <summary>
    ''' Parses one attribute entry whose elements are braced properties: "{Score=n}", "{Mod=...}"
    ''' optionally followed by a signed extra, and "{Color=n}". Values accumulate across the loop,
    ''' so the Score element must come before an automatic Mod element or the mod is computed from
    ''' 0.
    ''' </summary>
    Public Shared Sub AttributeReader(xname As String, xxskills() As String)
        Dim Xscore = 0
        Dim Xmod = 0
        Dim Xextra = 0
        Dim Xcolor As String = ""
        Dim XadvantageColor As Color = SystemColors.Control
        For Each prop In xxskills
            If prop.Contains("Score") Then
                ' "{Score=15}" splits to "15}" and the brace is removed; a failed TryParse sets
                ' Xscore to 0.
                Integer.TryParse(prop.Split("=")(1).Replace("}", ""), Xscore)
            ElseIf prop.Contains("Mod") Then
                If prop.Contains("x") Then '# mod is automatic just use the score to calculate the mod
                    ' "x" means derive the modifier: score 15 gives (15-10)/2 = 2.5, floored to 2;
                    ' score 9 gives -0.5, floored to -1, so odd scores below 10 round down rather
                    ' than toward zero.
                    Xmod = Math.Floor((Xscore - 10) / 2)
                Else '# mod needs to specified
                    ' Explicit form such as "{Mod=3@}": the text after "=" up to the brace is kept
                    ' and the markers A, D, @ and $ are stripped before parsing, leaving 3.
                    Integer.TryParse(prop.Split("=")(1).Split("}")(0).Replace("A", "").Replace("D", "").Replace("@", "").Replace("$", ""), Xmod)
                End If
                ' The extra is the text after the closing brace, e.g. "{Mod=x}+2" splits into
                ' "{Mod=x" and "+2", and TryParse accepts the leading sign to give 2.
                If prop.Split("}").Length > 1 AndAlso (prop.Contains("+") Or prop.Contains("-")) Then '# extra needs to be specified
                    Integer.TryParse(prop.Split("}")(1), Xextra)
                End If
                ' "@" and "$" are the advantage markers; they map to the same cyan and red values
                ' that StatSkill_Click cycles through and AttributeWrite tests for.
                If prop.Contains("@") Then
                    XadvantageColor = Color.Cyan
                ElseIf prop.Contains("$") Then
                    XadvantageColor = Color.FromArgb(255, 255, 51, 56)
                End If
            ElseIf prop.Contains("Color") Then
                ' The colour is kept as text and parsed below as an ARGB integer, matching the
                ' ToArgb value AttributeWrite stores.
                Xcolor = prop.Split("=")(1).Replace("}", "")
            End If
        Next
        ' Integer.Parse has no fallback, so an entry without a valid Color property raises an
        ' exception; Dictionary.Add likewise throws on a key that is already present.
        Dim xattribute As New DNDattributes With {.ScoreName = xname, .Score = Xscore, .Modifier = Xmod, .Extra = Xextra, .BackColor = Color.FromArgb(Integer.Parse(Xcolor)), .AdvantageColor = XadvantageColor}
        Attributes.Add(xname, xattribute)
    End Sub
    ''' <summary>
    ''' Builds skills from the same property array, skipping the Score, Mod and Color elements; it
    ''' must run after AttributeReader for the same key because each skill looks up its parent in
    ''' Attributes.
    ''' </summary>
    Public Shared Sub SkillReader(xname As String, xxskills() As String)
        For Each prop In xxskills
            ' DNDattributes is a structure, so each skill stores a copy of the parent's current
            ' values; later changes to Attributes do not reach it until AttributeWrite rebuilds
            ' the skill.
            Dim xparent = Attributes(xname) '# We are looping through this reader by Parent
            Dim Xextra = 0
            Dim Xproficient = False
            Dim Xexpertise = False
            Dim Xcolor As Color = Color.White
            Dim XadvantageColor As Color = SystemColors.Control
            Dim skillname = ""
            If Not prop.Contains("Score") And Not prop.Contains("Mod") And Not prop.Contains("Color") Then
                ' "{Stealth=**@}+1" gives the name "Stealth" from the part before "=".
                skillname = prop.Split("=")(0).Replace("{", "")
                ' "**" is tested before "*" because an expert entry also contains a single star;
                ' expertise is shown gold, proficiency black.
                If prop.Contains("**") Then
                    Xexpertise = True
                    Xcolor = Color.Gold
                ElseIf prop.Contains("*") Then
                    Xproficient = True
                    Xcolor = Color.Black
                End If
                If prop.Contains("@") Then
                    XadvantageColor = Color.Cyan
                ElseIf prop.Contains("$") Then
                    XadvantageColor = Color.FromArgb(255, 255, 51, 56)
                End If
                ' Same signed-extra rule as in AttributeReader: "+1" after the brace becomes an
                ' Extra of 1.
                If prop.Split("}").Length > 1 AndAlso (prop.Contains("+") Or prop.Contains("-")) Then
                    '# extra needs to be specified
                    Integer.TryParse(prop.Split("}")(1), Xextra)
                End If
                Dim xSkill As New DNDskills With {.Parent = xparent, .BackColor = Xcolor, .Expert_Status = Xexpertise, .Proficient_Status = Xproficient, .Extra = Xextra, .AdvantageColor = XadvantageColor}
                Skills.Add(xname & skillname, xSkill)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Proficient skills have a black background, so their value text is switched to white to stay
    ''' readable; every other value label gets black text.
    ''' </summary>
    Public Shared Sub SkillColourConsitency(xpanel As Panel)
        For Each cntrl In xpanel.Controls
            If cntrl.Name.StartsWith("Skillvalues_") Then
                Select Case CType(cntrl.BackColor, Color)
                    Case Color.Black
                        cntrl.ForeColor = Color.White
                    Case Else
                        cntrl.ForeColor = Color.Black
                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' Adds a value label and a clickable name label for every skill whose parent matches this
    ''' attribute, stacking the rows downward; xattribute is typed Object and read by late binding.
    ''' </summary>
    Public Shared Sub SkillsPopulate(xattribute As Object, xpanel As Panel, PanelWidth As Integer, SkillLabelWidth As Integer, SkillValueWidth As Integer, SkillLabeHeight As Integer)
        Dim xcount = 0 'Lazy way to move the relative offset spaces up in the panel
        For Each skill In Skills
            ' The match compares the parent copy's ScoreName, which AttributeWrite also sets to
            ' the attribute key when it replaces the parent.
            If skill.Value.Parent.ScoreName = xattribute.ScoreName Then
                Dim proficiency = 0
                ' The multiplier is 1 for proficient, otherwise 2 for expert, otherwise 0;
                ' SkillReader never sets both flags.
                If skill.Value.Proficient_Status Then proficiency = 1 Else If skill.Value.Expert_Status Then proficiency = 2
                ' Example: modifier 3, extra 1, expert and character proficiency 2 give 3 + 1 +
                ' 2*2 = 8. With a 151 panel, 70 name width and 26 value width, the value sits at x
                ' = 151 - 70 - 28 = 53, and each row is 14 pixels below the last.
                Dim SkillValueLabel As New Label With {.Text = skill.Value.Parent.Modifier + skill.Value.Extra + proficiency * Form1.Current_Character.Proficiency, .Size = New Size((SkillValueWidth), SkillLabeHeight), .BackColor = skill.Value.BackColor,
                                                       .Location = New Point(PanelWidth - SkillLabelWidth - (SkillValueWidth + 2), 2 + (xcount * (SkillLabeHeight + 1))),
                                                       .TextAlign = ContentAlignment.MiddleCenter, .Name = ("Skillvalues_" & skill.Key)}
                xpanel.Controls.Add(SkillValueLabel)

                ' The name label sits at x = 151 - 70 - 2 = 79 in the same row; Replace removes
                ' the attribute key, so "DEXStealth" shows as "Stealth". Its background carries
                ' the advantage colour that StatSkill_Click cycles.
                Dim SkillLabel As New Label With {.Text = skill.Key.Replace(xattribute.ScoreName, ""), .Height = SkillLabeHeight, .Width = SkillLabelWidth, .BackColor = skill.Value.AdvantageColor,
                                                  .Location = New Point(PanelWidth - SkillLabelWidth - 2, 2 + (xcount * (SkillLabeHeight + 1))),
                                                  .TextAlign = ContentAlignment.MiddleLeft, .Name = "SkillLabels_" & skill.Key}
                xpanel.Controls.Add((SkillLabel))

                xcount += 1
                AddHandler SkillLabel.Click, AddressOf StatSkill_Click
            End If
        Next
        SkillColourConsitency(xpanel)
    End Sub
    ''' <summary>
    ''' Parses every attribute entry into the dictionaries, then creates the panels left to right on
    ''' AttributesPage with a 2 pixel gap; the vertical position stays 0.
    ''' </summary>
    Public Shared Sub AttributeInitialise()
        'First we create the skill and attribute objects for each attribute
        '# Then we run through the objects and populate them with information
        For Each attribute In Form1.PlayerStat(5)
            'The Attribute determines the parent attribute, the xxskills array just contains the row of the attribute dictionary, which has all the subparameters.
            Dim xxskills As String() = attribute.Value.Split(",") '# This is a string array.
            ' AttributeReader has to run before SkillReader for each key, since SkillReader reads
            ' the parent from Attributes.
            AttributeReader(attribute.Key, xxskills)
            SkillReader(attribute.Key, xxskills)
        Next

        '# Now we add the attributes we have read above, as Objects onto the form
        Dim Xtrack_X1 = 0
        Dim Xtrack_Y1 = 0
        Dim Xskill_label_width = 70
        Dim Xpanel_width = 151

        For Each attribute In Attributes
            Dim Xpanel_height As Integer = 100
            ' STR, DEX and CON panels are 75 pixels high, all others 100.
            If attribute.Key = "STR" Or attribute.Key = "DEX" Or attribute.Key = "CON" Then
                Xpanel_height = 75
            End If
            'Create the panel for each of the attribute objects now
            Dim AttributePanel As New Panel With {.Location = New Point(Xtrack_X1, Xtrack_Y1), .Width = Xpanel_width, .Height = Xpanel_height, .BackColor = attribute.Value.BackColor, .Name = "AttributePanel_" & attribute.Key}
            'Create the Button to expand the panel
            Dim AttributeOverflow As New Button With {.Location = New Point(0, 0), .Height = 14, .Width = Xpanel_width, .Text = "***", .Padding = New Padding(0, 0, 0, 0),
                                                     .TextAlign = ContentAlignment.TopCenter, .BackColor = attribute.Value.BackColor, .FlatStyle = Windows.Forms.FlatStyle.Flat, .Name = ("AttributeOverflow_" & attribute.Key)}
            AttributeOverflow.FlatAppearance.BorderSize = 0
            AttributeOverflow.FlatAppearance.MouseOverBackColor = Color.DarkCyan


            AddHandler AttributeOverflow.Click, AddressOf AttributePanelExpand
            AttributePanel.ContextMenuStrip = Form1.AttributeMenuStrip
            Form1.AttributesPage.Controls.Add(AttributePanel)

            ' Skill labels are created before the modifier spinner so that the spinner's Extra
            ' increment in AttributePanelPopulate already finds them to update.
            SkillsPopulate(attribute.Value, AttributePanel, Xpanel_width, Xskill_label_width, 26, 13)
            AttributePanelPopulate(attribute.Value, AttributePanel)

            ' The overflow button is added last, brought to the front and moved to the bottom edge
            ' so it sits over the panel content.
            AttributePanel.Controls.Add(AttributeOverflow)
            AttributeOverflow.BringToFront()
            AttributeOverflow.Location = New Point(0, AttributePanel.Height - AttributeOverflow.Height)

            Xtrack_X1 += AttributePanel.Width + 2

        Next
    End Sub
    ''' <summary>
    ''' Handles the modifier spinner in either the normal or the expanded panel. The key comes from
    ''' the spinner's name, and the text colour shows whether the value is above (blue), below (red)
    ''' or equal to the stored base modifier.
    ''' </summary>
    Public Shared Sub AttributeModUpDown_Change(sender As NumericUpDown, e As EventArgs)
        Dim XattributeKey = sender.Name.Replace("AttributeMod_", "")
        Dim XattributeMod As Integer = Attributes.Item(XattributeKey).Modifier
        If sender.Value > XattributeMod Then
            sender.ForeColor = Color.Blue
        ElseIf sender.Value < XattributeMod Then
            sender.ForeColor = Color.Red
        Else
            sender.ForeColor = Color.Black
        End If
        ' Each skill value is recomputed with the spinner's offset from the base, e.g. base 2,
        ' spinner 4, proficient, skill extra 0 and proficiency 2 give (4-2)+2+0+2 = 6. Only labels
        ' in the spinner's own panel change.
        For Each cntrl In sender.Parent.Controls
            If cntrl.Name.StartsWith("Skillvalues_") Then
                Dim key = cntrl.Name.Replace("Skillvalues_", "") '# Find the skill value label based on the name suffix
                Dim xproficiency = 0
                If Skills(key).Proficient_Status Then xproficiency = 1 Else If Skills(key).Expert_Status Then xproficiency = 2
                cntrl.Text = (sender.Value - XattributeMod) + Skills(key).Parent.Modifier + Skills(key).Extra + (xproficiency * Form1.Current_Character.Proficiency)
            End If
        Next
    End Sub
    Public Shared Sub AttributePanelPopulate(xattribute As Object, xpanel As Panel)
        xpanel.BackColor = xattribute.BackColor
        ' Maximum and Minimum are assigned before Value in the initializer, so negative modifiers
        ' fit in the -50 to 50 range instead of the default 0 to 100.
        Dim ModifierUpDown As New NumericUpDown With {.Font = New Font("Microsoft Sans Serif", 11.5), .Maximum = 50, .Minimum = -50, .Value = xattribute.Modifier, .Width = 40, .Height = 25,
                                                          .Location = New Point(10, 2), .TextAlign = HorizontalAlignment.Right, .BackColor = SystemColors.Control, .BorderStyle = BorderStyle.None, .Name = "AttributeMod_" & xattribute.Scorename}
        Dim ScoreLabel As New Label With {.Location = New Point(2, 2), .Width = 48, .Height = 60, .Font = New Font("Microsoft Sans Serif", 11.5),
                                          .Text = vbCrLf & xattribute.ScoreName & vbCrLf & xattribute.Score, .TextAlign = ContentAlignment.MiddleCenter, .BackColor = xattribute.AdvantageColor, .Name = ("AttributeName_" & xattribute.Scorename)}
        ' Clicking the score label cycles its advantage colour, which AttributeWrite reads back as
        ' the Mod marker.
        AddHandler ScoreLabel.Click, AddressOf StatSkill_Click

        ' The handler is attached before the Extra is added below, so a non-zero Extra fires
        ' ValueChanged once and shifts the panel's skill values; an Extra of 0 changes nothing and
        ' fires nothing.
        AddHandler ModifierUpDown.ValueChanged, AddressOf AttributeModUpDown_Change
        xpanel.Controls.Add(ModifierUpDown)
        xpanel.Controls.Add(ScoreLabel)

        ModifierUpDown.BringToFront()
        ModifierUpDown.Value += xattribute.Extra '# Then we update the modifier with the extra value
    End Sub
    ''' <summary>
    ''' Opens a larger copy of an attribute panel directly on Form1, placed from the source location
    ''' plus Attribute_expand_offset and the tab item height of TabControl3, then copies the source
    ''' controls' current state into it.
    ''' </summary>
    Public Shared Sub AttributePanelExpand(sender As Button, e As EventArgs)

        Dim SourcePanel As Control = sender.Parent
        Dim XattributeKey = sender.Name.Replace("AttributeOverflow_", "")
        Dim ExpandedPanel As New Panel
        ExpandedPanel.Location = New Point(SourcePanel.Location.X + 4 + Form1.Attribute_expand_offset, SourcePanel.Location.Y + Form1.TabControl3.ItemSize.Height + 4)
        ' AutoSize lets the panel grow to fit the skill rows; that height is captured, AutoSize is
        ' turned off, and 30 pixels are added for the spinner area and the shrink button.
        ExpandedPanel.AutoSize = True

        ExpandedPanel.BackColor = SourcePanel.BackColor
        ExpandedPanel.Name = "TempAttributeLargePanel_" & XattributeKey

        Dim AttributeShrinker As New Button With {.Location = New Point(0, 0), .Height = 14, .Width = SourcePanel.Width, .Text = "^^^", .Padding = New Padding(0, 0, 0, 0),
                                              .TextAlign = ContentAlignment.TopCenter, .BackColor = Attributes(XattributeKey).BackColor, .FlatStyle = Windows.Forms.FlatStyle.Flat, .Name = ("AttributeShrinker_" & XattributeKey)}
        AttributeShrinker.FlatAppearance.BorderSize = 0
        AttributeShrinker.FlatAppearance.MouseOverBackColor = Color.DarkCyan


        AddHandler AttributeShrinker.Click, AddressOf AttributePanelShrink

        ExpandedPanel.ContextMenuStrip = Form1.AttributeMenuStrip
        SkillsPopulate(Attributes(XattributeKey), ExpandedPanel, SourcePanel.Width, 70, 26, 13)
        Form1.Controls.Add(ExpandedPanel)
        Dim Xexpandedheight = ExpandedPanel.Height
        ExpandedPanel.AutoSize = False
        ExpandedPanel.Width = SourcePanel.Width
        ExpandedPanel.Height = Xexpandedheight + 30
        ExpandedPanel.BringToFront()
        ' The spinner starts from the stored modifier plus Extra; the copy loop below then applies
        ' the source panel's current text and colours on top.
        AttributePanelPopulate(Attributes(XattributeKey), ExpandedPanel)
        ExpandedPanel.Controls.Add(AttributeShrinker)
        AttributeShrinker.BringToFront()
        AttributeShrinker.Location = New Point(0, ExpandedPanel.Height - AttributeShrinker.Height)

        ' Controls are matched by name; the source's overflow button has no counterpart, so Find
        ' returns Nothing and the empty Catch skips it.
        For Each cntrl In sender.Parent.Controls
            Dim cntrlTempLargeP As Object = ExpandedPanel.Controls.Find(cntrl.Name, True).FirstOrDefault
            Try
                cntrlTempLargeP.Text = cntrl.text
                cntrlTempLargeP.BackColor = cntrl.Backcolor
                cntrlTempLargeP.ForeColor = cntrl.ForeColor
            Catch ex As Exception

            End Try
        Next

    End Sub
    ''' <summary>
    ''' Copies text and colours from the expanded panel back to the attribute panel with the same
    ''' key on AttributesPage, then disposes the expanded panel.
    ''' </summary>
    Public Shared Sub AttributePanelShrink(sender As Button, e As EventArgs)
        Dim XattributeKey = sender.Name.Replace("AttributeShrinker_", "")
        Dim MoveToPanel = Form1.AttributesPage.Controls.Find("AttributePanel_" & XattributeKey, True).FirstOrDefault

        For Each cntrl In sender.Parent.Controls
            ' The shrink button has no counterpart in the target panel and is skipped through the
            ' empty Catch.
            Dim cntrlShrinkArea As Object = MoveToPanel.Controls.Find(cntrl.Name, True).FirstOrDefault
            Try
                cntrlShrinkArea.Text = cntrl.text
                cntrlShrinkArea.BackColor = cntrl.Backcolor
                cntrlShrinkArea.ForeColor = cntrl.ForeColor
            Catch ex As Exception

            End Try
        Next
        sender.Parent.Dispose()
        Form1.Controls.Remove(sender.Parent)

    End Sub
    ''' <summary>
    ''' Cycles a label from no advantage (SystemColors.Control) to cyan to the red shade and back;
    ''' any other background is left unchanged.
    ''' </summary>
    Public Shared Sub StatSkill_Click(sender As Object, e As EventArgs)
        If sender.BackColor = SystemColors.Control Then
            sender.BackColor = Color.Cyan
        ElseIf sender.BackColor = Color.Cyan Then
            sender.BackColor = Color.FromArgb(255, 255, 51, 56)
        ElseIf sender.BackColor = Color.FromArgb(255, 255, 51, 56) Then
            sender.BackColor = SystemColors.Control
        End If
    End Sub
    ''' <summary>
    ''' Removes and disposes every control on AttributesPage whose name contains "Panel", together
    ''' with their children.
    ''' </summary>
    Public Shared Sub AttributePageClear()
        ' Panels are collected into a list first, because removing them while enumerating
        ' AttributesPage.Controls would change the collection being enumerated.
        Dim unclearedPanels As New List(Of Panel)
        For Each cntrl In Form1.AttributesPage.Controls
            If cntrl.name.Contains("Panel") Then
                unclearedPanels.Add(cntrl)
            End If
        Next

        For c = 0 To unclearedPanels.Count - 1
            ' ToList takes a snapshot, since disposing a child removes it from the Controls
            ' collection being looped.
            For Each xcntrl As Control In unclearedPanels(c).Controls.Cast(Of Control).ToList()
                xcntrl.Dispose()
            Next
            unclearedPanels(c).controls.clear()
            Form1.AttributesPage.Controls.Remove(unclearedPanels(c))
            unclearedPanels(c).Dispose()
        Next

    End Sub
    ''' <summary>
    ''' Rebuilds each attribute panel's contents from the Attributes and Skills dictionaries,
    ''' keeping the panel itself with its size and position.
    ''' </summary>
    Public Shared Sub AttributePageReset()
        Dim unclearedPanels As New List(Of Panel)
        For Each cntrl In Form1.AttributesPage.Controls
            If cntrl.name.Contains("Panel") Then
                unclearedPanels.Add(cntrl)
            End If
        Next
        '# Once we have added all the panels into our properly formatted list, we reset all the panels
        For Each Xpanel In unclearedPanels
            ' "AttributePanel_STR" splits to "STR".
            Dim XattributeKey = Xpanel.Name.Split("_")(1) '# We can call the key directly because we are actively naming the panels, so we know their formats
            'Here we clear the panel and populate the panel with the new skill values
            For Each xcntrl As Control In Xpanel.Controls.Cast(Of Control).ToList()
                xcntrl.Dispose()
            Next
            Xpanel.Controls.Clear()
            ' Skills first, then the spinner, for the same reason as in AttributeInitialise; the
            ' overflow button is recreated because Clear removed it.
            SkillsPopulate(xattribute:=Attributes(XattributeKey), xpanel:=Xpanel, PanelWidth:=Xpanel.Width, SkillLabelWidth:=70, SkillValueWidth:=26, SkillLabeHeight:=13)
            AttributePanelPopulate(xattribute:=Attributes(XattributeKey), xpanel:=Xpanel)

            Dim AttributeOverflow As New Button With {.Location = New Point(0, 0), .Height = 14, .Width = Xpanel.Width, .Text = "***", .Padding = New Padding(0, 0, 0, 0),
                                                     .TextAlign = ContentAlignment.TopCenter, .BackColor = Xpanel.BackColor, .FlatStyle = Windows.Forms.FlatStyle.Flat, .Name = "AttributeOverflow_" & XattributeKey}
            AttributeOverflow.FlatAppearance.BorderSize = 0
            AttributeOverflow.FlatAppearance.MouseOverBackColor = Color.DarkCyan

            AddHandler AttributeOverflow.Click, AddressOf AttributePanelExpand
            Xpanel.Controls.Add(AttributeOverflow)
            AttributeOverflow.BringToFront()
            AttributeOverflow.Location = New Point(0, Xpanel.Height - AttributeOverflow.Height)
        Next
    End Sub
    ''' <summary>
    ''' Serialises the current panel state back into PlayerStat(5), replacing every entry, and
    ''' refreshes the dictionaries with the values read from the controls.
    ''' </summary>
    Public Shared Sub AttributeWrite()
        Dim unclearedPanels As New List(Of Panel)
        For Each cntrl In Form1.AttributesPage.Controls
            If cntrl.name.Contains("Panel") Then
                unclearedPanels.Add(cntrl)
            End If
        Next
        Form1.PlayerStat(5).Clear()
        For Each xpanel In unclearedPanels
            '# Variable Generator Section
            Dim XattributeKey = xpanel.Name.Split("_")(1)
            Dim Xmodifier = xpanel.Controls.Find("AttributeMod_" & XattributeKey, True).FirstOrDefault
            Dim Xscore = Attributes(XattributeKey).Score
            Dim Xscorename = xpanel.Controls.Find("AttributeName_" & XattributeKey, True).FirstOrDefault
            Dim Xmod = Attributes(XattributeKey).Modifier
            ' The spinner text minus the stored modifier is the extra, e.g. text "5" over a stored
            ' modifier of 3 gives 2; the string is converted by late binding.
            Dim Xextra = Xmodifier.Text - Xmod
            Dim Xcolor As Integer = xpanel.BackColor.ToArgb()

            '# Attribute Parent Writing Section

            Dim xAttribute As New DNDattributes With {.ScoreName = XattributeKey, .Score = Xscore, .Modifier = Xmod, .Extra = Xextra,
                                                      .BackColor = xpanel.BackColor, .AdvantageColor = Xscorename.BackColor}
            Attributes.Remove(XattributeKey)
            Attributes.Add(XattributeKey, xAttribute)

            Dim Xadvantage = ""
            If Xscorename.BackColor = Color.Cyan Then Xadvantage = "@" Else If Xscorename.BackColor = Color.FromArgb(255, 255, 51, 56) Then Xadvantage = "$"
            ' Mod is written in automatic form, e.g. "{Mod=x@}+2", so on the next read the
            ' modifier is recomputed from the score and only the extra and marker carry over.
            ' Non-negative extras get an explicit "+", which AttributeReader needs to detect the
            ' extra.
            Dim Xparentdict As New List(Of String) From {"{Score=" & Xscore & "}", "{Mod=x" & Xadvantage & "}" & If(Xextra < 0, "", "+") & Xextra, "{Color=" & Xcolor & "}"}

            '# Skill Parent Writing Section
            For Each cntrl In xpanel.Controls
                If cntrl.Name.StartsWith("Skillvalues_") Then
                    ' "Skillvalues_DEXStealth" yields the skill key "DEXStealth".
                    Dim Xskill = cntrl.Name.Split("_")(1)
                    Dim XSkilllabel = xpanel.Controls.Find("SkillLabels_" & Xskill, True).FirstOrDefault

                    ' Remove then Add replaces the entry so its parent copy is the newly written
                    ' attribute and its advantage colour is the one the name label currently
                    ' shows.
                    Dim xSkillEntry As New DNDskills With {.Parent = xAttribute, .BackColor = Skills(Xskill).BackColor, .Expert_Status = Skills(Xskill).Expert_Status,
                                                      .Proficient_Status = Skills(Xskill).Proficient_Status, .Extra = Skills(Xskill).Extra, .AdvantageColor = XSkilllabel.BackColor}
                    Skills.Remove(Xskill)
                    Skills.Add(Xskill, xSkillEntry)
                    Xadvantage = ""
                    If XSkilllabel.BackColor = Color.Cyan Then Xadvantage = "@" Else If XSkilllabel.BackColor = Color.FromArgb(255, 255, 51, 56) Then Xadvantage = "$"
                    Dim Xproficiency = ""
                    If Skills(Xskill).Proficient_Status Then Xproficiency = "*" Else If Skills(Xskill).Expert_Status Then Xproficiency = "**"
                    ' Example: an expert DEX skill with advantage and extra 1 becomes
                    ' "{Stealth=**@}+1", the same form SkillReader parses.
                    Dim XsubDictItem = "{" & String.Format("{0}={1}{2}", Xskill.Replace(XattributeKey, ""), Xproficiency, Xadvantage) & "}" & If(Skills(Xskill).Extra < 0, "", "+") & Skills(Xskill).Extra

                    Xparentdict.Add(XsubDictItem)
                End If
            Next

            ' The properties are joined with commas, the separator AttributeInitialise splits on.
            Form1.PlayerStat(5).Add(XattributeKey, String.Join(",", Xparentdict))
        Next

    End Sub
    ''' <summary>
    ''' Value type holding one parsed attribute; Extra is the adjustment the spinner adds on top of
    ''' Modifier, and AdvantageColor is the score label's background.
    ''' </summary>
    Public Structure DNDattributes
        Dim ScoreName As String ' Str, Dex etc
        Dim Score As Integer
        Dim Modifier As Integer
        Dim Extra As Integer
        Dim BackColor As Color
        Dim AdvantageColor As Color
    End Structure
    ''' <summary>
    ''' Value type for one skill; Parent holds a copy of its attribute, BackColor shows proficiency
    ''' (black) or expertise (gold), and AdvantageColor holds the marker state.
    ''' </summary>
    Public Structure DNDskills
        Dim Parent As DNDattributes
        Dim BackColor As Color
        Dim Proficient_Status As Boolean
        Dim Expert_Status As Boolean
        Dim Extra As Integer
        Dim AdvantageColor As Color
    End Structure
End Class
