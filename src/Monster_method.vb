''' <summary>
''' Keeps a monster list on Form1, where each row holds a name, status, accumulated damage, AC and a
''' fifth value that starts as "?". Handlers add and remove rows, edit AC and damage, and sync a
''' status box with the row, recoloring it and filling the fifth column from damage. Every handler
''' except add and the right-click menu reads SelectedItems(0), so a row must be selected before it
''' runs.
''' </summary>
Public Class Monster_method
    Public Shared Sub MonsterAdd(sender As ToolStripMenuItem, e As EventArgs)
        Dim monsterName As String
        monsterName = InputBox("Enter New Monster Name", "Monster Page", "Small and weak Goblin")
        Dim MonItem As New ListViewItem(monsterName)
        ' Subitem order must stay status, damage, AC, fifth value, because the other handlers read
        ' them by index 1 to 4.
        MonItem.SubItems.Add("Healthy")
        MonItem.SubItems.Add("0")
        MonItem.SubItems.Add("15")
        MonItem.SubItems.Add("?")
        MonItem.BackColor = Color.LimeGreen
        Form1.MonsterList.Items.Add(MonItem)
    End Sub

    Public Shared Sub MonsterItemMenu(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            ' With no row under the pointer, the menu shows with remove and edit disabled, since
            ' both need a row; clicks with negative Y open no menu.
            If Form1.MonsterList.GetItemAt(e.X, e.Y) Is Nothing And e.Y >= 0 Then
                Form1.RemoveMonsterToolStripMenuItem.Enabled = False
                Form1.EditMonsterToolStripMenuItem.Enabled = False
                Form1.MonsterMenuStrip.Show(Form1.MonsterList, e.Location)
            ElseIf e.Y >= 0 Then
                Form1.RemoveMonsterToolStripMenuItem.Enabled = True
                Form1.EditMonsterToolStripMenuItem.Enabled = True
                Form1.MonsterMenuStrip.Show(Form1.MonsterList, e.Location)
            End If
        End If
    End Sub

    Public Shared Sub MonsterSub(sender As ToolStripMenuItem, e As EventArgs)
        Dim selectedItem As ListViewItem = Form1.MonsterList.SelectedItems(0)
        Form1.MonsterList.Items.Remove(selectedItem)
    End Sub

    Public Shared Sub MonsterAC(sender As Object, e As EventArgs)
        Dim selectedItem As ListViewItem = Form1.MonsterList.SelectedItems(0)
        Dim currentAC As String = selectedItem.SubItems(3).Text
        Dim newVal As String = InputBox("Enter New AC for " & selectedItem.Text, "Monster Page", currentAC)
        ' Cancelling or clearing the box returns an empty string, which keeps the current AC.
        If newVal = "" Then
            newVal = currentAC
        End If
        Dim newAC As Integer = CInt(currentAC)
        ' If newVal does not parse, TryParse writes 0 into newAC and the stored AC becomes 0.
        Integer.TryParse(newVal, newAC)
        selectedItem.SubItems(3).Text = CStr(newAC)
    End Sub

    Public Shared Sub MonsterDMG(sender As Object, e As EventArgs)
        Dim selectedItem As ListViewItem = Form1.MonsterList.SelectedItems(0)
        Dim value As String = InputBox("Add Damage for " & selectedItem.Text, "Monster Page", "0")

        Dim convAdd As Integer = 0
        Integer.TryParse(value, convAdd)

        With selectedItem.SubItems(2)
            ' Damage adds up across calls: a stored 5 plus an input of 3 gives "8", and input that
            ' does not parse adds 0.
            .Text = CStr((CDbl(.Text) + convAdd))
        End With
    End Sub

    Public Shared Sub MonsterStatusDrop(sender As Object, e As EventArgs)
        Dim selectedItem As ListViewItem = Form1.MonsterList.SelectedItems(0)
        ' Loads the selected row's status into the edit box so the update handler starts from it.
        Form1.MonsterEdit_statusbox.Text = selectedItem.SubItems(1).Text
    End Sub

    Public Shared Sub MonsterStatusUpdate(sender As Object, e As EventArgs)
        Dim selectedItem As ListViewItem = Form1.MonsterList.SelectedItems(0)
        Dim newStatus As String = Form1.MonsterEdit_statusbox.Text
        selectedItem.SubItems(1).Text = newStatus

        If newStatus = "Healthy" Then
            selectedItem.BackColor = Color.LimeGreen

        ElseIf newStatus = "Bloodied" Then
            selectedItem.BackColor = Color.Red
            Dim damageTaken As String = selectedItem.SubItems(2).Text
            ' Bloodied fills the fifth column with twice the damage taken, so 12 damage gives
            ' "24".
            selectedItem.SubItems(4).Text = CStr(2 * Integer.Parse(damageTaken))

        ElseIf newStatus = "Dead" Then
            selectedItem.BackColor = Color.Gray
            Dim damageTaken As String = selectedItem.SubItems(2).Text
            ' Dead copies the damage taken into the fifth column unchanged.
            selectedItem.SubItems(4).Text = CStr(Integer.Parse(damageTaken))
        End If
    End Sub
End Class
