''' <summary>
''' Dialog that edits one EquipmentBox's item: its name, long text, colour, prepared action types,
''' attached action entries and optional armour values. Each paired property links a form control to
''' the ItemInfo record, and isReady picks the direction: when off, getters read ItemInfo and
''' setters fill controls; when on, getters read controls and setters write ItemInfo. The
''' constructor and Reset load with the flag off, so self-assignments such as Name = Name copy the
''' record into the form. Save runs with the flag on, copies the form into the record, rebuilds the
''' box's action display, hands it to the action, bonus and reaction systems and updates armour
''' registration before closing. Clear and Reset change only the controls; ItemInfo changes when
''' Save runs.
''' </summary>
Public Class EquipmentEditor
    Public CurrentEquipment As EquipmentBox
    ''' <summary>
    ''' Copy of the box's xmldoc, taken with Clone when the editor opens and before any edit.
    ''' </summary>
    Public bkupXml As Xml.XmlElement
    Public ItemInfo As XmlItem
    ''' <summary>
    ''' When not ready, the setter also recolours every action entry in the tray, so the entries
    ''' match the item colour.
    ''' </summary>
    Public Property ItemEditor_Color As Color
        Get
            If isReady Then
                Return ColorButton.BackColor
            Else
                Return ItemInfo.BoxCol
            End If
        End Get

        Set(value As Color)
            If isReady Then
                ItemInfo.BoxCol = value
            Else
                ItemEditor_Name.BackColor = value
                ColorButton.BackColor = value
                For Each action In Flow_DiceTray.Controls.OfType(Of ActionText)
                    action.TextCol = value
                Next
            End If
        End Set
    End Property

    Public Property ItemEditor_LongString As String
        Get
            If isReady Then
                Return ItemEditor_Long.Text
            Else
                Return ItemInfo.Xml_Long
            End If
        End Get
        Set(value As String)
            If isReady Then
                ItemInfo.Xml_Long = value
            Else
                ItemEditor_Long.Text = value
            End If
        End Set
    End Property

    Public Property ItemEditor_NameString As String
        Get
            If isReady Then
                Return ItemEditor_Name.Text
            Else
                Return ItemInfo.BoxName
            End If
        End Get
        Set(value As String)
            If isReady Then
                ItemInfo.BoxName = value
            Else
                ItemEditor_Name.Text = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' True when any of the three armour type boxes is ticked; Check_Armor_Click keeps at most one
    ''' of them ticked.
    ''' </summary>
    Private ReadOnly Property hasArmor As Boolean
        Get
            If Check_armor.Checked Or Check_misc.Checked Or Check_shield.Checked Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public Property prepAs As String
        Get
            If isReady Then
                ' Builds the list in a fixed order: ticking Action and Reaction gives
                ' "action,react", and ticking none gives an empty string.
                Dim temproll As New List(Of String)
                If Check_Action.Checked Then
                    temproll.Add("action")
                End If
                If Check_Bonus.Checked Then
                    temproll.Add("bonus")
                End If
                If Check_Reaction.Checked Then
                    temproll.Add("react")
                End If

                Return String.Join(",", temproll)
            Else
                Return ItemInfo.prepAs
            End If
        End Get

        Set(value As String)
            If isReady Then
                ItemInfo.prepAs = value
            Else
                ' Substring tests on the comma-separated list. A box whose type is not in the list
                ' is unticked.
                Check_Action.Checked = value.Contains("action")
                Check_Bonus.Checked = value.Contains("bonus")
                Check_Reaction.Checked = value.Contains("react")
            End If
        End Set
    End Property

    Public Property Item_BaseAC As Integer
        Get
            If isReady Then
                Return Val_BaseAC.Value
            Else
                Return ItemInfo.PArmor.BaseAC
            End If
        End Get
        Set(value As Integer)
            If isReady Then
                ItemInfo.PArmor.BaseAC = value
            Else
                Val_BaseAC.Value = value
            End If
        End Set
    End Property

    Public Property Item_ACMod As Dictionary(Of String, Integer)
        Get
            If isReady Then
                Dim discAC As New Dictionary(Of String, Integer)
                ' Each ticked stat's limit box is found by name, so a ticked "DEX" reads
                ' Val_ModMaxdex and is stored under the key "dex".
                For Each iAC As String In CheckList_StatMod.CheckedItems
                    Dim itemNum As NumericUpDown = Panel1.Controls($"Val_ModMax{iAC.ToLower}")
                    discAC.Add(iAC.ToLower, itemNum.Value)
                Next
                Return discAC
            Else
                Return ItemInfo.PArmor.ACMod
            End If
        End Get
        Set(value As Dictionary(Of String, Integer))
            If isReady Then
                ItemInfo.PArmor.ACMod = value
            Else
                For Each kvp In value
                    CheckList_StatMod.SetItemChecked(CheckList_StatMod.Items.IndexOf(kvp.Key.ToUpper), True)
                    Dim itemNum As NumericUpDown = Panel1.Controls($"Val_ModMax{kvp.Key}")
                    itemNum.Enabled = True
                    ' A stored 99 is shown as 0, and other values are shown as stored, so {"dex":
                    ' 2} ticks DEX and sets Val_ModMaxdex to 2. The list item is found through
                    ' ToUpper but the box through the key as given, so keys are expected in lower
                    ' case.
                    itemNum.Value = If(kvp.Value = 99, 0, kvp.Value)
                Next
            End If
        End Set
    End Property

    Public Property Item_ACtype As String
        Get
            If isReady Then
                ' Takes the first ticked box in FlowLayoutPanel1 and the part of its name after
                ' the underscore, so Check_shield gives "shield". First throws when no box is
                ' ticked, which is why Save calls this only when hasArmor holds.
                Return FlowLayoutPanel1.Controls.OfType(Of CheckBox).Where(Function(a) a.Checked).First.Name.Split("_")(1)
            Else
                Return ItemInfo.PArmor.ACtype
            End If
        End Get
        Set(value As String)
            If isReady Then
                ItemInfo.PArmor.ACtype = value
            Else
                ' Inverse of the getter: "shield" finds Check_shield.
                Dim idCheck As CheckBox = FlowLayoutPanel1.Controls($"Check_{value}")
                idCheck.Checked = True
            End If
        End Set
    End Property

    Public Sub New(ByVal xbox As EquipmentBox)
        ' This call is required by the designer.
        InitializeComponent()

        CurrentEquipment = xbox
        bkupXml = CurrentEquipment.BoxInfo.xmldoc.Clone

        ItemInfo = CurrentEquipment.ItemInfo

        ' The tray must be filled before Read_info, because the colour setter recolours the action
        ' entries already in the tray.
        InitialiseEdit_ActionText()

        Read_info()
        If CurrentEquipment.ItemInfo.PArmor IsNot Nothing Then
            Panel1.Enabled = True
            ReadArmor()
        End If

        ' Set last so the loads above go from record to form; from here on, each property reads
        ' the form.
        isReady = True

    End Sub

    ''' <summary>
    ''' Groups created by the add menus when needed, kept so that later additions go into the same
    ''' group.
    ''' </summary>
    Public temp_effectGroup As XmlEffectGroup
    Public temp_damageGroup As XmlDamageGroup

    Public Sub InitialiseEdit_ActionText()
        For Each action In CurrentEquipment.ActionUi.InfoDisplay.Controls.OfType(Of ActionText)
            ' Each action entry on the box's display gives an editing copy, and entries that
            ' return Nothing are skipped.
            Dim infoItem As ActionText = action.EditingTextGen()
            If Not infoItem Is Nothing Then Flow_DiceTray.Controls.Add(infoItem)
        Next
    End Sub

    Private Sub Read_info()
        ' Self-assignments whose direction follows isReady: when off they load ItemInfo into the
        ' controls, and when on they write the controls into ItemInfo.
        ItemEditor_Color = ItemEditor_Color
        ItemEditor_NameString = ItemEditor_NameString
        ItemEditor_LongString = ItemEditor_LongString
        prepAs = prepAs
    End Sub

    ''' <summary>
    ''' Direction switch for every paired property; it is False during construction, Reset and
    ''' Clear.
    ''' </summary>
    Public isReady As Boolean = False
    Private Sub ReadArmor()
        ' Both directions go through ItemInfo.PArmor, so callers check for it or create it before
        ' calling.
        Item_BaseAC = Item_BaseAC
        Item_ACMod = Item_ACMod
        Item_ACtype = Item_ACtype
    End Sub

    Private Sub Clearinfo()
        ' Gray and "Empty Slot" mark a cleared item; Save treats that name as a request to empty
        ' the slot.
        ItemEditor_Color = Color.Gray

        ItemEditor_NameString = "Empty Slot"
        ItemEditor_LongString = ""
        prepAs = ""
    End Sub

    Private Sub ClearArmor()
        Dim FlowItems = Panel1.Controls.OfType(Of NumericUpDown).ToList
        ' Nothing as a Decimal is zero, so every numeric box in Panel1 goes to 0.
        FlowItems.ForEach(Sub(x) x.Value = Nothing)

        For i = 0 To CheckList_StatMod.Items.Count - 1
            CheckList_StatMod.SetItemChecked(i, False)
        Next

        Dim ArmorSelect = FlowLayoutPanel1.Controls.OfType(Of CheckBox).ToList
        ' Nothing converts to False, so every armour type box is unticked and hasArmor becomes
        ' false.
        ArmorSelect.ForEach(Sub(x) x.Checked = Nothing)

    End Sub
    Private Sub Item_Save_Click(sender As Object, e As EventArgs) Handles Item_Save.Click
        ' "Empty Slot" is the name that Clearinfo sets. Saving under that name empties the slot and
        ' unticks its armour, so the steps below take its action boxes and its armour away.
        If ItemEditor_NameString = "Empty Slot" Then
            CurrentEquipment.EmptyEquipment()
            ClearArmor()
        Else
            CurrentEquipment.isEmpty = False

            ' isReady is on here, so this writes the name, text, colour and prepAs from the form
            ' into ItemInfo.
            Read_info()

            'UPDATE actions, bonus, react info of the Xml
            For Each action In Flow_DiceTray.Controls.OfType(Of ActionText)
                action.Update_Xml()
            Next
        End If


        ''Update actionui
        CurrentEquipment.Initialise(Nothing)

        ' The box is rebuilt first, then a fresh ActionBox built from its BoxInfo goes to each of
        ' the three systems.
        Dim ActionBox As New ActionBox(CurrentEquipment.BoxInfo)
        Form1.ActionSys.SpellUpdated(CurrentEquipment, ActionBox)
        Form1.BonusSys.SpellUpdated(CurrentEquipment, ActionBox)
        Form1.ReactionSys.SpellUpdated(CurrentEquipment, ActionBox)

        ' Three cases follow. Newly ticked armour creates PArmor, fills it from the form and
        ' registers the box with ArmorSystem. Armour that stays ticked only refreshes its values.
        ' Unticked armour removes PArmor and unregisters the box. With nothing ticked and no
        ' PArmor, nothing happens.
        If hasArmor And ItemInfo.PArmor Is Nothing Then
            ItemInfo.Create_PArmor()
            ReadArmor()

            ArmorSystem.Equipment_WithAC.Add(CurrentEquipment)
            ArmorSystem.Add_ACCheck(CurrentEquipment)

        ElseIf hasArmor Then
            ReadArmor()
        ElseIf Not hasArmor And ItemInfo.PArmor IsNot Nothing Then
            ItemInfo.Remove_PArmor()
            ArmorSystem.Equipment_WithAC.Remove(CurrentEquipment)
            ArmorSystem.Remove_ACCheck(CurrentEquipment)
        End If

        ' Runs on every save, so the total AC reflects whichever armour branch ran.
        ArmorSystem.RecalculateAC()

        Me.Close()

    End Sub

    Private Sub ColorButton_Click(sender As Button, e As EventArgs) Handles ColorButton.Click
        ' isReady is on, so the picker starts from the button's current colour.
        Dim pickedColor = Form1.SheetColObj.AskInput(ItemEditor_Color)
        ' With isReady off the setter fills only the controls; Save writes the colour to ItemInfo.
        isReady = False
        ItemEditor_Color = pickedColor
        isReady = True
        ItemEditor_Name.BackColor = pickedColor
        ColorButton.BackColor = pickedColor

        For Each action In Flow_DiceTray.Controls.OfType(Of ActionText)

            action.TextCol = pickedColor
        Next
    End Sub

    Private Sub ItemEditor_Name_TextChanged(sender As Object, e As EventArgs) Handles ItemEditor_Long.TextChanged, ItemEditor_Name.TextChanged, ItemEditor_Name.BackColorChanged
        ' Any edit to the name, the long text or the name's colour enables Save.
        Item_Save.Enabled = True
    End Sub

    Private Sub FontUp_Click(sender As Object, e As EventArgs) Handles FontUp.Click
        Dim cSize = ItemEditor_Long.Font.Size
        ' The size grows by 1 on each click, with no upper limit.
        ItemEditor_Long.Font = New Font(ItemEditor_Long.Font.FontFamily, cSize + 1)
    End Sub

    Private Sub FontDown_Click(sender As Object, e As EventArgs) Handles FontDown.Click
        Dim cSize = ItemEditor_Long.Font.Size
        ' A font needs a size above 0, so the text stops shrinking at its last size above 1.
        If cSize > 1 Then ItemEditor_Long.Font = New Font(ItemEditor_Long.Font.FontFamily, cSize - 1)
    End Sub

    Private Sub Check_Armor_Click(sender As Object, e As EventArgs) Handles Check_shield.Click, Check_armor.Click, Check_misc.Click
        ' Ticking one type unticks the others. Unticking the only ticked type leaves none ticked,
        ' which disables Panel1.
        If hasArmor Then
            Dim send = CType(sender, CheckBox)
            For Each iControl In FlowLayoutPanel1.Controls.OfType(Of CheckBox)
                If iControl IsNot send Then
                    iControl.Checked = False
                End If
            Next
        End If
        Panel1.Enabled = hasArmor
    End Sub

    Private Sub CheckList_StatMod_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckList_StatMod.MouseUp
        Dim checklst = CType(sender, CheckedListBox)
        ' On each mouse release, every limit box is synced to the list: ticked stats enable their
        ' box, and unticked stats disable it and reset it to 0.
        For Each istring As String In checklst.Items
            Dim stringChecked As Boolean = checklst.GetItemChecked(checklst.Items.IndexOf(istring))
            Dim maxBox As NumericUpDown = Panel1.Controls($"Val_ModMax{istring.ToLower}")
            maxBox.Enabled = stringChecked

            If Not stringChecked Then
                maxBox.Value = Nothing
            End If
        Next
    End Sub

    Private Sub Item_Reset_Click(sender As Object, e As EventArgs) Handles Item_Reset.Click
        ' Off so that Read_info and ReadArmor reload from ItemInfo, which discards unsaved form
        ' edits.
        isReady = False

        Panel1.Enabled = False

        Read_info()

        ' The tray is rebuilt from the box's display, which drops entries added since the editor
        ' opened.
        Flow_DiceTray.Controls.Clear()

        InitialiseEdit_ActionText()

        If CurrentEquipment.ItemInfo.PArmor IsNot Nothing Then
            Panel1.Enabled = True
            ReadArmor()
        End If

        isReady = True

    End Sub

    Private Sub MenuItem_AddEffects_Click(sender As Object, e As EventArgs) Handles MenuItem_AddEffect.Click
        Dim FindEffectGroup As XmlEffectGroup = ItemInfo.EffectInfo

        ' A group created earlier in this editor comes first, then ItemInfo's existing group. A
        ' new group is made and remembered only when neither exists.
        If FindEffectGroup Is Nothing AndAlso temp_effectGroup Is Nothing Then
            FindEffectGroup = ItemInfo.NewEffectGroup
            temp_effectGroup = FindEffectGroup
        ElseIf temp_effectGroup IsNot Nothing Then
            FindEffectGroup = temp_effectGroup
        End If


        ' The new entry takes the current item colour.
        Dim genText As New EffectText(FindEffectGroup.NewEffect) With {.TextCol = ItemEditor_Color}
        Flow_DiceTray.Controls.Add(genText.EditingTextGen())

    End Sub

    Private Sub MenuItem_AddArmor_Click(sender As Object, e As EventArgs) Handles MenuItem_AddArmor.Click
        ' An item may have only one armour entry.
        If ItemInfo.ArmorInfo IsNot Nothing Then
            MessageBox.Show("This spell already provides some Armor bonus to self.")
            Exit Sub
        End If

        Dim genText As New ArmorText(ItemInfo.NewArmor) With {.TextCol = ItemEditor_Color}
        Flow_DiceTray.Controls.Add(genText.EditingTextGen())
    End Sub

    Private Sub MenuItem_AddDamage_Click(sender As Object, e As EventArgs) Handles MenuItem_AddDamage.Click
        Dim FindDamageGroup As XmlDamageGroup = ItemInfo.DamageInfo

        ' Same group choice as for effects: the remembered group first, then ItemInfo's group,
        ' otherwise a new remembered one.
        If FindDamageGroup Is Nothing AndAlso temp_damageGroup Is Nothing Then
            FindDamageGroup = ItemInfo.NewDamageGroup(Nothing)
            temp_damageGroup = FindDamageGroup
        ElseIf temp_damageGroup IsNot Nothing Then
            FindDamageGroup = temp_damageGroup
        End If

        Dim genText As New DiceText(0.42, FindDamageGroup.NewDamage) With {.TextCol = ItemEditor_Color}
        Flow_DiceTray.Controls.Add(genText.EditingTextGen())
    End Sub

    Private Sub Item_Clear_Click(sender As Object, e As EventArgs) Handles Item_Clear.Click
        ' Off so that Clearinfo and ClearArmor reset only the controls; ItemInfo stays as it is
        ' until Save.
        isReady = False
        Clearinfo()
        ClearArmor()
        Flow_DiceTray.Controls.Clear()
        isReady = True
    End Sub

End Class
