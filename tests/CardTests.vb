''' <summary>
''' The equipment and spell cards: their slots, their editors and their armour entries.
''' </summary>
Public Class CardTests
    <Fact>
    Public Sub RemovedSlotLowersTheSlotCount()
        OnUi(Sub()
                 For Each page In {(xml:=Spell_methods.SpellXml, flow:=Form1.SpellPage_FlowControls, add:=Form1.SpellAdd, remove:=Form1.SpellSub),
                                   (xml:=Equipment_methods.EquipmentXml, flow:=Form1.EquipmentPage_FlowControls, add:=Form1.EquipmentAdd, remove:=Form1.EquipmentSub)}
                     Dim slots = page.xml.GetAttribute("slots")
                     page.add.PerformClick()
                     OpenMenu(page.flow.Controls(page.flow.Controls.Count - 1))
                     page.remove.PerformClick()
                     CType(page.remove.Owner, ContextMenuStrip).Close()
                     Assert.Equal(slots, page.xml.GetAttribute("slots"))
                 Next
             End Sub)
    End Sub
End Class
