' Shows the character's "equipment" XML element as a row of EquipmentBox controls in Form1's flow
' panel and keeps the two in step. Each box holds one "item" child, and the "slots" attribute
' holds the slot count. Adding, deleting and drag-reordering boxes each change the panel, the box
' Ids and the XML together, so panel order, Ids 1..n and child order stay the same. Reordering is
' a three-call sequence: mouse down, then mouse move, then mouse up. The three calls share
' Box_to_reorder, Box_StartPosition and isReordering.
Imports System.Linq
Imports System.Xml

Public Class Equipment_methods
    ''' <summary>
    ''' This is read once, when the class's shared fields are first initialised, from the character
    ''' current at that moment.
    ''' </summary>
    Public Shared EquipmentXml As XmlElement = Form1.Current_Character.CharXml.DocumentElement.SelectSingleNode("equipment")
    Public Shared EquipmentLong As New Dictionary(Of String, String)

    Private Shared Box_StartPosition As Point
    Public Shared Box_to_reorder As EquipmentBox = Nothing
    Public Shared isReordering As Boolean = False

    Public Shared Sub Create_Empty(box_id As Integer)
        ' A placeholder item is marked empty="T" and gets blank name, long and prep children, so
        ' it has the same shape as a filled item.
        Dim EmptyBoxXml As XmlElement = Form1.Current_Character.CharXml.CreateElement("item")
        EmptyBoxXml.SetAttribute("empty", "T")
        Dim cName As XmlElement = Form1.Current_Character.CharXml.CreateElement("name")
        Dim cLong As XmlElement = Form1.Current_Character.CharXml.CreateElement("long")
        Dim cPrep As XmlElement = Form1.Current_Character.CharXml.CreateElement("prep")
        EmptyBoxXml.AppendChild(cName)
        EmptyBoxXml.AppendChild(cLong)
        EmptyBoxXml.AppendChild(cPrep)
        EquipmentXml.AppendChild(EmptyBoxXml)
        Form1.EquipmentPage_FlowControls.Controls.Add(New EquipmentBox(EmptyBoxXml, box_id))
    End Sub

    Public Shared Sub Equipment_Initialise()
        Dim BoxId As Integer = 1
        For Each childnode As Object In EquipmentXml.ChildNodes
            Form1.EquipmentPage_FlowControls.Controls.Add(New EquipmentBox(CType(childnode, XmlElement), BoxId))
            BoxId += 1
        Next
        ' After the loop BoxId is item count + 1, so the While adds slots - count boxes. For
        ' example, slots=10 with 7 items gives emptyslots=2, which creates boxes 8, 9 and 10. If
        ' slots is at or below the item count, no boxes are added.
        Dim emptyslots As Integer = CInt(CDbl(EquipmentXml.GetAttribute("slots")) - BoxId)
        If emptyslots >= 0 Then
            While emptyslots >= 0
                Create_Empty(BoxId)
                emptyslots -= 1
                BoxId += 1
            End While
        End If
    End Sub

    Public Shared Sub EquipmentAdd_Click(sender As Object, e As EventArgs)
        ' The new box is appended last, so its Id is the current count + 1 and its control index
        ' is BoxId - 1, which the scroll call uses.
        Dim BoxId As Integer = Form1.EquipmentPage_FlowControls.Controls.Count + 1
        EquipmentXml.SetAttribute("slots", CStr(CDbl(EquipmentXml.GetAttribute("slots")) + 1))
        Create_Empty(BoxId)
        Form1.EquipmentPage_FlowControls.ScrollControlIntoView(Form1.EquipmentPage_FlowControls.Controls(BoxId - 1))
    End Sub

    Public Shared Sub EquipmentMenu_Opening(sender As Object, e As EventArgs)
        Dim SourceControl As Control = Form1.EquipmentMenuStrip.SourceControl
        If SourceControl Is Nothing Then
            Form1.EquipmentMenuStrip.Close()
            Exit Sub
        End If
        ' Delete is only offered when the menu was opened over an equipment box.
        If TypeOf (SourceControl) Is EquipmentBox Then
            Form1.EquipmentSub.Enabled = True
        Else
            Form1.EquipmentSub.Enabled = False
        End If
    End Sub

    Public Shared Sub EquipmentSub_Click(sender As Object, e As EventArgs)
        Dim SourceControl As Control = Form1.EquipmentMenuStrip.SourceControl
        If TypeOf (SourceControl) Is EquipmentBox Then
            Dim box As EquipmentBox = CType(SourceControl, EquipmentBox)
            ' Empty slots are deleted without asking.
            If box.isEmpty = False Then
                If MessageBox.Show("This slot has an item. Are you sure?",
                    "Delete confirmation",
                    MessageBoxButtons.YesNo,
                    MessageBoxIcon.Exclamation) = DialogResult.No Then Exit Sub
            End If
            Dim item As XmlItem = CType(box.BoxInfo, XmlItem)
            ' An equipped armour is deselected through the armour system and the box leaves its
            ' list before the slot is removed, so the armour state does not keep a deleted box.
            If item.PArmor IsNot Nothing AndAlso item.PArmor.isEquipped = True Then
                ' The box's first armour button is cleared and passed to the armour handler, as if
                ' the user had deselected it.
                Dim equippedArmorButton As ArmorSystem.ButtonActionAC = box.Controls.OfType(Of ArmorSystem.ButtonActionAC).First
                equippedArmorButton.Selected = False
                ArmorSystem.Change_EquipmentArmor(equippedArmorButton, e)
            End If
            ArmorSystem.Equipment_WithAC.Remove(box)
            EquipmentXml.RemoveChild(box.BoxInfo.xmldoc)
            EquipmentXml.SetAttribute("slots", CStr(CDbl(EquipmentXml.GetAttribute("slots")) - 1))
            Form1.EquipmentPage_FlowControls.Controls.Remove(box)
            Form1.ActionSys.SpellDelete(box)
            Form1.BonusSys.SpellDelete(box)
            Form1.ReactionSys.SpellDelete(box)
            ' Renumbering runs after the box leaves the panel, so the remaining Ids close the gap.
            ' Dispose comes last, once every list has released the box.
            EquipmentId_Refresh()
            box.Dispose()
        End If
    End Sub

    Private Shared Sub EquipmentId_Refresh()
        Dim BoxId As Integer = 1
        ' Each panel control is cast to EquipmentBox, so the panel should hold only boxes.
        For Each Box As EquipmentBox In Form1.EquipmentPage_FlowControls.Controls
            Box.Id = CStr(BoxId)
            BoxId += 1
        Next
    End Sub

    Private Shared Sub EquipmentXml_Refresh(xlist As List(Of EquipmentBox))
        Dim AttributesList As New List(Of XmlAttribute)
        For Each LAttribute As XmlAttribute In EquipmentXml.Attributes
            AttributesList.Add(CType(LAttribute.CloneNode(True), XmlAttribute))
        Next
        ' RemoveAll also strips attributes such as "slots". That is why they are cloned first and
        ' restored after the children are re-appended in list order.
        EquipmentXml.RemoveAll()
        xlist.ForEach(Sub(x) EquipmentXml.AppendChild(x.BoxInfo.xmldoc))
        AttributesList.ForEach(Sub(x) EquipmentXml.SetAttribute(x.Name, x.Value))
    End Sub

    Public Shared Sub StartReorder(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            ' The sender is a child control of the box. Its parent is the box being dragged.
            Box_to_reorder = CType(sender.Parent, EquipmentBox)
            Box_StartPosition = e.Location
            ' Layout is suspended so the flow panel does not snap the box back while it is being
            ' dragged.
            Form1.EquipmentPage_FlowControls.SuspendLayout()
        End If
    End Sub

    Public Shared Sub ReorderDragging(sender As Object, e As MouseEventArgs)
        If e.Button <> MouseButtons.Left Then
            Form1.EquipmentPage_FlowControls.ResumeLayout()
            Exit Sub
        End If
        If Box_to_reorder Is Nothing Then
            Form1.EquipmentPage_FlowControls.ResumeLayout()
            Exit Sub
        End If
        ' e is relative to the sender, which moves with the box, so the delta is the cursor's
        ' drift from the grab point. Moving by it keeps the grab point under the cursor.
        Dim deltaX As Integer = e.X - Box_StartPosition.X
        Dim deltaY As Integer = e.Y - Box_StartPosition.Y

        ' A drift under 5 px counts as a click, not a drag. For example, (3,3) gives 4.24 and is
        ' ignored, while (3,4) gives exactly 5 and moves the box.
        If Math.Sqrt(deltaY * deltaY + deltaX * deltaX) < 5 Then Exit Sub

        Box_to_reorder.Left += deltaX
        Box_to_reorder.Top += deltaY
        isReordering = True
    End Sub

    Public Shared Sub EndReorder(sender As Object, e As MouseEventArgs)
        If Not e.Button = MouseButtons.Left Or Not isReordering Then
            'if left mouse was not released or nothing was dragged, resumes layout and exits sub
            Form1.EquipmentPage_FlowControls.ResumeLayout()
            Exit Sub
        End If
        Dim ListOfBoxes As List(Of EquipmentBox) = Form1.EquipmentPage_FlowControls.Controls.OfType(Of EquipmentBox).ToList
        'Orders by Top, then by Left
        ListOfBoxes = ListOfBoxes.OrderBy(Function(x) Math.Floor(x.Top / x.Height)).ThenBy(Function(x) x.Left).ToList

        Form1.EquipmentPage_FlowControls.Controls.Clear()
        ' Re-adding controls in sorted order sets the new panel order. The XML is rewritten in the
        ' same order, so the saved order matches the screen.
        Form1.EquipmentPage_FlowControls.Controls.AddRange(ListOfBoxes.ToArray)
        EquipmentId_Refresh()
        EquipmentXml_Refresh(ListOfBoxes)

        Form1.EquipmentPage_FlowControls.ResumeLayout()
        Box_to_reorder = Nothing
        isReordering = False

    End Sub

End Class
