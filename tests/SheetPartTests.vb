''' <summary>
''' The HP bar, the Gold tab, the features and notes, and the browser tab, used as a person uses
''' them; each test takes the sheet back to what it was.
''' </summary>
Public Class HpBarTests
    ''' <summary>
    ''' Reads the text of the HP element's child of that name, such as "temp" or "current".
    ''' </summary>
    Private Shared Function Hp(name As String) As String
        Return Form1.HPbar1.HPXml.SelectSingleNode(name).InnerText
    End Function

    ''' <summary>
    ''' Waits until the bar has logged the change (its timer runs on the window's thread).
    ''' </summary>
    Private Shared Sub Settle()
        ' Polls from the test thread rather than inside OnUi, because sleeping on the UI thread
        ' would also stop the bar's timer; a disabled Take button counts as still busy. busy
        ' starts True, so there is always at least one 100 ms wait, and after 50 waits (about five
        ' seconds) the loop gives up without failing.
        Dim busy = True
        For wait = 1 To 50
            If Not busy Then Exit For
            Threading.Thread.Sleep(100)
            ' Each check is its own OnUi call, so the window's thread is free to run the bar's
            ' timer between checks.
            OnUi(Sub() busy = Not Form1.HPbar1.Button_Take.Enabled)
        Next
    End Sub

    <Fact>
    Public Sub DamageSoaksTempHealStopsAtMaxAndUndoGoesBack()
        ' sheet and change live outside the OnUi calls because Settle has to run between them on
        ' the test thread.
        Dim sheet As String = Nothing, change As Decimal
        OnUi(Sub()
                 sheet = Form1.HPbar1.HPXml.OuterXml
                 change = Form1.HPbar1.Val_ChangeHp.Value
                 ' Setting temp HP is itself an undoable change; it is the third of the three
                 ' undos at the end.
                 Form1.HPbar1.Val_TempHp.Value = 5
             End Sub)
        Settle()
        OnUi(Sub()
                 ' 31 HP and 5 temp: 8 damage takes the 5 temp, then 3 HP.
                 Form1.HPbar1.Val_ChangeHp.Value = 8
                 Form1.HPbar1.Button_Take.PerformClick()
                 Assert.Equal("0", Hp("temp"))
                 Assert.Equal("28", Hp("current"))
             End Sub)
        Settle()
        OnUi(Sub()
                 Form1.HPbar1.Val_ChangeHp.Value = 20
                 ' 28 + 20 would be 48, but current HP stops at the maximum of 38.
                 Form1.HPbar1.Button_Heal.PerformClick()
                 Assert.Equal("38", Hp("current"))
             End Sub)
        Settle()
        OnUi(Sub()
                 ' The first undo reverses the heal back to 28; the next two reverse the damage
                 ' and then the temp HP.
                 Form1.HPbar1.Button_Undo.PerformClick()
                 Assert.Equal("28", Hp("current"))
                 Form1.HPbar1.Button_Undo.PerformClick()
                 Form1.HPbar1.Button_Undo.PerformClick()
                 ' The damage box is not part of the undo history, so it is set back by hand
                 ' before the whole XML is compared.
                 Form1.HPbar1.Val_ChangeHp.Value = change
                 Assert.Equal(sheet, Form1.HPbar1.HPXml.OuterXml)
             End Sub)
    End Sub

    <Fact>
    Public Sub AidMovesCurrentHpInTheSheetButNotBelowZero()
        Dim sheet As String = Nothing
        OnUi(Sub()
                 sheet = Form1.HPbar1.HPXml.OuterXml
                 ' 31 HP and 5 aid: current rises to 36.
                 Form1.HPbar1.Val_AidHp.Value = 5
                 Assert.Equal("36", Hp("current"))
                 ' Current is set to 3 while aid is still 5, so taking the aid away below drops it
                 ' by 5 and stops at 0 instead of reaching -2.
                 Form1.HPbar1.Val_CurrHp.Value = 3
             End Sub)
        Settle()
        OnUi(Sub()
                 Form1.HPbar1.Val_AidHp.Value = 0
                 Assert.Equal("0", Hp("current"))
             End Sub)
        Settle()
        OnUi(Sub()
                 ' The test expects two undos to bring the whole HP element, log included, back to
                 ' where it started.
                 Form1.HPbar1.Button_Undo.PerformClick()
                 Form1.HPbar1.Button_Undo.PerformClick()
                 Assert.Equal(sheet, Form1.HPbar1.HPXml.OuterXml)
             End Sub)
    End Sub

    <Fact>
    Public Sub SheetWithoutLogLoads()
        OnUi(Sub()
                 ' A deep clone, so removing its log leaves the window's own HPXml untouched.
                 Dim hpinfo As XmlElement = Form1.HPbar1.HPXml.CloneNode(True)
                 hpinfo.RemoveChild(hpinfo.SelectSingleNode("log"))
                 Dim shown = Form1.HpChange_Log.Text
                 ' The loaded bar writes into the window's shared change log, so the log's text is
                 ' saved beforehand and put back afterwards.
                 Using loaded As New HPbar With {.HPXml = hpinfo}
                     loaded.HPBar_Loaded()
                     ' With no log element the bar still loads and writes a New Load line built
                     ' from current and maximum HP.
                     Assert.Equal("New Load: 31/38 +0 (0)", Form1.HpChange_Log.Text)
                 End Using
                 Form1.HpChange_Log.Text = shown
             End Sub)
    End Sub
