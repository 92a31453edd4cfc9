' Builds the clickable tiles shown in the equipment, spell, feature and notes panels. A CardBox is
' a panel holding a full-size button and a small corner label. The button shows an XML-backed
' entry and opens its editor on click. The label is the drag handle: its mouse events go to the
' matching reorder routines, and the ReorderingCursorUI module switches its cursor. EquipmentBox
' and Spellbox share CardBox's properties and emptying, wrap their element in XmlItem or XmlSpell,
' and register any entry that has a prep value with the action, bonus and reaction systems.
' FeatureBox and NoteBox are separate panels built the same way, and a NoteBox can also expand in
' place into a title and text editor.
Imports System.Xml

Public Class CardBox
    Inherits Panel
    Public Box_id As Label
    Public BoxInfo As XmlBox
    Public WithEvents Box_button As Button
    Public ActionUi As ActionBox
    Public Sub New()
        ' Nine tiles per row and two rows fill the flow panel after fixed margins. For a 938 by
        ' 420 panel, (938 - 38) / 9 = 100 wide and (420 - 20) / 2 = 200 high, with the Double
        ' results converted to whole pixels.
        Me.Width = (Form1.EquipmentPage_FlowControls.Width - 38) / 9
        Me.Height = (Form1.EquipmentPage_FlowControls.Height - 20) / 2
        Me.Padding = New Padding(0)
        Me.Margin = New Padding(1)
        Box_button = New Button With {.Width = Me.Width, .Height = Me.Height, .Location = New Point(0, 0), .FlatStyle = FlatStyle.Flat}
        Box_id = New Label With {.Width = 15, .Height = 12, .Font = New Font("Microsoft Sans Serif", 6.5), .TextAlign = ContentAlignment.MiddleCenter, .Location = New Point(0, 0)}
        Me.Controls.Add(Box_button)
        Me.Controls.Add(Box_id)
        ' The corner label is the drag handle, so the move cursor appears only over it, and the
        ' button keeps the normal cursor.
        AddHandler Box_id.MouseEnter, AddressOf Flick_Move
        AddHandler Box_id.MouseLeave, AddressOf Flick_Cursor
        ' The label is added after the button, which puts it behind in the z-order, so it must be
        ' brought to the front or the full-size button would cover it.
        Box_id.BringToFront()
    End Sub

    Public Property BoxText As String
        Get
            Return Box_button.Text
        End Get
        Set(value As String)
            Box_button.Text = value
        End Set
    End Property
    Public Property Id As String
        Get
            Return Box_id.Text
        End Get
        Set(value As String)
            Box_id.Text = value
        End Set
    End Property
    Public Property Id_show As Boolean
        Get
            Return Box_id.Visible
        End Get
        Set(value As Boolean)
            Box_id.Visible = value
        End Set
    End Property
    Public Property BoxColor As Color
        Get
            Return Box_button.BackColor
        End Get
        Set(value As Color)
            Box_button.BackColor = value
        End Set
    End Property
    Public Property isEmpty As Boolean
        Get
            ' Only the value "T" counts as empty, so an element without the attribute reads as
            ' filled.
            Return BoxInfo.xmldoc.GetAttribute("empty") = "T"
        End Get
        Set(value As Boolean)
            BoxInfo.xmldoc.SetAttribute("empty", If(value, "T", "F"))
        End Set
    End Property
    ''' <summary>
    ''' What emptying takes from an item and a spell alike: attributes, name, text, prep and the
    ''' armour, damage and effect entries.
    ''' </summary>
    Public Sub EmptyBox()
        BoxInfo.xmldoc.RemoveAllAttributes()
        ' This is set after RemoveAllAttributes, which also wipes the "empty" attribute. In the
        ' other order the box would no longer read as empty.
        isEmpty = True
        BoxInfo.BoxName = ""
        BoxInfo.prepAs = ""
        BoxInfo.Xml_Long = ""
        BoxInfo.ArmorInfo = Nothing
        BoxInfo.DamageInfo = Nothing
        BoxInfo.EffectInfo = Nothing
    End Sub
End Class

