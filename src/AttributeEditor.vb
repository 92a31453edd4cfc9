' Edits one ability-score XML element in place: its score child (base value as text, with bonus,
' roll and optional modbonus attributes), its colour code and its skill children. Load builds one
' row of controls per skill through Initialise_Skills, and then Populate_Values copies the XML
' into the controls. After that, every change handler writes straight back into StatXml and passes
' the new modifier to each Skills row. Reset and the Edit/Done text mode tear the rows down,
' rewrite the skill nodes and rebuild them with the same two calls in the same order.
Imports DND_HP.AttributeDisplay
Partial Public Class AttributeEditor
    Inherits Form
    ''' <summary>
    ''' Edited in place, since every change is written straight into this element, so closing the
    ''' form is all Save needs to do.
    ''' </summary>
    Public StatXml As Xml.XmlElement
    ''' <summary>
    ''' Deep copy taken before any edit; Reset copies back only its skill nodes, so score changes
    ''' are kept.
    ''' </summary>
    Public BkupXml As Xml.XmlElement
    ''' <summary>
    ''' One entry per skill row, in skill-node order; it is empty during text edit mode, so value
    ''' changes then update no rows.
    ''' </summary>
    Private list_skills As New List(Of Skills)
    Public Sub New(xinfo As Xml.XmlElement)
        InitializeComponent()
        StatXml = xinfo
        Label_Main.Text = StatXml.Name.ToUpper
        ' Crude Clone
        BkupXml = xinfo.Clone()
    End Sub

    Private Sub AttributeEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim h = Label_ScoreRoll.Bottom
        ' Centres the 30-pixel stat roll button under Label_ScoreRoll: half the label width minus
        ' half the button width.
        Dim l As Integer = Label_ScoreRoll.Left + Label_ScoreRoll.Width / 2 - 15

        ' This Name is how Populate_Values finds the button again in Panel3.
        Dim roll_b_stat As New RollButton With {.Location = New Point(l, h), .Name = "RollButton_Stat"}
        Panel3.Controls.Add(roll_b_stat)
        ' RollButton's own Click handler has already cycled Tag, so this stores the new state.
        AddHandler roll_b_stat.Click, Sub() DirectCast(StatXml.SelectSingleNode("score"), Xml.XmlElement).SetAttribute("roll", roll_b_stat.Tag)

        Initialise_Skills()
        Populate_Values()
    End Sub

    Private Sub Initialise_Skills()
        Dim li_skill_xml As Xml.XmlNodeList = StatXml.SelectNodes("skill")
        Dim h As Integer = 0
        ' Columns are placed from the previous control's right edge, with widths as fractions of
        ' the panel; for a 500-pixel panel the gap is 10, the numeric box 69 and the label 265
        ' pixels.
        Dim xspace = 0.02 * Panel_skills.Width
        Dim vedge = 3

        For Each x In li_skill_xml
            Dim currName As String = x.InnerText
            Dim bt0 As New ProfButton With {.Location = New Point(0, h), .Name = $"Button_prof_{currName}"}
            Dim val0 As New ModNumeric With {.Location = New Point(bt0.Right + xspace, h), .Name = $"Val_mod_{currName}", .Width = 0.1389 * Panel_skills.Width}
            Dim lb1 As New Label With {.Text = currName, .Location = New Point(val0.Right + 1, h + vedge), .Name = $"Label_skill_{currName}", .Font = New Font("Microsoft Sans Serif", 13.5), .Height = 24, .Width = 0.53 * Panel_skills.Width, .BackColor = SystemColors.Control}
            Dim bt2 As New RollButton With {.Location = New Point(lb1.Right + xspace, h), .Name = $"Button_roll_{currName}"}

            ' Assigning the controls to the WithEvents fields wires the Skills handlers.
            Dim newskills As New Skills(x) With {.Button_profstate = bt0, .Button_rollstate = bt2, .Label_Name = lb1, .Val_ModValue = val0}

            Panel_skills.Controls.AddRange(newskills.Objs.ToArray)
            list_skills.Add(newskills)
            ' Each row is at least 32 pixels tall, so the 30-pixel buttons never overlap the next
            ' row.
            h += Math.Max(32, val0.Height)
        Next
    End Sub

    Private Sub Populate_Values()
        ' The bonus is read first: setting Val_ScoreBase writes Val_ScoreBonus into the sheet.
        Dim scorebonus = StatXml.SelectSingleNode("score").Attributes("bonus").Value
        Val_ScoreBase.Value = StatXml.SelectSingleNode("score").InnerText
        Val_ScoreBonus.Value = scorebonus
        Label_ModBase.Text = Score_to_Mod(Val_ScoreBase.Value + Val_ScoreBonus.Value)
        ' colcode holds a whole ARGB integer, as written by Label16_Click.
        Me.BackColor = Color.FromArgb(StatXml.Attributes("colcode").Value)
        With DirectCast(Panel3.Controls("RollButton_Stat"), RollButton)
            .Tag = StatXml.SelectSingleNode("score").Attributes("roll").Value
            .BackColor = Dict_NameColor.Item(.Tag)

            ' modbonus is optional; when it is absent, Val_ModBonus keeps its current value.
            If StatXml.SelectSingleNode("score").Attributes("modbonus") IsNot Nothing Then Val_ModBonus.Value = StatXml.SelectSingleNode("score").Attributes("modbonus").Value
        End With

        ' Each row takes its prof and roll states first, then its number from Val_ModBonus plus
        ' the base modifier.
        For Each skill In list_skills
            skill.Update_State()
            skill.Update_Values(Val_ModBonus.Value + Label_ModBase.Text)
        Next
    End Sub

    Private Sub Val_ScoreBase_ValueChanged(sender As Object, e As EventArgs) Handles Val_ScoreBase.ValueChanged, Val_ScoreBonus.ValueChanged
        ' Returns while StatXml is still unset, as when InitializeComponent sets values in the
        ' constructor.
        If StatXml Is Nothing Then Return

        ' Handles both score boxes: the modifier comes from their sum, then both values go back
        ' into the score element and every row is refreshed.
        Label_ModBase.Text = Score_to_Mod(Val_ScoreBase.Value + Val_ScoreBonus.Value)
        StatXml.SelectSingleNode("score").InnerText = Val_ScoreBase.Value
        DirectCast(StatXml.SelectSingleNode("score"), Xml.XmlElement).SetAttribute("bonus", Val_ScoreBonus.Value)

        For Each skill In list_skills
            skill.Update_Values(Val_ModBonus.Value + Label_ModBase.Text)
        Next
    End Sub

    Private Sub Val_ModBonus_ValueChanged(sender As Object, e As EventArgs) Handles Val_ModBonus.ValueChanged
        If StatXml Is Nothing Then Return
        DirectCast(StatXml.SelectSingleNode("score"), Xml.XmlElement).SetAttribute("modbonus", Val_ModBonus.Value)

        For Each skill In list_skills
            skill.Update_Values(Val_ModBonus.Value + Label_ModBase.Text)
        Next
    End Sub

    Private Sub Button_Reset_Click(sender As Object, e As EventArgs) Handles Button_Reset.Click
        Dim x_old = StatXml.SelectNodes("skill")
        ' Skill nodes are replaced with clones from the backup, so the backup stays whole for
        ' later resets; the restored skills are appended after any other children.
        For Each x As Xml.XmlNode In x_old
            StatXml.RemoveChild(x)
        Next
        Dim x_new = BkupXml.SelectNodes("skill")
        For Each x As Xml.XmlNode In x_new
            StatXml.AppendChild(x.Clone())
        Next
        For Each skill In list_skills
            ' Each row's controls and the fonts made for its label and numeric box are disposed
            ' before the panel is cleared and rebuilt.
            skill.Objs.ForEach(Sub(c) c.Dispose())
            skill.Label_Name.Font.Dispose()
            skill.Val_ModValue.Font.Dispose()
        Next
        Panel_skills.Controls.Clear()
        list_skills.Clear()
        Initialise_Skills()
        Populate_Values()
    End Sub

    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        Me.Close()
    End Sub

    Private Sub Edit_Click(sender As Object, e As EventArgs) Handles Label_EditButton.Click
        Select Case Label_EditButton.Text
            Case "Edit"
                Label_EditButton.Text = "Done"
                SkillEditMode()
            Case "Done"
                Label_EditButton.Text = "Edit"
                SkillListUpdate()
        End Select
    End Sub

    Private Sub SkillEditMode()
        Label12.Visible = True
        Label17.Visible = False
        Label18.Visible = False
        ' Save and Reset stay disabled until Done rebuilds the rows.
        Button_Save.Enabled = False
        Button_Reset.Enabled = False

        For Each skill In list_skills
            skill.Objs.ForEach(Sub(c) c.Dispose())
            skill.Label_Name.Font.Dispose()
            skill.Val_ModValue.Font.Dispose()
        Next
        Panel_skills.Controls.Clear()
        Dim tb As New RichTextBox With {.Font = New Font("Microsoft Sans Serif", 13.5), .Dock = DockStyle.Fill}
        Panel_skills.Controls.Add(tb)

        For Each skill In list_skills
            ' One skill name per line, in row order; this text becomes the new skill list on Done.
            tb.AppendText($"{skill.SkillXml.InnerText}{vbCrLf}")
        Next
        list_skills.Clear()
    End Sub

    Private Sub SkillListUpdate()
        Label12.Visible = False
        Label17.Visible = True
        Label18.Visible = True
        Button_Save.Enabled = True
        Button_Reset.Enabled = True
        ' After SkillEditMode the text box is the only control in the panel.
        Dim tb As RichTextBox = Panel_skills.Controls(0)

        Dim x_old = StatXml.SelectNodes("skill")   ' All the skills
        ' The map is built before removal, so kept skills retain their prof, roll and bonus; two
        ' skill nodes with the same text make ToDictionary throw.
        Dim skillDict = x_old.Cast(Of Xml.XmlElement).ToDictionary(Function(node) node.InnerText, Function(node) node)
        For Each x As Xml.XmlNode In x_old  ' Removing them
            StatXml.RemoveChild(x)
        Next

        ' Line order becomes node order, and a name missing from the text is dropped; a repeated
        ' name moves the same node to its last position, leaving one copy.
        For Each skill In tb.Lines
            ' Only empty lines are skipped, so a line of spaces becomes a skill name.
            If String.IsNullOrEmpty(skill) Then Continue For
            If skillDict.Keys.Contains(skill) Then

                StatXml.AppendChild(skillDict(skill))
            Else
                ' Create skill node
                Dim x = StatXml.ParentNode.ParentNode.OwnerDocument.CreateElement("skill")
                x.SetAttribute("prof", "no")  'no, yes, exp
                x.SetAttribute("roll", "none")    'none, adv, dis
                ' The element comes from the owner document of StatXml's grandparent. A zero bonus
                ' is needed because Update_Values reads it and Skills defaults only roll and prof.
                x.SetAttribute("bonus", 0)
                x.InnerText = skill

                StatXml.AppendChild(x)
            End If
        Next

        Panel_skills.Controls.Clear()
        ' The font given to the box is disposed separately, after the box.
        tb.Dispose()
        tb.Font.Dispose()

        Initialise_Skills()
        Populate_Values()
    End Sub

    Private Sub Label16_Click(sender As Object, e As EventArgs) Handles Label16.Click
        Dim bckcol = Color.FromArgb(StatXml.Attributes("colcode").Value)
        Dim nwcol = Form1.SheetColObj.AskInput(bckcol)
        StatXml.SetAttribute("colcode", nwcol.ToArgb())
        Me.BackColor = nwcol
    End Sub

    ' Buttons
    Private Class RollButton
        Inherits Button

        Public Sub New()
            Text = ""
            Width = 30
            Height = 30
            Tag = "none"    ' None, Adv, Dis
            BackColor = SystemColors.Control
            AddHandler Me.Click, AddressOf RollStateChanged
        End Sub

        ''' <summary>
        ''' Cycles none, adv, dis and back to none. It is added in the constructor, so it runs
        ''' before any Click handler added later, and those handlers read the new Tag.
        ''' </summary>
        Public Sub RollStateChanged(sender As Object, e As EventArgs)
            If sender.Tag = "none" Then
                sender.Tag = "adv"
            ElseIf sender.Tag = "adv" Then
                sender.Tag = "dis"
            ElseIf sender.Tag = "dis" Then
                sender.Tag = "none"
            End If

            sender.BackColor = Dict_NameColor(sender.Tag)
        End Sub
    End Class
    Private Class ProfButton
        Inherits Button

        Public Sub New()
            Text = ""
            Width = 30
            Height = 30
            Tag = "no"
            BackColor = Color.White
            AddHandler Me.Click, AddressOf ProfStateChanged
        End Sub

        ''' <summary>
        ''' Cycles no, yes, exp and back to no, recolouring from Dict_ModBackColor; it runs ahead of
        ''' outside Click handlers.
        ''' </summary>
        Public Sub ProfStateChanged(sender As Object, e As EventArgs)
            If sender.Tag = "no" Then
                sender.Tag = "yes"
            ElseIf sender.Tag = "yes" Then
                sender.Tag = "exp"
            ElseIf sender.Tag = "exp" Then
                sender.Tag = "no"
            End If

            sender.BackColor = Dict_ModBackColor(sender.Tag)
        End Sub
    End Class
    Private Class ModNumeric
        Inherits NumericUpDown
        ''' <summary>
        ''' BaseValue is the computed modifier; BonusValue is what the user added on top, rederived
        ''' from Value on every change.
        ''' </summary>
        Public BaseValue = 0
        Public BonusValue = 0

        Public Sub New()
            ' Setting Value outside -100 to 100 raises ArgumentOutOfRangeException, so computed
            ' totals must stay within this range.
            Maximum = 100
            Minimum = -100
            Font = New Font("Microsoft Sans Serif", 13.5)
            TextAlign = HorizontalAlignment.Right

            AddHandler Me.ValueChanged, AddressOf ModValueChanged
        End Sub

        Private Sub ModValueChanged(sender As Object, e As EventArgs)
            BonusValue = Value - BaseValue

            ' The colour shows the bonus sign: with a base of 7, 8 is blue, 6 is red and 7 is
            ' black.
            If BonusValue > 0 Then
                Me.ForeColor = Color.Blue
            ElseIf BonusValue < 0 Then
                Me.ForeColor = Color.Red
            Else
                Me.ForeColor = Color.Black
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Binds one skill node to its row of controls and keeps the two in step.
    ''' </summary>
    Private Class Skills
        Public SkillXml As Xml.XmlElement
        ' Prof+Bonus -> Total
        ' Bonus Ind ++ color grp
        Public WithEvents Button_profstate As ProfButton
        Public WithEvents Val_ModValue As ModNumeric
        Public Label_Name As Label
        Public WithEvents Button_rollstate As RollButton

        Public Sub New(xinfo As Xml.XmlElement)
            SkillXml = xinfo
            If SkillXml.Attributes("roll") Is Nothing Then SkillXml.SetAttribute("roll", "none")
            If SkillXml.Attributes("prof") Is Nothing Then SkillXml.SetAttribute("prof", "no")
        End Sub

        Public ReadOnly Property Objs As List(Of Control)
            Get
                ' A new list on each call, in left-to-right row order.
                Return New List(Of Control) From {Button_profstate, Val_ModValue, Label_Name, Button_rollstate}
            End Get
        End Property

        Public Sub Update_State()
            Dim currroll = SkillXml.Attributes("roll").Value
            Dim currprof = SkillXml.Attributes("prof").Value

            Button_profstate.Tag = currprof
            ' Unknown prof or roll values fall back to the buttons' default colours.
            Button_profstate.BackColor = If(Dict_ModBackColor.ContainsKey(currprof), Dict_ModBackColor(currprof), Color.White)

            Button_rollstate.Tag = currroll
            Button_rollstate.BackColor = If(Dict_NameColor.ContainsKey(currroll), Dict_NameColor(currroll), SystemColors.Control)
        End Sub

        ' BASE VALUE
        Public Sub Update_Values(xmod As Integer)
            Dim Current_Prof = SkillXml.Attributes("prof").Value
            Dim Prof_Multiplier As Integer = If(Dict_ProfMult.ContainsKey(Current_Prof), Dict_ProfMult(Current_Prof), 1)

            ' With xmod 3, Proficiency 2 and a multiplier of 2, BaseValue is 7; an unknown prof
            ' value counts as multiplier 1.
            Val_ModValue.BaseValue = xmod + Form1.Current_Character.Proficiency * Prof_Multiplier

            ' BaseValue must be set first, because the ValueChanged handlers derive BonusValue
            ' from it and write it to the bonus attribute. A stored bonus of 1 shows 8 and writes
            ' 1 back.
            Val_ModValue.Value = Val_ModValue.BaseValue + SkillXml.Attributes("bonus").Value
        End Sub


        ''' <summary>
        ''' ProfButton has already cycled Tag, so targ is the new state while the XML still holds
        ''' the old one.
        ''' </summary>
        Private Sub ProfStateChanged(sender As Object, e As EventArgs) Handles Button_profstate.Click
            Dim targ = sender.Tag
            Dim currprof = SkillXml.Attributes("prof").Value

            Dim Prof_Multiplier_Initial As Integer = If(Dict_ProfMult.ContainsKey(currprof), Dict_ProfMult(currprof), 1)
            Dim Prof_Multiplier_Target As Integer = If(Dict_ProfMult.ContainsKey(targ), Dict_ProfMult(targ), 1)

            SkillXml.SetAttribute("prof", targ)
            Dim tempbonus = Val_ModValue.BonusValue
            ' Only the proficiency share of BaseValue is swapped, keeping xmod and the user's
            ' bonus: with Proficiency 2 going from multiplier 1 to 2, a base of 5 becomes 7 and a
            ' bonus of 1 shows 8.
            Val_ModValue.BaseValue -= Form1.Current_Character.Proficiency * Prof_Multiplier_Initial
            Val_ModValue.BaseValue += Form1.Current_Character.Proficiency * Prof_Multiplier_Target
            Val_ModValue.Value = Val_ModValue.BaseValue + tempbonus
        End Sub
        Private Sub ModValueChanged(sender As Object, e As EventArgs) Handles Val_ModValue.ValueChanged
            ' Runs after ModNumeric's own handler, so BonusValue is already current.
            SkillXml.SetAttribute("bonus", Val_ModValue.BonusValue)
        End Sub

        Private Sub RollStateChanged(sender As Object, e As EventArgs) Handles Button_rollstate.Click
            ' RollButton's own handler has already advanced Tag.
            SkillXml.SetAttribute("roll", sender.Tag)
        End Sub

    End Class
End Class
