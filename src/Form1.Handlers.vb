' These are the main form's event handlers. Startup loads a character sheet from XML, adds its
' display to the Data tab and builds the action, spell, resource, feature, note and attribute
' systems from that document. It also tracks the Instructions checklists through BlockComplete,
' embedding an external chat window found by title and a Chromium browser tab for the sheet's
' virtual tabletop link. A monster list is saved to and loaded from a semicolon-separated text
' file, and spell search runs on a debounce timer. Picking a spell fills a card from the level's
' resource library. Current_Character, owlbearlink and BlockComplete are shared by these handlers,
' and BlockComplete's entry order must follow the two checklists' item order.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Imports System.Xml
Imports CefSharp
Imports CefSharp.WinForms

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared across all Form1 instances; NewLoad appends each character it builds, so a retried or
    ''' repeated load adds another entry rather than replacing one.
    ''' </summary>
    Public Shared List_Character As New List(Of CharacterInfoDisp)
    ''' <summary>
    ''' CEF settings, including the user-agent switch, are applied here before InitializeComponent
    ''' and before Form1_Load or OwlbearLaunch create any ChromiumWebBrowser.
    ''' </summary>
    Public Sub New()
        Dim cefSetting = New CefSharp.WinForms.CefSettings()
        cefSetting.CefCommandLineArgs.Add("user-agent", "Google Chrome")
        CefSharp.Cef.Initialize(cefSetting)

        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Walks the top-level windows in turn: FindWindowEx with no parent, class or title returns the
    ''' window after the handle passed, and IntPtr.Zero when none remain. Each title is read into a
    ''' 256-character buffer, and the first window whose text contains partialName is returned;
    ''' IntPtr.Zero means no match.
    ''' </summary>
    Private Function FindWindowByPartialName(ByVal partialName As String) As IntPtr
        Dim hwnd As IntPtr = FindWindowEx(IntPtr.Zero, IntPtr.Zero, Nothing, Nothing)
        While hwnd <> IntPtr.Zero
            If hwnd <> IntPtr.Zero Then
                Dim windowTitle As New String(" "c, 256)
                GetWindowText(hwnd, windowTitle, windowTitle.Length)

                If windowTitle.Contains(partialName) Then
                    Return hwnd
                End If
            End If
            ' Passing the current handle as the child-after argument advances the walk; a zero
            ' result ends the loop.
            hwnd = FindWindowEx(IntPtr.Zero, hwnd, Nothing, Nothing)
        End While
        Return IntPtr.Zero
    End Function
    ''' <summary>
    ''' The order matters: control positions are captured before anything moves. BlockComplete is
    ''' then filled before NewLoad, because NewLoad's link check can tick checklist item 8, and
    ''' CheckList_ItemCheck looks the key up in BlockComplete.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In-Person Mode places these by their index, in the order of its layout arrays: the
        ' app tabs, the attribute tabs, the action tabs, the resource tabs, the stats, HP and AC.
        controlPositions = (From c In New Control() {BigAppControl, TabControl3, TabControl1, ResourceTabs, Flow_CharStat, HPACPanel}
                            Select New ControlPosition With {.Control = c, .OldColumn = TableLayoutPanel1.GetColumn(c), .OldRow = TableLayoutPanel1.GetRow(c),
                                .OldColumnSpan = TableLayoutPanel1.GetColumnSpan(c), .OldRowSpan = TableLayoutPanel1.GetRowSpan(c)}).ToList
        ' Important items go in first and Optional items after them, so Optional item i sits at
        ' position ImportantCheckList.Items.Count + i. BlockCompleteTicker and CheckList_ItemCheck
        ' both rely on this.
        For Each itm In ImportantCheckList.Items
            BlockComplete.Add(itm, "")
        Next
        For Each itm In OptionalCheckList.Items
            BlockComplete.Add(itm, "")
        Next

        NewLoad()
        ' A sheet with a stored link opens the browser at once and ticks item 8, so that list
        ' needs at least nine items.
        If Not owlbearlink = "" Then
            OwlBearText.Visible = False
            OwlbearLaunch.Visible = False
            ' OwlBearKill later finds this browser as the control on ChromePage whose name does
            ' not start with "Owl".
            Dim ChromeTab As New CefSharp.WinForms.ChromiumWebBrowser(owlbearlink)
            ChromePage.Controls.Add(ChromeTab)
            ImportantCheckList.SetItemChecked(8, True)
        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick a sheet. OK loads the chosen file, and Cancel loads dnd_stat.xml from the
    ''' startup folder. The document then feeds every system built below, so it must contain the
    ''' vtt, features, notes, hpinfo, coininfo and attributes elements this method reads.
    ''' </summary>
    Private Sub NewLoad()
        ColorEditor.CustomColors = New Integer() {}  ' Clear the array

        Dim CharStat As New XmlDocument()
        Dim openFileDialog As New OpenFileDialog With {
        .InitialDirectory = Application.StartupPath,
        .Filter = "Xml Files (*.xml)|*.xml|All Files (*.*)|*.*",
        .FilterIndex = 1
        }
        Dim result As DialogResult = openFileDialog.ShowDialog()
        If result = DialogResult.OK Then
            Dim selectedFilePath As String = openFileDialog.FileName
            Try
                CharStat.Load(selectedFilePath)
            Catch ex As Exception
                ' If the chosen file fails to load, the error is shown and the dialog opens again,
                ' where Cancel loads dnd_stat.xml.
                MessageBox.Show($"The sheet could not be loaded: {ex.Message}")
                NewLoad()
                Exit Sub
            End Try
        Else
            ' This Load is outside the Try, so an error in the default sheet is not caught in this
            ' method.
            CharStat.Load(Application.StartupPath & "\dnd_stat.xml")
        End If

        ' Statfile records the path actually loaded, whichever branch was taken.
        Statfile = If(result = DialogResult.OK, openFileDialog.FileName, Application.StartupPath & "\dnd_stat.xml")
        ' Current_Character is built first because the spell and resource systems below are
        ' constructed from its info objects.
        Current_Character = New CharacterInfoDisp(CharStat)
        ' Beside the Instructions tab's checklists; at (0, 0) the instructions would cover it.
        Current_Character.Location = New Point(OptionalCheckList.Right + 20, ImportantCheckList.Top)
        DataPage.Controls.Add(Current_Character)
        List_Character.Add(Current_Character)
        Me.Text = Current_Character.Char_Name

        ' The vtt element and its link attribute must be present. An empty link leaves the browser
        ' closed in Form1_Load.
        owlbearlink = (CharStat.DocumentElement.SelectSingleNode("vtt")).Attributes("link").Value
        ActionSys = New ActionSystem(Flow_Action, "action")
        BonusSys = New ActionSystem(Flow_Bonus, "bonus")
        ReactionSys = New ActionSystem(Flow_Reaction, "react")
        SpellCastSys = New SpellCastSystem(Current_Character.ResSpellSlotInfo)
        ResAdvSys = New CommonResourceSystem(Flow_ResAdvDisp, Current_Character.ResAdventureInfo)
        ResCbtSys = New CommonResourceSystem(Flow_ResCombatDisp, Current_Character.ResCombatInfo)
        StatSys = New StatSystem
        FeatureSys = New FeatureSystem(Flow_FeatureDisp, CharStat.DocumentElement.SelectSingleNode("features"))
        NoteSys = New NoteSystem(Flow_NotesDisp, CharStat.DocumentElement.SelectSingleNode("notes"))
        HPbar1.HPXml = CharStat.DocumentElement.SelectSingleNode("hpinfo")
        CoinCalc1.CoinXml = CharStat.DocumentElement.SelectSingleNode("coininfo")

        Dim AttributesXml As XmlNode = CharStat.DocumentElement.SelectSingleNode("attributes")

        ' Each attribute panel is placed to the right of the previous one with a 2-pixel gap. The
        ' width is a sixth of the page less 14 pixels, so with a 614-pixel page six panels of 100
        ' sit at x = 2, 104, 206 and so on.
        Dim suggestedLeft As Integer = 2
        Dim statdisp As AttributeDisplay
        For Each Temp_attribute_XL As XmlNode In AttributesXml.ChildNodes
            statdisp = New AttributeDisplay(Temp_attribute_XL) With {
                .Name = "AttributePanel_" & Temp_attribute_XL.Name,
                .Location = New Point(suggestedLeft, 2),
                .Height = AttributesPage.Height - 5,
                .Width = (AttributesPage.Width - 14) / 6
            }
            suggestedLeft = statdisp.Right + 2
            AttributesPage.Controls.Add(statdisp)

            StatModsSys.Add(Temp_attribute_XL.Name, New StatModSystem(Temp_attribute_XL.Name, statdisp.Val_Mod))
        Next

        Color_Initialise(CharStat.DocumentElement)
        Extensions.Extension_load()
    End Sub

    ''' <summary>
    ''' Returns the modifier of the first attribute panel whose name ends with xstat. For example,
    ''' "str" matches "AttributePanel_str". If no panel matches, the result is 0.
    ''' </summary>
    Public Function GetMod(xstat As String) As Integer
        Dim A As AttributeDisplay = (From P As AttributeDisplay In AttributesPage.Controls.OfType(Of AttributeDisplay) Where P.Name.EndsWith(xstat)).FirstOrDefault

        If A Is Nothing Then
            Return 0
        Else
            Return CInt(A.Val_Mod.Value)
        End If

    End Function

    ''' <summary>
    ''' PerformClick raises Click only when the button can be selected, so DiscordPage is shown
    ''' first to make CloseDiscord visible. Errors from killing the Notepadx process are ignored.
    ''' </summary>
    Private Sub Form1_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        BigAppControl.SelectedTab = DiscordPage
        CloseDiscord.PerformClick()
        If Not Notepadx Is Nothing Then
            Try
                BigAppControl.SelectedTab = DataPage

                Notepadx.Kill()
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub SaveAdv_Click(sender As Object, e As EventArgs) Handles SaveAdv.Click
        ' The default file name is the same sheet NewLoad falls back to on Cancel, so saving under
        ' it changes what a cancelled open loads next.
        Dim saveFileDialog As New SaveFileDialog With {
        .InitialDirectory = Application.StartupPath,
        .Filter = "Xml Files (*.xml)|*.xml|All Files (*.*)|*.*",
        .FilterIndex = 1,
        .FileName = "dnd_stat.xml"
    }
        Dim result As DialogResult = saveFileDialog.ShowDialog()
        If result = DialogResult.OK Then
            Dim selectedFilePath As String = saveFileDialog.FileName
            Dim xmlData As XmlDocument = Current_Character.CharXml
            ' Read_Character runs after CharXml is taken and just before Save. The link stored by
            ' OwlbearLaunch_Click is in this document too.
            Current_Character.Read_Character()
            xmlData.Save(selectedFilePath)
        End If

    End Sub


    ''' <summary>
    ''' Copies BlockComplete into the check boxes by position. With 10 Important items, Optional
    ''' item 0 reads entry 10. Each SetItemChecked raises ItemCheck, which writes the same value
    ''' back.
    ''' </summary>
    Private Sub BlockCompleteTicker()
        For I As Integer = 0 To ImportantCheckList.Items.Count - 1
            If BlockComplete.Values(I) = "*" Then
                ImportantCheckList.SetItemChecked(I, True)
            Else
                ImportantCheckList.SetItemChecked(I, False)
            End If
        Next

        For I As Integer = 0 To OptionalCheckList.Items.Count - 1
            If BlockComplete.Values(I + ImportantCheckList.Items.Count) = "*" Then
                OptionalCheckList.SetItemChecked(I, True)
            Else
                OptionalCheckList.SetItemChecked(I, False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the notepad state. It may be reached off the UI thread, so DataOpen is re-enabled
    ''' through Invoke when InvokeRequired.
    ''' </summary>
    Private Sub Notepad_Closed()
        Notepadx = Nothing
        NotepadFileName = ""
        If DataOpen.InvokeRequired Then
            DataOpen.Invoke(Sub()
                                DataOpen.Enabled = True
                            End Sub)
        Else
            DataOpen.Enabled = True
        End If
    End Sub

    Private Sub OwlBearKill_Click(sender As Object, e As EventArgs) Handles OwlBearKill.Click
        Dim X = Nothing

        ' This removes the last control whose name does not start with "Owl", which is the browser
        ' added at launch. If none exists, X stays Nothing and there is nothing to dispose.
        For Each X1 In ChromePage.Controls
            If Not X1.Name.StartsWith("Owl") Then
                X = X1
            End If
        Next

        ChromePage.Controls.Remove(X)
        If X IsNot Nothing Then X.Dispose()
        OwlbearLaunch.Visible = True
        OwlBearText.Visible = True
    End Sub

    ''' <summary>
    ''' The browser creation error is swallowed, but the typed link is still stored, written into
    ''' the sheet's vtt link and item 8 is ticked. A later save therefore keeps the link, and the
    ''' next load opens it.
    ''' </summary>
    Private Sub OwlbearLaunch_Click(sender As Object, e As EventArgs) Handles OwlbearLaunch.Click
        Try
            Dim ChromeTab As New CefSharp.WinForms.ChromiumWebBrowser(OwlBearText.Text)
            ChromePage.Controls.Add(ChromeTab)
            OwlbearLaunch.Visible = False
            OwlBearText.Visible = False
        Catch ex As Exception

        End Try

        owlbearlink = OwlBearText.Text
        Current_Character.CharXml.DocumentElement.SelectSingleNode("vtt").Attributes("link").Value = owlbearlink
        ImportantCheckList.SetItemChecked(8, True)
    End Sub

    ''' <summary>
    ''' Reparents the first top-level window whose title contains "Discord" into DiscordPage with
    ''' SetParent. The handle is kept in Discordx for CloseDiscord.
    ''' </summary>
    Private Sub LaunchDiscord_Click(sender As Object, e As EventArgs) Handles LaunchDiscord.Click
        Dim processName As String = "Discord"
        Dim discordHWND As IntPtr = FindWindowByPartialName(processName)
        If discordHWND <> IntPtr.Zero Then
            SetParent(discordHWND, DiscordPage.Handle)
            Discordx = discordHWND
        Else
            MessageBox.Show($"'{processName}' not found.")
        End If
    End Sub

    Private Sub CloseDiscord_Click(sender As Object, e As EventArgs) Handles CloseDiscord.Click
        If Discordx <> IntPtr.Zero Then
            ' WM_CLOSE asks the embedded window to close. The handle is then cleared so a second
            ' close, such as the one on form closing, sends nothing.
            SendMessage(Discordx, WM_CLOSE, IntPtr.Zero, IntPtr.Zero)
            Discordx = IntPtr.Zero
        End If
    End Sub

    ''' <summary>
    ''' The source control name gives the attribute after the first "_". "AttributePanel_dex" gives
    ''' "Edit dex", and a name with no "_" throws on the index.
    ''' </summary>
    Private Sub AttributeMenuStrip_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles AttributeMenuStrip.Opening
        Dim ControlName As String = AttributeMenuStrip.SourceControl.Name
        Dim ControlAttribute As String = ControlName.Split("_"c)(1)
        AttributeEdit.Text = "Edit " & ControlAttribute
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the box changes, so e.NewValue is the state being set. Optional
    ''' indexes are offset by the Important count: with 10 Important items, Optional item 2 updates
    ''' key 12.
    ''' </summary>
    Private Sub CheckList_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles ImportantCheckList.ItemCheck, OptionalCheckList.ItemCheck
        Dim IntAdjust = 0
        If sender.Name.StartsWith("Optional") Then
            IntAdjust = ImportantCheckList.Items.Count
        End If
        Dim Iteminfo As String = BlockComplete.Keys(e.Index + IntAdjust)
        If e.NewValue = CheckState.Checked Then
            BlockComplete(Iteminfo) = "*"
        Else
            BlockComplete(Iteminfo) = ""
        End If
    End Sub

    Private Sub PickSpell_Cantrip_DropDownOpened(sender As Object, e As EventArgs) Handles PickSpell_Cantrip.DropDownOpened
        For Each TItem In sender.DropDownItems
            ' A cantrip is enabled only while no spell card holds it, so it cannot be picked twice.
            TItem.Enabled = Not SpellPage_FlowControls.Controls.OfType(Of Spellbox).Any(Function(bx) bx.BoxInfo.BoxName = TItem.Text)
        Next
    End Sub

    ''' <summary>
    ''' Writes one line per row with five columns joined by ";". A cell containing ";" will split
    ''' into extra fields when loaded. If WriteAllLines fails, the same lines are written again
    ''' through a UTF-8 StreamWriter that overwrites the file.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        Dim Lines As New List(Of String)
        For Each x In MonsterList.Items
            Lines.Add(x.SubItems(0).Text & ";" & x.SubItems(1).Text & ";" & x.SubItems(2).Text & ";" & x.SubItems(3).Text & ";" & x.SubItems(4).Text)
        Next

        Try
            File.WriteAllLines(Application.StartupPath & "\Monster_list.txt", Lines)
        Catch ex As Exception
            Using sw As StreamWriter = New StreamWriter(Application.StartupPath & "\Monster_list.txt", False, System.Text.Encoding.UTF8)
                For Each line As String In Lines
                    sw.WriteLine(line)
                Next
            End Using
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the list from Monster_list.txt, five ";" fields per line. The second field sets the
    ''' row colour: "Goblin;Bloodied;7;15;2" gives a red row, and unknown states keep the default.
    ''' Any error, including a missing file or a line with fewer than five fields, goes to the
    ''' Catch. That overwrites the file with one empty line and keeps the rows already added.
    ''' </summary>
    Private Sub LoadPreviousToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadPreviousToolStripMenuItem.Click
        MonsterList.Items.Clear()
        Dim Readline As String = ""
        Try
            Using sr As StreamReader = New StreamReader(Application.StartupPath & "\Monster_list.txt")


                While Not sr.EndOfStream
                    Readline = sr.ReadLine
                    Dim lvtemp As New ListViewItem(Readline.Split(";"c)(0))
                    lvtemp.SubItems.Add(Readline.Split(";"c)(1))
                    lvtemp.SubItems.Add(Readline.Split(";"c)(2))
                    lvtemp.SubItems.Add(Readline.Split(";"c)(3))
                    lvtemp.SubItems.Add(Readline.Split(";"c)(4))
                    MonsterList.Items.Add(lvtemp)
                    If Readline.Split(";"c)(1) = "Healthy" Then
                        lvtemp.BackColor = Color.LimeGreen
                    ElseIf Readline.Split(";"c)(1) = "Bloodied" Then
                        lvtemp.BackColor = Color.Red
                    ElseIf Readline.Split(";"c)(1) = "Dead" Then
                        lvtemp.BackColor = Color.Gray
                    End If
                End While
            End Using
        Catch ex As Exception
            Using sw As StreamWriter = New StreamWriter(Application.StartupPath & "\Monster_list.txt", False, System.Text.Encoding.UTF8)
                sw.WriteLine("")
            End Using
        End Try
    End Sub

    ''' <summary>
    ''' Debounce timer: every text change restarts it, so a search runs only once typing pauses for
    ''' 500 ms.
    ''' </summary>
    Dim WithEvents Timer_SpellSearch As New Timer() With {.Interval = 500}

    Private Sub Timer_Search_Tick(sender As Timer, e As EventArgs) Handles Timer_SpellSearch.Tick

        ' The timer is stopped first so each pause produces exactly one search. Whitespace-only
        ' text skips the search and passes an empty list to UpdateSearchResults.
        Timer_SpellSearch.Stop()
        Dim SearchText As String = PickSearch_SearchBox.Text
        Dim slist As New List(Of String)
        If Not SearchText.Replace(" ", "") = "" Then
            slist = Spell_methods.Spell_Search(SearchText)
        End If
        Spell_methods.UpdateSearchResults(slist)
    End Sub

    Private Sub PickSearch_SearchBox_Changed(sender As Object, e As EventArgs) Handles PickSearch_SearchBox.TextChanged
        Timer_SpellSearch.Stop()
        Timer_SpellSearch.Start()
    End Sub

    Private Sub PickSearch_DropDownItemClicked(sender As ToolStripMenuItem, e As ToolStripItemClickedEventArgs) Handles PickSearch.DropDownItemClicked
        ' Item text is expected as "<level>-<space><name>". For example, "1st Level- Shield" gives
        ' caption "1st Level" and pickedname "Shield". A name containing "-" is cut at that
        ' hyphen.
        Dim pickedname As String = e.ClickedItem.Text.Split("-"c)(1).Substring(1)
        ' The spell card the menu was opened on; FillPickedSpell writes the chosen spell into it.
        Dim source As Control = SpellMenuStrip.SourceControl
        Dim caption As String = e.ClickedItem.Text.Split("-"c)(0)

        Dim SpellCollection As New Dictionary(Of String, String)
        ' The caption prefix picks the resource library. A caption matching no branch leaves the
        ' collection empty and ends at the not-found message.
        If caption.StartsWith("Cantrip") Then
            ' Library lines are "name:text", one per LF-ended line (NewLine is LF alone under Mono).
            ' The line taken is the one whose name is the picked name, not one that only starts
            ' with it; a repeated name throws on Add.
            For Each line In My.Resources.cantrips_lib.Split(Environment.NewLine.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                If line.StartsWith(pickedname & ":") Then
                    ' Only the text between the first and second ":" is kept, so spell text
                    ' containing a colon is cut there.
                    SpellCollection.Add(line.Split(":"c)(0), line.Split(":"c)(1))
                End If
            Next
        ElseIf caption.StartsWith("1st Level") Then
            For Each line In My.Resources._1stspell_lib.Split(Environment.NewLine.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                If line.StartsWith(pickedname & ":") Then
                    SpellCollection.Add(line.Split(":"c)(0), line.Split(":"c)(1))
                End If
            Next
        ElseIf caption.StartsWith("2nd Level") Then
            For Each line In My.Resources._2ndspell_lib.Split(Environment.NewLine.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                If line.StartsWith(pickedname & ":") Then
                    SpellCollection.Add(line.Split(":"c)(0), line.Split(":"c)(1))
                End If
            Next
        ElseIf caption.StartsWith("3rd Level") Then
            For Each line In My.Resources._3rdspell_lib.Split(Environment.NewLine.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                If line.StartsWith(pickedname & ":") Then
                    SpellCollection.Add(line.Split(":"c)(0), line.Split(":"c)(1))
                End If
            Next
        ElseIf caption.StartsWith("4th Level") Then
            For Each line In My.Resources._4thspell_lib.Split(Environment.NewLine.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                If line.StartsWith(pickedname & ":") Then
                    SpellCollection.Add(line.Split(":"c)(0), line.Split(":"c)(1))
                End If
            Next
        ElseIf caption.StartsWith("5th Level") Then
            For Each line In My.Resources._5thspell_lib.Split(Environment.NewLine.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                If line.StartsWith(pickedname & ":") Then
                    SpellCollection.Add(line.Split(":"c)(0), line.Split(":"c)(1))
                End If
            Next
        ElseIf caption.StartsWith("6th Level") Then
            For Each line In My.Resources._6thspell_lib.Split(Environment.NewLine.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                If line.StartsWith(pickedname & ":") Then
                    SpellCollection.Add(line.Split(":"c)(0), line.Split(":"c)(1))
                End If
            Next
        ElseIf caption.StartsWith("7th Level") Then
            For Each line In My.Resources._7thspell_lib.Split(Environment.NewLine.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                If line.StartsWith(pickedname & ":") Then
                    SpellCollection.Add(line.Split(":"c)(0), line.Split(":"c)(1))
                End If
            Next
        ElseIf caption.StartsWith("8th Level") Then
            For Each line In My.Resources._8thspell_lib.Split(Environment.NewLine.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                If line.StartsWith(pickedname & ":") Then
                    SpellCollection.Add(line.Split(":"c)(0), line.Split(":"c)(1))
                End If
            Next
        ElseIf caption.StartsWith("9th Level") Then
            For Each line In My.Resources._9thspell_lib.Split(Environment.NewLine.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                If line.StartsWith(pickedname & ":") Then
                    SpellCollection.Add(line.Split(":"c)(0), line.Split(":"c)(1))
                End If
            Next
        End If
        ' With no match, the message is shown and the card is left empty.
        If SpellCollection.Count < 1 Then
            MessageBox.Show("Spell not found in library. Sytator must have forgotten, please remind him.")
            Exit Sub
        End If
        ' The collection can hold only the one exact-name entry, since a repeated name would have
        ' thrown on Add, so First is that entry.
        Spell_methods.FillPickedSpell(source, caption, SpellCollection.First)

    End Sub

End Class