Public Class EquipmentBox
    Inherits CardBox
    Public ItemInfo As XmlItem
    Public Sub New(xinfo As XmlElement, id_count As Integer)
        ' The base constructor has already built the label by this point, and the Integer count
        ' becomes the label text before Initialise runs.
        ID = id_count
        Initialise(xinfo)
        Me.ContextMenuStrip = Form1.EquipmentMenuStrip
        AddHandler Box_id.MouseDown, AddressOf Equipment_methods.StartReorder
        AddHandler Box_id.MouseMove, AddressOf Equipment_methods.ReorderDragging
        AddHandler Box_id.MouseUp, AddressOf Equipment_methods.EndReorder
        Initialise_WeaponUi()
    End Sub
    ''' <summary>
    ''' Called with an element when the box is built, and with none after emptying, when it only
    ''' repaints from the current BoxInfo.
    ''' </summary>
    Public Sub Initialise(Optional xinfo As XmlElement = Nothing)
        If xinfo IsNot Nothing Then
            BoxInfo = New XmlItem(xinfo)
            ' ItemInfo and BoxInfo refer to the same XmlItem, so a change made through either is
            ' seen by both.
            ItemInfo = CType(BoxInfo, XmlItem)
        End If
        ' Empty boxes are shown blank and gray; otherwise the button takes the entry's name and
        ' colour.
        If isEmpty Then
            BoxText = ""
            BoxColor = Color.Gray
        Else
            BoxText = BoxInfo.BoxName
            BoxColor = BoxInfo.BoxCol
        End If
    End Sub
    Private Sub Initialise_WeaponUi()
        ActionUi = New ActionBox(BoxInfo)
        ' Only entries with a prep value are announced to the action, bonus and reaction systems;
        ' an empty prep value leaves the entry out of all three.
        If Not String.IsNullOrEmpty(BoxInfo.prepAs) Then
            Form1.ActionSys.WeaponCreated(Me)
            Form1.BonusSys.WeaponCreated(Me)
            Form1.ReactionSys.WeaponCreated(Me)
        End If
    End Sub
    Private Sub EditEquipment(sender As Object, e As EventArgs) Handles Box_button.Click
        ' While a reorder is in progress, button clicks are ignored, so no editor opens mid-drag.
        If Equipment_methods.isReordering = False Then
            Dim X As New EquipmentEditor(Me)
            X.Show()
            X.TopMost = True
        End If
    End Sub
    Public Sub EmptyEquipment()
        EmptyBox()
        ' Repaints without an argument, so the now-empty BoxInfo shows as a blank gray tile.
        Initialise()
    End Sub
End Class

Public Class Spellbox
    Inherits CardBox
    Public Current_HitString As String = ""
    Public Current_DamageString As String = ""
    Public Damage_XmlPath As String
    Public Sub New(xinfo As XmlElement)
        ' The label is wider than the equipment label so it can hold a level text such as "Can".
        Box_id.Width = 22
        Initialise(xinfo)
        Me.ContextMenuStrip = Form1.SpellMenuStrip
        AddHandler Box_id.MouseDown, AddressOf Spell_methods.StartReorder
        AddHandler Box_id.MouseMove, AddressOf Spell_methods.ReorderDragging
        AddHandler Box_id.MouseUp, AddressOf Spell_methods.EndReorder
        Initialise_SpellUi()
    End Sub
    Public Sub Initialise(Optional xinfo As XmlElement = Nothing) 'start with null to avoid null argument error as initialise is sometimes called with no arg
        If xinfo IsNot Nothing Then
            BoxInfo = New XmlSpell(xinfo)
        End If
        If isEmpty Then
            BoxText = ""
            BoxColor = Color.Gray
            ' An empty spell hides its label as well as blanking it.
            ID = ""
            ID_show = False
        Else
            BoxText = BoxInfo.BoxName
            BoxColor = BoxInfo.BoxCol
            ID_show = True
            ' Cantrips show "Can"; any other spell replaces this with the text looked up for its
            ' level in Spell_methods.Dict_SpellLevel.
            ID = "Can"
            If Not CType(BoxInfo, XmlSpell).isCantrip Then
                ID = Spell_methods.Dict_SpellLevel.Item(CType(BoxInfo, XmlSpell).Xml_level)
            End If
        End If
    End Sub
    Private Sub Initialise_SpellUi()
        ActionUi = New ActionBox(BoxInfo)
        If Not String.IsNullOrEmpty(BoxInfo.prepAs) Then
            Form1.ActionSys.SpellCreated(Me)
            Form1.BonusSys.SpellCreated(Me)
            Form1.ReactionSys.SpellCreated(Me)
        End If
    End Sub
    Private Sub EditSpell(sender As Object, e As EventArgs) Handles Box_button.Click
        If Spell_methods.isReordering = False Then
            Dim x As New SpellEditor(Me)
            x.Show()
            x.TopMost = True
        End If
    End Sub
    Public Sub EmptySpell()
        EmptyBox()
        ' Also clears the children and attributes of the spell's cast element, which EmptyBox
        ' leaves alone. The element must have a cast child, because the result is used without a
        ' check.
        BoxInfo.xmldoc.SelectSingleNode("cast").RemoveAll()
        Initialise()
        ' Rebuilds ActionUi from the emptied info. With prepAs now blank, none of the three
        ' systems is notified.
        Initialise_SpellUi()
    End Sub
