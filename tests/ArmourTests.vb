''' <summary>
''' The armour class and the armour entries of the action boxes.
''' </summary>
Public Class ArmourTests
    Private Shared Function AC() As Decimal
        Return Form1.AcDisplay1.AC_val.Value
    End Function

    <Fact>
    Public Sub BonusEntryTakesOffWhatItPutOn()
        OnUi(Sub()
                 Dim spell = Card(Form1.SpellPage_FlowControls, "Shield")
                 Dim setDex = Sub(ticked As Boolean)
                                  Click(spell.Box_button)
                                  Dim editor = Application.OpenForms.OfType(Of SpellEditor).Last
                                  CType(editor.Flow_DiceTray.Controls.OfType(Of ArmorTextEdit).Single.ACModEdit.Controls("Check_dex"), CheckBox).Checked = ticked
                                  editor.Item_Save.PerformClick()
                              End Sub
                 Dim dex = Form1.AttributesPage.Controls.OfType(Of AttributeDisplay).First(Function(d) d.StatXml.Name = "dex")
                 setDex(True)
                 Dim entry = Descendants(Of ArmorText)(Form1.Flow_Reaction).Single.Button_AC
                 ' 18 + Shield's 5 + DEX 2.
                 Click(entry)
                 Assert.Equal(25D, AC)
                 dex.Val_Mod.Value = 3
                 Click(entry)
                 dex.Val_Mod.Value = 2
                 setDex(False)
                 Assert.Equal(18D, AC)
             End Sub)
    End Sub
End Class
