' Tracks a character's armor class from equipment and temporary effects, and pushes the totals to
' a shared ACDisplay. Read_Equipment scans the equipment page and adds a small ButtonActionAC
' toggle to each box whose item has armor data, stores that list, and then runs RecalculateAC. A
' click on a toggle first flips its Selected state in its own handler. Change_EquipmentArmor then
' routes by armor type to shield, misc or armor handling, which sets the equipped flag and updates
' the display. Initialise must run first, because every other member reads the shared ACDisp and
' Equipment_WithAC fields.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml
Public Class ArmorSystem
    ''' <summary>
    ''' A picture toggle tied to one XmlArmor. Its selection state is held only in BackColor.
    ''' </summary>
    Public Class ButtonActionAC
        Inherits PictureBox
        Public ArmorInfo As XmlArmor
        ' The bonus added when this button was selected, so deselecting takes off the same amount.
        Public AddedAC As Integer = 0
        ''' <summary>
        ''' Keeps the button square: setting 15 gives a 15 by 15 button, and the getter reports the
        ''' width.
        ''' </summary>
        Property dSize As Integer
            Get
                Return Me.Width
            End Get
            Set(value As Integer)
                Me.Size = New Size(value, value)
            End Set
        End Property
        Sub New(xml_armor As XmlArmor)
            ArmorInfo = xml_armor
            ' Each known ACtype gets a 25 by 25 bordered icon; "bonus" shares the shield image and
            ' "override" shares the misc image. Any other type leaves the control at its default
            ' size with no image.
            Select Case xml_armor.ACtype
                Case "armor"
                    Size = New Size(25, 25)
                    BackgroundImage = My.Resources.Armor
                    BackgroundImageLayout = ImageLayout.Zoom
                    BorderStyle = BorderStyle.FixedSingle
                Case "bonus", "shield"
                    Size = New Size(25, 25)
                    BackgroundImage = My.Resources.Shield
                    BackgroundImageLayout = ImageLayout.Zoom
                    BorderStyle = BorderStyle.FixedSingle
                Case "override", "misc"
                    Size = New Size(25, 25)
                    BackgroundImage = My.Resources.Misc
                    BackgroundImageLayout = ImageLayout.Zoom
                    BorderStyle = BorderStyle.FixedSingle
                Case Else
            End Select
        End Sub
        ''' <summary>
        ''' Selected is true exactly when the back color is MediumSpringGreen, so any code that
        ''' paints this button green or transparent also changes Selected.
        ''' </summary>
        Property Selected As Boolean
            Get
                Return BackColor = Color.MediumSpringGreen
            End Get
            Set(value As Boolean)
                If value = True Then
                    BackColor = Color.MediumSpringGreen
                Else
                    BackColor = Color.Transparent
                End If
            End Set
        End Property
        ''' <summary>
        ''' Handles wires this in the constructor, so it runs before handlers added later with
        ''' AddHandler, and those handlers see the already flipped value.
        ''' </summary>
        Public Sub ArmorClick(sender As Object, e As EventArgs) Handles Me.Click
            Selected = Not Selected
        End Sub
    End Class
    ''' <summary>
    ''' A panel editor for an armor's base AC, with one check box and one number box per key in
    ''' Form1.StatModsSys.
    ''' </summary>
    Public Class ACModList
        Inherits Panel
        Public val_baseAC As NumericUpDown
        ReadOnly Property BaseAC As Integer
            Get
                Return Convert.ToInt32(val_baseAC.Value)
            End Get
        End Property
        ''' <summary>
        ''' Builds a new map from each checked box's lowercased text to the number in its paired
        ''' Val_ box. Dictionary.Add throws if two checked boxes lowercase to the same text.
        ''' </summary>
        ReadOnly Property SelectedMods As Dictionary(Of String, Integer)
            Get
                Dim dict As New Dictionary(Of String, Integer)
                For Each elements As CheckBox In Controls.OfType(Of CheckBox).Where(Function(x) x.Checked)
                    Dim mXval As Integer = Convert.ToInt32(TryCast(Controls($"Val_{elements.Text.ToLower}"), NumericUpDown)?.Value)
                    dict.Add(elements.Text.ToLower, mXval)
                Next
                Return dict
            End Get
        End Property
        ''' <summary>
        ''' Rows stack downward by the number box height, and count starts at 1 for the base AC row.
        ''' </summary>
        Sub New(xml_armor As XmlArmor)
            Dim colx As Integer = 0
            Dim coly As Integer = 0
            Dim labelWidth As Integer = 55
            Dim valueWidth As Integer = 40
            Dim count As Integer = 1
            Dim lbl_baseAC As New Label With {.Text = "Base AC", .Location = New Point(colx + 5, coly), .Width = labelWidth, .Height = 20}
            val_baseAC = New NumericUpDown With {.Value = xml_armor.BaseAC, .Location = New Point(colx + 5 + labelWidth, coly), .Width = valueWidth}
            Controls.Add(lbl_baseAC)
            Controls.Add(val_baseAC)
            coly += val_baseAC.Height
            For Each xKey As String In Form1.StatModsSys.Keys
                ' The box is checked when the armor's ACMod holds the lowercased key; pval then
                ' reads that entry, otherwise it is 0.
                Dim chk As New CheckBox With {.Text = xKey.ToUpper, .Name = $"Check_{xKey}", .Checked = xml_armor.ACMod.Keys.Contains(xKey.ToLower), .Width = labelWidth, .Location = New Point(colx, coly)}
                Dim pval As Integer = If(chk.Checked, xml_armor.ACMod(xKey.ToLower), 0)
                ' A stored value of 99 is displayed as 0.
                pval = If(pval = 99, 0, pval)
                Dim numb As New NumericUpDown With {.Name = $"Val_{xKey}", .Width = valueWidth, .Location = New Point(colx + labelWidth, coly), .Value = pval}
                Controls.Add(chk)
                Controls.Add(numb)
                coly += numb.Height
                count += 1
                ' Count is never reset, so it reaches 4 only once and the layout breaks into a
                ' second column only once. With six keys, keys one to three form column one and
                ' keys four to six form column two, starting just under the base row.
                If count = 4 Then
                    colx += numb.Right
                    coly = val_baseAC.Height
                End If
            Next
            ' Height is the final y of the last column, and width is the right edge of the last
            ' added control.
            Me.Height = coly
            Width = Controls(Controls.Count - 1).Right
        End Sub
    End Class
    ''' <summary>
    ''' Shared state: the armor-bearing boxes found by the last Read_Equipment, the display being
    ''' driven, and the temporary armor button that holds the armor slot, if any.
    ''' </summary>
    Public Shared Equipment_WithAC As List(Of EquipmentBox)
    Public Shared WithEvents ACDisp As ACDisplay
    Public Shared TempArmor As Control
    ''' <summary>
    ''' Returns a deferred calculator instead of a number, so each call reflects the current ability
    ''' modifiers. Integer.Parse throws if ac is not an integer. Any child node makes the result
    ''' dynamic; with no "mod" children the sum is empty and only the base is returned.
    ''' </summary>
    Public Shared Function Equipment_DyAC(xnode As XmlElement) As Func(Of Integer)
        Dim baseval As Integer = Integer.Parse(xnode.GetAttribute("ac"))
        If xnode.HasChildNodes() Then 'Dynamic
            Dim mod_List As New List(Of Func(Of Integer))
            For Each modXml As XmlElement In xnode.SelectNodes("mod")
                Dim modxText As String = modXml.InnerText
                Dim modCap As Integer = Management.StringToInteger_Test(modXml.GetAttribute("max"), 99)
                ' Each pass declares its own modxText and modCap, so every lambda keeps its own
                ' pair. The ability modifier is read when the lambda is invoked, not when it is
                ' built. With ac 10 and one mod capped at 2, a modifier of 4 gives 12.
                Dim modx As Func(Of Integer) = Function() Math.Min(Form1.GetMod(modxText), modCap)
                mod_List.Add(modx)
            Next
            Return Function() baseval + mod_List.Sum(Function(x) x.Invoke)
        End If
        Return Function() baseval
    End Function
    ''' <summary>
    ''' Uses the same formula as Equipment_DyAC but evaluates it once, from the parmor child. With
    ''' ac 12 and two mods capped at 2 and 99, modifiers 3 and 1 give 12 + 2 + 1 = 15.
    ''' </summary>
    Public Shared Function Equipment_AC(xitemXml As XmlElement) As Integer
        Dim xpArmor As XmlElement = xitemXml.SelectSingleNode("parmor")
        Dim baseval As Integer = Integer.Parse(xpArmor.GetAttribute("ac"))
        If Not xpArmor.HasChildNodes() Then
            Return baseval
        Else
            Dim xModBonus As Integer = 0
            For Each modXml As XmlElement In xpArmor.SelectNodes("mod")
                Dim modxText As String = modXml.InnerText
                Dim modCap As Integer = Management.StringToInteger_Test(modXml.GetAttribute("max"), 99)
                Dim modValue As Integer = Form1.GetMod(modxText)
                xModBonus += Math.Min(modValue, modCap)
            Next
            Return baseval + xModBonus
        End If
    End Function
    ''' <summary>
    ''' isReady is set only after the first full read and recalculation.
    ''' </summary>
    Public Shared Sub Initialise(xdisp As ACDisplay)
        ACDisp = xdisp
        Read_Equipment()
        ACDisp.isReady = True
    End Sub

    ''' <summary>
    ''' Rebuilds Equipment_WithAC from scratch on each call, so boxes no longer on the page drop
    ''' out. A box without armor data loses a toggle only when it holds exactly three controls.
    ''' </summary>
    Public Shared Sub Read_Equipment()
        Dim xeq_list As New List(Of EquipmentBox)
        For Each eqbox As EquipmentBox In Form1.EquipmentPage_FlowControls.Controls.OfType(Of EquipmentBox)
            If eqbox.ItemInfo.PArmor Is Nothing Then
                If eqbox.Controls.Count = 3 Then
                    Remove_ACCheck(eqbox)
                End If
                Continue For
            End If
            xeq_list.Add(eqbox)
            Add_ACCheck(eqbox)
        Next
        Equipment_WithAC = xeq_list
        RecalculateAC()
    End Sub
    Public Shared Sub Remove_ACCheck(xitem As EquipmentBox)
        ' Any nonzero count converts to True.
        If xitem.Controls.OfType(Of ButtonActionAC).Count Then
            Dim xaction As ButtonActionAC = xitem.Controls.OfType(Of ButtonActionAC).ToList.First
            xitem.Controls.Remove(xaction)
            xaction.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' A box with three or more controls is treated as already having its toggle, so repeat calls
    ''' add nothing. The toggle sits 15 pixels square in the bottom-right corner.
    ''' </summary>
    Public Shared Sub Add_ACCheck(xitem As EquipmentBox)
        If xitem.Controls.Count >= 3 Then Exit Sub
        Dim xaction As New ButtonActionAC(xitem.ItemInfo.PArmor) With {.dSize = 15}
        xaction.Location = New Point(xitem.Width - xaction.Width, xitem.Height - xaction.Height)
        AddHandler xaction.Click, AddressOf Change_EquipmentArmor
        xitem.Controls.Add(xaction)
        xaction.BringToFront()
    End Sub
    ''' <summary>
    ''' Selected already holds the new state here. The "bonus" and "override" types match no case
    ''' and do nothing.
    ''' </summary>
    Public Shared Sub Change_EquipmentArmor(sender As Object, e As EventArgs)
        Dim xbutt As ButtonActionAC = sender
        Dim xbox As EquipmentBox = xbutt.Parent
        Select Case xbutt.ArmorInfo.ACtype
            Case "shield"
                Change_Shield(xbutt, xbox)
            Case "misc"
                Change_Misc(xbutt, xbox)
            Case "armor"
                Change_Armor(xbutt, xbox)
        End Select
    End Sub

    ''' <summary>
    ''' Selecting hands the box to CurrentShield, whose setter shows it and unequips every other
    ''' shield; deselecting passes Nothing and clears the slot.
    ''' </summary>
    Private Shared Sub Change_Shield(xbutt As ButtonActionAC, xbox As EquipmentBox)
        xbox.ItemInfo.PArmor.isEquipped = xbutt.Selected
        CurrentShield = If(xbutt.Selected, xbox, Nothing)
    End Sub
    Private Shared Sub Change_Misc(xbutt As ButtonActionAC, xbox As EquipmentBox)
        xbox.ItemInfo.PArmor.isEquipped = xbutt.Selected
        Set_CurrentMiscAC()
    End Sub
    Private Shared Sub Change_Armor(xbutt As ButtonActionAC, xbox As EquipmentBox)
        xbox.ItemInfo.PArmor.isEquipped = xbutt.Selected
        CurrentArmor = If(xbutt.Selected, xbox, Nothing)
    End Sub

    ''' <summary>
    ''' The getter returns the equipped shield with the highest CurrentAC, so if several are flagged
    ''' equipped, the strongest wins. The setter always resets the slot first, then shows a non-null
    ''' box and deselects all other shields.
    ''' </summary>
    Public Shared Property CurrentShield As EquipmentBox
        Get
            Dim xEqShield = Equipment_WithAC.Where(Function(e) e.ItemInfo.PArmor.ACtype = "shield" And e.ItemInfo.PArmor.isEquipped).ToList
            If xEqShield.Count = 0 Then Return Nothing
            Return xEqShield.OrderByDescending(Function(e) e.ItemInfo.PArmor.CurrentAC).ToList(0)
        End Get
        Set(xset As EquipmentBox)
            Dim xEqShield = Equipment_WithAC.Where(Function(e) e.ItemInfo.PArmor.ACtype = "shield").ToList
            ACDisp.ShieldAC = 0
            ACDisp("shield") = False
            ACDisp.PBox_Disabled("shield") = True
            If xset IsNot Nothing Then
                ACDisp.PBox_Disabled("shield") = False
                ACDisp.ShieldAC = xset.ItemInfo.PArmor.CurrentAC
                ACDisp("shield") = True
                Dim xaction As ButtonActionAC = xset.Controls.OfType(Of ButtonActionAC).ToList.FirstOrDefault
                If xaction IsNot Nothing Then xaction.Selected = True
                xEqShield.Remove(xset)
            End If
            For Each item As EquipmentBox In xEqShield
                item.ItemInfo.PArmor.isEquipped = False
                Dim xaction As ButtonActionAC = item.Controls.OfType(Of ButtonActionAC).ToList.FirstOrDefault
                If xaction IsNot Nothing Then xaction.Selected = False
            Next
        End Set
    End Property
    ''' <summary>
    ''' Misc items stack: every equipped misc item is summed instead of one being chosen. The
    ''' highlight turns on only if it was already on or the sum grew. Going from 1 to 3 lights it;
    ''' going from 3 to 2 while it is off leaves it off.
    ''' </summary>
    Public Shared Sub Set_CurrentMiscAC()
        Dim xEqMisc = Equipment_WithAC.Where(Function(e) e.ItemInfo.PArmor.ACtype = "misc" And e.ItemInfo.PArmor.isEquipped).ToList
        If xEqMisc.Count = 0 Then
            ACDisp.MiscAC = 0
            ACDisp("misc") = False
            ACDisp.PBox_Disabled("misc") = True
            Exit Sub
        Else
            For Each xMisc As EquipmentBox In xEqMisc
                Dim xaction As ButtonActionAC = xMisc.Controls.OfType(Of ButtonActionAC).ToList.FirstOrDefault
                If xaction IsNot Nothing Then xaction.Selected = True
            Next
            ACDisp.PBox_Disabled("misc") = False
            Dim prevMisc As Integer = ACDisp.MiscAC
            ACDisp.MiscAC = xEqMisc.Sum(Function(e) e.ItemInfo.PArmor.CurrentAC)
            If Not ACDisp("misc") Then ACDisp("misc") = prevMisc < ACDisp.MiscAC Else ACDisp("misc") = True
        End If
    End Sub
    ''' <summary>
    ''' Works like CurrentShield, except that an active temporary armor takes priority. Assigning
    ''' Nothing then does nothing. A box triggers a prompt: No only makes that box the single
    ''' selected toggle, and Yes clears the temporary armor and continues.
    ''' </summary>
    Public Shared Property CurrentArmor As EquipmentBox
        Get
            Dim xEqArmor = Equipment_WithAC.Where(Function(e) e.ItemInfo.PArmor.ACtype = "armor" And e.ItemInfo.PArmor.isEquipped).ToList
            If xEqArmor.Count = 0 Then Return Nothing
            Return xEqArmor.OrderByDescending(Function(e) e.ItemInfo.PArmor.CurrentAC).ToList(0)
        End Get
        Set(xset As EquipmentBox)
            Dim xEqArmor = Equipment_WithAC.Where(Function(e) e.ItemInfo.PArmor.ACtype = "armor").ToList
            If TempArmor IsNot Nothing Then
                If xset Is Nothing Then
                    Exit Property
                ElseIf Not ConfirmOverwrite_Temp() Then
                    Set_Unique(xset, xEqArmor)
                    Exit Property
                Else
                    ' TempReset takes its argument ByRef, so the shared TempArmor field itself
                    ' becomes Nothing.
                    TempReset(TempArmor)
                End If
            End If
            If xset Is Nothing Then
                ACDisp.ArmorAc.CalculateAC = Nothing
                ACDisp("armor") = False
                ACDisp.PBox_Disabled("armor") = True

            Else
                ACDisp.PBox_Disabled("armor") = False
                ' The display receives the calculator rather than a number, so later modifier
                ' changes flow through.
                ACDisp.ArmorAc.CalculateAC = xset.ItemInfo.PArmor.DynamicAC
                ACDisp("armor") = True
                Set_Unique(xset, xEqArmor)
            End If
        End Set
    End Property

    Private Shared Function ConfirmOverwrite_Temp() As Boolean
        Dim msgRes = MessageBox.Show($"Overwrite Armor effects from {TempArmor.Tag}?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Return msgRes = DialogResult.Yes
    End Function
    Private Shared Sub TempReset(ByRef xobj As Control)
        xobj.BackColor = Color.Transparent
        xobj = Nothing
    End Sub
    ''' <summary>
    ''' First throws if a box lacks a toggle. The caller's list is changed, because xset is removed
    ''' from it.
    ''' </summary>
    Public Shared Sub Set_Unique(xset As EquipmentBox, xitems As List(Of EquipmentBox))
        Dim xaction As ButtonActionAC = xset.Controls.OfType(Of ButtonActionAC).ToList.First
        xaction.Selected = True
        xitems.Remove(xset)
        For Each item In xitems
            item.ItemInfo.PArmor.isEquipped = False
            Dim xaction_O As ButtonActionAC = item.Controls.OfType(Of ButtonActionAC).ToList.First
            xaction_O.Selected = False
        Next
    End Sub

    ''' <summary>
    ''' Assigning each property to its own getter reruns the setter, which syncs the display and
    ''' toggles with the isEquipped flags. While a temporary armor is active and some armor is
    ''' equipped, this shows the overwrite prompt.
    ''' </summary>
    Public Shared Sub RecalculateAC()
        Dim xbase As XmlElement = Form1.Current_Character.CharXml.DocumentElement.SelectSingleNode("base_ac")
        ' Equipment_AC looks for a parmor child under base_ac, so the character XML must have one.
        ACDisp.BaseAC = Equipment_AC(xbase)
        CurrentShield = CurrentShield
        CurrentArmor = CurrentArmor
        Set_CurrentMiscAC()
    End Sub
    'Tempbutton click
    Public Shared Sub TempArmor_Click(sender As Object, e As EventArgs)
        Dim xButt As ButtonActionAC = sender
        If xButt.Selected Then
            ACDisp.ArmorAc.CalculateAC = xButt.ArmorInfo.DynamicAC
            ACDisp.PBox_Disabled("armor") = True
            ACDisp.PBoxes("armor").BackColor = Color.MediumSpringGreen
            ACDisp("armor") = True
            TempArmor = xButt
        ElseIf xButt Is TempArmor Then
            ' Deselecting an earlier temporary armor leaves the one shown in place.
            TempArmor = Nothing
            ' TempArmor is cleared before RecalculateAC, so the recalculation restores the
            ' equipped armor without the overwrite prompt.
            RecalculateAC()
        End If
    End Sub
    'Tempbutton click
    Public Shared Sub TempBonus_Click(sender As Object, e As EventArgs)
        Dim xButt As ButtonActionAC = sender
        If xButt.Selected Then
            ' The bonus is fixed at selection time. If DynamicAC gives 2 and modifiers then rise,
            ' deselecting still subtracts 2.
            xButt.AddedAC = xButt.ArmorInfo.DynamicAC.Invoke
            ACDisp.BonusAc += xButt.AddedAC
        Else
            ACDisp.BonusAc -= xButt.AddedAC
        End If
        RecalculateAC()
    End Sub
    'Override [Control] click
    Public Shared Sub Override_Click(sender As Object, e As EventArgs)
        Dim xButt As ButtonActionAC = sender
        If xButt.Selected Then
            Dim xLabel As Label = ACDisp.Controls("Override_text")
            If xLabel Is Nothing Then
                xLabel = New Label() With {
                    .Name = "Override_text",
                    .Font = New Font("Microsoft Sans Serif", 15)
                    }
                xLabel.Location = New Point(ACDisp.AC_val.Location.X, ACDisp.AC_val.Location.Y - 2)
                xLabel.Width = ACDisp.PBox_Misc.Right
                xLabel.Height = ACDisp.PBox_Misc.Bottom + 2
            End If
            ' The integer result is implicitly converted to text.
            xLabel.Text = xButt.ArmorInfo.DynamicAC.Invoke
            ACDisp.Controls.Add(xLabel)
            xLabel.BringToFront()
        Else
            Dim xLabel As Label = ACDisp.Controls("Override_text")
            If xLabel IsNot Nothing Then
                ACDisp.Controls.Remove(xLabel)
                xLabel.Dispose()
            End If
        End If
    End Sub
End Class
