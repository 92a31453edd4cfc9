' Builds the character sheet's spell-slot, stat-modifier and stat panels and keeps them tied to
' the character's XML. SpellCastSystem groups resources whose names parse to a level number into
' per-level slot groups, so a spell box's cast button can spend one slot of its level and then
' jump to that tab. StatModSystem holds the labels registered against an attribute's modifier
' control and asks each one to redraw when the modifier changes. The to-hit and damage labels
' redraw by rebuilding their text from their XML. StatSystem lists stat boxes, adds and removes
' them through a shared context menu, and lets them be dragged into a new order that is written
' back to the stats XML node.
Imports System.Windows.Forms
Imports System.Xml


Public Class SpellCastSystem
Inherits ResourceSystem

''' <summary>
''' Holds every slot box of one spell level. Slots and Usable are summed over the boxes each time
''' they are read, so they follow pip changes without being stored.
''' </summary>
Public Class LevelnSlot
Public Level As Integer
Public list_ResBox As List(Of ResourceBox)
Public ReadOnly Property Slots As Integer
	Get
		Slots = list_ResBox.Sum(Function(x) x.ResCount)
	End Get
End Property
Public ReadOnly Property Usable As Integer
	Get
		Usable = list_ResBox.Sum(Function(x) x.ResUsable)
	End Get
End Property
Public Sub New(xlevel As Integer)
	Level = xlevel
	list_ResBox = New List(Of ResourceBox)
End Sub

End Class

Public list_LevelnSlot As List(Of LevelnSlot) 'inverse dictionary of list presented as main dict for quick slot retrieval

Public Sub New(xinfo As XmlResourceGroup)
	MyBase.New(Form1.Flow_SpellSlots)
	SysInfo = xinfo
	list_LevelnSlot = New List(Of LevelnSlot)
	SysInfo.List_Resource.ForEach(Sub(x) Initialise_One(x))

End Sub

Public Overrides Sub Initialise_One(xres As XmlResource)
	' "Level 3" becomes "3" and then 3. A name that does not parse, or "Level 0", yields 0 and is
	' skipped.
	Dim templevel As Integer = Management.StringToInteger_Test(xres.ResourceName.Replace("Level", "").Trim, 0)
	If templevel = 0 Then Return 'any other resource identified by level will not parse, thus preventing false sorting
	
	
	Dim newbox As New ResourceBox(xres)
	FlowDisp.Controls.Add(newbox)
	
	AddHandler newbox.resEdit.Click, AddressOf Edit_Resource
	AddHandler newbox.BoxGrab.MouseDown, AddressOf StartReorder
	AddHandler newbox.BoxGrab.MouseMove, AddressOf ReorderDragging
	AddHandler newbox.BoxGrab.MouseUp, AddressOf EndReorder
	
	' Several resources can share a level, such as two "Level 1" entries. They join one
	' LevelnSlot, so casting draws from their combined pool.
	Dim templvl As LevelnSlot = list_LevelnSlot.Where(Function(x) x.Level = templevel).FirstOrDefault
	If templvl Is Nothing Then
		templvl = New LevelnSlot(templevel)
		list_LevelnSlot.Add(templvl)
	End If
	templvl.list_ResBox.Add(newbox)
End Sub

Public Sub CastButton_Clicked(sender As Object, e As EventArgs)
	' The cast button must sit directly inside an ActionBox. Clicks from any other parent, or from
	' boxes whose type is not "SpellBox", are ignored.
	Dim tempbox As ActionBox = TryCast(sender.Parent, ActionBox)
	If tempbox Is Nothing Then Return
	If Not tempbox.BoxInfo.BoxType = "SpellBox" Then Return
	
	' The level comes from the box's spell-level spinner, so casting at a higher level spends a
	' slot of that higher level.
	Dim templevel As Integer = Convert.ToInt32(tempbox.Val_spellLevel.Value)
	Dim templvl As LevelnSlot = list_LevelnSlot.Where(Function(x) x.Level = templevel).FirstOrDefault

	If templvl Is Nothing Then
		MessageBox.Show($"No spell slots at level {templevel}.{vbCrLf}Make sure you mark off any alternate resource!")
		Return
	End If
	If templvl.Usable = 0 Then
		MessageBox.Show($"All level {templevel} spell slots are used.{vbCrLf}Make sure you mark off any alternate resource!")
		Return
	End If
	
	' Marks the last usable "main" button of the last box for this level that has one, and tallies
	' it into the sheet as a pip's click does. The Usable check above stops this when the level has
	' no usable slots left.
	Dim slotbox As ResourceBox = templvl.list_ResBox.Last(Function(x) x.ResUsable > 0)
	slotbox.Flow_ResButtons.Controls.OfType(Of ResourceBox.ResButtons)().Where(Function(x) x.Name.Contains("main") And x.Usable).Last.Usable = False
	slotbox.TallyMainButtons()
	' Shows the tab holding the slot panel. This relies on the panel sitting directly in a tab
	' page of a TabControl; DirectCast throws otherwise.
	DirectCast(FlowDisp.Parent.Parent, TabControl).SelectedTab = FlowDisp.Parent
