''' <summary>
''' Tests for the sample sheet's armour class and attack text, extra resource pips, adding and
''' removing stats and equipment through the panels' menus, what Save writes, the attribute editor
''' and dragging stats. Each test runs on the window's thread through OnUi. A modal window that a
''' step opens is answered by a handler queued before that step, because Sheet's timer closes any
''' modal window that finds the queue empty. Each test sets back the values it changed, mostly in
''' Finally blocks, so the shared sheet stays as loaded for the tests that follow.
''' </summary>
Public Class SlipTests
    <Fact>
    Public Sub ModifiersReachArmourClassAndAttacks()
        OnUi(Sub()
                 ' Breastplate 14 + DEX 2 (max 2) + Shield 2; Longsword STR 16 (+3) + proficiency 3.
                 Assert.Equal(18D, Form1.AcDisplay1.AC_val.Value)
                 ' The sword is found as the first dice text in the action panel whose to-hit type
                 ' is Melee Attack.
                 Dim sword = Descendants(Of DiceText)(Form1.Flow_Action).First(Function(d) d.TextXml.Xml_tohittype = "Melee Attack")
                 ' +6 is STR's +3 plus proficiency 3; the damage line carries only the +3.
                 Assert.Equal("Melee Attack +6", sword.ToHitText.Text)
                 Assert.Equal("+3 slashing", sword.DamageText.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub ExtraPipsLoadAsSavedAndClickWritesCount()
        OnUi(Sub()
                 Dim lucky = Form1.Flow_ResCombatDisp.Controls.OfType(Of ResourceBox).First(Function(r) r.ResName = "Lucky")
                 ' The extra pips are told apart from the regular ones only by a Name beginning
                 ' with "extra".
                 Dim extras = lucky.Flow_ResButtons.Controls.OfType(Of ResourceBox.ResButtons).Where(Function(b) b.Name.StartsWith("extra")).ToList
                 Assert.True(extras.All(Function(b) b.Usable))
                 ' Clicking the last extra pip uses one, so extraused reads 1; the second click
                 ' frees it again.
                 Click(extras.Last)
                 Assert.Equal("1", lucky.BoxInfo.xmldoc.GetAttribute("extraused"))
                 Click(extras.Last)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewStatIsSavedAndRemovable()
        OnUi(Sub()
                 ' Queued before the Add click because the name prompt opens modally; the handler
                 ' fills its first text box and presses its accept button.
                 Handlers.Enqueue(Sub(dialog)
                                      Descendants(Of TextBox)(dialog).First.Text = "Carry Weight"
                                      dialog.AcceptButton.PerformClick()
                                  End Sub)
                 Form1.Flow_CharStat.ContextMenuStrip.Items(0).PerformClick()
                 ' SaveSheet answers the Save dialog with a temporary path, reads the file back
                 ' and deletes it.
                 Assert.Contains("name=""Carry Weight""", SaveSheet())
                 Dim box = Form1.Flow_CharStat.Controls.OfType(Of StatBox).Last
                 ' Opening the menu on the new box makes it the menu's SourceControl, so item 1
                 ' removes that box.
                 OpenMenu(box)
                 Form1.StatSys.DropMenu.Items(1).PerformClick()
                 Form1.StatSys.DropMenu.Close()
                 Assert.DoesNotContain(Form1.Flow_CharStat.Controls.OfType(Of StatBox), Function(b) b.StatName = "Carry Weight")
             End Sub)
    End Sub

    <Fact>
    Public Sub RemoveItemOnThePanelsEmptyAreaRemovesNothing()
        OnUi(Sub()
                 Dim stats = Form1.Flow_CharStat.Controls.Count
                 ' Opened on the panel itself, the menu's SourceControl is the panel rather than a
                 ' stat box, so Remove has nothing to act on and the count stays the same.
                 OpenMenu(Form1.Flow_CharStat)
                 Form1.StatSys.DropMenu.Items(1).PerformClick()
                 Form1.StatSys.DropMenu.Close()
                 Assert.Equal(stats, Form1.Flow_CharStat.Controls.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesCharacterInfo()
        OnUi(Sub()
                 Dim character = Form1.Current_Character
                 Dim name = character.Text_charName.Text
                 character.Text_charName.Text = "Mira Vane"
                 character.Val_PlayerLevel.Value = 6
                 Dim saved = SaveSheet()
                 ' Both the controls and CharInfo are set back before the assertions run, so a
                 ' failed assertion leaves the sheet unchanged; the level goes back to a fixed 5,
                 ' not a saved value.
                 character.Text_charName.Text = name
                 character.Val_PlayerLevel.Value = 5
                 character.CharInfo.Xml_CharName = name
                 character.CharInfo.Xml_CharLevel = 5
                 Assert.Contains("name=""Mira Vane""", saved)
                 Assert.Contains("level=""6""", saved)
             End Sub)
    End Sub

    <Fact>
    Public Sub RemovingEquippedArmourTakesItsActionAndArmour()
        OnUi(Sub()
                 Dim cards = Form1.EquipmentPage_FlowControls.Controls.OfType(Of EquipmentBox)
                 Dim spiked = cards.First(Function(c) c.BoxText = "Spiked Armor")
                 Dim breastplate = cards.First(Function(c) c.BoxText = "Breastplate")
                 Dim actions = Form1.Flow_Action.Controls.Count
                 ' This click equips the spiked armour, so removing it below has an action and
                 ' armour value to take away.
                 Click(spiked.Controls.OfType(Of ArmorSystem.ButtonActionAC).First)
                 ' Queued before the menu item because removal asks for confirmation in a modal
                 ' window; answering Yes lets it proceed.
                 Handlers.Enqueue(Sub(dialog) dialog.DialogResult = DialogResult.Yes)
                 OpenMenu(spiked)
                 Form1.EquipmentSub.PerformClick()
                 Form1.EquipmentMenuStrip.Close()
                 ' Removing the card also removes exactly one action, the armour's.
                 Assert.Equal(actions - 1, Form1.Flow_Action.Controls.Count)
                 Assert.DoesNotContain(spiked, ArmorSystem.Equipment_WithAC)
                 ' Clicking the breastplate's AC button brings the armour class back to the 18
                 ' checked in the first test.
                 Click(breastplate.Controls.OfType(Of ArmorSystem.ButtonActionAC).First)
                 Assert.Equal(18D, Form1.AcDisplay1.AC_val.Value)
             End Sub)
    End Sub

    <Fact>
    Public Sub AttributeEditorLeavesSheetAndShowsSkills()
        OnUi(Sub()
                 For Each display In Form1.AttributesPage.Controls.OfType(Of AttributeDisplay).Where(Function(d) d.StatXml.Name = "str" OrElse d.StatXml.Name = "cha")
                     Dim sheet = display.StatXml.OuterXml
                     ' The display's skill labels are read as numbers so that they can be compared
                     ' with the editor's spinners.
                     Dim shown = Descendants(Of Label)(display).Where(Function(l) l.Name.StartsWith("Button_mod_")).Select(Function(l) CDec(l.Text)).ToList
                     Dim edited As List(Of Decimal) = Nothing
                     Dim heading = ""
                     ' The handler only reads the editor's skill spinners and heading and then
                     ' closes it, so the sheet must come back unchanged.
                     Handlers.Enqueue(Sub(dialog)
                                          edited = Descendants(Of NumericUpDown)(dialog).Where(Function(n) n.Name.StartsWith("Val_mod_")).Select(Function(n) n.Value).ToList
                                          heading = DirectCast(dialog, AttributeEditor).Label_Main.Text
                                          dialog.Close()
                                      End Sub)
                     display.ViewAllEditToolStripMenuItem.PerformClick()
                     Assert.Equal(sheet, display.StatXml.OuterXml)
                     Assert.Equal(shown, edited)
                     Assert.Equal(display.Label_Main.Text, heading)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub ModifierShiftReachesSkillsAndStaysAfterEditor()
        OnUi(Sub()
                 Dim str = Form1.AttributesPage.Controls.OfType(Of AttributeDisplay).First(Function(d) d.StatXml.Name = "str")
                 Try
                     ' Raising the shift from 3 to 4 makes every STR skill label read 7, and
                     ' opening and closing the editor must not undo that.
                     str.Val_Mod.Value = 4
                     Handlers.Enqueue(Sub(dialog) dialog.Close())
                     str.ViewAllEditToolStripMenuItem.PerformClick()
                     Assert.Equal(4D, str.Val_Mod.Value)
                     Assert.All(Descendants(Of Label)(str).Where(Function(l) l.Name.StartsWith("Button_mod_")), Sub(l) Assert.Equal("7", l.Text))
                 Finally
                     ' The shift goes back to 3, the sample's value, whatever happened in the Try
                     ' block.
                     str.Val_Mod.Value = 3
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub EditorScoreRollReachesSheet()
        OnUi(Sub()
                 Dim str = Form1.AttributesPage.Controls.OfType(Of AttributeDisplay).First(Function(d) d.StatXml.Name = "str")
                 Dim score = str.StatXml.SelectSingleNode("score")
                 Dim rolled = ""
                 Handlers.Enqueue(Sub(dialog)
                                      Dim roll = Descendants(Of Button)(dialog).First(Function(b) b.Name = "RollButton_Stat")
                                      ' The roll setting cycles through three states: one click
                                      ' turns none into adv, and two more bring it back to none.
                                      Click(roll)
                                      rolled = score.Attributes("roll").Value
                                      Click(roll)
                                      Click(roll)
                                      dialog.Close()
                                  End Sub)
                 str.ViewAllEditToolStripMenuItem.PerformClick()
                 Assert.Equal("adv", rolled)
                 Assert.Equal("none", score.Attributes("roll").Value)
             End Sub)
    End Sub

    <Fact>
    Public Sub SkillWithoutProfIsNotProficient()
        OnUi(Sub()
                 Dim cha = Form1.AttributesPage.Controls.OfType(Of AttributeDisplay).First(Function(d) d.StatXml.Name = "cha")
                 Dim skill = cha.StatXml.SelectNodes("skill").Cast(Of Xml.XmlElement).First(Function(s) s.InnerText = "Performance")
                 Dim edited = -1D
                 Dim clicked = ""
                 Try
                     ' A sheet's skill with no prof attribute: CHA 10, so the skill shows 0.
                     skill.RemoveAttribute("prof")
                     Handlers.Enqueue(Sub(dialog)
                                          edited = Descendants(Of NumericUpDown)(dialog).First(Function(n) n.Name = "Val_mod_Performance").Value
                                          Dim prof = Descendants(Of Button)(dialog).First(Function(b) b.Name = "Button_prof_Performance")
                                          ' Click goes through reflection, so a failure inside it
                                          ' arrives wrapped; its inner message is stored in
                                          ' clicked, and the assertion below then shows it.
                                          Try
                                              Click(prof)
                                              ' A skill with no prof attribute counts as not
                                              ' proficient, so the first click makes it "yes".
                                              clicked = skill.GetAttribute("prof")
                                              Click(prof)
                                              Click(prof)
                                          Catch ex As Exception
                                              clicked = ex.InnerException.Message
                                          End Try
                                          dialog.Close()
                                      End Sub)
                     cha.ViewAllEditToolStripMenuItem.PerformClick()
                     Assert.Equal(0D, edited)
                     Assert.Equal("yes", clicked)
                     ' After the editor closes, the display still shows 0 for the skill.
                     Assert.Equal("0", Descendants(Of Label)(cha).First(Function(l) l.Name = "Button_mod_Performance").Text)
                 Finally
                     ' prof is put back with the value "no".
                     skill.SetAttribute("prof", "no")
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub StatDraggedDownWithDriftKeepsItsColumn()
        OnUi(Sub()
                 Dim names = Function() Form1.Flow_CharStat.Controls.OfType(Of StatBox).Select(Function(b) b.StatName).ToList
                 Dim start = names()
                 Dim grab = Form1.Flow_CharStat.Controls.OfType(Of StatBox).First(Function(b) b.StatName = "Initiative").BoxGrab
                 Try
                     ' 30 px down and 3 px left: below Passive Perception, in the same column.
                     Drag(grab, -3, 30)
                     Assert.Equal({"Proficiency Bonus", "Speed", "Passive Perception", "Initiative"}, names().Take(4))
                 Finally
                     ' The opposite offsets from the same grab square drag Initiative back to
                     ' where it started.
                     Drag(grab, 3, -30)
                 End Try
                 ' The full list is compared with the one taken before the drag, not just its
                 ' first four names.
                 Assert.Equal(start, names())
             End Sub)
    End Sub
End Class
