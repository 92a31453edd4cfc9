''' <summary>
''' The resource boxes and spell slots, and the character panel's colour squares that colour them.
''' </summary>
Public Class ResourceTests
    ''' <summary>
    ''' Clicks a colour square of the character panel and picks the n-th base colour in the dialog.
    ''' </summary>
    Private Shared Sub PickColour(square As Button, n As Integer)
        ' The handler is queued before the click because Click opens the colour dialog modally,
        ' and Sheet's timer gives each modal window the next queued handler; with the queue empty
        ' the dialog would be closed unanswered.
        Handlers.Enqueue(Sub(dialog)
                             ' n counts from zero among the dialog's SmallColorControl squares
                             ' whose Top is under 164, in the order Descendants walks them.
                             Click(Descendants(Of Control)(dialog).Where(Function(c) c.GetType.Name = "SmallColorControl" AndAlso c.Top < 164).ElementAt(n))
                             Descendants(Of Button)(dialog).First(Function(b) b.Text = "OK").PerformClick()
                         End Sub)
        Click(square)
    End Sub

    ''' <summary>
    ''' Keeps Combat's "on" colour and the colour dialog's custom colours as they are now, and
    ''' returns what puts them back (on the square, in the sheet, on the pips and in the dialog).
    ''' </summary>
    Private Shared Function KeepCombatColour() As Action
        ' SheetCols is private, so it is read and later written back through reflection; the new
        ' List copies it now, so colours added by later picks stay out of the saved copy.
        Dim custom = GetType(MyColorDialogue).GetField("SheetCols", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim customColours As New List(Of Integer)(CType(custom.GetValue(Form1.SheetColObj), List(Of Integer)))
        Dim colour = Form1.Current_Character.CombatEdit.Button_MainOn.BackColor
        ' SysReset runs last, after the square and the sheet's mainon value are back, so the pips
        ' are redrawn from the restored colour.
        Return Sub()
                   custom.SetValue(Form1.SheetColObj, customColours)
                   Form1.Current_Character.CombatEdit.Button_MainOn.BackColor = colour
                   Form1.Current_Character.ResCombatInfo("mainon") = colour
                   Form1.ResCbtSys.SysReset()
               End Sub
    End Function

    <Fact>
    Public Sub CastUsesASlotOfTheSpinnersLevelAndTalliesIt()
        OnUi(Sub()
                 Dim spell = Form1.Flow_Action.Controls.OfType(Of ActionBox).First(Function(b) b.BoxInfo.BoxName = "Burning Hands")
                 Dim slots = Form1.Flow_SpellSlots
                 ' Pips already used before the test are recorded so that the Finally block frees
                 ' only the ones this test used.
                 Dim pipsOff = Descendants(Of ResourceBox.ResButtons)(slots).Where(Function(p) Not p.Usable).ToList
                 ' A second "Level 2" with one slot, added as a user adds one.
                 slots.ContextMenuStrip.Items(0).PerformClick()
                 Dim editor = slots.Controls.OfType(Of ResourceBox.ResEditor).Single
                 editor.Text_ResName.Text = "Level 2"
                 editor.Val_Count.Value = 1
                 Click(editor.SaveButton)
                 ' The new box is taken as the panel's last ResourceBox; the Finally block removes
                 ' it through item 1 of its own menu.
                 Dim added = slots.Controls.OfType(Of ResourceBox).Last
                 Try
                     Click(spell.Button_cast)
                     spell.Val_spellLevel.Value = 2
                     For cast = 1 To 4
                         Click(spell.Button_cast)
                     Next
                     ' The last two counts below show the sample's level 2 box at 2 used and the
                     ' added box at 1, so the fourth level-2 cast found no slot; its message box
                     ' was closed by the timer and its text kept in Closed.
                     Assert.StartsWith("All level 2 spell slots are used.", Closed.Last)
                     Assert.Equal({"2", "2", "1"}, slots.Controls.OfType(Of ResourceBox).Select(Function(r) r.BoxInfo.xmldoc.GetAttribute("used")))
                 Finally
                     spell.Val_spellLevel.Value = 1
                     ' Each pip that became unusable during the test is clicked once to free it
                     ' again; Except leaves earlier ones as they were.
                     Descendants(Of ResourceBox.ResButtons)(slots).Where(Function(p) Not p.Usable).Except(pipsOff).ToList.ForEach(AddressOf Click)
                     added.ContextMenuStrip.Items(1).PerformClick()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub EachColourPickRecoloursThePipsAndTheSheet()
        OnUi(Sub()
                 Dim square = Form1.Current_Character.CombatEdit.Button_MainOn
                 ' restore is taken before any pick, so the Finally block puts everything back
                 ' even when an assertion fails midway.
                 Dim restore = KeepCombatColour()
                 Form1.BigAppControl.SelectedTab = Form1.DataPage
                 Try
                     ' The sample sheet holds 15 colours; each pick adds one to the dialog's custom colours.
                     For Each n In {1, 2, 3}
                         Dim before = square.BackColor
                         PickColour(square, n)
                         Assert.NotEqual(before.ToArgb, square.BackColor.ToArgb)
                         ' The sheet holds the colour as the decimal text of its signed ToArgb
                         ' value, so that text is compared.
                         Assert.Equal(square.BackColor.ToArgb.ToString, Form1.Current_Character.ResCombatInfo.xmldoc.GetAttribute("mainon"))
                         ' Action Surge, Second Wind and two of Lucky's three pips are usable.
                         Assert.Equal(4, Descendants(Of ResourceBox.ResButtons)(Form1.Flow_ResCombatDisp).Count(Function(p) p.BackColor.ToArgb = square.BackColor.ToArgb))
                     Next
                 Finally
                     restore()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub DraggedOrderStaysAfterAColourChange()
        OnUi(Sub()
                 Dim flow = Form1.Flow_ResCombatDisp
                 Dim boxes = Function() flow.Controls.OfType(Of ResourceBox)
                 Dim restore = KeepCombatColour()
                 Dim lucky = boxes().First(Function(b) b.ResName = "Lucky")
                 ' Moving left by the box's own Left plus 20 ends past the panel's left edge,
                 ' which sends Lucky to the front.
                 Drag(lucky.BoxGrab, -lucky.Left - 20, 0)
                 Try
                     ' The new order reaches the sheet: its first resource element now names
                     ' Lucky.
                     Assert.Equal("Lucky", CType(Form1.Current_Character.ResCombatInfo.xmldoc.FirstChild, XmlElement).GetAttribute("name"))
                     PickColour(Form1.Current_Character.CombatEdit.Button_MainOn, 4)
                     Assert.Equal({"Lucky", "Action Surge", "Second Wind"}, boxes().Select(Function(b) b.ResName))
                 Finally
                     restore()
                     ' Lucky is looked up again after restore, so the drag back uses whichever box
                     ' the panel holds after the reset.
                     lucky = boxes().First(Function(b) b.ResName = "Lucky")
                     ' Moving right by the panel's width minus Lucky's Left ends past the right
                     ' edge, putting Lucky back at the end.
                     Drag(lucky.BoxGrab, flow.Width - lucky.Left, 0)
                 End Try
                 Assert.Equal({"Action Surge", "Second Wind", "Lucky"}, boxes().Select(Function(b) b.ResName))
             End Sub)
    End Sub

    <Fact>
    Public Sub BoxDraggedAboveThePanelGoesFirst()
        OnUi(Sub()
                 Dim flow = Form1.Flow_ResCombatDisp
                 Dim names = Function() flow.Controls.OfType(Of ResourceBox).Select(Function(b) b.ResName)
                 Dim lucky = flow.Controls.OfType(Of ResourceBox).First(Function(b) b.ResName = "Lucky")
                 ' Moving up by the box's Top plus 20 ends above the panel, which also sends Lucky
                 ' to the front.
                 Drag(lucky.BoxGrab, 0, -lucky.Top - 20)
                 Try
                     Assert.Equal({"Lucky", "Action Surge", "Second Wind"}, names())
                 Finally
                     Drag(lucky.BoxGrab, flow.Width - lucky.Left, 0)
                 End Try
                 Assert.Equal({"Action Surge", "Second Wind", "Lucky"}, names())
             End Sub)
    End Sub
End Class
