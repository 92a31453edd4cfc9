''' <summary>
''' The damage and effect entries shown in the action boxes and edited in the editor trays.
''' </summary>
Public Class ActionTextTests
    ''' <summary>
    ''' Matches on BoxInfo.BoxName within Form1.Flow_Action only; First throws when no box of that
    ''' name is there, so a prepared entry that never reached the Actions flow fails the test at
    ''' this point.
    ''' </summary>
    Private Shared Function ActionBoxOf(name As String) As ActionBox
        Return Form1.Flow_Action.Controls.OfType(Of ActionBox).First(Function(b) b.BoxInfo.BoxName = name)
    End Function

    ''' <summary>
    ''' Builds the dice text from the DiceNCounter controls in the entry's dice flow, in control
    ''' order, as count "d" type joined by "+". For example, counters 2 of d4 and 1 of d6 give
    ''' "2d4+1d6", and an entry with no counters gives the empty string.
    ''' </summary>
    Private Shared Function DiceShown(entry As DiceText) As String
        Return String.Join("+", entry.Flow_Dice.Controls.OfType(Of DiceNCounter).Select(Function(d) $"{d.DiceCount}d{d.DiceType}"))
    End Function

    ''' <summary>
    ''' Wraps the root element of a hand-written damage fragment in XmlDamage, so the string
    ''' generators can be checked without a card or an action box. LoadXml throws on malformed text.
    ''' </summary>
    Private Shared Function DamageXml(text As String) As XmlDamage
        Dim doc As New XmlDocument
        doc.LoadXml(text)
        Return New XmlDamage(doc.DocumentElement)
    End Function

    <Fact>
    Public Sub WeaponPreparedAsActionShowsItsDamage()
        OnUi(Sub()
                 ' Single needs exactly one DiceText in the Longsword's display, so a second
                 ' damage entry on the weapon would fail the test here.
                 Dim entry = ActionBoxOf("Longsword").InfoDisplay.Controls.OfType(Of DiceText).Single
                 Assert.Equal("Longsword", entry.Title)
                 Assert.Equal("1d8", DiceShown(entry))
                 ' STR 16 gives +3 and level 5 gives proficiency +3.
                 Assert.Equal("Melee Attack +6", entry.ToHitText.Text)
                 ' The damage text carries only the flat bonus and the damage type, while the 1d8
                 ' appears in the dice counters checked above.
                 Assert.Equal("+3 slashing", entry.DamageText.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SpellLevelSpinnerRaisesTheDice()
        OnUi(Sub()
                 Dim box = ActionBoxOf("Burning Hands")
                 Dim entry = box.InfoDisplay.Controls.OfType(Of DiceText).Single
                 ' At its own level Burning Hands shows 3d6, and the spinner at 3 shows 5d6, two
                 ' dice more for two levels up. Going back to 1 gives 3d6 again, so the dice come
                 ' from the base each time and do not build up over changes.
                 Assert.Equal("3d6", DiceShown(entry))
                 box.Val_spellLevel.Value = 3
                 Assert.Equal("5d6", DiceShown(entry))
                 box.Val_spellLevel.Value = 1
                 Assert.Equal("3d6", DiceShown(entry))
             End Sub)
    End Sub

    <Fact>
    Public Sub UpcastDiceFollowTheScalingStep()
        OnUi(Sub()
                 ' Clone deep-copies the card's element, so the level and scaling changes below
                 ' stay off the loaded sheet, and the new ActionBox is built from that copy alone.
                 Dim spell = CType(Card(Form1.SpellPage_FlowControls, "Burning Hands").BoxInfo.xmldoc.Clone, XmlElement)
                 spell.SetAttribute("level", "3")
                 ' With base level 3 and "2d6 per 2 level", level 5 is one step up: 3d6 plus 2d6
                 ' gives 5d6. Level 7 is two steps: 3d6 plus 4d6 gives 7d6.
                 spell.SelectSingleNode("damages/damage/scaling").InnerText = "2d6 per 2 level"
                 Dim box As New ActionBox(New XmlSpell(spell))
                 Dim entry = box.InfoDisplay.Controls.OfType(Of DiceText).Single
                 box.Val_spellLevel.Value = 5
                 Assert.Equal("5d6", DiceShown(entry))
                 box.Val_spellLevel.Value = 7
                 Assert.Equal("7d6", DiceShown(entry))
             End Sub)
    End Sub

    <Fact>
    Public Sub CantripDiceFollowTheCharacterLevel()
        OnUi(Sub()
                 ' Fire Bolt shows 2d10 at the character's starting level of 5.
                 Assert.Equal("2d10", DiceShown(ActionBoxOf("Fire Bolt").InfoDisplay.Controls.OfType(Of DiceText).Single))
                 Dim damage As XmlSpellDamage = CType(Card(Form1.SpellPage_FlowControls, "Fire Bolt").BoxInfo, XmlSpell).DamageInfo.List_damage.Single
                 Dim level = Form1.Current_Character.Val_PlayerLevel
                 Try
                     ' Each pair is a character level and its expected dice. Levels 11 and 16 both
                     ' give 3d10, so the count only changes at certain levels and stays flat
                     ' between them.
                     For Each levelDice In {(4, "1d10"), (11, "3d10"), (16, "3d10"), (17, "4d10")}
                         level.Value = levelDice.Item1
                         ' Calls the generator directly rather than reading a box, and its output
                         ' follows Val_PlayerLevel at the moment of the call.
                         Assert.Equal(levelDice.Item2, ActionSystem.GenerateSpellDiceString(damage))
                     Next
                 Finally
                     ' Puts the level back to 5 even when an assert fails, because the other tests
                     ' use the same Form1 and expect level 5.
                     level.Value = 5
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ToHitAndDamageTextFollowTypeProficiencyAndMods()
        OnUi(Sub()
                 ' INT 16 gives +3, DEX 14 gives +2 and level 5 gives proficiency +3.
                 Dim save = DamageXml("<damage><tohit type=""Dex Save"" mod=""int"" prof=""T"">1</tohit><basedice type=""fire"" savehalf=""T"">3d6</basedice><extradmg mod="""">0</extradmg></damage>")
                 ' DC15 works out as 8 plus INT 3 plus proficiency 3 (prof T) plus the tohit value
                 ' 1.
                 Assert.Equal("Dex Save DC15", ActionSystem.GenerateToHitString(save))
                 ' With savehalf T the text ends in "or half". The extra damage of 0 with no mod
                 ' adds no number, leaving only the leading space before the type.
                 Assert.Equal(" fire or half", ActionSystem.GenerateDamageString(save))
                 Dim attack = DamageXml("<damage><tohit type=""Ranged Attack"" mod=""dex"" prof=""F"">-5</tohit><basedice type=""piercing"" savehalf=""F"">1d6</basedice><extradmg mod=""dex,int"">-7</extradmg></damage>")
                 ' With prof F proficiency is left out: DEX 2 plus the tohit value -5 gives -3,
                 ' printed with its sign.
                 Assert.Equal("Ranged Attack -3", ActionSystem.GenerateToHitString(attack))
                 ' The extra damage adds each comma-listed mod to its value: DEX 2 plus INT 3
                 ' minus 7 gives -2.
                 Assert.Equal("-2 piercing", ActionSystem.GenerateDamageString(attack))
                 Dim none = DamageXml("<damage><tohit type="""" mod=""str"">0</tohit><basedice>1d4</basedice><extradmg mod="""">2</extradmg></damage>")
                 ' An empty tohit type gives no to-hit text at all, even with a mod set.
                 Assert.Equal("", ActionSystem.GenerateToHitString(none))
             End Sub)
    End Sub

    <Fact>
    Public Sub EquipmentEditorAddsEditsAndRemovesEntries()
        OnUi(Sub()
                 Dim book = Card(Form1.EquipmentPage_FlowControls, "Spellbook")
                 book.Box_button.PerformClick()
                 ' Box_button opens the card's editor. Last takes the newest EquipmentEditor, in
                 ' case forms from earlier steps are still open.
                 Dim editor = Application.OpenForms.OfType(Of EquipmentEditor).Last
                 editor.MenuItem_AddEffect.PerformClick()
                 editor.MenuItem_AddDamage.PerformClick()
                 With editor.Flow_DiceTray.Controls.OfType(Of EffectTextEdit).Single
                     .TitleEdit.Text = "Study"
                     .LongEdit.Text = "Prepare spells."
                 End With
                 With editor.Flow_DiceTray.Controls.OfType(Of DiceTextEdit).Single
                     .DescriptionEdit.Text = "Bash"
                     .ToHitEdit.option_type.SelectedItem = "Melee Attack"
                     ' The DiceEdit counters are named by die type. Setting Val_4 to 2 is what
                     ' gets saved as basedice "2d4".
                     CType(.DiceEdit.Controls("Val_4"), NumericUpDown).Value = 2
                     .DamageEdit.option_type.SelectedItem = "bludgeoning"
                 End With
                 editor.Item_Save.PerformClick()

                 ' Saving updates both the card's xmldoc and its ActionUi display, so each of them
                 ' is checked.
                 Dim item = book.BoxInfo.xmldoc
                 Assert.Equal("Prepare spells.", item.SelectSingleNode("effects/effect[@title='Study']").InnerText)
                 Assert.Equal("2d4", item.SelectSingleNode("damages/damage[@description='Bash']/basedice").InnerText)
                 Assert.Equal("Study", book.ActionUi.InfoDisplay.Controls.OfType(Of EffectText).Single.Title)
                 Assert.Equal("Bash", book.ActionUi.InfoDisplay.Controls.OfType(Of DiceText).Single.Title)

                 book.Box_button.PerformClick()
                 editor = Application.OpenForms.OfType(Of EquipmentEditor).Last
                 With editor.Flow_DiceTray.Controls.OfType(Of DiceTextEdit).Single
                     ' One d6 added to the saved 2d4 is written as "2d4+1d6".
                     CType(.DiceEdit.Controls("Val_6"), NumericUpDown).Value = 1
                     ' Ticking STR in the damage editor is saved as mod="str" on the extradmg
                     ' element.
                     .DamageEdit.Controls.OfType(Of CheckBox).First(Function(c) c.Text = "STR").Checked = True
                 End With
                 ' Removing the effect editor before saving deletes the effect element from the
                 ' XML and its EffectText from the action box.
                 editor.Flow_DiceTray.Controls.OfType(Of EffectTextEdit).Single.dropDownMenu.Items.OfType(Of ToolStripMenuItem).First(Function(i) i.Text = "Remove").PerformClick()
                 editor.Item_Save.PerformClick()

                 Dim damage = item.SelectSingleNode("damages/damage[@description='Bash']")
                 Assert.Equal("2d4+1d6", damage.SelectSingleNode("basedice").InnerText)
                 Assert.Equal("str", CType(damage.SelectSingleNode("extradmg"), XmlElement).GetAttribute("mod"))
                 Assert.Empty(item.SelectNodes("effects/effect"))
                 Assert.Empty(book.ActionUi.InfoDisplay.Controls.OfType(Of EffectText))
             End Sub)
    End Sub

    <Fact>
    Public Sub SpellEditorAddsEntriesToTheCardsActionBox()
        OnUi(Sub()
                 Dim shield = Card(Form1.SpellPage_FlowControls, "Shield")
                 shield.Box_button.PerformClick()
                 Dim editor = Application.OpenForms.OfType(Of SpellEditor).Last
                 editor.MenuItem_AddDamage.PerformClick()
                 editor.MenuItem_AddDamage.PerformClick()
                 editor.MenuItem_AddEffect.PerformClick()
                 Dim damages = editor.Flow_DiceTray.Controls.OfType(Of DiceTextEdit).ToList
                 damages(0).DescriptionEdit.Text = "Recoil"
                 CType(damages(0).DiceEdit.Controls("Val_8"), NumericUpDown).Value = 1
                 ' Each row of the scaling editor keeps the title of its damage editor.
                 Dim rows = editor.Flow_DiceTray.Controls.OfType(Of SpellScalingEdit).Single.Controls.OfType(Of Label).Where(Function(l) l.Tag IsNot Nothing)
                 ' Label rows carrying a Tag follow their damage editors' titles. The renamed
                 ' first damage shows "Recoil", and the untouched second keeps "New Damage".
                 Assert.Equal({"Recoil", "New Damage"}, rows.Select(Function(l) l.Text))
                 ' Removing the second damage editor before saving leaves one damage element, as
                 ' counted below.
                 damages(1).dropDownMenu.Items.OfType(Of ToolStripMenuItem).First(Function(i) i.Text = "Remove").PerformClick()
                 ' Last picks the effect editor just added, after any that the tray already held.
                 editor.Flow_DiceTray.Controls.OfType(Of EffectTextEdit).Last.TitleEdit.Text = "Glow"
                 editor.Item_Save.PerformClick()

                 Dim spell = shield.BoxInfo.xmldoc
                 Assert.Equal("1d8", spell.SelectSingleNode("damages/damage[@description='Recoil']/basedice").InnerText)
                 Assert.Equal(1, spell.SelectNodes("damages/damage").Count)
                 Assert.NotNull(spell.SelectSingleNode("effects/effect[@title='Glow']"))
                 ' Shield's action box is looked for in Flow_Reaction, not in Flow_Action.
                 Dim box = Form1.Flow_Reaction.Controls.OfType(Of ActionBox).First(Function(b) b.BoxInfo.BoxName = "Shield")
                 Assert.Equal("Recoil", box.InfoDisplay.Controls.OfType(Of DiceText).Single.Title)
                 Assert.Contains("Glow", box.InfoDisplay.Controls.OfType(Of EffectText).Select(Function(t) t.Title))
             End Sub)
    End Sub
End Class
