''' <summary>
''' Edits one equipment slot button. On load it copies the slot's name, tooltip, stored long text
''' and color into the editor fields. Saving writes them back to the button, to Form1.PlayerStat(10)
''' as a "short|long|argb" string and to Equipment_methods.EquipmentLong. Removing resets the slot
''' to an "Empty_N" record. EquipmentSlot must be assigned before the form loads, because
''' Equipment_Load reads its Name and Text.
''' </summary>
Public Class Equipment
    ''' <summary>
    ''' Replaced in Equipment_Load by the slot's current back color, then by any color picked with
    ''' ColorButton; Save applies it to the slot.
    ''' </summary>
    Public SelectedColor As Color = Color.SkyBlue
    ''' <summary>
    ''' The button's Name must hold an underscore followed by the slot number, such as "Slot_3",
    ''' since Load and Remove take Split("_")(1).
    ''' </summary>
    Public EquipmentSlot As Button = Nothing

    Private Sub Item_Save_Click(sender As Object, e As EventArgs) Handles Item_Save.Click
        Dim OldItemName As String = EquipmentSlot.Text
        Dim ItemName As String = ItemEditor_Name.Text
        ' Items are kept by name, so a name that another slot holds is refused.
        If ItemName <> OldItemName AndAlso Form1.PlayerStat(10).ContainsKey(ItemName) Then
            MessageBox.Show("Another slot already holds an item of this name.")
            Exit Sub
        End If
        ' The short text becomes both the tooltip and the record's first field.
        Dim ToolTip_Text As String = ItemEditor_Short.Text.Replace("|", "-").Replace("^", "*").Replace(":", "-")
        Dim TextItemEditor As String = ""
        Dim itmNotesList As List(Of String) = New List(Of String)

        For Each line As String In ItemEditor_Long.Lines
            ' Carets separate lines in the stored text, so a caret typed by the player becomes
            ' "*"; colons and pipes, which separate the record's fields, become dashes.
            itmNotesList.Add(line.Replace("^", "*").Replace(":", "-").Replace("|", "-"))
        Next

        ' With an empty long box TextItemEditor stays "", so the record becomes "short||argb".
        If ItemEditor_Long.Lines.Count > 0 Then
            TextItemEditor = String.Join("^", itmNotesList)
        End If


        Dim itemColor As Color = SelectedColor
        EquipmentSlot.BackColor = itemColor
        EquipmentSlot.Text = ItemName
        Form1.ToolTip1.SetToolTip(EquipmentSlot, ToolTip_Text)

        If ItemName = OldItemName Then
            'changing the short description or long description
            Form1.PlayerStat(10)(ItemName) = ToolTip_Text & "|" & TextItemEditor & "|" & itemColor.ToArgb
            ' EquipmentLong keeps the long text with real line breaks: lines "a" and "b" are
            ' stored as "a^b" in PlayerStat and as "a", newline, "b" here.
            Equipment_methods.EquipmentLong(ItemName) = Join(TextItemEditor.Split("^"), vbNewLine)
        Else
            'changing the Name of the Container
            Dim UpdatedDictionary As New Dictionary(Of String, Object)
            ' A rename builds a copy in which the new key is added where the old key stood, rather
            ' than being appended after the others.
            For Each i As KeyValuePair(Of String, Object) In Form1.PlayerStat(10)
                If i.Key = OldItemName Then
                    UpdatedDictionary.Add((ItemName), ToolTip_Text & "|" & TextItemEditor & "|" & itemColor.ToArgb)
                Else
                    UpdatedDictionary.Add(i.Key, i.Value)
                End If
            Next
            ' The same dictionary object is cleared and refilled, so anything else holding
            ' Form1.PlayerStat(10) sees the update.
            Form1.PlayerStat(10).Clear()
            For Each i As KeyValuePair(Of String, Object) In UpdatedDictionary
                Form1.PlayerStat(10).Add(i.Key, i.Value)
            Next
            Equipment_methods.EquipmentLong.Remove(OldItemName)
            Equipment_methods.EquipmentLong.Add((ItemName), Join(TextItemEditor.Split("^"), vbNewLine))
        End If
        ' A slot named "Empty_..." hides its label by drawing the text in its own back color.
        If EquipmentSlot.Text.StartsWith("Empty_") = True Then
            EquipmentSlot.ForeColor = EquipmentSlot.BackColor
        Else
            EquipmentSlot.ForeColor = Color.Black
        End If

        Me.Close()
    End Sub

    Private Sub Item_Remove_Click(sender As Object, e As EventArgs) Handles Item_Remove.Click
        Dim OldItemName As String = EquipmentSlot.Text
        EquipmentSlot.BackColor = Color.Gray
        EquipmentSlot.ForeColor = Color.Gray

        ' A Name of "Slot_4" gives 4, so the slot text becomes "Empty_4".
        Dim slotNumber As Integer = EquipmentSlot.Name.Split("_")(1)
        EquipmentSlot.Text = "Empty_" & slotNumber
        Form1.ToolTip1.SetToolTip(EquipmentSlot, "")
        Equipment_methods.EquipmentLong.Remove(OldItemName)

        Dim UpdatedDictionary As New Dictionary(Of String, Object)
        For Each i As KeyValuePair(Of String, Object) In Form1.PlayerStat(10)
            If i.Key = OldItemName Then
                ' An empty slot's record has blank short and long text and the gray color.
                UpdatedDictionary.Add("Empty_" & slotNumber, "||" & Color.Gray.ToArgb)
            Else
                UpdatedDictionary.Add(i.Key, i.Value)
            End If
        Next
        Form1.PlayerStat(10).Clear()
        For Each i As KeyValuePair(Of String, Object) In UpdatedDictionary
            Form1.PlayerStat(10).Add(i.Key, i.Value)
        Next
        Me.Close()
    End Sub

    Private Sub ColorButton_Click(sender As Button, e As EventArgs) Handles ColorButton.Click
        Form1.ColorEditor.Color = sender.BackColor
        If Form1.ColorEditor.ShowDialog = DialogResult.OK Then

            SelectedColor = Form1.ColorEditor.Color
            ItemEditor_Name.BackColor = SelectedColor
            sender.BackColor = SelectedColor

        End If
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub Equipment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim slotNumber As String = EquipmentSlot.Name.Split("_")(1)

        Dim ItemName As String = "Empty_" & slotNumber
        Dim ShortText As String = ""
        Dim LongText As String = ""
        Dim ItemColor As Color = Color.Gray

        ' Only a filled slot loads its texts and enables Remove. An empty slot opens with its
        ' "Empty_N" name, blank texts and gray.
        If EquipmentSlot.Text.StartsWith("Empty_") = False Then
            Item_Remove.Enabled = True

            ItemName = EquipmentSlot.Text
            ShortText = Form1.ToolTip1.GetToolTip(EquipmentSlot)
            LongText = Equipment_methods.EquipmentLong(ItemName)
            ItemColor = EquipmentSlot.BackColor
        End If

        SelectedColor = EquipmentSlot.BackColor

        ItemEditor_Name.Text = ItemName
        ItemEditor_Short.Text = ShortText
        ItemEditor_Long.Text = LongText
        ItemEditor_Name.BackColor = ItemColor
        ColorButton.BackColor = SelectedColor
        ' Filling the fields above raises the change handler, which enables Save, so it is
        ' disabled last and only user edits turn it back on.
        Item_Save.Enabled = False
    End Sub

    ''' <summary>
    ''' The name box's back color changes when a color is picked, so a color change alone also
    ''' enables Save.
    ''' </summary>
    Private Sub ItemEditor_Name_TextChanged(sender As Object, e As EventArgs) Handles ItemEditor_Name.TextChanged, ItemEditor_Name.BackColorChanged, ItemEditor_Short.TextChanged, ItemEditor_Long.TextChanged
        Item_Save.Enabled = True
    End Sub

    Private Sub FontUp_Click(sender As Object, e As EventArgs) Handles FontUp.Click
        Dim cSiz As Single = ItemEditor_Long.Font.Size
        ' Each click rebuilds the font one point larger, for example 9 to 10, in the same family.
        ItemEditor_Long.Font = New Font(ItemEditor_Long.Font.FontFamily, cSiz + 1)
    End Sub

    Private Sub FontDown_Click(sender As Object, e As EventArgs) Handles FontDown.Click
        Dim cSiz As Single = ItemEditor_Long.Font.Size
        ' A font needs a size above 0, so the text stops shrinking at its last size above 1.
        If cSiz > 1 Then ItemEditor_Long.Font = New Font(ItemEditor_Long.Font.FontFamily, cSiz - 1)
    End Sub
End Class
