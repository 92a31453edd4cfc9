' Links the basic-info controls of a SpellEditor to the XmlSpell behind its current spell. Every
' property works in two directions chosen by isReady: while false, getters read the XML and
' setters fill the controls; once true, getters read the controls and setters write the XML. The
' constructor wires the cantrip and level handlers, runs ReadBasic to load the XML into the
' controls, wires the colour and cast-time handlers, then sets isReady. After that, calling
' ReadBasic again copies the controls back into the XML.
Imports System.Drawing
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TextBox

Public Class SpellEditor_Basicinfo
    Public WithEvents SpellEditor As SpellEditor
    Public BoxInfo As XmlSpell
    ''' <summary>
    ''' Direction switch for every property below; it stays False during the constructor's ReadBasic
    ''' so that pass loads the controls.
    ''' </summary>
    Public isReady As Boolean = False
    Public Sub New(xeditor As SpellEditor)
        SpellEditor = xeditor
        BoxInfo = SpellEditor.Current_Spell.BoxInfo
        ' Wired before ReadBasic, so loading the cantrip flag and level into the controls can
        ' already run ToggleCantrip and ChangeLevel, setting the level range and the scaling
        ' title.
        AddHandler SpellEditor.Check_isCantrip.CheckedChanged, AddressOf ToggleCantrip
        AddHandler SpellEditor.Val_spelllevel.ValueChanged, AddressOf ChangeLevel
        ReadBasic()
        AddHandler SpellEditor.ColorButton.Click, AddressOf ColorButton_Click
        AddHandler SpellEditor.Option_casttime.SelectedIndexChanged, AddressOf Option_casttime_SelectedIndexChanged
        isReady = True
    End Sub
    '#######################################
    Public Property isCantrip As Boolean
        Get
            If isReady Then
                Return SpellEditor.Check_isCantrip.Checked
            Else
                Return BoxInfo.isCantrip
            End If
        End Get
        Set(value As Boolean)
            If isReady Then
                ' Once ready, a cantrip is stored as level "0" and any other spell as the
                ' spinner's level, so the level element carries the cantrip state.
                BoxInfo.Xml_level = If(value = True, "0", SpellEditor.Val_spelllevel.Value)
            Else
                SpellEditor.Check_isCantrip.Checked = value
            End If
        End Set
    End Property
    Public Property SpellEditor_Color As Color
        Get
            If isReady Then
                Return SpellEditor.ColorButton.BackColor
            Else
                Return BoxInfo.BoxCol
            End If
        End Get
        Set(xcol As Color)
            If isReady Then
                BoxInfo.BoxCol = xcol
            Else
                SpellEditor.SpellEditor_Name.BackColor = xcol
                SpellEditor.ColorButton.BackColor = xcol
                ' Only DiceText children of the dice tray take the colour here, while
                ' ColorButton_Click recolours ActionText children.
                For Each ctrl As DiceText In SpellEditor.Flow_DiceTray.Controls.OfType(Of DiceText)
                    ctrl.DiceCol = xcol
                Next
            End If
        End Set
    End Property
    Public Property SpellEditor_Components As String
        Get
            If isReady Then
                Dim xreturn As String = ""
                ' Checked item texts are joined with no separator, so items "A" and "C" checked
                ' give "AC". The setter reverses this by ticking each item whose text the string
                ' contains.
                For Each k As String In SpellEditor.CheckList_components.CheckedItems
                    xreturn += k
                Next
                Return xreturn
            Else
                Return BoxInfo.Xml_Component
            End If
        End Get
        Set(xcomp As String)
            ' The tick boxes are refreshed in both states; only once ready is the XML also
            ' written.
            If isReady Then
                BoxInfo.Xml_Component = xcomp
            End If
            For i As Integer = 0 To SpellEditor.CheckList_components.Items.Count - 1
                If xcomp.Contains(SpellEditor.CheckList_components.Items(i)) Then
                    SpellEditor.CheckList_components.SetItemChecked(i, True)
                Else
                    SpellEditor.CheckList_components.SetItemChecked(i, False)
                End If
            Next
        End Set
    End Property
    Public Property SpellEditor_NameTitle As String
        Get
            If isReady Then
                Return SpellEditor.SpellEditor_Name.Text
            Else
                ' An empty spell slot shows "Empty Slot" instead of its stored name.
                Return If(SpellEditor.Current_Spell.isEmpty, "Empty Slot", BoxInfo.BoxName)
            End If
        End Get
        Set(xname As String)
            If isReady Then
                BoxInfo.BoxName = xname
            Else
                SpellEditor.SpellEditor_Name.Text = xname
            End If
        End Set
    End Property
    Public Property SpellEditor_Duration As String
        Get
            If isReady Then
                Return SpellEditor.Text_duration.Text
            Else
                Return BoxInfo.Xml_Duration
            End If
        End Get
        Set(xval As String)
            If isReady Then
                BoxInfo.Xml_Duration = xval
            Else
                SpellEditor.Text_duration.Text = xval
            End If
        End Set
    End Property
    Public Property SpellEditor_Castinfo As String
        Get
            If isReady Then
                ' Lines are stored joined by "^" and split again on load, so lines "a" and "b"
                ' round-trip through "a^b".
                Return String.Join("^", SpellEditor.RichText_Castinfo.Lines)
            Else
                Return BoxInfo.Xml_CastInfo
            End If
        End Get
        Set(xval As String)
            If isReady Then
                BoxInfo.Xml_CastInfo = xval
            Else
                SpellEditor.RichText_Castinfo.Text = xval.Replace("^", vbNewLine)
            End If
        End Set
    End Property
    Public Property SpellEditor_Long As String
        Get
            If isReady Then
                Return SpellEditor.RichText_Long.Text
            Else
                Return BoxInfo.Xml_Long
            End If
        End Get
        Set(xval As String)
            If isReady Then
                BoxInfo.Xml_Long = xval
            Else
                SpellEditor.RichText_Long.Text = xval
            End If
        End Set
    End Property
    Public Property SpellEditor_Level As Integer
        Get
            If isReady Then
                Return SpellEditor.Val_spelllevel.Value
            Else
                Return BoxInfo.Xml_level
            End If
        End Get
        Set(xval As Integer)
            If isReady Then
                BoxInfo.Xml_level = xval
            Else
                SpellEditor.Val_spelllevel.Value = xval
            End If
        End Set
    End Property
    Public Property SpellEditor_Concentration As Boolean
        Get
            If isReady Then
                Return SpellEditor.Check_Concentration.Checked
            Else
                Return BoxInfo.Xml_Concentration
            End If
        End Get
        Set(xval As Boolean)
            If isReady Then
                BoxInfo.Xml_Concentration = xval
            Else
                SpellEditor.Check_Concentration.Checked = xval
            End If
        End Set
    End Property
    Public Property whichCasttime As String
        Get
            If isReady Then
                ' Choosing "Other" makes the free-text box the cast time; any listed item is
                ' returned as it is.
                Return If(SpellEditor.Option_casttime.SelectedItem = "Other", SpellEditor.Text_casttimeother.Text, SpellEditor.Option_casttime.SelectedItem)
            Else
                Return BoxInfo.Xml_CastTime
            End If
        End Get
        Set(xval As String)
            ' Updates the controls in both states. A listed value is selected and the free-text
            ' box is cleared and locked; anything else selects "Other" and puts the value in the
            ' unlocked box.
            If SpellEditor.Option_casttime.Items.Contains(xval) Then
                SpellEditor.Option_casttime.SelectedItem = xval
                SpellEditor.Text_casttimeother.Enabled = False
                SpellEditor.Text_casttimeother.Text = ""
            Else
                SpellEditor.Option_casttime.SelectedItem = "Other"
                SpellEditor.Text_casttimeother.Enabled = True
                SpellEditor.Text_casttimeother.Text = xval
            End If
        End Set
    End Property

    Public Property prepAs As String
        Get
            If isReady Then
                Dim newlist As New List(Of String)
                If SpellEditor.Check_Action.Checked Then newlist.Add("action")
                If SpellEditor.Check_Bonus.Checked Then newlist.Add("bonus")
                If SpellEditor.Check_Reaction.Checked Then newlist.Add("react")
                ' Ticked boxes become a comma list of fixed tags, so Action and Reaction give
                ' "action,react". The setter clears all three boxes and re-ticks them by
                ' substring.
                Return String.Join(",", newlist)
            Else
                Return BoxInfo.prepAs
            End If
        End Get
        Set(xprep As String)
            If isReady Then
                BoxInfo.prepAs = xprep
            Else
                SpellEditor.Check_Action.Checked = False
                SpellEditor.Check_Bonus.Checked = False
                SpellEditor.Check_Reaction.Checked = False
                If xprep.Contains("action") Then SpellEditor.Check_Action.Checked = True
                If xprep.Contains("bonus") Then SpellEditor.Check_Bonus.Checked = True
                If xprep.Contains("react") Then SpellEditor.Check_Reaction.Checked = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Each property is assigned to itself, so this copies XML into the controls before isReady is
    ''' set, and controls into the XML after it. isCantrip comes before the level, so its level
    ''' handling sets the level's minimum before the level is loaded: a stored cantrip's 0 then fits
    ''' also after unticking cantrip has raised the minimum to 1.
    ''' </summary>
    Public Sub ReadBasic()
        Me.SpellEditor_Color = SpellEditor_Color
        Me.SpellEditor_Components = SpellEditor_Components
        Me.SpellEditor_NameTitle = SpellEditor_NameTitle
        Me.SpellEditor_Duration = SpellEditor_Duration
        Me.SpellEditor_Castinfo = SpellEditor_Castinfo
        Me.SpellEditor_Long = SpellEditor_Long
        Me.isCantrip = Me.isCantrip
        Me.SpellEditor_Level = SpellEditor_Level
        Me.SpellEditor_Concentration = SpellEditor_Concentration
        Me.whichCasttime = whichCasttime
        Me.prepAs = prepAs
    End Sub

    ''' <summary>
    ''' Goes through the same properties, so its effect follows isReady: after construction it
    ''' resets mostly the XML, before construction the controls. Once ready, isCantrip runs last and
    ''' overwrites the stored level of 1 with the spinner's current value.
    ''' </summary>
    Public Sub ClearBasic()
        SpellEditor_Color = Color.Gray
        SpellEditor_Components = ""
        SpellEditor_NameTitle = "Empty Slot"
        SpellEditor_Duration = ""
        SpellEditor_Castinfo = ""
        SpellEditor_Long = ""
        SpellEditor_Level = 1
        SpellEditor_Concentration = False
        whichCasttime = "Action"
        prepAs = ""
        isCantrip = False
    End Sub
    '#######################################

    Private Sub ColorButton_Click(sender As Object, e As EventArgs)
        ' The dialog starts from the current colour, which is the button's colour once ready. The
        ' choice is shown on the name box, the button and the ActionText children. It reaches
        ' BoxInfo.BoxCol when ReadBasic copies the controls back, since the colour getter then
        ' reads the button.
        Dim xval = Form1.SheetColObj.AskInput(SpellEditor_Color)
        SpellEditor.SpellEditor_Name.BackColor = xval
        SpellEditor.ColorButton.BackColor = xval
        For Each ctrl As ActionText In SpellEditor.Flow_DiceTray.Controls.OfType(Of ActionText)
            ctrl.TextCol = xval
        Next
    End Sub

    Private Sub Option_casttime_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Self-assignment re-applies the current choice. Picking a listed item clears and locks
        ' the free-text box; picking "Other" returns that box's text, which the setter routes back
        ' to "Other", unlocking the box.
        whichCasttime = whichCasttime
    End Sub

    Private Sub ToggleCantrip(sender As Object, e As EventArgs)
        SpellEditor.Val_spelllevel.Enabled = Not SpellEditor.Check_isCantrip.Checked
        ' Level to restore when cantrip is unticked: the stored level, but at least 1, so "3"
        ' gives 3 and "0" gives 1.
        Dim xmemory As Integer = Math.Max(StringToInteger_Test(BoxInfo.Xml_level, 0), 1)
        ' Minimum is set before Value, so a cantrip's 0 falls within range. When unticking, the
        ' minimum of 1 comes first and Value is then set to the remembered level.
        SpellEditor.Val_spelllevel.Minimum = If(Not SpellEditor.Check_isCantrip.Checked, 1, 0)
        SpellEditor.Val_spelllevel.Value = If(SpellEditor.Check_isCantrip.Checked, 0, xmemory)
        ' The scaling editor in the dice tray titles itself from the current level, so both
        ' cantrip and level changes refresh it.
        Dim xedit As SpellScalingEdit = SpellEditor.Flow_DiceTray.Controls.OfType(Of SpellScalingEdit).First
        If xedit IsNot Nothing Then xedit.SetTitle(SpellEditor.Val_spelllevel.Value)
    End Sub
    Private Sub ChangeLevel(sender As Object, e As EventArgs)
        Dim xedit As SpellScalingEdit = SpellEditor.Flow_DiceTray.Controls.OfType(Of SpellScalingEdit).First
        If xedit IsNot Nothing Then xedit.SetTitle(SpellEditor.Val_spelllevel.Value)
    End Sub

End Class
