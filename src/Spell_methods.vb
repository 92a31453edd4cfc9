' Keeps the spell page of the character sheet in step with the "spell" element of the character
' XML, where each child "item" element is shown by one Spellbox in Form1.SpellPage_FlowControls,
' in the same order. Spell_Initialise builds the boxes at load time. Create_Empty and
' SpellSlotCreate add slots and SpellSlotSub removes them, with the "slots" attribute kept in step
' with the item count. Three mouse handlers let a box be dragged, then rewrite the control order
' and the XML child order together, sharing drag state through shared fields. On an empty box, the
' context menu offers spell submenus filled by the *LibraryLoad methods; a click goes through
' InsertPickedSpell, which finds the spell's text, to FillPickedSpell, which writes it into the
' box.
Imports System.Xml

Public Class Spell_methods
    ''' <summary>
    ''' Shared field initialisers run when the class is first used, so Current_Character and its
    ''' CharXml must already be loaded by then. The field keeps the element found at that moment.
    ''' The document element must have a "spell" child, because every method below reads or writes
    ''' through this reference.
    ''' </summary>
    Public Shared SpellXml As XmlElement = Form1.Current_Character.CharXml.DocumentElement.SelectSingleNode("spell")
    ''' <summary>
    ''' Set only once a drag has actually moved a box. EndReorder rewrites the order only when it is
    ''' True, and clears it when done.
    ''' </summary>
    Public Shared isReordering As Boolean = False
    ''' <summary>
    ''' Pointer position at mouse down, in the coordinates of the pressed control. ReorderDragging
    ''' measures each move against it.
    ''' </summary>
    Private Shared Box_StartPosition As Point
    ''' <summary>
    ''' The Spellbox being dragged. StartReorder sets it and EndReorder clears it. While it is
    ''' Nothing, ReorderDragging only resumes layout and returns.
    ''' </summary>
    Public Shared Box_to_reorder As Spellbox = Nothing
    Public Shared SpellAmount As Integer = -1

    ''' <summary>
    ''' Maps a level number to the label that begins a submenu caption. FillPickedSpell takes the
    ''' entry whose value starts the caption, so "3rd Level" gives 3 and "Cantrip" gives 0. No value
    ''' is a prefix of another, so at most one entry can match and the enumeration order does not
    ''' matter.
    ''' </summary>
    Public Shared Dict_SpellLevel As New Dictionary(Of Integer, String) From {
            {0, "Cantrip"},
            {1, "1st"},
            {2, "2nd"},
            {3, "3rd"},
            {4, "4th"},
            {5, "5th"},
            {6, "6th"},
            {7, "7th"},
            {8, "8th"},
            {9, "9th"}
            }

    ''' <summary>
    ''' Creates an item marked empty="T" with empty name, cast, long and prep children, appended in
    ''' that order. It adds the item at the end of SpellXml and its Spellbox at the end of the
    ''' panel, so element order and control order stay matched. It leaves the "slots" attribute
    ''' alone: SpellSlotCreate raises it before calling here, while Spell_Initialise calls here only
    ''' to fill up to it.
    ''' </summary>
    Public Shared Sub Create_Empty()
        Dim xml_item As XmlElement = Form1.Current_Character.CharXml.CreateElement("item")
        xml_item.SetAttribute("empty", "T")
        Dim xml_name As XmlElement = Form1.Current_Character.CharXml.CreateElement("name")
        Dim xml_cast As XmlElement = Form1.Current_Character.CharXml.CreateElement("cast")
        Dim xml_pre As XmlElement = Form1.Current_Character.CharXml.CreateElement("prep")
        Dim xml_long As XmlElement = Form1.Current_Character.CharXml.CreateElement("long")
        xml_item.AppendChild(xml_name)
        xml_item.AppendChild(xml_cast)
        xml_item.AppendChild(xml_long)
        xml_item.AppendChild(xml_pre)
        SpellXml.AppendChild(xml_item)
        Form1.SpellPage_FlowControls.Controls.Add(New Spellbox(xml_item))
    End Sub
    Public Shared Sub Spell_Initialise()
        Dim count As Integer = 1
        ' Each child of SpellXml must be an element, since the loop variable is typed XmlElement.
        ' Boxes are added in document order, which is the order the panel shows them.
        For Each fi As XmlElement In SpellXml.ChildNodes
            Form1.SpellPage_FlowControls.Controls.Add(New Spellbox(fi))
            count += 1
        Next

        ' count starts at 1 and the loop below runs 0 To diff, so the two extra counts cancel
        ' whenever diff >= 0. With slots = 6 and 4 saved items, count ends at 5, diff is 1 and two
        ' empty slots are added, giving 6; with 5 saved items diff is 0 and one is added. The
        ' "slots" attribute must hold numeric text for the subtraction.
        Dim diff As Integer = SpellXml.GetAttribute("slots") - count
        ' A negative diff means more items are saved than "slots" allows. For example, slots 3
        ' with 5 items gives count 6 and diff -3. Then nothing is added and no saved item is
        ' removed.
        If diff >= 0 Then
            For i = 0 To diff
                Create_Empty()
            Next
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds SpellXml so its item children follow the order of xlist. Every box in the panel
    ''' must be in xlist. An element whose box is missing from the list is not re-appended and drops
    ''' out of the XML.
    ''' </summary>
    Private Shared Sub SpellXml_Refresh(xlist As List(Of Spellbox))
        Dim AttributesList As New List(Of XmlAttribute)
        For Each z As XmlAttribute In SpellXml.Attributes
            AttributesList.Add(z.CloneNode(True))
        Next
        ' RemoveAll drops attributes as well as children, and the attribute collection is live.
        ' The copies in AttributesList are what bring "slots" and the rest back after the children
        ' are re-appended in xlist order.
        SpellXml.RemoveAll()
        ' Each box's xmldoc is the element the box was built from. It must belong to the same
        ' XmlDocument as SpellXml for AppendChild to take it back.
        xlist.ForEach(Sub(x) SpellXml.AppendChild(x.BoxInfo.xmldoc))
        AttributesList.ForEach(Sub(x) SpellXml.SetAttribute(x.Name, x.Value))
    End Sub
    ''' <summary>
    ''' Mouse-down handler attached to a control inside a Spellbox. sender is late bound and its
    ''' Parent is taken as the box to drag, so the handler must sit on a direct child of a Spellbox.
    ''' SuspendLayout stops the flow panel from putting the box back in its place while it is moved
    ''' by hand. ReorderDragging or EndReorder resumes layout later.
    ''' </summary>
    Public Shared Sub StartReorder(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            Box_to_reorder = sender.Parent
            Box_StartPosition = e.Location
            Form1.SpellPage_FlowControls.SuspendLayout()
        End If
    End Sub
    Public Shared Sub ReorderDragging(sender As Object, e As MouseEventArgs)
        ' Any move without the left button resumes layout and stops here. This way a press that
        ' was released elsewhere does not leave the panel suspended.
        If e.Button <> MouseButtons.Left Then
            Form1.SpellPage_FlowControls.ResumeLayout()
            Exit Sub
        End If
        If Box_to_reorder Is Nothing Then
            Form1.SpellPage_FlowControls.ResumeLayout()
            Exit Sub
        End If

        ' e is in the coordinates of the sender, which moves with the box. After each shift, the
        ' grab point is back under the pointer. Example: press at (5,5) and pointer now at (11,13)
        ' give DeltaX 6 and DeltaY 8, so the distance is 10 and the box moves by (6,8).
        Dim DeltaX As Integer = e.X - Box_StartPosition.X
        Dim DeltaY As Integer = e.Y - Box_StartPosition.Y
        Dim DistanceFromStartPosition As Double = Math.Sqrt(DeltaY * DeltaY + DeltaX * DeltaX)

        ' Moves shorter than 10 pixels from the grab point are ignored and keep adding up until
        ' they reach 10. So a plain click never starts a reorder, and the box follows the pointer
        ' in steps of at least 10 pixels.
        If DistanceFromStartPosition >= 10 Then
            Box_to_reorder.Left += DeltaX
            Box_to_reorder.Top += DeltaY
            isReordering = True
        End If
    End Sub
    ''' <summary>
    ''' Mouse-up handler. A release after no drag, or with another button, only resumes layout, and
    ''' the panel keeps its old order.
    ''' </summary>
    Public Shared Sub EndReorder(sender As Object, e As MouseEventArgs)
        If e.Button <> MouseButtons.Left Or Not isReordering Then
            Form1.SpellPage_FlowControls.ResumeLayout()
            Exit Sub
        End If

        ' The loop variable is typed Spellbox, so every control in the panel must be a Spellbox.
        Dim tmplist As New List(Of Spellbox)
        For Each bx As Spellbox In Form1.SpellPage_FlowControls.Controls
            tmplist.Add(bx)
        Next
        ' The row index is Top divided by the box's own Height, rounded down, and boxes in the
        ' same row are then ordered by Left. With Height 100, a box dropped at Top 230 lands in
        ' row 2, ahead of any row-2 box with a larger Left, and one dropped above the top (Top -30)
        ' in row -1, before the first row. The / operator gives a Double here, so Floor does the
        ' rounding.
        tmplist = tmplist.OrderBy(Function(c) Math.Floor(c.Top / c.Height)).ThenBy(Function(c) c.Left).ToList()
        ' Clear and AddRange put the controls in sorted order. When layout resumes below, the flow
        ' panel places them in that order, which moves the dragged box into its new slot and
        ' shifts the others.
        Form1.SpellPage_FlowControls.Controls.Clear()
        Form1.SpellPage_FlowControls.Controls.AddRange(tmplist.ToArray())
        ' The XML is rewritten in the same order, so the saved character matches the screen.
        SpellXml_Refresh(tmplist)

        Form1.SpellPage_FlowControls.ResumeLayout()
        ' Clears the drag state so the next press starts a new drag from scratch.
        Box_to_reorder = Nothing
        isReordering = False
    End Sub
    ''' <summary>
    ''' Adds one slot. "slots" is raised first, so "6" becomes "7". Create_Empty then adds the
    ''' matching item, keeping the count and the items in step. The attribute must hold numeric text
    ''' for CDbl, and the Double is turned back into text when passed to SetAttribute.
    ''' </summary>
    Public Shared Sub SpellSlotCreate(sender As Object, e As EventArgs)
        SpellXml.SetAttribute("slots", CDbl(SpellXml.GetAttribute("slots")) + 1)
        Create_Empty()
        ' Create_Empty adds the new box last, so the last control in the panel is the new slot,
        ' and it is scrolled into view.
        Form1.SpellPage_FlowControls.ScrollControlIntoView(Form1.SpellPage_FlowControls.Controls(Form1.SpellPage_FlowControls.Controls.Count - 1))
    End Sub
    ''' <summary>
    ''' Removes the box that the context menu was opened on, which SourceControl gives. A source
    ''' that is not a Spellbox is ignored.
    ''' </summary>
    Public Shared Sub SpellSlotSub(sender As Object, e As EventArgs)
        Dim source As Control = Form1.SpellMenuStrip.SourceControl
        If TypeOf (source) Is Spellbox Then
            Dim bx As Spellbox = source
            ' OrElse skips the question for an empty slot, which is removed at once. For a filled
            ' slot, any answer but No carries on.
            If bx.isEmpty OrElse MessageBox.Show("This slot has an spell. Are you sure?", "Delete confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> DialogResult.No Then
                ' The element is removed and "slots" lowered by one together. Otherwise,
                ' Spell_Initialise would add an empty slot in its place on the next load.
                SpellXml.RemoveChild(bx.BoxInfo.xmldoc)
                SpellXml.SetAttribute("slots", CDbl(SpellXml.GetAttribute("slots")) - 1)
                Form1.CombatSpellPage.Controls.Remove(bx)
                ' The three action systems are told before Dispose, while the box and its BoxInfo
                ' are still whole.
                Form1.ActionSys.SpellDelete(bx)
                Form1.BonusSys.SpellDelete(bx)
                Form1.ReactionSys.SpellDelete(bx)
                bx.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Context-menu opening handler. Every pick entry is disabled first, so each exit path below
    ''' leaves them off. Only an empty Spellbox turns them back on, which is what limits
    ''' InsertPickedSpell to filling empty boxes.
    ''' </summary>
    Public Shared Sub SpellMenu_Opening(sender As Object, e As EventArgs)
        Form1.PickSpell.Enabled = False
        Form1.PickArtificer.Enabled = False
        Form1.PickBard.Enabled = False
        Form1.PickCleric.Enabled = False
        Form1.PickDruid.Enabled = False
        Form1.PickPaladin.Enabled = False
        Form1.PickRanger.Enabled = False
        Form1.PickSorcerer.Enabled = False
        Form1.PickWarlock.Enabled = False
        Form1.PickWizard.Enabled = False
        Form1.PickSearch.Enabled = False
        Dim source As Control = Form1.SpellMenuStrip.SourceControl
        ' With no source control there is nothing to act on, so the menu closes at once.
        If source Is Nothing Then
            Form1.SpellMenuStrip.Close()
            Exit Sub
        End If
        Dim bx As Spellbox
        If TypeOf (source) Is Spellbox Then
            bx = source
            Form1.SpellSub.Enabled = True
        Else
            Form1.SpellSub.Enabled = False
            Exit Sub
        End If
        ' A filled box keeps only the remove entry. An empty one also gets every class submenu and
        ' the search submenu.
        If bx.isEmpty Then
            Form1.PickSpell.Enabled = True
            Form1.PickArtificer.Enabled = True
            Form1.PickBard.Enabled = True
            Form1.PickCleric.Enabled = True
            Form1.PickDruid.Enabled = True
            Form1.PickPaladin.Enabled = True
            Form1.PickRanger.Enabled = True
            Form1.PickSorcerer.Enabled = True
            Form1.PickWarlock.Enabled = True
            Form1.PickWizard.Enabled = True
            Form1.PickSearch.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Handles a click in any spell submenu. It looks up the picked name in that level's detail
    ''' library and fills the source box, the empty Spellbox the menu was opened on, with the result.
    ''' </summary>
    Public Shared Sub InsertPickedSpell(sender As ToolStripMenuItem, e As ToolStripItemClickedEventArgs)
        ' The clicked leaf item's text is the name that a loader below took from a plain name
        ' list.
        Dim pickedname As String = e.ClickedItem.Text
        Dim source As Control = Form1.SpellMenuStrip.SourceControl
        ' sender is the submenu whose DropDownItemClicked fired, and its caption alone picks the
        ' level library. Class submenus are matched the same way, so their captions must also
        ' start with "Cantrip" or "Nth Level". Any other caption leaves foundSpells empty and
        ' leads to the message below.
        Dim caption As String = sender.Text
        Dim foundSpells As New Dictionary(Of String, String)
        If caption.StartsWith("Cantrip") Then
            ' Splitting on the characters of NewLine cuts at CR and at LF on Windows but only at LF
            ' under Mono, where CRLF endings would leave a CR on every name. So the resource files
            ' have LF endings, which give one entry per line on both. RemoveEmptyEntries drops
            ' empty lines.
            For Each spell As String In My.Resources.cantrips_lib.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                ' Each _lib line is "name:text", and the line taken is the one whose name is the
                ' picked name, not one that only starts with it. Two lines with the same name make
                ' Add throw. Text after a second colon is dropped.
                If spell.StartsWith(pickedname & ":") Then
                    foundSpells.Add(spell.Split(":")(0), spell.Split(":")(1))
                End If
            Next
        ElseIf caption.StartsWith("1st Level") Then
            ' Same lookup as the cantrip branch, in the 1st-level library. Each branch below
            ' differs only in the resource it reads.
            For Each spell As String In My.Resources._1stspell_lib.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                If spell.StartsWith(pickedname & ":") Then
                    foundSpells.Add(spell.Split(":")(0), spell.Split(":")(1))
                End If
            Next
        ElseIf caption.StartsWith("2nd Level") Then
            For Each spell As String In My.Resources._2ndspell_lib.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                If spell.StartsWith(pickedname & ":") Then
                    foundSpells.Add(spell.Split(":")(0), spell.Split(":")(1))
                End If
            Next
        ElseIf caption.StartsWith("3rd Level") Then
            For Each spell As String In My.Resources._3rdspell_lib.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                If spell.StartsWith(pickedname & ":") Then
                    foundSpells.Add(spell.Split(":")(0), spell.Split(":")(1))
                End If
            Next
        ElseIf caption.StartsWith("4th Level") Then
            For Each spell As String In My.Resources._4thspell_lib.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                If spell.StartsWith(pickedname & ":") Then
                    foundSpells.Add(spell.Split(":")(0), spell.Split(":")(1))
                End If
            Next
        ElseIf caption.StartsWith("5th Level") Then
            For Each spell As String In My.Resources._5thspell_lib.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                If spell.StartsWith(pickedname & ":") Then
                    foundSpells.Add(spell.Split(":")(0), spell.Split(":")(1))
                End If
            Next
        ElseIf caption.StartsWith("6th Level") Then
            For Each spell As String In My.Resources._6thspell_lib.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                If spell.StartsWith(pickedname & ":") Then
                    foundSpells.Add(spell.Split(":")(0), spell.Split(":")(1))
                End If
            Next
        ElseIf caption.StartsWith("7th Level") Then
            For Each spell As String In My.Resources._7thspell_lib.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                If spell.StartsWith(pickedname & ":") Then
                    foundSpells.Add(spell.Split(":")(0), spell.Split(":")(1))
                End If
            Next
        ElseIf caption.StartsWith("8th Level") Then
            For Each spell As String In My.Resources._8thspell_lib.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                If spell.StartsWith(pickedname & ":") Then
                    foundSpells.Add(spell.Split(":")(0), spell.Split(":")(1))
                End If
            Next
        ElseIf caption.StartsWith("9th Level") Then
            For Each spell As String In My.Resources._9thspell_lib.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                If spell.StartsWith(pickedname & ":") Then
                    foundSpells.Add(spell.Split(":")(0), spell.Split(":")(1))
                End If
            Next
        End If
        ' No line matched the picked name, so the user is told and the source box stays empty.
        If foundSpells.Count < 1 Then
            MessageBox.Show("Spell not found in library. Robin must have forgotten, please remind him.")
            Exit Sub
        End If
        ' source is a Control and is converted to Spellbox for the call, which holds because
        ' SpellMenu_Opening enables the picks only on a Spellbox. Only the first entry in
        ' foundSpells is passed on.
        FillPickedSpell(source, caption, foundSpells.First)
    End Sub
    ''' <summary>
    ''' Fills an empty card from a library entry (name and text), at the level that starts the
    ''' caption (Cantrip is 0), then refreshes the card and its action boxes as SpellEditor's Save
    ''' does. With several entries found, the first is taken.
    ''' </summary>
    Public Shared Sub FillPickedSpell(bx As Spellbox, caption As String, spell As KeyValuePair(Of String, String))
        ' Marked filled first, so that after this call SpellMenu_Opening no longer offers picks
        ' for the box.
        bx.isEmpty = False
        bx.BoxInfo.BoxName = spell.Key
        ' Xml_level belongs to XmlSpell, so BoxInfo must be one here. Example: caption "5th Level"
        ' matches "5th", which gives level 5. First throws if no label starts the caption.
        CType(bx.BoxInfo, XmlSpell).Xml_level = Dict_SpellLevel.First(Function(l) caption.StartsWith(l.Value)).Key
        bx.BoxInfo.Xml_Long = spell.Value
        ' Redraws the box from the updated BoxInfo.
        bx.Initialise(Nothing)
        ' One ActionBox built from the new BoxInfo is passed to all three action systems.
        Dim y = New ActionBox(bx.BoxInfo)
        Form1.ActionSys.SpellUpdated(bx, y)
        Form1.BonusSys.SpellUpdated(bx, y)
        Form1.ReactionSys.SpellUpdated(bx, y)
    End Sub

    ''' <summary>
    ''' Case-insensitive substring search over the plain name lists. It returns strings such as "3rd
    ''' Level - name", grouped by level from cantrips to 9th, each group in file order. An empty
    ''' search text matches every name. A name found in both lists of one level appears twice. The
    ''' function declares no return type, so the List reaches the caller as Object.
    ''' </summary>
    Public Shared Function Spell_Search(xtext As String)
        Dim list As New List(Of String)
        ' Both the search text and each name are lowered, so "FIRE" and "fire" find the same
        ' names.
        Dim searchtext As String = xtext.ToLower()
        For Each spellName As String In My.Resources.cantrips.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If spellName.ToLower.Contains(searchtext) Then
                list.Add("Cantrip - " & spellName)
            End If
        Next
        ' The a and h lists for 1st level are both searched under the "1st Level" label, matching
        ' the two 1st-level submenus that SpellLibraryLoad fills.
        For Each spellName As String In My.Resources._1stspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If spellName.ToLower.Contains(searchtext) Then
                list.Add("1st Level - " & spellName)
            End If
        Next
        For Each spellName As String In My.Resources._1stspellh.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If spellName.ToLower.Contains(searchtext) Then
                list.Add("1st Level - " & spellName)
            End If
        Next
        For Each spellName As String In My.Resources._2ndspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If spellName.ToLower.Contains(searchtext) Then
                list.Add("2nd Level - " & spellName)
            End If
        Next
        For Each spellName As String In My.Resources._2ndspellh.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If spellName.ToLower.Contains(searchtext) Then
                list.Add("2nd Level - " & spellName)
            End If
        Next
        For Each spellName As String In My.Resources._3rdspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If spellName.ToLower.Contains(searchtext) Then
                list.Add("3rd Level - " & spellName)
            End If
        Next
        For Each spellName As String In My.Resources._3rdspellh.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If spellName.ToLower.Contains(searchtext) Then
                list.Add("3rd Level - " & spellName)
            End If
        Next
        ' 4th level has a single list, as do 6th to 9th, so each of those levels adds one group.
        For Each spellName As String In My.Resources._4thspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If spellName.ToLower.Contains(searchtext) Then
                list.Add("4th Level - " & spellName)
            End If
        Next
        For Each spellName As String In My.Resources._5thspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If spellName.ToLower.Contains(searchtext) Then
                list.Add("5th Level - " & spellName)
            End If
        Next
        For Each spellName As String In My.Resources._5thspellh.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If spellName.ToLower.Contains(searchtext) Then
                list.Add("5th Level - " & spellName)
            End If
        Next
        For Each spellName As String In My.Resources._6thspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If spellName.ToLower.Contains(searchtext) Then
                list.Add("6th Level - " & spellName)
            End If
        Next
        For Each spellName As String In My.Resources._7thspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If spellName.ToLower.Contains(searchtext) Then
                list.Add("7th Level - " & spellName)
            End If
        Next
        For Each spellName As String In My.Resources._8thspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If spellName.ToLower.Contains(searchtext) Then
                list.Add("8th Level - " & spellName)
            End If
        Next
        For Each spellName As String In My.Resources._9thspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If spellName.ToLower.Contains(searchtext) Then
                list.Add("9th Level - " & spellName)
            End If
        Next
        Return list
    End Function
    ''' <summary>
    ''' Replaces the results in the search submenu. The first two items, at indices 0 and 1, are
    ''' kept. Everything after them is removed, then one item is added per string. Removal runs from
    ''' the end down, so each index is still valid when its turn comes. With exactly two items, the
    ''' loop runs from 1 down to 2 and does nothing.
    ''' </summary>
    Public Shared Sub UpdateSearchResults(xlist As List(Of String))
        If Form1.PickSearch.DropDownItems.Count >= 2 Then
            For i = Form1.PickSearch.DropDownItems.Count - 1 To 2 Step -1
                Form1.PickSearch.DropDownItems.RemoveAt(i)
            Next
        End If
        For Each i As String In xlist
            Form1.PickSearch.DropDownItems.Add(i)
        Next
    End Sub
    ''' <summary>
    ''' Fills each level submenu from its name list and wires its clicks to InsertPickedSpell. Each
    ''' call adds the items and the handler again, so it must run once per menu. The names shown
    ''' here come from the plain lists (cantrips, _1stspella and so on), while InsertPickedSpell
    ''' looks them up in the _lib resources. So each name here must start a line of the matching
    ''' _lib, followed by its colon.
    ''' </summary>
    Public Shared Sub SpellLibraryLoad()
        ' Cantrip names come from the plain list, while InsertPickedSpell finds their text in
        ' cantrips_lib through this submenu's caption.
        For Each i As String In My.Resources.cantrips.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSpell_Cantrip.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSpell_Cantrip.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources._1stspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSpell_1stLvlA.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSpell_1stLvlA.DropDownItemClicked, AddressOf InsertPickedSpell
        ' The h list fills a second 1st-level submenu. Its caption must also start with "1st
        ' Level" so clicks are looked up in _1stspell_lib.
        For Each i As String In My.Resources._1stspellh.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSpell_1stLvlH.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSpell_1stLvlH.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources._2ndspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSpell_2ndLvlA.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSpell_2ndLvlA.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources._2ndspellh.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSpell_2ndLvlH.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSpell_2ndLvlH.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources._3rdspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSpell_3rdLvlA.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSpell_3rdLvlA.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources._3rdspellh.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSpell_3rdLvlH.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSpell_3rdLvlH.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources._4thspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSpell_4thLvlA.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSpell_4thLvlA.DropDownItemClicked, AddressOf InsertPickedSpell
        ' 4th level got only the a list above, while 5th has both a and h. 6th to 9th, below, have
        ' only a.
        For Each i As String In My.Resources._5thspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSpell_5thLvlA.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSpell_5thLvlA.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources._5thspellh.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSpell_5thLvlH.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSpell_5thLvlH.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources._6thspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSpell_6thLvlA.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSpell_6thLvlA.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources._7thspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSpell_7thLvlA.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSpell_7thLvlA.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources._8thspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSpell_8thLvlA.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSpell_8thLvlA.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources._9thspella.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSpell_9thLvlA.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSpell_9thLvlA.DropDownItemClicked, AddressOf InsertPickedSpell
    End Sub

    ''' <summary>
    ''' Class loaders follow the SpellLibraryLoad pattern: each list fills one submenu and wires its
    ''' clicks to InsertPickedSpell. The text is still read from the level _lib chosen by the
    ''' submenu caption, so every class name must also appear there. Each call adds the items and
    ''' the handler again. Artificer lists run from cantrips to 5th.
    ''' </summary>
    Public Shared Sub ArtificerLibraryLoad()
        For Each i As String In My.Resources.artificer_cantrip.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickArtificer_cantrip.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickArtificer_cantrip.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.artificer_1st.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickArtificer_1st.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickArtificer_1st.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.artificer_2nd.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickArtificer_2nd.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickArtificer_2nd.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.artificer_3rd.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickArtificer_3rd.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickArtificer_3rd.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.artificer_4th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickArtificer_4th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickArtificer_4th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.artificer_5th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickArtificer_5th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickArtificer_5th.DropDownItemClicked, AddressOf InsertPickedSpell
    End Sub
    ''' <summary>
    ''' Bard runs from cantrips to 9th, with one submenu per level. Its cantrip resource is
    ''' bard_cantrips, unlike the _cantrip names of the other classes.
    ''' </summary>
    Public Shared Sub BardLibraryLoad()
        For Each i As String In My.Resources.bard_cantrips.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickBard_cantrip.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickBard_cantrip.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.bard_1st.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickBard_1st.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickBard_1st.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.bard_2nd.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickBard_2nd.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickBard_2nd.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.bard_3rd.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickBard_3rd.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickBard_3rd.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.bard_4th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickBard_4th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickBard_4th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.bard_5th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickBard_5th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickBard_5th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.bard_6th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickBard_6th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickBard_6th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.bard_7th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickBard_7th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickBard_7th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.bard_8th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickBard_8th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickBard_8th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.bard_9th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickBard_9th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickBard_9th.DropDownItemClicked, AddressOf InsertPickedSpell
    End Sub
    ''' <summary>
    ''' Cleric runs from cantrips to 9th, with one submenu per level, each looked up in the shared
    ''' level library.
    ''' </summary>
    Public Shared Sub ClericLibraryLoad()
        For Each i As String In My.Resources.cleric_cantrip.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickCleric_cantrip.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickCleric_cantrip.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.cleric_1st.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickCleric_1st.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickCleric_1st.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.cleric_2nd.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickCleric_2nd.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickCleric_2nd.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.cleric_3rd.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickCleric_3rd.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickCleric_3rd.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.cleric_4th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickCleric_4th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickCleric_4th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.cleric_5th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickCleric_5th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickCleric_5th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.cleric_6th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickCleric_6th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickCleric_6th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.cleric_7th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickCleric_7th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickCleric_7th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.cleric_8th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickCleric_8th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickCleric_8th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.cleric_9th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickCleric_9th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickCleric_9th.DropDownItemClicked, AddressOf InsertPickedSpell
    End Sub
    ''' <summary>
    ''' Druid runs from cantrips to 9th, with one submenu per level, each looked up in the shared
    ''' level library.
    ''' </summary>
    Public Shared Sub DruidLibraryLoad()
        For Each i As String In My.Resources.druid_cantrip.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickDruid_cantrip.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickDruid_cantrip.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.druid_1st.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickDruid_1st.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickDruid_1st.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.druid_2nd.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickDruid_2nd.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickDruid_2nd.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.druid_3rd.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickDruid_3rd.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickDruid_3rd.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.druid_4th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickDruid_4th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickDruid_4th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.druid_5th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickDruid_5th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickDruid_5th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.druid_6th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickDruid_6th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickDruid_6th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.druid_7th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickDruid_7th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickDruid_7th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.druid_8th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickDruid_8th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickDruid_8th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.druid_9th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickDruid_9th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickDruid_9th.DropDownItemClicked, AddressOf InsertPickedSpell
    End Sub
    Public Shared Sub PaladinLibraryLoad()
        'Paladin only has spell from 1 to 5.
        For Each i As String In My.Resources.paladin_1st.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickPaladin_1st.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickPaladin_1st.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.paladin_2nd.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickPaladin_2nd.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickPaladin_2nd.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.paladin_3rd.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickPaladin_3rd.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickPaladin_3rd.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.paladin_4th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickPaladin_4th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickPaladin_4th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.paladin_5th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickPaladin_5th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickPaladin_5th.DropDownItemClicked, AddressOf InsertPickedSpell
    End Sub
    Public Shared Sub RangerLibraryLoad()
        'Ranger has no cantrip and only has spell from 1 to 5.
        For Each i As String In My.Resources.ranger_1st.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickRanger_1st.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickRanger_1st.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.ranger_2nd.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickRanger_2nd.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickRanger_2nd.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.ranger_3rd.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickRanger_3rd.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickRanger_3rd.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.ranger_4th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickRanger_4th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickRanger_4th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.ranger_5th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickRanger_5th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickRanger_5th.DropDownItemClicked, AddressOf InsertPickedSpell
    End Sub
    ''' <summary>
    ''' Sorcerer runs from cantrips to 9th. Its 2nd level is split into two lists and submenus, 2nda
    ''' and 2ndb. Both captions must start with "2nd Level" for InsertPickedSpell to find their
    ''' names.
    ''' </summary>
    Public Shared Sub SorcererLibraryLoad()
        For Each i As String In My.Resources.sorcerer_cantrip.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSorcerer_cantrip.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSorcerer_cantrip.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.sorcerer_1st.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSorcerer_1st.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSorcerer_1st.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.sorcerer_2nda.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSorcerer_2nda.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSorcerer_2nda.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.sorcerer_2ndb.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSorcerer_2ndb.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSorcerer_2ndb.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.sorcerer_3rd.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSorcerer_3rd.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSorcerer_3rd.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.sorcerer_4th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSorcerer_4th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSorcerer_4th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.sorcerer_5th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSorcerer_5th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSorcerer_5th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.sorcerer_6th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSorcerer_6th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSorcerer_6th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.sorcerer_7th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSorcerer_7th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSorcerer_7th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.sorcerer_8th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSorcerer_8th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSorcerer_8th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.sorcerer_9th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickSorcerer_9th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickSorcerer_9th.DropDownItemClicked, AddressOf InsertPickedSpell
    End Sub

    ''' <summary>
    ''' Warlock runs from cantrips to 9th, with one submenu per level, each looked up in the shared
    ''' level library.
    ''' </summary>
    Public Shared Sub WarlockLibraryLoad()
        For Each i As String In My.Resources.warlock_cantrip.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWarlock_cantrip.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWarlock_cantrip.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.warlock_1st.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWarlock_1st.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWarlock_1st.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.warlock_2nd.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWarlock_2nd.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWarlock_2nd.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.warlock_3rd.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWarlock_3rd.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWarlock_3rd.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.warlock_4th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWarlock_4th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWarlock_4th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.warlock_5th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWarlock_5th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWarlock_5th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.warlock_6th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWarlock_6th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWarlock_6th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.warlock_7th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWarlock_7th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWarlock_7th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.warlock_8th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWarlock_8th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWarlock_8th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.warlock_9th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWarlock_9th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWarlock_9th.DropDownItemClicked, AddressOf InsertPickedSpell
    End Sub
    ''' <summary>
    ''' Wizard runs from cantrips to 9th. Its 2nd and 3rd levels are each split into two lists, a
    ''' and b. Each pair's submenus must share the level's caption prefix so both read the same
    ''' _lib.
    ''' </summary>
    Public Shared Sub WizardLibraryLoad()
        For Each i As String In My.Resources.wizard_cantrip.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWizard_cantrip.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWizard_cantrip.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.wizard_1st.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWizard_1st.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWizard_1st.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.wizard_2nda.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWizard_2nda.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWizard_2nda.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.wizard_2ndb.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWizard_2ndb.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWizard_2ndb.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.wizard_3rda.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWizard_3rda.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWizard_3rda.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.wizard_3rdb.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWizard_3rdb.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWizard_3rdb.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.wizard_4th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWizard_4th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWizard_4th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.wizard_5th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWizard_5th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWizard_5th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.wizard_6th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWizard_6th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWizard_6th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.wizard_7th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWizard_7th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWizard_7th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.wizard_8th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWizard_8th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWizard_8th.DropDownItemClicked, AddressOf InsertPickedSpell
        For Each i As String In My.Resources.wizard_9th.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Form1.PickWizard_9th.DropDownItems.Add(i)
        Next
        AddHandler Form1.PickWizard_9th.DropDownItemClicked, AddressOf InsertPickedSpell
    End Sub
End Class