End Class

Public Class GoldTabTests
    ''' <summary>
    ''' The Gold tab, selected so that its buttons can be pressed.
    ''' </summary>
    Private Shared Function GoldTab() As CoinCalc
        Form1.ResourceTabs.SelectedTab = Form1.GoldPage
        Return Form1.CoinCalc1
    End Function

    Private Shared Function Coins() As String
        ' Joins each coin element's text in sheet order; the sample reads cp sp gp pp.
        Return String.Join(" ", Form1.CoinCalc1.CoinXml.ChildNodes.Cast(Of XmlNode).Select(Function(c) c.InnerText))
    End Function

    <Fact>
    Public Sub AddSubConvertAndUndoReachTheSheet()
        OnUi(Sub()
                 Dim gold = GoldTab()
                 Dim sheet = gold.CoinXml.OuterXml
                 ' cp sp gp pp: 35 12 148 2
                 gold.Val_ExgGP.Value = 5
                 gold.Button_AddCoin.PerformClick()
                 gold.Val_ExgSP.Value = 2
                 gold.Button_SubCoin.PerformClick()
                 Assert.Equal("35 10 153 2", Coins())
                 ' Undo reverses only the last change, the subtraction, and puts it back in the SP
                 ' box as -2.
                 gold.Button_Undo.PerformClick()
                 Assert.Equal("35 12 153 2", Coins())
                 Assert.Equal(-2D, gold.Val_ExgSP.Value)

                 gold.CoinPages.SelectedIndex = 1
                 ' With GP as the source, 1 PP costs 10 GP: 153 becomes 143 and PP goes from 2 to
                 ' 3.
                 gold.Button_SetConvGP.PerformClick()
                 gold.Val_ConvPP.Value = 1
                 gold.Button_ConvOk.PerformClick()
                 Assert.Equal("35 12 143 3", Coins())
                 gold.Button_ConvUndo.PerformClick()
                 Assert.Equal("35 12 153 2", Coins())
                 ' The second ConvUndo together with clear is expected to return the coin element
                 ' to exactly its loaded XML.
                 gold.Button_ConvUndo.PerformClick()
                 gold.Button_clear.PerformClick()
                 Assert.Equal(sheet, gold.CoinXml.OuterXml)
             End Sub)
    End Sub

    <Fact>
    Public Sub CoinsThatSumToZeroAreAdded()
        OnUi(Sub()
                 Dim gold = GoldTab()
                 gold.Val_ExgGP.Value = 1
                 gold.Val_ExgSP.Value = -1
                 ' The two entries add up to zero, yet each is applied on its own: GP 148 becomes
                 ' 149 and SP 12 becomes 11.
                 gold.Button_AddCoin.PerformClick()
                 Assert.Equal("35 11 149 2", Coins())
                 gold.Button_Undo.PerformClick()
                 gold.Button_clear.PerformClick()
                 Assert.Equal("35 12 148 2", Coins())
             End Sub)
    End Sub

    <Fact>
    Public Sub FactorButtonShowsTheLoadedFactor()
        OnUi(Sub()
                 ' A deep clone, so the convert attribute set here stays off the window's sheet.
                 Dim coininfo As XmlElement = Form1.CoinCalc1.CoinXml.CloneNode(True)
                 coininfo.SetAttribute("convert", "5")
                 Try
                     Using loaded As New CoinCalc With {.CoinXml = coininfo}
                         loaded.CoinCalc_Loaded()
                         Assert.Equal("5", loaded.Button_SetConvFactor.Text)
                     End Using
                 Finally
                     ' The factor is shared by every Gold tab: the window's own coininfo sets it back.
                     Using loaded As New CoinCalc With {.CoinXml = Form1.CoinCalc1.CoinXml}
                         ' This runs in Finally so that later tests see the window's own factor
                         ' even when the assertion fails.
                         loaded.CoinCalc_Loaded()
                     End Using
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub GoldToSilverTakesWholeGold()
        OnUi(Sub()
                 Dim gold = GoldTab()
                 gold.CoinPages.SelectedIndex = 1
                 gold.Button_SetConvGP.PerformClick()
                 ' 25 SP would cost 2.5 GP: the box drops to 20 SP for 2 GP.
                 gold.Val_ConvSP.Value = 25
                 gold.Button_ConvOk.PerformClick()
                 ' 20 SP are added to 12 for 32, and 2 GP are taken from 148 for 146.
                 Assert.Equal("35 32 146 2", Coins())
                 gold.Button_ConvUndo.PerformClick()
                 Assert.Equal("35 12 148 2", Coins())
             End Sub)
    End Sub
End Class

Public Class FeatureAndNoteTests
    ''' <summary>
    ''' Adds an entry with the panel's Add (which opens its editor), runs the steps on it, removes it
    ''' with Remove on it, and checks that the sheet is as before.
    ''' </summary>
    Private Shared Sub AddAndRemove(Of T As Control)(flow As FlowLayoutPanel, xml As XmlElement, steps As Action(Of T))
        ' The whole element is kept as text, so Remove must leave it exactly as it was, not merely
        ' with the same count.
        Dim sheet = xml.OuterXml
        Dim page As TabPage = flow.Parent
        CType(page.Parent, TabControl).SelectedTab = page
        ' Item 0 of the panel's menu is Add; it returns with the editor still open, so that window
        ' is found in OpenForms, not handled by the timer.
        flow.ContextMenuStrip.Items(0).PerformClick()
        Dim added = flow.Controls.OfType(Of T).Last
        steps(added)
        ' Opening the menu on the new entry makes it the menu's SourceControl, so item 1, Remove,
        ' acts on that entry and not another one.
        OpenMenu(added)
        flow.ContextMenuStrip.Items(1).PerformClick()
        ' The menu opened through WndProc stays open until it is closed here.
        flow.ContextMenuStrip.Close()
        Assert.Equal(sheet, xml.OuterXml)
    End Sub

    <Fact>
    Public Sub FeatureIsAddedEditedAndRemoved()
        OnUi(Sub() AddAndRemove(Of FeatureBox)(Form1.Flow_FeatureDisp, FeatureSystem.FeatureXml,
            Sub(added)
                Dim editor = Application.OpenForms.OfType(Of Feature_Prompt).Last
                editor.FeatureEditor_Name.Text = "Alert"
                editor.FeatureEditor_Short.Text = "+5 initiative"
                editor.SaveButton.PerformClick()
                ' The entry's button shows a bracketed heading, a line break, then the short text.
                Assert.Equal("[Nothing - Alert]" & vbNewLine & "+5 initiative", added.Box_button.Text)

                ' Clicking the entry opens a new editor, so the latest open Feature_Prompt is
                ' fetched again.
                added.Box_button.PerformClick()
                editor = Application.OpenForms.OfType(Of Feature_Prompt).Last
                editor.FeatureEditor_Short.Text = "Can't be surprised"
                editor.SaveButton.PerformClick()
                ' The edit changes the same element: it is still the last child and keeps the name
                ' while the short text changes.
                Dim item = FeatureSystem.FeatureXml.LastChild
                Assert.Equal("Alert", item.SelectSingleNode("name").InnerText)
                Assert.Equal("Can't be surprised", item.SelectSingleNode("short").InnerText)
            End Sub))
    End Sub

    <Fact>
    Public Sub NoteIsAddedEditedThroughItsWindowAndRemoved()
        OnUi(Sub() AddAndRemove(Of NoteBox)(Form1.Flow_NotesDisp, NoteSystem.NotesXml,
            Sub(added)
                Dim window = Application.OpenForms.OfType(Of Notes).Last
                window.RichTextBox1.Text = "Buy rope"
                ' The text fills the window below the slider and the X, so the X can be clicked.
                Assert.Equal(Rectangle.FromLTRB(0, window.Button1.Bottom, window.ClientSize.Width, window.ClientSize.Height), window.RichTextBox1.Bounds)
                ' Clicks whatever control lies 10 px inside the X's corner, which proves the text
                ' box does not cover it.
                Click(window.GetChildAtPoint(window.Button1.Location + New Size(10, 10)))
                Assert.True(window.IsDisposed)
                Assert.Equal("[Note - 3]" & vbNewLine & "Buy rope", added.Box_button.Text)
                ' The note's text is saved in its long element.
                Assert.Equal("Buy rope", NoteSystem.NotesXml.LastChild.SelectSingleNode("long").InnerText)
            End Sub))
    End Sub
End Class

Public Class BrowserTests
    <Fact>
    Public Sub LaunchShowsTheAddressKeepsItInTheSheetAndXRemovesIt()
        OnUi(Sub()
                 ' The sheet's vtt element holds the launched address in its link attribute.
                 Dim vtt As XmlElement = Form1.Current_Character.CharXml.DocumentElement.SelectSingleNode("vtt")
                 ' The link, the typed address and the check at index 8 are saved here and set
                 ' back at the end, so the sheet is left as it was found.
                 Dim link = vtt.GetAttribute("link"), typed = Form1.OwlBearText.Text, ticked = Form1.ImportantCheckList.GetItemChecked(8)
                 Form1.BigAppControl.SelectedTab = Form1.ChromePage
                 Form1.OwlBearText.Text = "https://vtt.example/room/7"
                 Form1.OwlbearLaunch.PerformClick()
                 ' The browser control reports the address it was opened with through its Text.
                 Assert.Equal("https://vtt.example/room/7", Form1.ChromePage.Controls.OfType(Of CefSharp.WinForms.ChromiumWebBrowser).Single.Text)
                 Assert.False(Form1.OwlbearLaunch.Visible)
                 Assert.Equal("https://vtt.example/room/7", vtt.GetAttribute("link"))

                 Form1.OwlBearKill.PerformClick()
                 ' A second X finds no browser to remove.
                 Form1.OwlBearKill.PerformClick()
                 ' After the first X no ChromiumWebBrowser is left on the page, and Launch is
                 ' shown again.
                 Assert.Empty(Form1.ChromePage.Controls.OfType(Of CefSharp.WinForms.ChromiumWebBrowser))
                 Assert.True(Form1.OwlbearLaunch.Visible)
                 vtt.SetAttribute("link", link)
                 Form1.OwlBearText.Text = typed
                 Form1.ImportantCheckList.SetItemChecked(8, ticked)
             End Sub)
    End Sub
End Class
