''' <summary>
''' The spell cards' editor and their order on the Spells tab.
''' </summary>
Public Class SpellTests
    <Fact>
    Public Sub ResetAfterUntickingCantripLoadsTheCantrip()
        OnUi(Sub()
                 ' The newest SpellEditor is the last one in OpenForms.
                 Click(Card(Form1.SpellPage_FlowControls, "Fire Bolt").Box_button)
                 Dim editor = Application.OpenForms.OfType(Of SpellEditor).Last
                 ' Finally closes the editor even when an assertion fails, so later tests do not
                 ' see it open.
                 Try
                     editor.Check_isCantrip.Checked = False
                     Click(editor.ResetButton)
                     Assert.True(editor.Check_isCantrip.Checked)
                     ' A cantrip loads with spell level 0.
                     Assert.Equal(0D, editor.Val_spelllevel.Value)
                 Finally
                     editor.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub CardDraggedAboveThePanelGoesFirst()
        OnUi(Sub()
                 Dim flow = Form1.SpellPage_FlowControls
                 ' The order is copied first so it can be compared after the drag back.
                 Dim start = flow.Controls.Cast(Of Control).ToList
                 Dim shield = Card(flow, "Shield")
                 ' Moving up by Top + 20 drops the card 20 px above the panel, e.g. Top 40 gives
                 ' dy = -60.
                 Drag(shield.Box_id, 0, -shield.Top - 20)
                 Try
                     Assert.Same(shield, flow.Controls(0))
                     ' The spell XML order follows the card order.
                     Assert.Same(shield.BoxInfo.xmldoc, Spell_methods.SpellXml.FirstChild)
                 Finally
                     ' Just past the card now in its old place puts it back there.
                     Drag(shield.Box_id, flow.Controls(start.IndexOf(shield)).Left - shield.Left + 1, 0)
                 End Try
                 Assert.Equal(start, flow.Controls.Cast(Of Control))
             End Sub)
    End Sub
End Class