End Class

Public Class FeatureBox : Inherits Panel
    Public Box_id As Label
    Public BoxInfo As XmlFeature
    Public WithEvents Box_button As Button
    Public Sub New(xinfo As XmlFeature)
        BoxInfo = xinfo
        ' The box takes the full width of the feature list less 25 pixels, and a twelfth of its
        ' height, so about twelve features fit in view.
        Me.Width = Form1.Flow_FeatureDisp.Width - 25
        Me.Height = Form1.Flow_FeatureDisp.Height / 12
        Me.Padding = New Padding(0)
        Me.Margin = New Padding(1)
        Box_button = New Button With {.Width = Me.Width, .Height = Me.Height, .Location = New Point(0, 0), .BackColor = Color.LightYellow, .FlatStyle = FlatStyle.Flat}
        ' A 6 by 6 gray square in the corner serves as the drag handle.
        Box_id = New Label With {.Width = 6, .Height = 6, .BackColor = Color.Gray, .Location = New Point(2, 2)}
        Me.Controls.Add(Box_button)
        Me.Controls.Add(Box_id)
        AddHandler Box_id.MouseEnter, AddressOf ReorderingCursorUI.Flick_Move
        AddHandler Box_id.MouseLeave, AddressOf ReorderingCursorUI.Flick_Cursor
        AddHandler Box_id.MouseDown, AddressOf FeatureSystem.StartReorder
        AddHandler Box_id.MouseMove, AddressOf FeatureSystem.ReorderDragging
        AddHandler Box_id.MouseUp, AddressOf FeatureSystem.EndReorder
        UpdateUi()
        Box_id.BringToFront()
    End Sub
    Private Sub EditFeature(sender As Object, e As EventArgs) Handles Box_button.Click
        If FeatureSystem.isReordering = False Then
            Dim x As New Feature_Prompt(Me)
            x.Show() : x.TopMost = True
        End If
    End Sub
    Public Sub UpdateUi()
        ' For origin "Race" and name "Darkvision", the button reads "[Race - Darkvision]" with the
        ' short text on the next line.
        Box_button.Text = $"[{BoxInfo.Xml_Origin} - {BoxInfo.BoxName}]{vbNewLine}{BoxInfo.Xml_Short}"
    End Sub

End Class

