Imports System.Reflection
Imports System.Threading

''' <summary>
''' Each test opens the spell menu on the first empty spell card and shares that card between the
''' pick and the assertions. The menu is left open for the test to click items in it.
''' </summary>
Public Class SpellPickTests
    ''' <summary>
    ''' Right-clicks the first empty card the way the program receives it, as WM_CONTEXTMENU to the
    ''' card, which opens SpellMenuStrip with the card as SourceControl. (Under Mono,
    ''' SpellMenuStrip.Show(card, point) leaves SourceControl Nothing.) The menu is left open.
    ''' </summary>
    Private Function OpenOnEmptyCard() As Spellbox
        Form1.TabControl3.SelectedTab = Form1.CombatSpellPage
        Dim card = Form1.SpellPage_FlowControls.Controls.OfType(Of Spellbox).First(Function(c) c.isEmpty)
        Dim at = card.PointToScreen(New Point(5, 5))
        ' &H7B is WM_CONTEXTMENU. The protected Control.WndProc is reached by reflection. lParam
        ' packs the screen point with Y in the high 16 bits and X in the low, so (300, 200)
        ' becomes 200 << 16 Or 300 = 13107500.
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(card, {Message.Create(card.Handle, &H7B, card.Handle, New IntPtr(at.Y << 16 Or at.X))})
        Return card
    End Function

    ''' <summary>
    ''' First throws if no drop-down item has exactly this text, so a renamed or missing entry fails
    ''' the test here.
    ''' </summary>
    Private Function Item(menu As ToolStripMenuItem, text As String) As ToolStripItem
        Return menu.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = text)
    End Function

    <Fact>
    Public Sub WizardPickFillsTheCardAndSaveWritesIt()
        ' A fresh GUID name keeps runs from sharing a file. The delete at the end is reached only
        ' if every assertion passes.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString & ".xml")
        OnUi(Sub()
                 Dim card = OpenOnEmptyCard()
                 Item(Form1.PickWizard_1st, "Magic Missile").PerformClick()
                 Form1.SpellMenuStrip.Close()
                 Assert.Equal("Magic Missile", card.BoxText)
                 Assert.Equal("1st", card.Id)
                 Assert.True(card.Id_show)
                 ' The handler is queued before SaveAdv is clicked, so it is already waiting when
                 ' the save asks for a file.
                 Sheet.Handlers.Enqueue(Sheet.ChooseFile(path))
                 Form1.SaveAdv.PerformClick()
             End Sub)
        ' This loads only after OnUi has returned, so the save click has finished by then.
        Dim saved As New XmlDocument
        saved.Load(path)
        ' The XPath needs the item to be non-empty and level 1, with a name child equal to the
        ' spell and a long child that starts with its text.
        Assert.NotNull(saved.SelectSingleNode("/*/spell/item[@empty='F' and @level='1' and name='Magic Missile' and starts-with(long, 'Three glowing darts')]"))
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub PickedCantripIsDisabledNextTime()
        OnUi(Sub()
                 Dim card = OpenOnEmptyCard()
                 Item(Form1.PickSpell_Cantrip, "Light").PerformClick()
                 ' A cantrip card gets the Id "Can", where a 1st-level pick gets "1st".
                 Assert.Equal("Can", card.Id)
                 Form1.PickSpell_Cantrip.ShowDropDown()
                 ' The drop-down is reopened so that Light's state is read after the pick.
                 Assert.False(Item(Form1.PickSpell_Cantrip, "Light").Enabled)
                 Form1.PickSpell_Cantrip.HideDropDown()
                 Form1.SpellMenuStrip.Close()
                 ' Once its card is removed (and the slot added back), Light can be picked again.
                 Sheet.Handlers.Enqueue(Sub(dialog) dialog.DialogResult = DialogResult.Yes)
                 OpenMenu(card)
                 Form1.SpellSub.PerformClick()
                 ' SpellAdd restores an empty slot, so OpenOnEmptyCard has a card to find.
                 Form1.SpellAdd.PerformClick()
                 OpenOnEmptyCard()
                 Form1.PickSpell_Cantrip.ShowDropDown()
                 Assert.True(Item(Form1.PickSpell_Cantrip, "Light").Enabled)
                 Form1.PickSpell_Cantrip.HideDropDown()
                 Form1.SpellMenuStrip.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub SearchResultFillsTheCard()
        ' The card is declared outside both lambdas so the second OnUi block can reach it.
        Dim card As Spellbox = Nothing
        OnUi(Sub()
                 card = OpenOnEmptyCard()
                 Form1.PickSearch_SearchBox.Text = "slee"
             End Sub)
        ' The search runs on its 500 ms timer, which fires on the UI thread between the steps.
        Thread.Sleep(1500)
        OnUi(Sub()
                 Item(Form1.PickSearch, "1st Level - Sleep").PerformClick()
                 Form1.SpellMenuStrip.Close()
                 Assert.Equal("Sleep", card.BoxText)
             End Sub)
    End Sub

    <Fact>
    Public Sub NameWithoutLibraryEntryShowsNotFound()
        OnUi(Sub()
                 Dim card = OpenOnEmptyCard()
                 ' The result list is set directly, with no timer and a name that no library entry
                 ' has.
                 Spell_methods.UpdateSearchResults(New List(Of String) From {"2nd Level - Unheard Of"})
                 Item(Form1.PickSearch, "2nd Level - Unheard Of").PerformClick()
                 Form1.SpellMenuStrip.Close()
                 ' Sheet.Closed holds the texts of closed dialogs, so Last is the message shown by
                 ' this pick.
                 Assert.Equal("Spell not found in library. Sytator must have forgotten, please remind him.", Sheet.Closed.Last)
                 Assert.True(card.isEmpty)
             End Sub)
    End Sub
End Class
