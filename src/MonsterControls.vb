' Runs the monster list on Form1 through one shared object whose WithEvents fields point at the
' default Form1's list view, context-menu items and status combo box, so its Handles clauses
' receive their events. Each row's sub-items are, in order, status, damage, AC and a fifth column
' starting as "?". A right-click selects the row and shows the menu; the remove, AC, damage and
' status handlers then work on the first selected row.
Imports System.Windows.Forms

Public Class MonsterControls
    Private Shared _instance As MonsterControls
    Public WithEvents Menu_addMonster As ToolStripMenuItem = Form1.AddMonsterToolStripMenuItem
    Public WithEvents Menu_subMonster As ToolStripMenuItem = Form1.RemoveMonsterToolStripMenuItem
    Public WithEvents Listview_monster As ListView = Form1.MonsterList
    Public WithEvents Menu_editAC As ToolStripMenuItem = Form1.MonsterEdit_AC
    Public WithEvents Menu_editDMG As ToolStripMenuItem = Form1.MonsterEdit_DMG
    Public WithEvents Option_editstatus As ToolStripComboBox = Form1.MonsterEdit_statusbox
    Public WithEvents Menu_editMonster As ToolStripMenuItem = Form1.EditMonsterToolStripMenuItem
    ''' <summary>
    ''' Created on first access, which also binds the fields to Form1's controls and hooks the
    ''' handlers.
    ''' </summary>
    Public Shared ReadOnly Property Instance As MonsterControls
        Get
            If _instance Is Nothing Then
                _instance = New MonsterControls
            End If
            Return _instance
        End Get
    End Property
    Public Function Create()
        Return Instance
    End Function

    Sub MonsterAdd(sender As ToolStripMenuItem, e As EventArgs) Handles Menu_addMonster.Click
        Dim xname = InputBox("Enter New Monster Name", "Monster Page", "Small and weak Goblin")
        Dim xlistitem As New ListViewItem(xname)

        xlistitem.SubItems.Add("Healthy")
        xlistitem.SubItems.Add("0")
        xlistitem.SubItems.Add("15")
        xlistitem.SubItems.Add("?")
        xlistitem.BackColor = Color.LimeGreen
        Listview_monster.Items.Add(xlistitem)
    End Sub

    Sub MonsterItemMenu(sender As ListView, e As MouseEventArgs) Handles Listview_monster.MouseDown
        If e.Button = MouseButtons.Right Then
            ' A click off any row disables the row-specific items, so the menu offers only adding.
            If Listview_monster.GetItemAt(e.X, e.Y) Is Nothing And e.Y >= 0 Then
                Menu_subMonster.Enabled = False
                Menu_editMonster.Enabled = False
                Form1.MonsterMenuStrip.Show(Listview_monster, e.Location)
            ElseIf e.Y >= 0 Then
                ' Windows selects the row under a right click. Mono selects it only on its name, and
                ' after this handler, so the row is selected once the click has been handled.
                Dim xitem = Listview_monster.GetItemAt(e.X, e.Y)
                Listview_monster.BeginInvoke(Sub() xitem.Selected = True)
                Menu_subMonster.Enabled = True
                Menu_editMonster.Enabled = True
                Form1.MonsterMenuStrip.Show(Listview_monster, e.Location)
            End If
        End If
    End Sub

    Sub MonsterSub(sender As ToolStripMenuItem, e As EventArgs) Handles Menu_subMonster.Click
        ' Needs a selected row; this item is enabled only after a right-click on a row, which
        ' selects it.
        Dim xlistitem As ListViewItem = Listview_monster.SelectedItems(0)

        Listview_monster.Items.Remove(xlistitem)
    End Sub

    Sub MonsterAC(sender As ToolStripMenuItem, e As EventArgs) Handles Menu_editAC.Click
        Dim xlistitem As ListViewItem = Listview_monster.SelectedItems(0)
        Dim xAC = xlistitem.SubItems(3).Text

        Dim xinput = InputBox($"Enter New AC for {xlistitem.Text}", "Monster Page", xAC)
        ' A blank answer, which is also what a cancelled InputBox returns, keeps the old AC.
        ' TryParse writes 0 on failure, so "abc" stores "0" and "17" stores "17".
        If xinput = "" Then xinput = xAC
        Integer.TryParse(xinput, xAC)
        xlistitem.SubItems(3).Text = xAC
    End Sub

    Sub MonsterDMG(sender As ToolStripMenuItem, e As EventArgs) Handles Menu_editDMG.Click
        Dim xlistitem As ListViewItem = Listview_monster.SelectedItems(0)
        Dim xinput = InputBox($"Add Damage for {xlistitem.Text}", "Monster Page", "0")
        Dim xdamage As Integer = 0
        Integer.TryParse(xinput, xdamage)

        ' With Option Strict off, String + Integer adds numerically, so damage accumulates: "5"
        ' plus 3 becomes "8", and unparsed input adds 0.
        xlistitem.SubItems(2).Text += xdamage
    End Sub

    Sub MonsterStatusDrop(sender As ToolStripMenuItem, e As EventArgs) Handles Menu_editMonster.DropDownOpening
        ' Preloads the combo box with the row's current status when the submenu opens.
        Option_editstatus.Text = Listview_monster.SelectedItems(0).SubItems(1).Text
    End Sub
    Sub MonsterStatusUpdate(sender As Object, e As EventArgs) Handles Option_editstatus.SelectedIndexChanged

        Dim xitem = Listview_monster.SelectedItems(0)
        Dim xnewval As String = Option_editstatus.Text
        xitem.SubItems(1).Text = xnewval
        ' Any other status text changes only the status column.
        If xnewval = "Healthy" Then
            xitem.BackColor = Color.LimeGreen
        ElseIf xnewval = "Bloodied" Then
            xitem.BackColor = Color.Red
            Dim xdmgtext As String = xitem.SubItems(2).Text
            ' Bloodied stores twice the accumulated damage, so "7" gives "14"; Dead below copies
            ' it unchanged.
            xitem.SubItems(4).Text = 2 * Int32.Parse(xdmgtext)

        ElseIf xnewval = "Dead" Then
            xitem.BackColor = Color.Gray
            Dim xdmgtext As String = xitem.SubItems(2).Text
            xitem.SubItems(4).Text = Int32.Parse(xdmgtext)
        End If
    End Sub

    Sub Change_MonsterSelection() Handles Listview_monster.SelectedIndexChanged

    End Sub

End Class