Public Class NoteBox : Inherits Panel
    Public Box_id As Label
    Public BoxInfo As XmlNotes
    Public WithEvents Box_button, Box_notepad As Button
    Public Box_title As TextBox = Nothing
    Public Box_Text As RichTextBox = Nothing
    Dim ExpandedHeight, ShrunkHeight As Integer
    Public Sub New(xinfo As XmlNotes)
        BoxInfo = xinfo
        Me.Width = Form1.Flow_NotesDisp.Width - 25
        ' Collapsed notes take a fifteenth of the list's height and expanded ones three quarters
        ' of it, so a 600-pixel list gives 40 and 450.
        Me.Height = Form1.Flow_NotesDisp.Height / 15
        ShrunkHeight = Me.Height
        ExpandedHeight = Form1.Flow_NotesDisp.Height * 0.75
        Me.Padding = New Padding(0)
        Me.Margin = New Padding(1)
        Box_button = New Button With {.Width = Me.Width, .Height = Me.Height, .Location = New Point(0, 0), .FlatStyle = FlatStyle.Flat}
        Box_id = New Label With {.Width = 6, .Height = 6, .BackColor = Color.Gray, .Location = New Point(2, 2)}
        ' The toggle sits 22 pixels from the right edge, and its Tag holds "close" or "open" to
        ' record whether the editor is expanded.
        Box_notepad = New Button With {.Text = "˅", .Width = 20, .Height = 20, .Location = New Point(Box_button.Width - 22, 2), .Tag = "close"}
        Me.Controls.Add(Box_button)
        Me.Controls.Add(Box_id)
        Me.Controls.Add(Box_notepad)
        AddHandler Box_id.MouseEnter, AddressOf ReorderingCursorUI.Flick_Move
        AddHandler Box_id.MouseLeave, AddressOf ReorderingCursorUI.Flick_Cursor
        AddHandler Box_id.MouseDown, AddressOf FeatureSystem.StartReorder
        AddHandler Box_id.MouseMove, AddressOf FeatureSystem.ReorderDragging
        AddHandler Box_id.MouseUp, AddressOf NoteSystem.EndReorder
        UpdateUi()
        Box_id.BringToFront()
        Box_notepad.BringToFront()
    End Sub
    Public Sub UpdateUi()
        ' Until the box is in the list, it is numbered as if appended after the current notes, so
        ' with three notes present a new box reads "[Note - 4]". Once added, its position sets the
        ' number, which therefore follows reordering whenever UpdateUi runs again.
        Dim noteid As Integer = Form1.Flow_NotesDisp.Controls.Count + 1
        If Form1.Flow_NotesDisp.Controls.Contains(Me) Then
            noteid = Form1.Flow_NotesDisp.Controls.IndexOf(Me) + 1
        End If
        Dim Heading As String = $"[Note - {noteid}]"
        ' A named note shows its name instead of the number.
        If Not String.IsNullOrEmpty(BoxInfo.BoxName) Then
            Heading = $"[{BoxInfo.BoxName}]"
        End If
        Box_button.Text = $"{Heading}{vbNewLine}{BoxInfo.Xml_Long}"
    End Sub
    Private Sub EditNote(sender As Object, e As EventArgs) Handles Box_button.Click
        Dim x As New Notes(Me)
        x.Show() : x.TopMost = True
    End Sub
    Private Sub BigEditNote(sender As Object, e As EventArgs) Handles Box_notepad.Click
        ' The Tag picks the direction, so clicks alternate between expanding and collapsing. This
        ' pairing is what ensures BigEdit_Close finds the editors that BigEdit_Open created.
        If sender.Tag = "close" Then
            sender.Tag = "open"
            sender.Text = "^"
            BigEdit_Open()
        Else
            sender.Tag = "close"
            sender.Text = "˅"c
            BigEdit_Close()
        End If
    End Sub
    Private Sub BigEdit_Open()
        Me.Height = ExpandedHeight
        BorderStyle = BorderStyle.FixedSingle
        Box_button.Visible = False
        ' The title starts at x = 12 to clear the drag square and is 35 pixels narrower than the
        ' box. It ends at Width - 23, just left of the toggle at Width - 22.
        Box_title = New TextBox With {.Font = New Font("Microsoft Sans Serif", 9), .Width = Me.Width - 35, .Location = New Point(12, 0), .Text = BoxInfo.BoxName}
        ' The text area fills the height left under the title, less 5 pixels.
        Box_Text = New RichTextBox With {.Font = New Font("Microsoft Sans Serif", 9), .Width = Me.Width, .Height = Me.Height - Box_title.Height - 5, .Location = New Point(0, Box_title.Bottom), .Text = BoxInfo.Xml_Long}
        Me.Controls.Add(Box_title)
        Me.Controls.Add(Box_Text)
    End Sub
    Private Sub BigEdit_Close()
        Me.Height = ShrunkHeight
        BorderStyle = BorderStyle.None
        Box_button.Visible = True
        ' Edits are copied back before the editors are disposed, and this in-place editor saves
        ' its text only when collapsed.
        BoxInfo.Xml_Long = Box_Text.Text
        BoxInfo.BoxName = Box_title.Text
        Me.Controls.Remove(Box_title)
        Me.Controls.Remove(Box_Text)
        Box_title.Dispose()
        Box_Text.Dispose()
        Box_title = Nothing
        Box_Text = Nothing
        ' Refreshes the button so a changed title or text shows at once.
        UpdateUi()
    End Sub
End Class

Public Module ReorderingCursorUI
    Public Sub Flick_Move(sender As Object, e As EventArgs)
        ' Both handlers cast the sender to Label, and they are attached here only to the
        ' drag-handle labels.
        CType(sender, Label).Cursor = Cursors.SizeAll
    End Sub
    Public Sub Flick_Cursor(sender As Object, e As EventArgs)
        CType(sender, Label).Cursor = Cursors.Default
    End Sub
End Module
