''' <summary>
''' The Instructions tab (DataPage): its checklists, and the In-Person Mode and Invert Layout
''' buttons, pressed as a person presses them, on that tab.
''' </summary>
Public Class InstructionsTests
    Private Shared Function Cell(c As Control) As String
        ' Gives a control's place in the main table as "column,row columnspanxrowspan", for
        ' example "0,2 1x4".
        Dim table = Form1.TableLayoutPanel1
        Return $"{table.GetColumn(c)},{table.GetRow(c)} {table.GetColumnSpan(c)}x{table.GetRowSpan(c)}"
    End Function

    Private Shared Function Columns() As String
        ' Each column style as SizeType:Width, in column order.
        Return String.Join(" ", Form1.TableLayoutPanel1.ColumnStyles.Cast(Of ColumnStyle).Select(Function(s) $"{s.SizeType}:{s.Width}"))
    End Function

    ''' <summary>
    ''' Row heights, then the cell and span of each panel that In-Person Mode and Invert Layout move.
    ''' </summary>
    Private Shared Function Layout() As String
        ' The six panels whose cells the two layout buttons change.
        Dim panels = {Form1.BigAppControl, Form1.TabControl3, Form1.TabControl1, Form1.ResourceTabs, Form1.Flow_CharStat, Form1.HPACPanel}
        Return String.Join(",", Form1.TableLayoutPanel1.GetRowHeights()) & " " & String.Join(" ", panels.Select(Function(c) Cell(c)))
    End Function

    <Fact>
    Public Sub TickingTheChecklistMarksTheStep()
        OnUi(Sub()
                 Dim page = Form1.DataPage
                 For Each c As Control In {Form1.ImportantCheckList, Form1.OptionalCheckList, Form1.Label10, Form1.Label14, Form1.Label15,
                                           Form1.InstructionBox, Form1.RichTextBox1, Form1.Owlbear_signal, Form1.DataOpen, Form1.DataLoad,
                                           Form1.RBEdit, Form1.AddChar, Form1.Invert_Button, Form1.Person_Button}
                     ' Every Instructions control checked here sits directly on DataPage.
                     Assert.Same(page, c.Parent)
                 Next
                 Form1.BigAppControl.SelectedTab = page
                 Assert.True(Form1.ImportantCheckList.Visible)

                 ' Item 1 of the important list and item 2 of the optional list map to "Hp and AC"
                 ' and "Spell Slots". BlockComplete gives "*" while an item is ticked and ""
                 ' otherwise.
                 Form1.ImportantCheckList.SetItemChecked(1, True)
                 Form1.OptionalCheckList.SetItemChecked(2, True)
                 Assert.Equal("*", Form1.BlockComplete("Hp and AC"))
                 Assert.Equal("*", Form1.BlockComplete("Spell Slots"))
                 Assert.Equal("", Form1.BlockComplete("DnD Attributes"))
                 Assert.Equal("", Form1.BlockComplete("Spells Known"))

                 Form1.ImportantCheckList.SetItemChecked(1, False)
                 Form1.OptionalCheckList.SetItemChecked(2, False)
                 Assert.Equal("", Form1.BlockComplete("Hp and AC"))
                 Assert.Equal("", Form1.BlockComplete("Spell Slots"))
             End Sub)
    End Sub

    <Fact>
    Public Sub InPersonModeSwitchesBetweenTheCompactAndTheFullSheet()
        OnUi(Sub()
                 Form1.BigAppControl.SelectedTab = Form1.DataPage
                 Dim start = Layout()

                 ' In-Person Mode drops to two columns, 414 pixels then the rest, and sets the
                 ' form 940 wide. Person_Button stays visible so the mode can be left again.
                 Form1.Person_Button.PerformClick()
                 Assert.Equal("Absolute:414 Percent:100", Columns())
                 Assert.Equal(940, Form1.Width)
                 Assert.False(Form1.InstructionBox.Visible)
                 Assert.False(Form1.Invert_Button.Visible)
                 Assert.True(Form1.Person_Button.Visible)
                 Assert.Equal("0,0 2x1", Cell(Form1.TabControl3))
                 Assert.Equal("0,1 1x1", Cell(Form1.ResourceTabs))
                 Assert.Equal("0,2 1x4", Cell(Form1.TabControl1))
                 Assert.Equal("1,1 1x1", Cell(Form1.Flow_CharStat))
                 Assert.Equal("1,2 1x1", Cell(Form1.HPACPanel))
                 Assert.Equal("1,5 1x1", Cell(Form1.BigAppControl))

                 Form1.Person_Button.PerformClick()
                 Assert.Equal("Percent:58.8 Percent:14.54 Percent:26.67 Absolute:361", Columns())
                 Assert.True(Form1.Width > 940)
                 Assert.True(Form1.InstructionBox.Visible)
                 Assert.True(Form1.Invert_Button.Visible)
                 ' A second press must bring back the starting row heights and every panel's cell
                 ' and span exactly.
                 Assert.Equal(start, Layout())

                 ' The mode switches back and forth on each press, not just once.
                 Form1.Person_Button.PerformClick()
                 Assert.Equal("Absolute:414 Percent:100", Columns())
                 Assert.Equal(940, Form1.Width)
                 Form1.Person_Button.PerformClick()
                 Assert.Equal("Percent:58.8 Percent:14.54 Percent:26.67 Absolute:361", Columns())
             End Sub)
    End Sub

    <Fact>
    Public Sub InvertLayoutSwapsTheColumnOrder()
        OnUi(Sub()
                 Form1.BigAppControl.SelectedTab = Form1.DataPage
                 Assert.Equal("Percent:58.8 Percent:14.54 Percent:26.67 Absolute:361", Columns())

                 ' Invert moves the fixed-width column first, now 366 rather than 361, shifts the
                 ' panels to match and sets Attribute_expand_offset to 366.
                 Form1.Invert_Button.PerformClick()
                 Assert.Equal("Absolute:366 Percent:58.8 Percent:14.54 Percent:26.67", Columns())
                 Assert.Equal(0, Form1.TableLayoutPanel1.GetColumn(Form1.HPACPanel))
                 Assert.Equal(0, Form1.TableLayoutPanel1.GetColumn(Form1.TabControl1))
                 Assert.Equal(0, Form1.TableLayoutPanel1.GetColumn(Form1.Flow_CharStat))
                 Assert.Equal(1, Form1.TableLayoutPanel1.GetColumn(Form1.TabControl3))
                 Assert.Equal("1,1 3x4", Cell(Form1.BigAppControl))
                 Assert.Equal("2,0 2x1", Cell(Form1.ResourceTabs))
                 Assert.Equal(366, Form1.Attribute_expand_offset)

                 ' A second press restores the original columns, cells and an offset of 0.
                 Form1.Invert_Button.PerformClick()
                 Assert.Equal("Percent:58.8 Percent:14.54 Percent:26.67 Absolute:361", Columns())
                 Assert.Equal(3, Form1.TableLayoutPanel1.GetColumn(Form1.HPACPanel))
                 Assert.Equal(3, Form1.TableLayoutPanel1.GetColumn(Form1.TabControl1))
                 Assert.Equal(0, Form1.TableLayoutPanel1.GetColumn(Form1.TabControl3))
                 Assert.Equal("0,1 3x4", Cell(Form1.BigAppControl))
                 Assert.Equal("1,0 2x1", Cell(Form1.ResourceTabs))
                 Assert.Equal(0, Form1.Attribute_expand_offset)
             End Sub)
    End Sub
End Class