End Sub

End Class

Public Class StatModSystem
Public Attribute As String
Public Val_mod As NumericUpDown
Public List_attrbItems As List(Of StatModLabel)
''' <summary>
''' Every value change of the modifier control redraws all labels in List_attrbItems. The list
''' starts empty and labels add themselves.
''' </summary>
Public Sub New(xattrib As String, xmod As NumericUpDown)
	Attribute = xattrib
	Val_mod = xmod
	AddHandler xmod.ValueChanged, Sub() Change_Mod
	List_attrbItems = New List(Of StatModLabel)
End Sub

Public Sub Change_Mod()

	If List_attrbItems.Count = 0 Then Return
	For Each tempitem As StatModLabel In List_attrbItems
		tempitem.UpdateValues
	Next
	
End Sub
End Class

Public Class StatModLabel
Inherits Label

''' <summary>
''' xmod is a comma-separated list of attribute keys, each matched exactly and without trimming
''' against Form1.StatModsSys. Unknown keys are skipped, the Contains check stops double
''' registration, and null or empty registers nothing.
''' </summary>
Public Sub New(xmod As String)
	If Not String.IsNullOrEmpty(xmod) Then
		For Each tempcontrol As String In xmod.Split(","c)
			If Not Form1.StatModsSys.ContainsKey(tempcontrol) Then Continue For
			If Form1.StatModsSys(tempcontrol).List_attrbItems.Contains(Me) Then Continue For
			Form1.StatModsSys(tempcontrol).List_attrbItems.Add(Me)
		Next
	End If	
End Sub

''' <summary>
''' In the subclasses the getter rebuilds the text from XML and the setter writes it to Text.
''' Assigning the property to itself therefore redraws the label with the current modifiers.
''' </summary>
Public Sub UpdateValues()
	displayText = displayText
	'Update in this method only, otherwise the subclasses override re-set themselves.
End Sub

Public Overridable Property displayText
	'must be backed private via overriades
	Get
		Return _displayText
	End Get
	Set(value)
		_displayText = value

	End Set
End Property
Private _displayText

''' <summary>
''' Unregisters the label from every attribute, so later modifier changes no longer touch it.
''' </summary>
Public Sub Remove()
	For Each tempkvp As KeyValuePair(Of String, StatModSystem) In Form1.StatModsSys
		If Not tempkvp.Value.List_attrbItems.Contains(Me) Then Continue For
		tempkvp.Value.List_attrbItems.Remove(Me)
	Next
End Sub

End Class

Public Class toHitLabel
Inherits StatModLabel

Public TextXml As XmlDamage
Public Sub New(xtext As XmlDamage)
	' Registers under the to-hit modifier keys before TextXml is set. The UpdateValues call
	' afterwards fills in the first text.
	MyBase.New(xtext.Xml_tohitmod)
	TextXml = xtext
	UpdateValues
End Sub

''' <summary>
''' Reading always regenerates the string from TextXml. Writing only changes the visible Text and
''' leaves the XML alone.
''' </summary>
Public Overrides Property displayText
	Get
		return ActionSystem.GenerateToHitString(TextXml).TrimStart
	End Get
	Set(value)
		Text = value
	End Set
End Property
End Class

Public Class damageLabel
Inherits StatModLabel
Public TextXml As XmlDamage
Public Sub New(xtext As XmlDamage)
	MyBase.New(xtext.Xml_extramoddmg)
	TextXml = xtext
	UpdateValues
End Sub

Public Overrides Property displayText
	Get
		return ActionSystem.GenerateDamageString(TextXml).TrimStart
	End Get
	Set(value)
		Text = value
	End Set
End Property
End Class

Public Class StatSystem
Public FlowDisp As FlowLayoutPanel
Public SysInfo As XmlStatGroup
Public DropMenu As ContextMenuStrip
Public Box_to_reorder As StatBox
Private Box_StartPosition As Point
Public isReordering As Boolean = False

''' <summary>
''' The add/remove menu is shared by the panel and every box, so its SourceControl tells Remove_Stat
''' which box was clicked.
''' </summary>
Public Sub New()
	FlowDisp = Form1.Flow_CharStat 
	DropMenu = New ContextMenuStrip
	Dim additem As New ToolStripMenuItem("Add Item")
	Dim removeitem As New ToolStripMenuItem("Remove Item")
	DropMenu.Items.Add(additem)
	DropMenu.Items.Add(removeitem)
	FlowDisp.ContextMenuStrip = DropMenu
	AddHandler additem.Click, AddressOf Create_Stat
	AddHandler removeitem.Click, AddressOf Remove_Stat

	SysInfo = New XmlStatGroup(Form1.Current_Character.CharXml.DocumentElement.SelectSingleNode("stats"))
	SysInfo.List_Stat.ForEach(Sub(x) Initialise_One(x))
