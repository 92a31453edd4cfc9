''' <summary>
''' The equipment and spell cards: their slots, their editors and their armour entries.
''' </summary>
Public Class CardTests
    ''' <summary>
    ''' Clicks the card's button and returns the newest open form of type T. The caller chooses T to
    ''' match the card: SpellEditor for spells, EquipmentEditor for equipment.
    ''' </summary>
    Private Shared Function OpenEditor(Of T As Form)(card As CardBox) As T
        Click(card.Box_button)
        Return Application.OpenForms.OfType(Of T).Last
    End Function

    ''' <summary>
    ''' Changes the card's armour entry in its spell editor and saves it.
    ''' </summary>
    Private Shared Sub EditArmourEntry(card As CardBox, change As Action(Of ArmorTextEdit))
        Dim editor = OpenEditor(Of SpellEditor)(card)
        ' Single needs the spell editor's tray to hold exactly one armour entry editor.
        change(editor.Flow_DiceTray.Controls.OfType(Of ArmorTextEdit).Single)
        editor.Item_Save.PerformClick()
    End Sub

    Private Shared Function AC() As Decimal
        ' The AC shown in AcDisplay1, which the armour tests compare against.
        Return Form1.AcDisplay1.AC_val.Value
    End Function

    <Fact>
    Public Sub RemovedSlotLowersTheSlotCount()
        OnUi(Sub()
                 ' Runs the same check on both pages, each given as its sheet XML, its card flow
                 ' and its Add and Remove menu items.
                 For Each page In {(xml:=Spell_methods.SpellXml, flow:=Form1.SpellPage_FlowControls, add:=Form1.SpellAdd, remove:=Form1.SpellSub),
                                   (xml:=Equipment_methods.EquipmentXml, flow:=Form1.EquipmentPage_FlowControls, add:=Form1.EquipmentAdd, remove:=Form1.EquipmentSub)}
                     Dim slots = page.xml.GetAttribute("slots")
                     page.add.PerformClick()
                     ' Opening the menu on the newest card makes Remove act on that card.
                     OpenMenu(page.flow.Controls(page.flow.Controls.Count - 1))
                     page.remove.PerformClick()
                     ' Closes the menu that owns Remove, so the next pass starts with no menu
                     ' open.
                     CType(page.remove.Owner, ContextMenuStrip).Close()
                     ' One Add followed by one Remove must leave the slots attribute as it was
                     ' before.
                     Assert.Equal(slots, page.xml.GetAttribute("slots"))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub SpellEditorSavesTheCastTime()
        OnUi(Sub()
                 Dim burning = Card(Form1.SpellPage_FlowControls, "Burning Hands")
                 Dim spell = CType(burning.BoxInfo, XmlSpell)
                 Try
                     For Each casttime In {"Bonus Action", "Action"}
                         Dim editor = OpenEditor(Of SpellEditor)(burning)
                         editor.Option_casttime.SelectedItem = casttime
                         ' Choosing a cast time in the editor changes nothing until Item_Save is
                         ' pressed.
                         Assert.NotEqual(casttime, spell.Xml_CastTime)
                         editor.Item_Save.PerformClick()
                         Assert.Equal(casttime, spell.Xml_CastTime)
                     Next
                 Finally
                     ' Puts back "Action" even when an assert fails, so the card's cast time is
                     ' the same for later tests.
                     spell.Xml_CastTime = "Action"
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub UntickedItemArmourIsRemoved()
        OnUi(Sub()
                 Dim shield = CType(Card(Form1.EquipmentPage_FlowControls, "Shield"), EquipmentBox)
                 ' Keeps the parmor markup so the armour rebuilt below can be compared with it.
                 Dim armour = shield.BoxInfo.xmldoc.SelectSingleNode("parmor").OuterXml
                 Dim editor = OpenEditor(Of EquipmentEditor)(shield)
                 editor.Check_shield.Checked = False
                 editor.Item_Save.PerformClick()
                 ' Unticking the shield and saving removes both the PArmor info and the card's AC
                 ' button.
                 Assert.Null(shield.ItemInfo.PArmor)
                 Assert.Empty(shield.Controls.OfType(Of ArmorSystem.ButtonActionAC))
                 editor = OpenEditor(Of EquipmentEditor)(shield)
                 editor.Check_shield.Checked = True
                 editor.Val_BaseAC.Value = 2
                 editor.Item_Save.PerformClick()
                 Click(shield.Controls.OfType(Of ArmorSystem.ButtonActionAC).Single)
                 Assert.Equal(armour, shield.BoxInfo.xmldoc.SelectSingleNode("parmor").OuterXml)
                 ' Re-ticked with base AC 2, the rebuilt parmor matches the original markup, and
                 ' putting it on gives the AC of 18 expected here.
                 Assert.Equal(18D, AC)
             End Sub)
    End Sub

    <Fact>
    Public Sub ResetAndClearUntickUsageTheItemHasNot()
        OnUi(Sub()
                 Dim editor = OpenEditor(Of EquipmentEditor)(Card(Form1.EquipmentPage_FlowControls, "Longsword"))
                 editor.Check_Bonus.Checked = True
                 editor.Item_Reset.PerformClick()
                 ' Reset brings the usage ticks back to the item's own state, with Bonus off and
                 ' Action on. Clear then unticks Action as well.
                 Assert.False(editor.Check_Bonus.Checked)
                 Assert.True(editor.Check_Action.Checked)
                 editor.Item_Clear.PerformClick()
                 Assert.False(editor.Check_Action.Checked)
                 editor.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub FontDownStopsAtSizeOne()
        OnUi(Sub()
                 Dim editor = OpenEditor(Of EquipmentEditor)(Card(Form1.EquipmentPage_FlowControls, "Longsword"))
                 ' Ten presses go past the smallest size. The equipment editor stops at 1.0, and
                 ' the spell editor stays between 0.1 and 1.0.
                 For press = 1 To 10
                     editor.FontDown.PerformClick()
                 Next
                 Assert.Equal(1.0F, editor.ItemEditor_Long.Font.Size)
                 editor.Close()
                 Dim spellEditor = OpenEditor(Of SpellEditor)(Card(Form1.SpellPage_FlowControls, "Shield"))
                 For press = 1 To 10
                     spellEditor.FontDown.PerformClick()
                 Next
                 Assert.InRange(spellEditor.RichText_Long.Font.Size, 0.1F, 1.0F)
                 spellEditor.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub AddedSlotIsScrolledIntoView()
        OnUi(Sub()
                 For Each page In {(Form1.EquipmentPage_FlowControls, Equipment_methods.EquipmentXml, Form1.EquipmentAdd, Form1.EquipmentSub, Form1.EquipmentMenuStrip),
                                   (Form1.SpellPage_FlowControls, Spell_methods.SpellXml, Form1.SpellAdd, Form1.SpellSub, Form1.SpellMenuStrip)}
                     Dim flow = page.Item1
                     Dim slots = page.Item2.GetAttribute("slots")
                     Card(flow, "Shield")
                     ' Nine cards a row: slot 37 opens a fifth row, below the panel's lower edge.
                     While flow.Controls.Count < 37
                         page.Item3.PerformClick()
                     End While
                     ' Index 36 is the 37th card. Its bounds must lie inside the panel's client
                     ' area, which means the panel scrolled to it.
                     Assert.True(flow.ClientRectangle.Contains(flow.Controls(36).Bounds))
                     ' Removes the last card until the slots attribute is back where it started,
                     ' closing the menu each time.
                     While page.Item2.GetAttribute("slots") <> slots
                         OpenMenu(flow.Controls(flow.Controls.Count - 1))
                         page.Item4.PerformClick()
                         page.Item5.Close()
                     End While
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub CardDraggedAboveThePanelComesFirst()
        OnUi(Sub()
                 Dim flow = Form1.EquipmentPage_FlowControls
                 Dim sheet = Equipment_methods.EquipmentXml.OuterXml
                 For Each name In {"Shield", "Breastplate"}
                     Dim box = Card(flow, name)
                     ' Drags the card's id label up by the card's own height, above the panel's
                     ' top, so the card must become index 0.
                     Drag(box.Box_id, 0, -box.Height)
                     Assert.Same(box, flow.Controls(0))
                 Next
                 ' Reordering moves only the controls; the equipment XML must stay the same.
                 Assert.Equal(sheet, Equipment_methods.EquipmentXml.OuterXml)
             End Sub)
    End Sub

    <Fact>
    Public Sub EmptySlotTakesPrepEntriesArmourAndBoxes()
        OnUi(Sub()
                 ' The first empty equipment slot, filled here as a ring.
                 Dim ring = Form1.EquipmentPage_FlowControls.Controls.OfType(Of EquipmentBox).First(Function(c) c.isEmpty)
                 Dim worn = AC
                 Dim editor = OpenEditor(Of EquipmentEditor)(ring)
                 editor.ItemEditor_Name.Text = "Ring of Protection"
                 editor.Check_Bonus.Checked = True
                 editor.Check_misc.Checked = True
                 editor.Val_BaseAC.Value = 1
                 editor.MenuItem_AddEffect.PerformClick()
                 editor.Item_Save.PerformClick()
                 Click(ring.Controls.OfType(Of ArmorSystem.ButtonActionAC).Single)
                 Assert.Contains(ring, Form1.BonusSys.List_Actions)
                 ' Putting on the ring's misc armour with base AC 1 raises AC by 1, and Bonus use
                 ' adds the card to BonusSys.List_Actions.
                 Assert.Equal(worn + 1, AC)
                 ' Clear All, then Save.
                 editor = OpenEditor(Of EquipmentEditor)(ring)
                 editor.Item_Clear.PerformClick()
                 editor.Item_Save.PerformClick()
                 Assert.DoesNotContain(ring, Form1.BonusSys.List_Actions)
                 ' After Clear and Save only the name, long and prep children remain, all with
                 ' empty text. The card leaves the bonus list and AC returns to its worn value.
                 Assert.Equal("name long prep", String.Join(" ", ring.BoxInfo.xmldoc.ChildNodes.Cast(Of XmlNode).Select(Function(n) n.Name)))
                 Assert.Equal("", ring.BoxInfo.xmldoc.InnerText)
                 Assert.Equal(worn, AC)
             End Sub)
    End Sub

    <Fact>
    Public Sub ArmourQuestionNamesTheEntrysCard()
        OnUi(Sub()
                 Dim spell = Card(Form1.SpellPage_FlowControls, "Shield")
                 ' Titling the spell's armour entry "Armor" makes it compete with the
                 ' Breastplate's armour.
                 EditArmourEntry(spell, Sub(entryEdit) entryEdit.TitleEdit.Text = "Armor")
                 ' The spell's armour entry is put on, then the Breastplate is taken off and put on again.
                 Dim entry = Descendants(Of ArmorText)(Form1.Flow_Reaction).Single.Button_AC
                 Dim breastplate = Card(Form1.EquipmentPage_FlowControls, "Breastplate").Controls.OfType(Of ArmorSystem.ButtonActionAC).Single
                 Click(entry)
                 Click(breastplate)
                 Click(breastplate)
                 ' The question must name Shield, the card whose armour entry is worn.
                 Assert.Equal("Overwrite Armor effects from Shield?", Closed.Last)
                 Click(entry)
                 ' With the entry taken off again and retitled "Bonus", AC is back to 18.
                 EditArmourEntry(spell, Sub(entryEdit) entryEdit.TitleEdit.Text = "Bonus")
                 Assert.Equal(18D, AC)
             End Sub)
    End Sub

    <Fact>
    Public Sub BonusEntryTakesOffWhatItPutOn()
        OnUi(Sub()
                 Dim spell = Card(Form1.SpellPage_FlowControls, "Shield")
                 ' Ticks or unticks the DEX checkbox of the spell's armour entry and saves it.
                 Dim setDex = Sub(ticked As Boolean) EditArmourEntry(spell, Sub(entryEdit) CType(entryEdit.ACModEdit.Controls("Check_dex"), CheckBox).Checked = ticked)
                 Dim dex = Form1.AttributesPage.Controls.OfType(Of AttributeDisplay).First(Function(d) d.StatXml.Name = "dex")
                 setDex(True)
                 Dim entry = Descendants(Of ArmorText)(Form1.Flow_Reaction).Single.Button_AC
                 ' 18 + Shield's 5 + DEX 2.
                 Click(entry)
                 Assert.Equal(25D, AC)
                 ' DEX changes while the entry is on. Taking it off must remove the 7 it added (25
                 ' minus 7 gives 18), not Shield's 5 plus the new DEX 3.
                 dex.Val_Mod.Value = 3
                 Click(entry)
                 dex.Val_Mod.Value = 2
                 setDex(False)
                 Assert.Equal(18D, AC)
             End Sub)
    End Sub
End Class
