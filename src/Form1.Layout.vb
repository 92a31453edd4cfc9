' Rearranges the sheet's TableLayoutPanel between layouts and finishes start-up once the form is
' shown. Invert_Button moves the fixed-width column between the right and left edge, and
' Person_Button toggles between the full sheet and a compact two-column In-Person layout. Both
' rebuild the panel's styles and then place each control from controlPositions, which holds its
' original cell. Neither button stores a mode flag; each reads the current layout by comparing the
' live column styles with a literal set. Form1_Shown wires up the sub-systems and sets fullLoaded
' last, which gates StatModChanged.
Imports System.Xml

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	Private Sub Invert_Button_Click(sender As Object, e As EventArgs) Handles Invert_Button.Click
		Dim normalColumnStyles() As Object = {
		New ColumnStyle(SizeType.Percent, 58.8),
		New ColumnStyle(SizeType.Percent, 14.54),
		New ColumnStyle(SizeType.Percent, 26.67),
		New ColumnStyle(SizeType.Absolute, 361)
		}

		' The absolute width here is 366 and not 361, so the inverted set never matches
		' normalColumnStyles and the next click always takes the Else branch.
		Dim invertedColumnStyles() As Object = {
		New ColumnStyle(SizeType.Absolute, 366),
		New ColumnStyle(SizeType.Percent, 58.8),
		New ColumnStyle(SizeType.Percent, 14.54),
		New ColumnStyle(SizeType.Percent, 26.67)
		}

		' The current layout is recognised only by an exact match with normalColumnStyles. Any
		' other column set, including the two-column In-Person sheet, takes the Else branch.
		Dim isNormalOrder As Boolean = AreColumnStylesEqual(TableLayoutPanel1.ColumnStyles, normalColumnStyles)

		Dim targetStyles() As Object
		Dim newOrder() As Object

		If isNormalOrder Then
			targetStyles = invertedColumnStyles
			' newOrder maps new column index to original column, read through Array.IndexOf.
			' Example: a control originally in column 3 is found at index 0, so it moves to the
			' first column, and column 0 moves to index 1.
			newOrder = {3, 0, 1, 2}
			' This matches the 366-pixel absolute column that now sits first.
			Attribute_expand_offset = 366
		Else
			targetStyles = normalColumnStyles
			newOrder = {0, 1, 2, 3}
			Attribute_expand_offset = 0
		End If

		' Row styles are copied before any change so they can be put back in the same order once
		' the controls have been repositioned.
		Dim existingRowStyles As Object() = TableLayoutPanel1.RowStyles.Cast(Of Object)().ToArray()
		TableLayoutPanel1.ColumnStyles.Clear()

		' Add each style one by one to avoid messing with other properties
		For Each style In targetStyles
			TableLayoutPanel1.ColumnStyles.Add(style)
		Next

		' Positions come from controlPositions and not from the current cells, so repeated toggles
		' rebuild from the original layout and never drift.
		For Each position In controlPositions
			' Find the new column index from the newOrder array
			Dim newColumnIndex As Integer = Array.IndexOf(newOrder, position.OldColumn)
			' Update the control's layout in the TableLayoutPanel
			TableLayoutPanel1.SetCellPosition(position.Control, New TableLayoutPanelCellPosition(newColumnIndex, position.OldRow))
			TableLayoutPanel1.SetColumnSpan(position.Control, position.OldColumnSpan)
			TableLayoutPanel1.SetRowSpan(position.Control, position.OldRowSpan)
		Next

		' Reapply row styles
		TableLayoutPanel1.RowStyles.Clear()
		For Each style In existingRowStyles
			TableLayoutPanel1.RowStyles.Add(style)
		Next
	End Sub
	Private Function AreColumnStylesEqual(ByVal styles1 As TableLayoutColumnStyleCollection, ByVal styles2 As Object()) As Boolean
		' A count mismatch ends the check early. For example, the two-column In-Person set never
		' equals a four-column set.
		If styles1.Count <> styles2.Length Then
			Return False
		End If

		For i As Integer = 0 To styles1.Count - 1
			If Not ColumnStylesEqual(styles1(i), styles2(i)) Then
				Return False
			End If
		Next

		Return True
	End Function
	Private Function ColumnStylesEqual(ByVal style1 As ColumnStyle, ByVal style2 As Object) As Boolean
		If TypeOf style2 Is ColumnStyle Then
			Dim otherStyle As ColumnStyle = DirectCast(style2, ColumnStyle)
			' Comparing with Single.Epsilon is in effect an exact match, which works because both
			' sides are built from the same literals.
			Return style1.SizeType = otherStyle.SizeType AndAlso Math.Abs(style1.Width - otherStyle.Width) < Single.Epsilon
		End If
		' Anything that is not a ColumnStyle counts as different.
		Return False
	End Function
	Private Sub Person_Button_Click(sender As Object, e As EventArgs) Handles Person_Button.Click
		Dim fullSheetColumnStyles() As Object = {
		New ColumnStyle(SizeType.Percent, 58.8),
		New ColumnStyle(SizeType.Percent, 14.54),
		New ColumnStyle(SizeType.Percent, 26.67),
		New ColumnStyle(SizeType.Absolute, 361)
		}
		Dim inPersonColumnStyles() As Object = {
		New ColumnStyle(SizeType.Absolute, 414),
		New ColumnStyle(SizeType.Percent, 100)
		}

		Dim fullSheetRowStyles() As Object = {
		New RowStyle(SizeType.Absolute, 148),
			New RowStyle(SizeType.Absolute, 36),
			New RowStyle(SizeType.Absolute, 8),
			New RowStyle(SizeType.Absolute, 147),
			New RowStyle(SizeType.Percent, 100)
		}

		Dim inPersonRowStyles() As Object = {
		New RowStyle(SizeType.Absolute, 148),
			New RowStyle(SizeType.Absolute, 186),
			New RowStyle(SizeType.Percent, 50),
			New RowStyle(SizeType.Percent, 50),
			New RowStyle(SizeType.Absolute, 39),
			New RowStyle(SizeType.Absolute, 280)
		}

		' fullSheetColumnStyles is the same set as Invert's normalColumnStyles. The sheet goes to
		' In-Person Mode only from the full sheet in its normal column order, and any other state
		' restores the full sheet.
		Dim isFullSheetLayout As Boolean = AreColumnStylesEqual(TableLayoutPanel1.ColumnStyles, fullSheetColumnStyles)
		' Entry i of NewColumn, NewRow, ColumnSpan and RowSpan applies to controlPositions(i), so
		' these lists must follow the order of that collection.
		Dim TargetColumn(), TargetRow(), NewColumn(), NewRow(), ColumnSpan(), RowSpan() As Object
		Dim layout_mods() As Object = {Label15,
			InstructionBox,
			RichTextBox1,
			Label10,
			Label14,
			ImportantCheckList,
			OptionalCheckList,
			Invert_Button}

		If isFullSheetLayout Then
			TargetColumn = inPersonColumnStyles
			TargetRow = inPersonRowStyles
			NewColumn = {1, 0, 0, 0, 1, 1, 1, 1}
			' Example: in In-Person Mode the first control goes to column 1, row 5, and the third
			' spans four rows from row 2.
			NewRow = {5, 0, 2, 1, 1, 2, 3, 4}
			ColumnSpan = {1, 2, 1, 1, 1, 1, 1, 1}
			RowSpan = {1, 1, 4, 1, 1, 1, 1, 1}
			Me.Width = 940
			TableLayoutPanel1.MaximumSize = New Size(927, 1040)
			For Each element As Object In layout_mods
				' Visible is reached through late binding on Object.
				element.Visible = False
			Next
			Person_Button.Location = New Point(6, 38)
		Else
			TargetColumn = fullSheetColumnStyles
			TargetRow = fullSheetRowStyles
			NewColumn = {0, 0, 3, 1, 3, 3}
			NewRow = {1, 0, 4, 0, 3, 0}
			ColumnSpan = {3, 1, 1, 2, 1, 1}
			RowSpan = {4, 1, 1, 1, 1, 3}
			Me.Width = 1920
			TableLayoutPanel1.MaximumSize = New Size(1900, 1040)
			For Each element As Object In layout_mods
				element.Visible = True
			Next
			Person_Button.Location = New Point(103, 829)
		End If

		TableLayoutPanel1.ColumnStyles.Clear()
		TableLayoutPanel1.RowStyles.Clear()
		For Each element As Object In TargetColumn
			TableLayoutPanel1.ColumnStyles.Add(element)
		Next
		For Each element As Object In TargetRow
			TableLayoutPanel1.RowStyles.Add(element)
		Next
		' Every control's cell is set explicitly, so the result does not depend on which layout
		' was shown before.
		For index As Integer = 0 To controlPositions.Count - 1
			Dim controlPos As ControlPosition = controlPositions(index)
			TableLayoutPanel1.SetCellPosition(controlPos.Control, New TableLayoutPanelCellPosition(CInt(NewColumn(index)), CInt(NewRow(index))))
			TableLayoutPanel1.SetColumnSpan(controlPos.Control, CInt(ColumnSpan(index)))
			TableLayoutPanel1.SetRowSpan(controlPos.Control, CInt(RowSpan(index)))
		Next
	End Sub
	Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		HPbar1.HPBar_Loaded()
		CoinCalc1.CoinCalc_Loaded()

		For Each Display As AttributeDisplay In AttributesPage.Controls
			AddHandler Display.ModChanged, AddressOf StatModChanged
			Display.Populate_Skills()
			Display.Populate_Values()
		Next

		Equipment_methods.Equipment_Initialise()
		AddHandler EquipmentAdd.Click, AddressOf Equipment_methods.EquipmentAdd_Click
		AddHandler EquipmentSub.Click, AddressOf Equipment_methods.EquipmentSub_Click
		AddHandler EquipmentMenuStrip.Opening, AddressOf Equipment_methods.EquipmentMenu_Opening
		Spell_methods.Spell_Initialise()
		Spell_methods.SpellLibraryLoad()
		Spell_methods.ArtificerLibraryLoad()
		Spell_methods.BardLibraryLoad()
		Spell_methods.ClericLibraryLoad()
		Spell_methods.DruidLibraryLoad()
		Spell_methods.PaladinLibraryLoad()
		Spell_methods.RangerLibraryLoad()
		Spell_methods.SorcererLibraryLoad()
		Spell_methods.WarlockLibraryLoad()
		Spell_methods.WizardLibraryLoad()
		AddHandler SpellAdd.Click, AddressOf Spell_methods.SpellSlotCreate
		AddHandler SpellSub.Click, AddressOf Spell_methods.SpellSlotSub
		AddHandler SpellMenuStrip.Opening, AddressOf Spell_methods.SpellMenu_Opening
		' Reading Instance creates the tracker, which binds its handlers to MonsterList and MonsterMenuStrip.
		MonsterControls.Instance.Create()

		ArmorSystem.Initialise(AcDisplay1)
		' fullLoaded is set only after every AttributeDisplay has been populated and ArmorSystem
		' initialised, so ModChanged events raised during start-up do not trigger an AC
		' recalculation.
		fullLoaded = True
	End Sub
	Private Sub StatModChanged(sender As Object, e As EventArgs)
		If fullLoaded = True Then ArmorSystem.RecalculateAC()
	End Sub
	Private Sub Color_Initialise(xinfo As XmlElement)
		'Get colors that exist in charsheet
		Dim used_colors As New List(Of Integer)
		' Only two levels are searched, the children of xinfo and their children, for elements
		' that carry a colcode attribute.
		For Each element As XmlElement In xinfo.ChildNodes
			If element.HasChildNodes() Then
				For Each target_element As XmlElement In element
					If target_element.Attributes("colcode") IsNot Nothing Then
						' colcode is parsed as an ARGB integer and is then stored in Win32 form,
						' which drops alpha and swaps red and blue. For example, opaque red
						' becomes 255. A value that is not an integer makes Integer.Parse throw.
						Dim target_color As Color = Color.FromArgb(Integer.Parse(target_element.GetAttribute("colcode")))
						If Not used_colors.Contains(ColorTranslator.ToWin32(target_color)) Then used_colors.Add(ColorTranslator.ToWin32(target_color))
					End If
				Next
			End If
		Next
		' The dialog receives each distinct colour once, in order of first appearance.
		SheetColObj = New MyColorDialogue(used_colors)
	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			' Managed components are released only on an explicit dispose, and the base class
			' always runs through Finally.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
End Class
