' A user control shows one ability score from an XML node: the score, a modifier spinner and one
' row of labels for each "skill" child. Populate_Skills builds the rows and their Skills wrappers,
' and Populate_Values then reads the score, bonus, roll state, colour and modifier offset from the
' XML and refreshes every row, so rows must exist before values are loaded. Clicking the score
' block or a skill name cycles its roll state through none, adv and dis and writes the result back
' into the XML. Editing the spinner stores an offset, refreshes the rows and raises ModChanged,
' and the edit menu rebuilds everything after a dialog.
Imports System.ComponentModel

Public Class AttributeDisplay
    Public StatXml As Xml.XmlNode
    ''' <summary>
    ''' Pixel width of each modifier label; the name label in the same row starts right after it.
    ''' </summary>
    Dim SkillMod_Width = 25
    Public StatScore As Integer = 0
    ''' <summary>
    ''' Offset added to the computed modifier, set from the spinner or loaded from the modbonus
    ''' attribute; its sign picks the spinner's text colour.
    ''' </summary>
    Dim tmpmodextra As Integer = 0
    Dim list_modlabels As New List(Of Skills)


    ''' <summary>
    ''' Binds one skill's XML element to its modifier label and its clickable name label, and keeps
    ''' the label colours and text in step with the element's roll and prof attributes.
    ''' </summary>
    Private Class Skills
        Public SkillXml As Xml.XmlElement
        Public Mod_Label As Label
        Public WithEvents Name_Label As Label

        Public Sub New(xinfo As Xml.XmlNode, xmod As Label, xname As Label)
            SkillXml = xinfo
            Mod_Label = xmod
            Name_Label = xname
            ' Defaults are written into the XML itself, so later reads of roll and prof always
            ' find an attribute.
            If Me.SkillXml.Attributes("roll") Is Nothing Then
                Me.SkillXml.SetAttribute("roll", "none")
            End If
            If Me.SkillXml.Attributes("prof") Is Nothing Then
                Me.SkillXml.SetAttribute("prof", "no")
            End If

        End Sub

        ''' <summary>
        ''' Any roll value with no colour entry falls back to the system control colour.
        ''' </summary>
        Public Sub Update_RollState()
            Dim roll_val = Me.SkillXml.Attributes("roll").Value
            If Dict_NameColor.ContainsKey(roll_val) Then
                Me.Name_Label.BackColor = Dict_NameColor(roll_val)
            Else
                Me.Name_Label.BackColor = SystemColors.Control
            End If
        End Sub

        Public Sub Update_Values(mod_val As Integer)
            ' A prof value missing from Dict_ProfMult uses multiplier 1. A skill with no prof
            ' attribute got "no" from the constructor.
            Dim prof_val As String = Me.SkillXml.Attributes("prof").Value
            Dim prof_mult As Integer
            If Dict_ProfMult.ContainsKey(prof_val) Then
                prof_mult = Dict_ProfMult(prof_val)
            Else
                prof_mult = 1
            End If
            ' Sum of stat modifier, proficiency times multiplier, and the bonus attribute text
            ' taken as a number; e.g. modifier 3, proficiency 2, prof "exp" (multiplier 2), bonus
            ' "1" gives 3 + 4 + 1 = 8.
            Me.Mod_Label.Text = mod_val + Form1.Current_Character.Proficiency * prof_mult + Me.SkillXml.Attributes("bonus").Value
            If Dict_ModTextColor.ContainsKey(prof_val) Then
                Me.Mod_Label.ForeColor = Dict_ModTextColor(prof_val)
            Else
                Me.Mod_Label.ForeColor = Color.Black
            End If
            If Dict_ModBackColor.ContainsKey(prof_val) Then
                Me.Mod_Label.BackColor = Dict_ModBackColor(prof_val)
            Else
                Me.Mod_Label.BackColor = Color.White
            End If
        End Sub
        ''' <summary>
        ''' A roll value outside the three known states becomes "none", because newrollstate starts
        ''' there and no branch changes it.
        ''' </summary>
        Private Sub RollStateChanged(sender As Object, e As EventArgs) Handles Name_Label.Click
            Dim roll_val = Me.SkillXml.Attributes("roll").Value
            Dim newrollstate = "none"
            If roll_val = "none" Then
                newrollstate = "adv"
            ElseIf roll_val = "adv" Then
                newrollstate = "dis"
            ElseIf roll_val = "dis" Then
                newrollstate = "none"
            End If
            Me.SkillXml.SetAttribute("roll", newrollstate)
            Me.Update_RollState()
        End Sub

    End Class

    Public Class StatScoreDisplay
        Public ScoreXml As Xml.XmlElement
        Private WithEvents Label_Bkg As Label
        Private WithEvents Label_MainText As Label
        Private WithEvents Label_ScoreText As Label
        Public Sub New(xinfo As Xml.XmlElement)
            Me.ScoreXml = xinfo
        End Sub
    End Class

    ''' <summary>
    ''' These shared tables are keyed by the attribute strings stored in the XML, and every instance
    ''' uses them.
    ''' </summary>
    Public Shared Dict_NameColor As New Dictionary(Of String, Color) From {
        {"none", SystemColors.Control},
        {"adv", Color.MediumSpringGreen},
        {"dis", Color.IndianRed}}

    Public Shared Dict_ModBackColor As New Dictionary(Of String, Color) From {
        {"yes", Color.Black},
        {"exp", Color.Gold},
        {"no", Color.White}}

    Public Shared Dict_ModTextColor As New Dictionary(Of String, Color) From {
        {"yes", Color.White},
        {"exp", Color.Black},
        {"no", Color.Black}}

    ''' <summary>
    ''' Proficiency multipliers: "no" adds nothing, "yes" adds proficiency once, "exp" adds it
    ''' twice.
    ''' </summary>
    Public Shared Dict_ProfMult As New Dictionary(Of String, Integer) From {
        {"yes", 1},
        {"exp", 2},
        {"no", 0}}

    ''' <summary>
    ''' Floor rounds toward negative values, so odd scores below 10 drop a step; e.g. 15 gives 2.5,
    ''' then 2, and 9 gives -0.5, then -1.
    ''' </summary>
    Public Shared Function Score_to_Mod(xscore As Integer)
        Return Math.Floor((xscore - 10) / 2)
    End Function

    ''' <summary>
    ''' Combined modifier shown in the spinner and passed to skill rows; e.g. score 14 (modifier 2)
    ''' with offset 1 gives 3.
    ''' </summary>
    Public ReadOnly Property StatMod As Integer
        Get
            Return Score_to_Mod(Me.StatScore) + Me.tmpmodextra
        End Get
    End Property

    ''' <summary>
    ''' Blue for a positive offset, red for a negative one, black when the spinner matches the
    ''' computed modifier.
    ''' </summary>
    Private ReadOnly Property StatMod_Color As Color
        Get
            Dim tmpcolor As Color
            If Me.tmpmodextra > 0 Then
                tmpcolor = Color.Blue
            ElseIf Me.tmpmodextra < 0 Then
                tmpcolor = Color.Red
            Else
                tmpcolor = Color.Black
            End If
            Return tmpcolor
        End Get
    End Property
    Public Event ModChanged(sender As Object, e As EventArgs)

    ''' <summary>
    ''' Only the heading is set here; skill rows and values appear after Populate_Skills and
    ''' Populate_Values run.
    ''' </summary>
    Sub New(xinfo As Xml.XmlNode)
        InitializeComponent()
        Me.StatXml = xinfo
        Me.Label_Main.Text = Me.StatXml.Name.ToUpper
    End Sub

    ''' <summary>
    ''' Label_Main.Tag holds the current roll state, which the score click handler reads to pick the
    ''' next state.
    ''' </summary>
    Private Sub ScoreColorChange(xcol As Color, xtag As String)
        Me.Label1.BackColor = xcol
        Me.Label_Score.BackColor = xcol
        Me.Label_Main.BackColor = xcol
        Me.Label_Main.Tag = xtag
    End Sub

    Private Sub Val_Mod_ValueChanged(sender As Object, e As EventArgs) Handles Val_Mod.ValueChanged
        ' The offset is the spinner value minus the computed modifier; e.g. score 12 (modifier 1)
        ' and spinner 3 store modbonus 2 on the score element.
        tmpmodextra = Me.Val_Mod.Value - AttributeDisplay.Score_to_Mod(Me.StatScore)
        DirectCast(Me.StatXml.SelectSingleNode("score"), Xml.XmlElement).SetAttribute("modbonus", tmpmodextra)
        Me.Val_Mod.ForeColor = Me.StatMod_Color
        For Each tmpskillstruct In Me.list_modlabels
            tmpskillstruct.Update_Values(Me.StatMod)
        Next
        RaiseEvent ModChanged(Me, e)
    End Sub

    ''' <summary>
    ''' Rows stack downward: each row is 12% of the control's height, and padding moves past it plus
    ''' a 1-pixel gap.
    ''' </summary>
    Public Sub Populate_Skills()
        Dim padding As Integer = 0
        'Find all skill nodes
        For Each tmpskill As Xml.XmlNode In Me.StatXml.SelectNodes("skill")
            Dim tmpskillname = tmpskill.InnerText
            Dim tmplabel_mod As New Label With {
                .Text = "0",
                .Name = String.Format("Button_mod_{0}", tmpskillname),
                .Font = New Font("Microsoft Sans Serif", 8.25),
                .TextAlign = ContentAlignment.MiddleCenter,
                .Width = Me.SkillMod_Width,
                .Height = Me.Height * 0.12,
                .BackColor = Color.White,
                .Location = New Point(0, padding)
            }
            Dim tmplabel_name As New Label With {
                .Text = tmpskillname,
                .Name = String.Format("Button_label_{0}", tmpskillname),
                .Font = New Font("Microsoft Sans Serif", 8.25),
                .Width = Me.Panel1.Width - tmplabel_mod.Right - 4,
                .Height = Me.Height * 0.12,
                .BackColor = SystemColors.Control,
                .Location = New Point(tmplabel_mod.Width, padding)
            }
            Me.Panel1.Controls.Add(tmplabel_mod)
            Me.Panel1.Controls.Add(tmplabel_name)

            ' Keeping the wrapper in list_modlabels lets later refreshes reach this row, and its
            ' WithEvents name label carries the click handler.
            Dim tmpskillstruct As New Skills(tmpskill, tmplabel_mod, tmplabel_name)
            Me.list_modlabels.Add(tmpskillstruct)
            padding += tmplabel_mod.Height + 1
        Next
    End Sub

    Public Sub Populate_Values()
        'Update the score
        Me.StatScore = Me.StatXml.SelectSingleNode("score").InnerText
        Me.StatScore += Me.StatXml.SelectSingleNode("score").Attributes("bonus").Value
        Label_Score.Text = Me.StatScore

        'Get roll state
        Dim rollstate = Me.StatXml.SelectSingleNode("score").Attributes("roll").Value
        Dim tmpcol As Color
        If AttributeDisplay.Dict_NameColor.ContainsKey(rollstate) Then
            tmpcol = AttributeDisplay.Dict_NameColor(rollstate)
        Else
            tmpcol = SystemColors.Control
        End If
        Me.ScoreColorChange(tmpcol, rollstate)
        ' The control's background comes from the integer ARGB value in the colcode attribute.
        Me.BackColor = Color.FromArgb(Me.StatXml.Attributes("colcode").Value)

        'Get mod from skills
        If Not (Me.StatXml.SelectSingleNode("score").Attributes("modbonus") Is Nothing) Then
            Me.tmpmodextra = Me.StatXml.SelectSingleNode("score").Attributes("modbonus").Value
        End If
        ' The spinner shows the combined modifier, not the bare one from Score_to_Mod.
        Me.Val_Mod.Value = Me.StatMod


        For Each tmpskillstruct In Me.list_modlabels
            tmpskillstruct.Update_RollState()
            tmpskillstruct.Update_Values(Me.StatMod)
        Next
    End Sub

    ''' <summary>
    ''' After the editor dialog closes, the rows and values are rebuilt from StatXml, so changes
    ''' made there show up.
    ''' </summary>
    Private Sub ViewAllEditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewAllEditToolStripMenuItem.Click
        Using sd = New AttributeEditor(Me.StatXml)
            sd.ShowDialog()
        End Using
        ' Old skill rows are disposed and removed so Populate_Skills can lay them out again from
        ' the top.
        For Each tmpskillstruct In Me.list_modlabels
            tmpskillstruct.Mod_Label.Dispose()
            tmpskillstruct.Name_Label.Dispose()
        Next
        Me.list_modlabels.Clear()
        Me.Panel1.Controls.Clear()
        Me.Populate_Skills()
        Me.Populate_Values()
    End Sub

    ''' <summary>
    ''' Unlike the skill click, a tag other than the three known states passes through the chain
    ''' unchanged.
    ''' </summary>
    Private Sub Label_ScoreBlock_Click(sender As Object, e As EventArgs) Handles Label_Main.Click, Label_Score.Click, Label1.Click
        'Cycle through the advantage states
        Dim newrollstate = Me.Label_Main.Tag
        If newrollstate = "none" Then
            newrollstate = "adv"
        ElseIf newrollstate = "adv" Then
            newrollstate = "dis"
        ElseIf newrollstate = "dis" Then
            newrollstate = "none"
        End If

        ' Storing the state on the score element lets Populate_Values restore its colour and tag
        ' on the next load.
        DirectCast(Me.StatXml.SelectSingleNode("score"), Xml.XmlElement).SetAttribute("roll", newrollstate)
        Dim tmpcol As Color
        If AttributeDisplay.Dict_NameColor.ContainsKey(newrollstate) Then
            tmpcol = AttributeDisplay.Dict_NameColor(newrollstate)
        Else
            tmpcol = SystemColors.Control
        End If
        Me.ScoreColorChange(tmpcol, newrollstate)
    End Sub


End Class
