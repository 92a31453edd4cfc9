''' <summary>
''' Edits one named action stored in Form1.PlayerStat(Keyid), whose value has the form
''' "{name,roll,damage,range};{...}|tooltip". Load parses that value into rows of borderless text
''' boxes in Panel1. AddOption_SelectedIndexChanged and AddAmmo_Row add rows and Remove_Row deletes
''' them, each shifting the other controls by fixed pixel steps so that rows keep their vertical
''' order. A row whose range is "A" is a quiver row drawn under an attack row, holding a size and a
''' current count. Item_Save_Click rebuilds the string by reading the boxes sorted by Y and grouped
''' by name prefix, then adds or replaces the dictionary entry according to ActionMode.
''' </summary>
Public Class Actions
    ''' <summary>
    ''' Button whose Text is the dictionary key of the action being edited; when it is Nothing, Load
    ''' parses nothing and shows a form with no rows.
    ''' </summary>
    Public ActionSlot As System.Windows.Forms.Button = Nothing
    ''' <summary>
    ''' Chooses the save path in Item_Save_Click: "Add" inserts a new entry and "Edit" replaces the
    ''' one named by ActionSlot; with any other value, saving does nothing and the form stays open.
    ''' </summary>
    Public ActionMode As String = ""
    ''' <summary>
    ''' Index into Form1.PlayerStat. Load sets it to 6, 7 or 8 for tabs 0 to 2; for any other tab it
    ''' keeps the value it already held, 0 by default.
    ''' </summary>
    Public Keyid As Integer = 0
    Private Sub Actions_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Action_lab As String = ""
        Dim ToolTip As String = ""
        ' Parallel lists with one entry per stored row; index i of each holds field i's name,
        ' roll, damage and range text.
        Dim Action_Nlab As New List(Of String)
        Dim Action_Rolllab As New List(Of String)
        Dim Action_Dmglab As New List(Of String)
        Dim Action_Rangelab As New List(Of String)
        Dim ColorSet As Color = Color.MediumSeaGreen

        ' The selected tab picks both the PlayerStat entry and the row colour; the row-adding
        ' methods read this colour back from ActionName_Text.BackColor.
        If Form1.TabControl1.SelectedIndex = 0 Then
            Keyid = 6 : ColorSet = Color.MediumSeaGreen
        ElseIf Form1.TabControl1.SelectedIndex = 1 Then
            Keyid = 7 : ColorSet = Color.RosyBrown
        ElseIf Form1.TabControl1.SelectedIndex = 2 Then
            Keyid = 8 : ColorSet = Color.CadetBlue
        End If

        ' Only an existing slot has stored data to parse, and its text as shown, brackets
        ' included, is the key used for the lookup.
        If (ActionSlot IsNot Nothing) Then
            Item_Remove.Enabled = True
            Action_lab = ActionSlot.Text
            ToolTip = Form1.ToolTip1.GetToolTip(ActionSlot)
            ' Only the part before "|" is parsed: braces are stripped and rows are split on ";".
            ' For "{Axe,+5,1d8,M};{Bow,+4,1d6,R}|text" this gives two rows. A row with fewer than
            ' four comma-separated fields makes the index 3 lookup throw, and a comma inside a
            ' field shifts the fields after it.
            For Each data As String In Form1.PlayerStat(Keyid)(Action_lab).Split("|")(0) _
                                  .Replace("{", "").Replace("}", "").Split(";")
                Action_Nlab.Add(data.Split(",")(0))
                Action_Rolllab.Add(data.Split(",")(1))
                Action_Dmglab.Add(data.Split(",")(2))
                Action_Rangelab.Add(data.Split(",")(3))
            Next
        End If

        ' The name box shows the key with its brackets; both save methods strip "[" and "]" before
        ' they wrap the name again.
        ActionName_Text.Text = Action_lab
        ActionTooltip_Text.Text = ToolTip
        ActionName_Text.BackColor = ColorSet

        ' YAxis is the top of the next row. A normal row takes 44 pixels: its four boxes sit at
        ' YAxis and its two buttons 17 below.
        Dim Xaxis As Integer = 0
        Dim YAxis As Integer = 0
        Dim Addbtn As Button = Nothing
        Dim Removebtn As Button = Nothing
        ' When ActionSlot is Nothing the lists are empty, so no rows are drawn and AddOption goes
        ' to the top.
        For i As Integer = 0 To Action_Nlab.Count - 1

            ' Any range other than "A" is drawn as an attack row with its own Add Quiver and
            ' Remove Above buttons.
            If Action_Rangelab(i) <> "A" Then
                ' The buttons share suffix i with the row's boxes, which lets AddAmmo_Row and
                ' Remove_Row find their partner button and the row they belong to.
                Dim Addnewbtn As New Button With {
                    .Text = "Add Quiver",
                    .TextAlign = ContentAlignment.TopCenter,
                    .Location = New Point(0, YAxis + 17),
                    .Width = 103,
                    .Height = 22,
                    .Name = "AddAmmo" & i
                }
                Me.Panel1.Controls.Add(Addnewbtn)
                AddOption.Location = New Point(0, YAxis + 22 + 22)
                AddHandler Addnewbtn.Click, AddressOf AddAmmo_Row
                Addbtn = Addnewbtn

                Dim RemoveNewbtn As New Button With {
                    .Text = "Remove Above",
                    .TextAlign = ContentAlignment.TopCenter,
                    .Location = New Point(Addnewbtn.Width + 3, YAxis + 17),
                    .Width = 103,
                    .Height = 22,
                    .Name = "RemoveItem" & i
                }
                Me.Panel1.Controls.Add(RemoveNewbtn)
                AddHandler RemoveNewbtn.Click, AddressOf Remove_Row
                Removebtn = RemoveNewbtn

                ' The name-prefix plus row-index naming is what both save methods group on, and
                ' what Remove_Row matches against the button suffix.
                Dim Nlab As New TextBox With {
                    .Text = Action_Nlab(i),
                    .Width = 100,
                    .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
                    .TextAlign = HorizontalAlignment.Center,
                    .Location = New Point(Xaxis, YAxis),
                    .BackColor = ColorSet,
                    .Name = "Handlab" & i,
                    .BorderStyle = BorderStyle.None
                }

                Dim Rolllab As New TextBox With {
                    .Text = Action_Rolllab(i),
                    .Width = 39,
                    .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
                    .TextAlign = HorizontalAlignment.Center,
                    .Location = New Point(Xaxis + Nlab.Width + 3, YAxis),
                    .BackColor = ColorSet,
                    .Name = "Rolllab" & i,
                    .BorderStyle = BorderStyle.None
                }

                Dim Dmglab As New TextBox With {
                    .Text = Action_Dmglab(i),
                    .Width = 130,
                    .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
                    .TextAlign = HorizontalAlignment.Center,
                    .Location = New Point(Xaxis + Nlab.Width + Rolllab.Width + 6, YAxis),
                    .BackColor = ColorSet,
                    .Name = "Dmglab" & i,
                    .BorderStyle = BorderStyle.None
                }

                Dim Rangelab As New TextBox With {
                    .Text = Action_Rangelab(i),
                    .Width = 30,
                    .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
                    .TextAlign = HorizontalAlignment.Center,
                    .Location = New Point(Xaxis + Nlab.Width + Rolllab.Width + Dmglab.Width + 9, YAxis),
                    .BackColor = ColorSet,
                    .Name = "Rangelab" & i,
                    .BorderStyle = BorderStyle.None
                }

                Me.Panel1.Controls.Add(Nlab)
                Me.Panel1.Controls.Add(Rolllab)
                Me.Panel1.Controls.Add(Dmglab)
                Me.Panel1.Controls.Add(Rangelab)

                AddHandler Nlab.TextChanged, AddressOf Text_TextChanged
                AddHandler Rolllab.TextChanged, AddressOf Text_TextChanged
                AddHandler Dmglab.TextChanged, AddressOf Text_TextChanged
                AddHandler Rangelab.TextChanged, AddressOf Text_TextChanged

                YAxis = YAxis + 44
            Else
                ' A quiver row takes the place where the previous row's buttons were. Stepping
                ' back 27 from the 44 step puts it 17 below that row's top. For example, an attack
                ' row at 0 leaves YAxis at 44; it drops to 17 here, the buttons move to 34, and
                ' the next row starts at 61.
                YAxis = YAxis - 27

                ' The zero-width, disabled name box keeps the stored name, so saving still finds
                ' one Handlab per row and the four field lists stay aligned.
                Dim Nlab As New TextBox With {
                    .Text = Action_Nlab(i),
                    .Width = 0,
                    .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
                    .TextAlign = HorizontalAlignment.Center,
                    .Location = New Point(Xaxis, YAxis),
                    .BackColor = ColorSet,
                    .Name = "Handlab" & i,
                    .BorderStyle = BorderStyle.None
                }
                ' Captions are Labels, not TextBoxes, so the save methods skip them; the second
                ' one also gets a "text1" name.
                Dim Text1 As New Label With {
                    .Text = "Quiver Size :",
                    .Width = 100,
                    .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
                    .TextAlign = ContentAlignment.TopCenter,
                    .Location = New Point(Xaxis, YAxis),
                    .BackColor = Color.Transparent,
                    .Name = "text1" & i,
                    .BorderStyle = BorderStyle.None
                }
                ' In a quiver row the roll field holds the quiver size and the damage field holds
                ' the count left.
                Dim Rolllab As New TextBox With {
                    .Text = Action_Rolllab(i),
                    .Width = 39,
                    .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
                    .TextAlign = HorizontalAlignment.Center,
                    .Location = New Point(Xaxis + Text1.Width + 3, YAxis),
                    .BackColor = ColorSet,
                    .Name = "Rolllab" & i,
                    .BorderStyle = BorderStyle.None
                }

                Dim Text2 As New Label With {
                    .Text = "Current Left :",
                    .Width = 91,
                    .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
                    .TextAlign = ContentAlignment.TopCenter,
                    .Location = New Point(Xaxis + Text1.Width + Rolllab.Width + 6, YAxis),
                    .BackColor = Color.Transparent,
                    .Name = "text1" & i,
                    .BorderStyle = BorderStyle.None
                }
                Dim Dmglab As New TextBox With {
                    .Text = Action_Dmglab(i),
                    .Width = 39,
                    .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
                    .TextAlign = HorizontalAlignment.Center,
                    .Location = New Point(Xaxis + Text1.Width + Rolllab.Width + Text2.Width + 6, YAxis),
                    .BackColor = ColorSet,
                    .Name = "Dmglab" & i,
                    .BorderStyle = BorderStyle.None
                }

                Dim Rangelab As New TextBox With {
                    .Text = Action_Rangelab(i),
                    .Width = 30,
                    .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
                    .TextAlign = HorizontalAlignment.Center,
                    .Location = New Point(Xaxis + Text1.Width + Rolllab.Width + Text2.Width + Dmglab.Width + 9, YAxis),
                    .BackColor = ColorSet,
                    .Name = "Rangelab" & i,
                    .BorderStyle = BorderStyle.None
                }

                Nlab.Enabled = False
                Me.Panel1.Controls.Add(Text1)
                Me.Panel1.Controls.Add(Text2)
                Me.Panel1.Controls.Add(Nlab)
                Me.Panel1.Controls.Add(Rolllab)
                Me.Panel1.Controls.Add(Dmglab)
                Me.Panel1.Controls.Add(Rangelab)
                ' Brought to front so the captions draw over the hidden name box that shares their
                ' position.
                Text1.BringToFront()
                Text2.BringToFront()

                AddHandler Rolllab.TextChanged, AddressOf Text_TextChanged
                AddHandler Dmglab.TextChanged, AddressOf Text_TextChanged
                AddHandler Rangelab.TextChanged, AddressOf Text_TextChanged
                ' This needs an earlier attack row to have set Addbtn and Removebtn; moving them
                ' down 17 makes room for the quiver row above them.
                Addbtn.Location = New Point(0, Addbtn.Location.Y + 17)
                Removebtn.Location = New Point(Removebtn.Location.X, Removebtn.Location.Y + 17)

                Addbtn.BringToFront()
                Removebtn.BringToFront()
                YAxis = YAxis + 44
            End If
        Next

        ' Leaves the picker at the next free row position, which AddOption_SelectedIndexChanged
        ' reads as the top of a new row.
        AddOption.Location = New Point(0, YAxis)


        ' Setting ActionName_Text and ActionTooltip_Text above fires Text_TextChanged, which
        ' enables saving; turning it off here means only later edits or row changes enable it.
        Item_Save.Enabled = False
        ' Disable saving

    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        ' Closes without writing anything to PlayerStat.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Appends a blank attack row where AddOption sits. The picked index presets the range to M, R
    ''' or N, and the picker moves down 44 so it stays below the new row's buttons.
    ''' </summary>
    Private Sub AddOption_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AddOption.SelectedIndexChanged
        Dim ColorSet As Color = ActionName_Text.BackColor
        Dim Xaxis As Integer = 0
        ' Load and this method keep AddOption at the next free row position, so its Y becomes the
        ' new row's top.
        Dim Yloc As Integer = AddOption.Location.Y
        Dim Rownum As Integer = 1

        For Each con In Panel1.Controls
            ' The suffix is one past the highest Handlab suffix, quiver rows included, so a removed
            ' row's number is never given again. For example, rows 0, 2 and 3 give 4. The suffix
            ' pairs this row with its buttons.
            If con.Name.StartsWith("Handlab") Then Rownum = Math.Max(Rownum, CInt(con.Name.Replace("Handlab", "")) + 1)
        Next

        Dim Nlab As New TextBox With {
            .Text = "",
            .Width = 100,
            .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
            .TextAlign = HorizontalAlignment.Center,
            .Location = New Point(Xaxis, Yloc),
            .BackColor = ColorSet,
            .Name = "Handlab" & Rownum,
            .BorderStyle = BorderStyle.None
        }

        Dim Rolllab As New TextBox With {
            .Text = "",
            .Width = 39,
            .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
            .TextAlign = HorizontalAlignment.Center,
            .Location = New Point(Xaxis + Nlab.Width + 3, Yloc),
            .BackColor = ColorSet,
            .Name = "Rolllab" & Rownum,
            .BorderStyle = BorderStyle.None
        }

        Dim Dmglab As New TextBox With {
            .Text = "",
            .Width = 130,
            .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
            .TextAlign = HorizontalAlignment.Center,
            .Location = New Point(Xaxis + Nlab.Width + Rolllab.Width + 6, Yloc),
            .BackColor = ColorSet,
            .Name = "Dmglab" & Rownum,
            .BorderStyle = BorderStyle.None
        }

        Dim Rangelab As New TextBox With {
            .Text = "",
            .Width = 30,
            .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
            .TextAlign = HorizontalAlignment.Center,
            .Location = New Point(Xaxis + Nlab.Width + Rolllab.Width + Dmglab.Width + 9, Yloc),
            .BackColor = ColorSet,
            .Name = "Rangelab" & Rownum,
            .BorderStyle = BorderStyle.None
        }

        Panel1.Controls.Add(Nlab)
        Panel1.Controls.Add(Rolllab)
        Panel1.Controls.Add(Dmglab)
        Panel1.Controls.Add(Rangelab)

        ' The range text is set before the TextChanged handlers are attached, so adding a row does
        ' not enable Item_Save on its own.
        If AddOption.SelectedIndex = 0 Then
            Rangelab.Text = "M"
        ElseIf AddOption.SelectedIndex = 1 Then
            Rangelab.Text = "R"
        ElseIf AddOption.SelectedIndex = 2 Then
            Rangelab.Text = "N"
        End If
        AddHandler Nlab.TextChanged, AddressOf Text_TextChanged
        AddHandler Rolllab.TextChanged, AddressOf Text_TextChanged
        AddHandler Dmglab.TextChanged, AddressOf Text_TextChanged
        AddHandler Rangelab.TextChanged, AddressOf Text_TextChanged

        Dim AmmoAdd As New Button With {
            .Text = "Add Quiver",
            .TextAlign = ContentAlignment.TopCenter,
            .Location = New Point(0, Yloc + 17),
            .Width = 103,
            .Height = 22,
            .Name = "AddAmmo" & Rownum
        }
        Panel1.Controls.Add(AmmoAdd)
        ' 22 + 22 equals the 44-pixel row step used by Load.
        AddOption.Location = New Point(0, Yloc + 22 + 22)
        AddHandler AmmoAdd.Click, AddressOf AddAmmo_Row

        Dim RemoveNewbtn As New Button With {
            .Text = "Remove Above",
            .TextAlign = ContentAlignment.TopCenter,
            .Location = New Point(AmmoAdd.Width + 3, Yloc + 17),
            .Width = 103,
            .Height = 22,
            .Name = "RemoveItem" & Rownum
        }
        Panel1.Controls.Add(RemoveNewbtn)
        AddHandler RemoveNewbtn.Click, AddressOf Remove_Row
    End Sub


    ''' <summary>
    ''' Shared by the name box, the tooltip box and every row box; any edit enables saving.
    ''' </summary>
    Private Sub Text_TextChanged(sender As Object, e As EventArgs) Handles ActionTooltip_Text.TextChanged, ActionName_Text.TextChanged
        Item_Save.Enabled = True
    End Sub

    Private Sub Item_Save_Click(sender As Object, e As EventArgs) Handles Item_Save.Click
        If ActionMode = "Add" Then
            Save_AddMode()
        ElseIf ActionMode = "Edit" Then
            Save_EditMode()
        End If
    End Sub

    Private Sub Save_EditMode()
        ' Each TextBox is collected with its Y, so rows are read back in screen order, which
        ' inserts and removals may have changed from the order the controls were added.
        Dim ObjectInPanel As New List(Of Object)
        Dim CheckOrderPanel As New List(Of Integer)
        For Each con In Panel1.Controls
            If TypeOf (con) Is TextBox Then
                ObjectInPanel.Add(con)
                CheckOrderPanel.Add(con.Location.Y)
            End If
        Next

        ' Sorts by top edge. Boxes of one row share a Y and OrderBy keeps their original relative
        ' order, while rows sit at distinct Y values. As a result, the nth Handlab, Rolllab,
        ' Dmglab and Rangelab after grouping belong to the same row.
        Dim ListInOrder As List(Of Object) = ObjectInPanel.Zip(CheckOrderPanel, Function(xobj, sortOrder) New With {.xobj = xobj, .SortOrder = sortOrder}) _
                        .OrderBy(Function(item) item.SortOrder) _
                        .Select(Function(item) item.xobj) _
                        .ToList()

        ' Brackets are stripped from both names so the comparison below uses the bare names, which
        ' are then wrapped once to form the key.
        Dim Action_Slot_lab As String = ActionSlot.Text.Replace("[", "").Replace("]", "")
        Dim Action_Name_lab As String = ActionName_Text.Text.Replace("[", "").Replace("]", "")
        Dim Action_Tool_lab As String = ActionTooltip_Text.Text
        Dim List_Change As New List(Of String)
        Dim Action_lab As New List(Of String)
        Dim Rolllab As New List(Of String)
        Dim Dmglab As New List(Of String)
        Dim Rangelab As New List(Of String)
        ' Grouping goes by name prefix, so any TextBox whose name starts with none of the four
        ' prefixes is ignored.
        For Each element In ListInOrder
            If element.Name.StartsWith("Handlab") Then
                Action_lab.Add(element.Text)
            ElseIf element.Name.StartsWith("Rolllab") Then
                Rolllab.Add(element.Text)
            ElseIf element.Name.StartsWith("Dmglab") Then
                Dmglab.Add(element.Text)
            ElseIf element.Name.StartsWith("Rangelab") Then
                Rangelab.Add(element.Text)
            End If
        Next
        For i As Integer = 0 To Action_lab.Count - 1
            ' For a quiver row, the count left is capped at the size, compared as numbers through
            ' Val. For example, size "20" with "25" left saves "20" left. Val reads non-numeric
            ' text as 0.
            If Rangelab(i) = "A" AndAlso Val(Rolllab(i)) < Val(Dmglab(i)) Then Dmglab(i) = Rolllab(i)

            ' Each row is written back in the same brace form that Load splits, with fields in
            ' name, roll, damage, range order.
            Dim ChangeLabTemp As String = "{" & Action_lab(i) & "," & Rolllab(i) & "," & Dmglab(i) & "," & Rangelab(i) & "}"
            ' Rows whose fields are all blank or spaces, such as "{ , , , }", are dropped, unless a
            ' quiver row follows, as it must stay under its attack row. A new quiver row holds
            ' "0","0","A", so it is kept.
            If ChangeLabTemp.Replace(" ", "") <> "{,,,}" OrElse (i < Action_lab.Count - 1 AndAlso Rangelab(i + 1) = "A") Then
                List_Change.Add(ChangeLabTemp)
            End If
        Next
        ' An action with no rows is stored as one empty row, so Load still finds four fields to
        ' split.
        If List_Change.Count = 0 Then List_Change.Add("{,,,}")

        ' With the name unchanged, the value at the existing key is overwritten.
        If Action_Name_lab = Action_Slot_lab Then
            Form1.PlayerStat(Keyid)("[" & Action_Name_lab & "]") = String.Join(";", List_Change) & "|" & Action_Tool_lab
        Else 'IF new button name then need to replace
            ' With a new name, every entry is copied in enumeration order into a new dictionary,
            ' the new key going where the old key was met, and PlayerStat is then refilled from
            ' it. If the new name matches another existing key, newlist.Add throws before
            ' PlayerStat is cleared, so the entry stays as it was.
            Dim newlist As New Dictionary(Of String, Object)

            For Each keyVal As KeyValuePair(Of String, Object) In Form1.PlayerStat(Keyid)
                Dim Temp As String = keyVal.Key
                If Temp = "[" & Action_Slot_lab & "]" Then
                    newlist.Add("[" & Action_Name_lab & "]", String.Join(";", List_Change) & "|" & Action_Tool_lab)
                Else
                    newlist.Add(Temp, keyVal.Value)
                End If
            Next
            Form1.PlayerStat(Keyid).Clear()
            For Each keyvals In newlist
                Form1.PlayerStat(Keyid).Add(keyvals.Key, keyvals.Value)
            Next

        End If
        ' The form closes only after PlayerStat has been written.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Reads the rows the same way Save_EditMode does and stores them under the name typed in
    ''' ActionName_Text, with no slot to replace.
    ''' </summary>
    Private Sub Save_AddMode()
        Dim ObjectInPanel As New List(Of Object)
        Dim CheckOrderPanel As New List(Of Integer)
        For Each con In Panel1.Controls
            If TypeOf (con) Is TextBox Then
                ObjectInPanel.Add(con)
                CheckOrderPanel.Add(con.Location.Y)
            End If
        Next

        Dim ListInOrder As List(Of Object) = ObjectInPanel.Zip(CheckOrderPanel, Function(xobj, sortOrder) New With {.xobj = xobj, .SortOrder = sortOrder}) _
                        .OrderBy(Function(item) item.SortOrder) _
                        .Select(Function(item) item.xobj) _
                        .ToList()

        Dim Action_Name_lab As String = ActionName_Text.Text.Replace("[", "").Replace("]", "")
        Dim Action_Tool_lab As String = ActionTooltip_Text.Text
        Dim List_Change As New List(Of String)

        Dim Action_lab As New List(Of String)
        Dim Rolllab As New List(Of String)
        Dim Dmglab As New List(Of String)
        Dim Rangelab As New List(Of String)

        For Each element In ListInOrder
            If element.Name.StartsWith("Handlab") Then
                Action_lab.Add(element.Text)
            ElseIf element.Name.StartsWith("Rolllab") Then
                Rolllab.Add(element.Text)
            ElseIf element.Name.StartsWith("Dmglab") Then
                Dmglab.Add(element.Text)
            ElseIf element.Name.StartsWith("Rangelab") Then
                Rangelab.Add(element.Text)
            End If
        Next

        For i As Integer = 0 To Action_lab.Count - 1
            ' Same quiver cap as in Save_EditMode: the count left never exceeds the size when both
            ' read as numbers.
            If Rangelab(i) = "A" AndAlso Val(Rolllab(i)) < Val(Dmglab(i)) Then Dmglab(i) = Rolllab(i)

            Dim ChangeLabTemp As String = "{" & Action_lab(i) & "," & Rolllab(i) & "," & Dmglab(i) & "," & Rangelab(i) & "}"
            ' Same drop rule as in Save_EditMode: all-blank rows are skipped unless a quiver row
            ' follows them.
            If ChangeLabTemp.Replace(" ", "") <> "{,,,}" OrElse (i < Action_lab.Count - 1 AndAlso Rangelab(i + 1) = "A") Then
                List_Change.Add(ChangeLabTemp)
            End If
        Next
        If List_Change.Count = 0 Then List_Change.Add("{,,,}")
        ' The key is the bracketed name, the same form Save_EditMode and Load use to look it up.
        Form1.PlayerStat(Keyid).Add("[" & Action_Name_lab & "]", String.Join(";", List_Change) & "|" & Action_Tool_lab)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Inserts a quiver row at the clicked Add Quiver button's position. Every panel control at or
    ''' below that Y, including the button and its Remove Above partner, moves down 17, so the new
    ''' row fills the gap and the buttons end up under it.
    ''' </summary>
    Private Sub AddAmmo_Row(sender As Button, e As EventArgs)
        Item_Save.Enabled = True
        Dim Xaxis As Integer = 0
        Dim YAxis As Integer = sender.Location.Y
        Dim Rowname As String = sender.Name.Replace("AddAmmo", "")
        ' The partner is found through the shared suffix so it can be brought to front once the
        ' new controls cover its area.
        Dim btnRemove As Control = Panel1.Controls.Find("RemoveItem" & Rowname, True).FirstOrDefault

        For Each con In sender.Parent.Controls
            If (con.Location.Y >= YAxis) Then
                con.Location = New Point(con.Location.X, con.Location.Y + 17)
            End If
        Next

        Dim Rownum As Integer = 1
        For Each con In Panel1.Controls
            ' One past the highest suffix, as in AddOption_SelectedIndexChanged, so the quiver never
            ' shares an attack row's suffix.
            If con.Name.StartsWith("Handlab") Then Rownum = Math.Max(Rownum, CInt(con.Name.Replace("Handlab", "")) + 1)
        Next

        Dim ColorSet As Color = ActionName_Text.BackColor
        ' As in Load, the quiver's name box is zero-width and disabled, so each row still has one
        ' Handlab for saving.
        Dim Nlab As New TextBox With {
            .Text = "",
            .Width = 0,
            .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
            .TextAlign = HorizontalAlignment.Center,
            .Location = New Point(Xaxis, YAxis),
            .BackColor = ColorSet,
            .Name = "Handlab" & Rownum,
            .BorderStyle = BorderStyle.None
        }
        Dim Text1 As New Label With {
            .Text = "Quiver Size :",
            .Width = 100,
            .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
            .TextAlign = ContentAlignment.TopCenter,
            .Location = New Point(Xaxis, YAxis),
            .BackColor = Color.Transparent,
            .Name = "text1" & Rownum,
            .BorderStyle = BorderStyle.None
        }
        ' A new quiver starts with size "0", count "0" and range "A"; this is what keeps it from
        ' being dropped as blank when saved.
        Dim Rolllab As New TextBox With {
            .Text = "0",
            .Width = 39,
            .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
            .TextAlign = HorizontalAlignment.Center,
            .Location = New Point(Xaxis + Text1.Width + 3, YAxis),
            .BackColor = ColorSet,
            .Name = "Rolllab" & Rownum,
            .BorderStyle = BorderStyle.None
        }
        Dim Text2 As New Label With {
            .Text = "Current Left :",
            .Width = 91,
            .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
            .TextAlign = ContentAlignment.TopCenter,
            .Location = New Point(Xaxis + Text1.Width + Rolllab.Width + 6, YAxis),
            .BackColor = Color.Transparent,
            .Name = "text1" & Rownum,
            .BorderStyle = BorderStyle.None
        }
        Dim Dmglab As New TextBox With {
            .Text = "0",
            .Width = 39,
            .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
            .TextAlign = HorizontalAlignment.Center,
            .Location = New Point(Xaxis + Text1.Width + Rolllab.Width + Text2.Width + 6, YAxis),
            .BackColor = ColorSet,
            .Name = "Dmglab" & Rownum,
            .BorderStyle = BorderStyle.None
        }
        Dim Rangelab As New TextBox With {
            .Text = "A",
            .Width = 30,
            .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular),
            .TextAlign = HorizontalAlignment.Center,
            .Location = New Point(Xaxis + Text1.Width + Rolllab.Width + Text2.Width + Dmglab.Width + 9, YAxis),
            .BackColor = ColorSet,
            .Name = "Rangelab" & Rownum,
            .BorderStyle = BorderStyle.None
        }
        Nlab.Enabled = False
        Panel1.Controls.Add(Text1)
        Panel1.Controls.Add(Text2)
        Panel1.Controls.Add(Nlab)
        Panel1.Controls.Add(Rolllab)
        Panel1.Controls.Add(Dmglab)
        Panel1.Controls.Add(Rangelab)
        Text1.BringToFront()
        Text2.BringToFront()

        AddHandler Nlab.TextChanged, AddressOf Text_TextChanged
        AddHandler Rolllab.TextChanged, AddressOf Text_TextChanged
        AddHandler Dmglab.TextChanged, AddressOf Text_TextChanged
        AddHandler Rangelab.TextChanged, AddressOf Text_TextChanged

        ' Both buttons are brought to front so the newly added controls do not hide them.
        sender.BringToFront()
        btnRemove.BringToFront()
    End Sub

    ''' <summary>
    ''' Removes the row just above the clicked Remove Above button, meaning the controls whose Y
    ''' lies less than 25 pixels above it. If that row is the attack row owning the button, the
    ''' button pair goes too and everything below moves up 44. Otherwise the row is a quiver, and
    ''' everything below moves up 17.
    ''' </summary>
    Private Sub Remove_Row(sender As Button, e As EventArgs)
        Item_Save.Enabled = True
        Dim YAxis As Integer = sender.Location.Y
        Dim ListControls As New List(Of Object)
        Dim Rowname As String = sender.Name.Replace("RemoveItem", "")
        Dim btnAdd As Control = Panel1.Controls.Find("AddAmmo" & Rowname, True).FirstOrDefault
        Dim Changeby As Integer = 0

        For Each con In Panel1.Controls
            ' Example: an attack row at 0, its quiver at 17 and the buttons at 34. A first click
            ' takes the quiver (17 lies between 9 and 34) and moves the buttons to 17. A second
            ' click takes the attack row at 0 with both buttons, and lower rows move up 44.
            If (con.Location.Y < YAxis) And con.Location.Y > YAxis - 25 Then
                ListControls.Add(con)
                ' Only a Handlab name can turn into the bare suffix after Replace, so this is true
                ' only for the row whose number matches the button's.
                If con.Name.Replace("Handlab", "") = Rowname Then
                    ListControls.Add(sender)
                    ListControls.Add(btnAdd)
                    Changeby = 27
                End If
            End If
        Next

        For Each con2 In ListControls
            Panel1.Controls.Remove(con2)
        Next

        ' Removed controls are no longer in the collection, so only the controls at or below the
        ' button's old Y move up.
        For Each con In Panel1.Controls
            If (con.Location.Y >= YAxis) Then
                con.Location = New Point(con.Location.X, con.Location.Y - 17 - Changeby)
            End If
        Next
    End Sub
End Class
