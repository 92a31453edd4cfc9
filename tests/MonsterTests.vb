Imports System.Reflection

''' <summary>
''' The monster tracker on the Monsters tab, used through its right-click menu as a person uses it.
''' </summary>
Public Class MonsterTests
    ''' <summary>
    ''' Answers an input box with the given text.
    ''' </summary>
    Private Shared Function Answer(text As String) As Action(Of Form)
        ' Returns a handler that types the text into the input box's only TextBox and presses OK.
        ' Each one is queued in Handlers just before the click that opens a box.
        Return Sub(dialog)
                   dialog.Controls.OfType(Of TextBox).Single.Text = text
                   dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' A right click on the monster list at a point, as the mouse gives it.
    ''' </summary>
    Private Shared Sub RightClick(at As Point)
        ' Invokes the protected OnMouseDown through reflection, so the list gets a right button
        ' press as if it came from the mouse.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(Form1.MonsterList, {New MouseEventArgs(MouseButtons.Right, 1, at.X, at.Y, 0)})
    End Sub

    ''' <summary>
    ''' Selects a monster and opens the menu on it, as a right click on its row does.
    ''' </summary>
    Private Shared Sub RightClickOn(index As Integer)
        Dim row = Form1.MonsterList.Items(index)
        row.Selected = True
        ' Selects the row first, then presses 5 pixels right and 3 down from its top-left corner,
        ' which is inside the row.
        RightClick(New Point(row.Bounds.Left + 5, row.Bounds.Top + 3))
    End Sub

    Private Shared Function Rows() As String()
        ' Each row as its sub-item texts joined by ";", followed by the row's back colour name.
        Return Form1.MonsterList.Items.Cast(Of ListViewItem).
            Select(Function(r) String.Join(";", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)) & ";" & r.BackColor.Name).ToArray
    End Function

    <Fact>
    Public Sub TrackedMonstersAreSavedAndLoadedBack()
        Dim saved = Application.StartupPath & "\Monster_list.txt"
        ' Keeps any existing Monster_list.txt so the Finally block can restore it, or delete the
        ' file if there was none.
        Dim before As String = If(IO.File.Exists(saved), IO.File.ReadAllText(saved), Nothing)
        Try
            OnUi(Sub()
                     Dim list = Form1.MonsterList
                     Dim menu = Form1.MonsterMenuStrip
                     Form1.ResourceTabs.SelectedTab = Form1.TabPage1
                     ' Clears the list so the test starts with no monsters.
                     list.Items.Clear()

                     ' A right click on empty space offers Add only.
                     RightClick(New Point(list.Width - 10, list.Height - 10))
                     Assert.True(menu.Visible)
                     Assert.False(Form1.RemoveMonsterToolStripMenuItem.Enabled)
                     Assert.False(Form1.EditMonsterToolStripMenuItem.Enabled)
                     For Each name In {"Goblin", "Orc", "Troll"}
                         Handlers.Enqueue(Answer(name))
                         Form1.AddMonsterToolStripMenuItem.PerformClick()
                     Next
                     menu.Close()
                     ' A new monster starts Healthy with 0 damage, AC 15, "?" in the fifth column
                     ' and a LimeGreen row.
                     Assert.Equal({"Goblin;Healthy;0;15;?;LimeGreen", "Orc;Healthy;0;15;?;LimeGreen", "Troll;Healthy;0;15;?;LimeGreen"}, Rows())

                     ' On a monster the menu offers Remove and Edit too.
                     RightClickOn(1)
                     Assert.True(Form1.RemoveMonsterToolStripMenuItem.Enabled)
                     Assert.True(Form1.EditMonsterToolStripMenuItem.Enabled)
                     Handlers.Enqueue(Answer("17"))
                     Form1.MonsterEdit_AC.PerformClick()
                     Handlers.Enqueue(Answer("6"))
                     Form1.MonsterEdit_DMG.PerformClick()
                     Handlers.Enqueue(Answer("5"))
                     ' The two damage entries add up, 6 plus 5 giving the 11 seen below.
                     Form1.MonsterEdit_DMG.PerformClick()
                     Form1.EditMonsterToolStripMenuItem.ShowDropDown()
                     Assert.Equal("Healthy", Form1.MonsterEdit_statusbox.Text)
                     ' Bloodied turns the Orc's row Red. Dead, set on the Troll below, turns its
                     ' row Gray.
                     Form1.MonsterEdit_statusbox.SelectedItem = "Bloodied"
                     menu.Close()

                     RightClickOn(2)
                     Handlers.Enqueue(Answer("40"))
                     Form1.MonsterEdit_DMG.PerformClick()
                     Form1.EditMonsterToolStripMenuItem.ShowDropDown()
                     Form1.MonsterEdit_statusbox.SelectedItem = "Dead"
                     menu.Close()

                     RightClickOn(0)
                     ' Removes the Goblin at row 0, leaving the Orc and the Troll.
                     Form1.RemoveMonsterToolStripMenuItem.PerformClick()
                     menu.Close()
                     Dim tracked = {"Orc;Bloodied;11;17;22;Red", "Troll;Dead;40;15;40;Gray"}
                     Assert.Equal(tracked, Rows())

                     Form1.SaveToolStripMenuItem.PerformClick()
                     ' The saved file has one line per monster with the sub-item texts only,
                     ' without the colour.
                     Assert.Equal({"Orc;Bloodied;11;17;22", "Troll;Dead;40;15;40"}, IO.File.ReadAllLines(saved))

                     Handlers.Enqueue(Answer("Kobold"))
                     Form1.AddMonsterToolStripMenuItem.PerformClick()
                     Assert.Equal(3, list.Items.Count)
                     ' Load Previous replaces the list with the saved rows, so the Kobold added
                     ' just before is gone.
                     Form1.LoadPreviousToolStripMenuItem.PerformClick()
                     Assert.Equal(tracked, Rows())
                     list.Items.Clear()
                 End Sub)
        Finally
            ' Restores the earlier file, or deletes the one the test created.
            If before Is Nothing Then IO.File.Delete(saved) Else IO.File.WriteAllText(saved, before)
        End Try
    End Sub
End Class
