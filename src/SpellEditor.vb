' Edits one spell slot in a form built from the spell's XML and its action display. The
' constructor backs up the XML, fills Flow_DiceTray with a scaling editor and one editor per
' ActionText, then builds BasicInfo. Saving writes the basic fields and each tray editor back to
' XML, rebuilds the spell, and passes a new ActionBox to the action, bonus and reaction systems.
' The menu items add effect, armor or damage editors to the tray.
Imports System.Xml

Public Class SpellEditor
    Public Current_Spell As Spellbox
    Public bkupXml As XmlElement
    Public BasicInfo As SpellEditor_Basicinfo
    Public temp_effectGroup As XmlEffectGroup
    Public temp_damageGroup As XmlDamageGroup
    ''' <summary>
    ''' A null or empty string gives xdefault. Otherwise "12" gives 12, while "abc" shows a message
    ''' and also returns xdefault.
    ''' </summary>
    Public Function StringToInteger_Test(xstring As String, xdefault As Integer) As Integer
        If xstring Is Nothing Or String.IsNullOrEmpty(xstring) Then
            Return xdefault
        Else
            Try
                xdefault = Integer.Parse(xstring)
            Catch ex As Exception
                MessageBox.Show("Error in Damage Scaling input. Please Check!")
            End Try
            Return xdefault
        End If
    End Function
    ''' <summary>
    ''' A field initializer, so the character's level is read once, when the form is created.
    ''' </summary>
    Dim current_level As Integer = Form1.Current_Character.Char_Level
    Sub New(xbox As Spellbox)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Current_Spell = xbox
        ' A clone is taken, so later edits to the spell's XML leave this copy unchanged.
        bkupXml = CType(Current_Spell.BoxInfo.xmldoc.Clone(), XmlElement)
        InitialiseEdit_ActionText()
        BasicInfo = New SpellEditor_Basicinfo(Me)
        ' isReady is forwarded to BasicInfo, so it can only be set after BasicInfo exists.
        isReady = True
    End Sub
    Public Property isReady() As Boolean
        Get
            Return BasicInfo.isReady
        End Get
        Set(ByVal Value As Boolean)
            BasicInfo.isReady = Value
        End Set
    End Property
    Sub InitialiseEdit_ActionText()
        ' The scaling editor always goes into the tray first, because the add-damage handler takes
        ' the tray's first SpellScalingEdit.
        Flow_DiceTray.Controls.Add(New SpellScalingEdit(CInt(Flow_DiceTray.Width * 0.9), Current_Spell.ActionUi))
        For Each x As ActionText In Current_Spell.ActionUi.InfoDisplay.Controls.OfType(Of ActionText)
            Dim y = x.EditingTextGen()
            If y IsNot Nothing Then Flow_DiceTray.Controls.Add(y)
        Next
    End Sub

    Private Sub Item_Save_Click(sender As Object, e As EventArgs) Handles Item_Save.Click
        ' The title "Empty Slot" turns a save into clearing the spell.
        If BasicInfo.SpellEditor_NameTitle = "Empty Slot" Then
            Current_Spell.isEmpty = True
            Current_Spell.EmptySpell()
        Else
            Current_Spell.isEmpty = False
            BasicInfo.ReadBasic()
            ' whichCasttime's setter only fills the controls, so the cast time is written here.
            BasicInfo.BoxInfo.Xml_CastTime = BasicInfo.whichCasttime
        End If

        ' Each editor writes to the XML before Initialise rebuilds the spell from BoxInfo, so the
        ' rebuilt spell shows the edits.
        For Each x In Flow_DiceTray.Controls.OfType(Of ActionText)
            x.Update_Xml()
        Next
        Current_Spell.Initialise(Nothing)
        Dim y = New ActionBox(Current_Spell.BoxInfo)
        Form1.ActionSys.SpellUpdated(Current_Spell, y)
        Form1.BonusSys.SpellUpdated(Current_Spell, y)
        Form1.ReactionSys.SpellUpdated(Current_Spell, y)

        Close()
    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        ' isReady stays false while the fields and the tray are rebuilt.
        isReady = False
        BasicInfo.ReadBasic()
        Flow_DiceTray.Controls.Clear()
        InitialiseEdit_ActionText()
        isReady = True
    End Sub
    Private Sub FontUp_Click(sender As Object, e As EventArgs) Handles FontUp.Click, FontDown.Click
        Dim cur_Font As Single = RichText_Long.Font.Size
        ' Tag is "1" or "-1", so a 10pt font becomes 11 or 9. A Font needs a size above 0, so the
        ' text stops shrinking at its last size above 1.
        If cur_Font + Integer.Parse(sender.Tag) > 0 Then RichText_Long.Font = New Font(RichText_Long.Font.FontFamily, (cur_Font + Integer.Parse(sender.Tag)))
    End Sub

    'more Option
    Private Sub MenuItem_AddEffects_Click(sender As Object, e As EventArgs) Handles MenuItem_AddEffect.Click
        Dim x As XmlEffectGroup = Current_Spell.BoxInfo.EffectInfo
        ' The first effect added to a spell with no effect group creates one and caches it. Later
        ' adds reuse that cached group instead of creating another.
        If x Is Nothing And temp_effectGroup Is Nothing Then
            x = Current_Spell.BoxInfo.NewEffectGroup()
            temp_effectGroup = x
        ElseIf Not temp_effectGroup Is Nothing Then
            x = temp_effectGroup
        End If
        Dim t = New EffectText(x.NewEffect()) With {.TextCol = BasicInfo.SpellEditor_Color}
        Flow_DiceTray.Controls.Add(t.EditingTextGen())
    End Sub
    Private Sub MenuItem_AddArmor_Click(sender As Object, e As EventArgs) Handles MenuItem_AddArmor.Click
        ' A spell holds at most one armor entry.
        If Not Current_Spell.BoxInfo.ArmorInfo Is Nothing Then
            MessageBox.Show("This spell already provides some Armor bonus to self.")
            Exit Sub
        End If
        Dim t As ArmorText = New ArmorText(Current_Spell.BoxInfo.NewArmor()) With {.TextCol = BasicInfo.SpellEditor_Color}
        Flow_DiceTray.Controls.Add(t.EditingTextGen())
    End Sub
    Private Sub MenuItem_AddDamage_Click(sender As Object, e As EventArgs) Handles MenuItem_AddDamage.Click
        Dim x = Current_Spell.BoxInfo.DamageInfo
        If x Is Nothing AndAlso temp_damageGroup Is Nothing Then
            x = Current_Spell.BoxInfo.NewDamageGroup(Nothing)
            temp_damageGroup = x
        ElseIf Not temp_damageGroup Is Nothing Then
            x = temp_damageGroup
        End If
        Dim tmpdamageText As New DiceText(0.42, x.NewDamage()) With {.TextCol = BasicInfo.SpellEditor_Color}
        ' The editors are captured before the new one is added, so only the ones already in the
        ' tray refresh their scaling titles.
        Dim existing = Flow_DiceTray.Controls.OfType(Of DiceTextEdit).ToList
        Flow_DiceTray.Controls.Add(tmpdamageText.EditingTextGen)
        ' The new damage is registered with the scaling editor, which then resets to include it.
        With Flow_DiceTray.Controls.OfType(Of SpellScalingEdit).First
            .tmp_diceTexts.Add(tmpdamageText)
            .Reset()
        End With
        existing.ForEach(Sub(d) d.Update_ScalingTitle())
    End Sub

    Private Sub Item_Remove_Click(sender As Object, e As EventArgs) Handles Item_Remove.Click
        isReady = False

        BasicInfo.ClearBasic()
        Flow_DiceTray.Controls.Clear()
        ' The tray is emptied, but a scaling editor is added back so that later damage adds still
        ' find one.
        Flow_DiceTray.Controls.Add(New SpellScalingEdit(CInt(Flow_DiceTray.Width * 0.9), Current_Spell.ActionUi))

        isReady = True
    End Sub
End Class