End Sub

Private Sub Create_Stat()
	' InputBox returns an empty string on Cancel, so cancelling adds no stat.
	Dim templocinput As String = InputBox("Enter name of new stat", "New Stat")
	If Not String.IsNullOrEmpty(templocinput) Then
		Dim newstat As XmlStat = SysInfo.NewStat
		newstat.StatName = templocinput
		SysInfo.AddStat(newstat)
		Initialise_One(newstat)
	End If
End Sub

Private Sub Remove_Stat()
	' Opened on the panel's empty area, the menu has the panel as its source and removes nothing.
	TryCast(DropMenu.SourceControl, StatBox)?.Stat_Remove
End Sub

Public Sub Initialise_One(xstat As XmlStat)
	Dim NewBox As New StatBox(xstat)
	FlowDisp.Controls.Add(NewBox)
	NewBox.ContextMenuStrip = DropMenu
	If NewBox.StatName = "Proficiency Bonus" Then NewBox.Text_StatInfo.ReadOnly = True
	AddHandler NewBox.BoxGrab.MouseDown, AddressOf StartReorder
	AddHandler NewBox.BoxGrab.MouseMove, AddressOf ReorderDragging
	AddHandler NewBox.BoxGrab.MouseUp, AddressOf EndReorder
End Sub

Public Sub StartReorder(sender As Object, e As MouseEventArgs)
	If Not e.Button = MouseButtons.Left Then Return
	' sender is the grab handle, so its Parent is the box being dragged. Layout is suspended so
	' the flow panel does not pull the box back while it moves.
	Box_to_reorder = sender.Parent
	Box_StartPosition = e.Location
	FlowDisp.SuspendLayout
End Sub

Public Sub ReorderDragging(sender As Object, e As MouseEventArgs)
	If Not e.Button = MouseButtons.Left Then 
		FlowDisp.ResumeLayout
		Return
	End If
	If Box_to_reorder Is Nothing Then 
		FlowDisp.ResumeLayout
		Return
	End If
	
	' e is relative to the grab handle, which moves with the box, so adding the offset from the
	' grab point makes the box follow the cursor. For example, 3 right and 4 down gives distance
	' 5, which moves the box; 3 and 3 (about 4.24) does not.
	Dim moveX As Integer = e.X - Box_StartPosition.X
	Dim moveY As Integer = e.Y - Box_StartPosition.Y
	'	Only move to new position if the drag distance is sufficiently great
	If Not (Math.Sqrt((moveY * moveY) + (moveX * moveX))) < 5 Then
		Box_to_reorder.Left += moveX
		Box_to_reorder.Top += moveY
		isReordering = True
	End If

End Sub

Public Sub EndReorder(sender As Object, e As MouseEventArgs)
	' A click without a real drag resumes layout and leaves both the order and the XML unchanged.
	If Not e.Button = MouseButtons.Left Or Not isReordering Then 
		FlowDisp.ResumeLayout
		Return
	End If

	' Sort key is the column a box's middle now sits in, then its height in that column. Width 100
	' and Right 200 give column 2, and so does Right 170 after a drift to the left. Abs makes a
	' box dragged past the left edge (Right -80 gives -1) sort as column 1.
	Dim list_OrderedByColumn As List(Of StatBox) = FlowDisp.Controls.OfType(Of StatBox)().ToList.OrderBy(Function(c) Math.Abs(Math.Round(c.Right / c.Width))).ThenBy(Function(x) x.Top).ToList
	' Clearing the boxes and re-adding them in sorted order is what makes the flow panel lay them
	' out in that order.
	FlowDisp.Controls.Clear()
	FlowDisp.Controls.AddRange(list_OrderedByColumn.ToArray)
	
	StatXml_Refresh(list_OrderedByColumn)
	FlowDisp.ResumeLayout
	
	Box_to_reorder = Nothing
	isReordering = False
End Sub

Private Sub StatXml_Refresh(xlist As List(Of StatBox))
	Dim tempattribs As New List(Of XmlAttribute)
	' RemoveAll drops the node's attributes as well as its children. The attributes are therefore
	' copied first and set back afterwards, and each box's XML is appended in display order in
	' between.
	For Each tempattrib As XmlAttribute In SysInfo.xmldoc.Attributes
		tempattribs.Add(tempattrib.CloneNode(True))
	Next
	SysInfo.xmldoc.RemoveAll()
	xlist.ForEach(Sub(x) SysInfo.xmldoc.AppendChild(x.BoxInfo.xmldoc))
	tempattribs.ForEach(Sub(x) SysInfo.xmldoc.SetAttribute(x.Name,x.Value))
End Sub
End Class
