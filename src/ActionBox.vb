' Builds the collapsible panel that shows one action box, and the text panels placed inside it. An
' ActionBox takes an XmlBox, shows casting controls only for spell boxes, and fills its
' InfoDisplay panel with ArmorText, EffectText and DiceText children when its three info
' properties are set. Each child added to InfoDisplay resizes the box and collapses it to its
' shrunk height. The display panels share their base in ActionText, and each one makes a matching
' editor through EditingTextGen. An editor's Update_Xml writes its controls back into the same Xml
' object and attaches that object to its group and box. When the spell level spinner changes, the
' upcast dice on the DiceText children are rebuilt, but only once the damage controls exist.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Public Class ActionBox

    ''' <summary>
    ''' Holds every detail control of the box. It sits just under the casting row, and its
    ''' ControlAdded event re-runs ResizeBox.
    ''' </summary>
    Public InfoDisplay As FlowLayoutPanel
    Public BoxInfo As XmlBox
    Dim _armorBonus As XmlArmor
    Dim _actionEffect As XmlEffectGroup
    Dim _damageDice As XmlDamageGroup

    ''' <summary>
    ''' Each match is one "NdM" term, with the count in group 1 and the faces in group 2. For
    ''' example, "1d6+2d8" gives the matches 1d6 and 2d8.
    ''' </summary>
    Dim upcastRegex As String = "(\d+)d(\d+)"
    ''' <summary>
    ''' Runs on the step text after its spaces are removed, so "2 level" becomes "2level" and group
    ''' 1 is 2.
    ''' </summary>
    Dim levelRegex As String = "(\d+)level"
    ''' <summary>
    ''' Stays False until the damage controls are built. Setting Val_spellLevel in the constructor
    ''' raises ValueChanged, and this flag keeps UpdateDiceTexts from running on an empty panel.
    ''' </summary>
    Public isReady As Boolean = False

    ''' <summary>
    ''' Setting this builds the matching control through UpdateAC_ActionBoxUi. Nothing adds nothing,
    ''' and the same holds for ActionEffects and DamageDice.
    ''' </summary>
    Public Property ArmorBonus As XmlArmor
        Get
            Return _armorBonus
        End Get
        Set(value As XmlArmor)
            _armorBonus = value
            UpdateAC_ActionBoxUi()
        End Set
    End Property

    Public Property ActionEffects As XmlEffectGroup
        Get
            Return _actionEffect
        End Get
        Set(value As XmlEffectGroup)
            _actionEffect = value
            UpdateEffect_ActionBoxUi()
        End Set
    End Property

    Public Property DamageDice As XmlDamageGroup
        Get
            Return _damageDice
        End Get
        Set(value As XmlDamageGroup)
            _damageDice = value
            UpdateDamage_ActionBoxUi()
        End Set
    End Property

    ''' <summary>
    ''' Read back from the cast button, which is hidden exactly when the spell is a cantrip. The
    ''' setter swaps the caption and hides the level spinner, so a cantrip's caption can take the
    ''' full title width.
    ''' </summary>
    Public Property isCantrip As Boolean
        Get
            Return Not Button_cast.Visible
        End Get
        Set(value As Boolean)
            If value Then
                Label_castingText.Text = $"Cantrip at level {Form1.Current_Character.Char_Level}"
                Label_castingText.Width = Label_title.Width - 3
            Else
                Label_castingText.Text = "Spell at Level"
                Label_castingText.Width = Val_spellLevel.Left - 3
            End If
            Button_cast.Visible = Not value
            Val_spellLevel.Visible = Not value
        End Set
    End Property

    ''' <summary>
    ''' For a box that is not a spell, the casting label has zero height, so its Bottom equals its
    ''' Top and only the info panel adds height.
    ''' </summary>
    Public ReadOnly Property ExpandedHeight As Integer
        Get
            Return Label_castingText.Bottom + InfoDisplay.Height + 2
        End Get
    End Property
    ''' <summary>
    ''' A spell box keeps its title and casting row visible when collapsed. Any other box keeps only
    ''' its title.
    ''' </summary>
    Public ReadOnly Property ShrunkHeight As Integer
        Get
            If BoxInfo.BoxType = "SpellBox" Then
                Return Label_title.Height + Label_castingText.Height + 5
            Else
                Return Label_title.Height + 2
            End If
        End Get
    End Property

    ''' <summary>
    ''' The order matters: BoxInfo must be set before the spell check, and InfoDisplay is placed
    ''' only after the casting label has been sized or zeroed. The three info properties come last,
    ''' so their controls are added after the ControlAdded handler is hooked.
    ''' </summary>
    Sub New(xinfo As XmlBox)
        InitializeComponent()
        ' The box is 97% of the width of the form's action list.
        Width = Form1.Flow_Action.Width * 0.97
        InfoDisplay = New FlowLayoutPanel With {
            .AutoSize = False,
            .Dock = DockStyle.None
        }
        BoxInfo = xinfo

        If BoxInfo.BoxType = "SpellBox" Then
            ' The cast depends on BoxType "SpellBox" being used only with XmlSpell objects; any
            ' other type throws here.
            Dim BoxSpell = CType(BoxInfo, XmlSpell)
            isCantrip = BoxSpell.isCantrip
            Val_spellLevel.Value = BoxSpell.Xml_level
            ' The minimum is the spell's own level, so the spinner cannot go below it and upcast
            ' steps are counted from it.
            Val_spellLevel.Minimum = BoxSpell.Xml_level
            AddHandler Button_cast.Click, AddressOf Form1.SpellCastSys.CastButton_Clicked
        Else
            Label_castingText.Visible = False
            ' Zero height puts InfoDisplay right at the top of the hidden label, under the title.
            Label_castingText.Height = 0
            Button_cast.Visible = False
            Val_spellLevel.Visible = False
        End If
        InfoDisplay.Location = New Point(0, Label_castingText.Bottom + 2)
        Label_title.Text = BoxInfo.BoxName
        Label_title.BackColor = BoxInfo.BoxCol

        Controls.Add(InfoDisplay)
        ' The lambda ignores the event arguments. Each child added resets the box's size.
        AddHandler InfoDisplay.ControlAdded, Sub() ResizeBox()
        ' With no children yet, this gives InfoDisplay a height of 0 and the box its shrunk size.
        ResizeBox()

        ArmorBonus = BoxInfo.ArmorInfo
        ActionEffects = BoxInfo.EffectInfo
        DamageDice = BoxInfo.DamageInfo
    End Sub

    ''' <summary>
    ''' The state is kept in the button's Tag. Any Tag other than "close" takes the second branch
    ''' and shrinks the box.
    ''' </summary>
    Private Sub Button_expand_Click(sender As Object, e As EventArgs) Handles Button_expand.Click
        If sender.Tag = "close" Then
            sender.Tag = "open"
            sender.Text = "^"
            Height = ExpandedHeight
        Else
            sender.Tag = "close"
            sender.Text = "˅"c
            Height = ShrunkHeight
        End If
    End Sub

    ''' <summary>
    ''' The info height is the lowest child's Bottom plus 6. For example, children ending at 40 and
    ''' 95 give 101. An empty panel gets 0. The box is always set back to its shrunk height, but the
    ''' expand button's Tag and text are not changed.
    ''' </summary>
    Private Sub ResizeBox()
        InfoDisplay.Width = Width
        InfoDisplay.Height = 0
        If InfoDisplay.Controls.Count > 0 Then
            InfoDisplay.Height = InfoDisplay.Controls.Cast(Of Control).Max(Function(x) x.Bottom) + 6
        End If
        Size = New Size(Width, ShrunkHeight)
    End Sub

    Public Overridable Sub UpdateAC_ActionBoxUi()
        If ArmorBonus IsNot Nothing Then CreateAC_ActionBoxUi()
    End Sub

    Public Sub CreateAC_ActionBoxUi()
        ' The armor panel takes the title's colour as its border and label colour.
        InfoDisplay.Controls.Add(New ArmorText(ArmorBonus) With {.TextCol = Label_title.BackColor, .ShortString = ArmorBonus.ACString})
    End Sub

    Public Sub UpdateEffect_ActionBoxUi()
        If ActionEffects IsNot Nothing Then CreateEffect_ActionBoxUi()
    End Sub

    ''' <summary>
    ''' Adds one EffectText per effect, in list order; an empty list adds nothing.
    ''' </summary>
    Public Sub CreateEffect_ActionBoxUi()
        For Each effect_line In ActionEffects.List_effect
            InfoDisplay.Controls.Add(New EffectText(effect_line) With {.TextCol = Label_title.BackColor, .LongString = effect_line.Xml_EffectText})
        Next
    End Sub

    Public Sub UpdateDamage_ActionBoxUi()
        ' Cleared first, so a box without damage, or one whose build throws, ignores changes to
        ' the spell level.
        isReady = False
        If DamageDice IsNot Nothing Then
            CreateDamage_ActionBoxUi()
            isReady = True
        End If
    End Sub

    Public Sub CreateDamage_ActionBoxUi()
        ' Spell damage and item damage use different writers in ActionSystem, chosen by BoxType.
        If BoxInfo.BoxType = "SpellBox" Then
            CreateSpell_DamageUi()
        Else
            CreateBasic_DamageUi()
        End If
    End Sub

    'Create Spell Damage Control Object
    Private Sub CreateSpell_DamageUi()
        For Each damage In DamageDice.List_damage
            InfoDisplay.Controls.Add(ActionSystem.Write_SpellDamage(damage))
        Next
    End Sub

    Private Sub CreateBasic_DamageUi()
        For Each damage In DamageDice.List_damage
            InfoDisplay.Controls.Add(ActionSystem.Write_ItemDamage(damage))
        Next
    End Sub

    ''' <summary>
    ''' Only DiceText children with scaling text are updated. The scaling text is split at "p": the
    ''' dice come before it and the step size after it. For example, "2d6 per 2 level" gives "2d6"
    ''' and "er2level", which is 2 levels per step. Text without a "p", or without digits before
    ''' "level", throws.
    ''' </summary>
    Private Sub UpdateDiceTexts() Handles Val_spellLevel.ValueChanged
        If isReady Then
            For Each textDice In InfoDisplay.Controls.OfType(Of DiceText).Where(Function(x) Not String.IsNullOrEmpty(x.Spell_scaling))
                'Pulls from spell_scaling trait
                Dim spellScaling = textDice.Spell_scaling.Split("p")
                Dim stepText = spellScaling(1).Replace(" ", "")
                'Gets the number of levels in each step
                Dim levelsPerStep As Integer = CInt(Regex.Match(stepText, levelRegex).Groups(1).Value)
                ' Only whole steps count. Example: level 6, Minimum 3, levelsPerStep 2 gives 1; at
                ' the base level it gives 0. A levelsPerStep of 0 throws.
                Dim levelUpcast As Integer = (Val_spellLevel.Value - Val_spellLevel.Minimum) \ levelsPerStep
                Dim listScaling As New List(Of String)
                Dim stepDice = spellScaling(0).Replace(" ", "")
                Dim matchDice = Regex.Matches(stepDice, upcastRegex)
                ' Each base term is multiplied by the number of whole steps. For example, one step
                ' turns "2d6+1d8" into "2d6+1d8", and two steps turn it into "4d6+2d8". At the
                ' base level the result is "0d6", which DiceText leaves out.
                For Each dice As Match In matchDice
                    Dim faces = dice.Groups(2).Value
                    Dim xValue As Integer = Integer.Parse(dice.Groups(1).Value) * levelUpcast
                    listScaling.Add($"{xValue}d{faces}")
                Next

                ' Rebuilds the dice pictures as the base dice plus this extra string.
                textDice.UpdateDiceDisplay(String.Join("+", listScaling))
            Next
        End If
    End Sub
End Class

''' <summary>
'''     Represents Scrollable Text Responsible for flavor text or effect text. Cannot be used alone.
''' </summary>
Public MustInherit Class ActionText : Inherits FlowLayoutPanel

    ''' <summary>
    ''' Each subclass overwrites MaxWidth from the action list's width or from its editor lists.
    ''' </summary>
    Public MaxWidth, MinWidth, MinHeight As Integer
    ''' <summary>
    ''' Subclasses set this last. Until then, TextCol only stores the colour and TextResize does
    ''' nothing.
    ''' </summary>
    Public isReady As Boolean
    ''' <summary>
    ''' The height that Show restores after Hide. It is written by FitHeight and by ArmorText's
    ''' label sizing.
    ''' </summary>
    Public loadedHeight As Integer
    Public dropDownMenu As ContextMenuStrip
    Public Label_title As Label
    ''' <summary>
    ''' The controls whose BackColor follows TextCol. The base adds only Label_title.
    ''' </summary>
    Public ColorChange_Obj As List(Of Control)
    Dim _textCol As Color = Color.LightBlue

    ''' <summary>
    ''' The border is painted from TextCol directly, so a colour set before isReady still colours
    ''' the border. It does not recolour the title label.
    ''' </summary>
    Property TextCol As Color
        Get
            Return _textCol
        End Get
        Set(value As Color)
            _textCol = value
            If isReady Then
                ColorChange_Obj.ForEach(Sub(x As Control) x.BackColor = value)
                Invalidate()
            End If
        End Set
    End Property
    Property Title As String
        Get
            Return Label_title.Text
        End Get
        Set(value As String)
            Label_title.Text = value
        End Set
    End Property

    Public Sub New()
        MyBase.New
        MaxWidth = 120
        MinWidth = 120
        MinHeight = 120

        'DropDown Menu
        isReady = False
        ColorChange_Obj = New List(Of Control)
        dropDownMenu = New ContextMenuStrip
        Dim menuHideText As New ToolStripMenuItem("Hide")
        dropDownMenu.Items.Add(menuHideText)

        ' Paints the coloured border on every repaint.
        AddHandler MyBase.Paint, AddressOf FlowPanel_Paint
        AddHandler menuHideText.Click, AddressOf ShoworHide

        'Title
        Label_title = New Label With {
            .Text = "",
            .Font = New Font("Microsoft Sans Serif", 10),
            .Width = 0,
            .Height = 0,
            .BackColor = TextCol,
            .TextAlign = ContentAlignment.MiddleCenter
        }
        Controls.Add(Label_title)
        ColorChange_Obj.Add(Label_title)
        ' Right-clicking the panel opens this menu. Each editor adds a Remove item to it.
        ContextMenuStrip = dropDownMenu
        Padding = New Padding(0)
        Margin = New Padding(0)
    End Sub

    'Flow Panel Outline
    Private Sub FlowPanel_Paint(sender As Object, e As PaintEventArgs)
        ' A 3-pixel pen is centred on the rectangle's edge. Shrinking the rectangle by 3 \ 2 = 1
        ' keeps most of the stroke inside the client area: a 120x100 client gives (1, 1, 118, 98).
        Dim FlowPanel_Out As FlowLayoutPanel = DirectCast(sender, FlowLayoutPanel)
        Dim borderWidth As Integer = 3
        Using pen As New Pen(TextCol, borderWidth)
            Dim rect As Rectangle = FlowPanel_Out.ClientRectangle
            rect.Inflate(-borderWidth \ 2, -borderWidth \ 2)
            e.Graphics.DrawRectangle(pen, rect)
        End Using
    End Sub

    ''' <summary>
    ''' The state is kept in the menu item's text. Hide leaves only a 20-pixel strip, the height the
    ''' subclasses give their title. Show restores loadedHeight and grows the parent when the panel
    ''' would reach past its bottom, which needs a parent.
    ''' </summary>
    Private Sub ShoworHide(sender As Object, e As EventArgs)
        Dim loaded_sender As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)

        If loaded_sender.Text = "Hide" Then
            loaded_sender.Text = "Show"
            Height = 20
        Else
            loaded_sender.Text = "Hide"
            Height = loadedHeight
            If Parent.Height < Bottom Then
                Parent.Height = Bottom + 2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the title as wide as the panel once it is ready.
    ''' </summary>
    Sub TextResize(sender As Object, e As EventArgs) Handles Me.Resize
        If isReady Then Label_title.Width = Me.Width
    End Sub

    ''' <summary>
    ''' Fits the height to the lowest child once the children are laid out.
    ''' </summary>
    Protected Sub FitHeight()
        ' The layout runs first, so the flowed children have their final positions before their
        ' Bottom is read. Label_title, added by the base constructor, keeps Controls non-empty for
        ' Max.
        PerformLayout()
        Height = Controls.Cast(Of Control).Max(Function(x) x.Bottom) + 6
        loadedHeight = Height
    End Sub

    ''' <summary>
    ''' The display panels return a new editor for themselves; the editors return Nothing.
    ''' </summary>
    Public MustOverride Function EditingTextGen() As ActionText
    ''' <summary>
    ''' Does nothing in the display panels. The editors copy their controls into the Xml object
    ''' here.
    ''' </summary>
    Public MustOverride Sub Update_Xml()
End Class

Public Class ArmorText : Inherits ActionText
    Public Button_AC As ArmorSystem.ButtonActionAC
    Public ShortLabel As Label
    Public TextXml As XmlArmor
    ''' <summary>
    ''' Setting the text resizes both the label and the panel around it.
    ''' </summary>
    Public Property ShortString As String
        Get
            Return ShortLabel.Text
        End Get
        Set(value As String)
            ShortLabel.Text = value
            AdjustLabelWidths(ShortLabel)
            Invalidate()
        End Set
    End Property

    Public Overrides Function EditingTextGen() As ActionText
        Return New ArmorTextEdit(Me)
    End Function
    Public Overrides Sub Update_Xml()
    End Sub

    ''' <summary>
    ''' Button_AC is added before ShortLabel, so the button comes first in the flow. The click
    ''' handler and title follow ACtype, and any other ACtype leaves both unset. ShortString is set
    ''' afterwards by the caller.
    ''' </summary>
    Public Sub New(xml_armor As XmlArmor)
        MaxWidth = Form1.Flow_Action.Width * 0.8
        Width = MaxWidth
        Height = 100
        TextXml = xml_armor

        'ActionButton_AC (Accessible by Spell)
        Button_AC = New ArmorSystem.ButtonActionAC(xml_armor) With {.dSize = 31, .Tag = xml_armor.ParentNode.BoxName}
        Controls.Add(Button_AC)
        If xml_armor.ACtype = "armor" Then
            Title = "Armor"
            AddHandler Button_AC.Click, AddressOf ArmorSystem.TempArmor_Click
        ElseIf xml_armor.ACtype = "bonus" Then
            Title = "Bonus"
            AddHandler Button_AC.Click, AddressOf ArmorSystem.TempBonus_Click
        ElseIf xml_armor.ACtype = "override" Then
            Title = "Override"
            AddHandler Button_AC.Click, AddressOf ArmorSystem.Override_Click
        End If
        ShortLabel = New Label With {
            .Font = New Font("Microsoft Sans Serif", 10),
            .TextAlign = ContentAlignment.MiddleCenter
        }
        Controls.Add(ShortLabel)
        Label_title.Height = 20
        Label_title.Width = MaxWidth
        isReady = True
    End Sub

    ''' <summary>
    ''' Each "+" term is measured with a leading "+". When the widest term fits beside the button,
    ''' the full string's width is used instead, and both are capped at the space left beside the
    ''' button. For example, MaxWidth 200 and button 31 leave 169. A full width of 110 stays on one
    ''' line, while 250 wraps at 169.
    ''' </summary>
    Private Sub AdjustLabelWidths(xlabel As Label)
        Dim g = xlabel.CreateGraphics
        Dim longest As Integer = 0
        For Each mods In ShortString.Split("+")
            longest = Math.Max(longest, g.MeasureString($"+{mods}", xlabel.Font).Width)
        Next
        Dim expand_width = g.MeasureString(ShortString, xlabel.Font).Width
        longest = If(longest < MaxWidth - Button_AC.Width, expand_width, longest)
        Dim McSz As SizeF = g.MeasureString(xlabel.Text, xlabel.Font, Math.Min(longest, MaxWidth - Button_AC.Width))

        ' The label is never shorter than the button; otherwise it is 1.2 times the measured
        ' height, rounded up.
        xlabel.Height = Math.Max(Button_AC.Width, CInt(Math.Ceiling(McSz.Height) * 1.2))
        xlabel.Width = McSz.Width + (xlabel.Margin.Right * 2)
        g.Dispose()
        ' The panel is as wide as the label, the button, four margins and 6 pixels, capped at
        ' MaxWidth.
        Width = Math.Min(MaxWidth, xlabel.Width + Button_AC.Width + (xlabel.Margin.Right * 4) + 6)
        ' Bottom * 1.1 is a Double, which is rounded when stored as an Integer height.
        Height = xlabel.Bottom * 1.1
        loadedHeight = xlabel.Bottom * 1.1
    End Sub
End Class

Public Class ArmorTextEdit : Inherits ActionText
    Public toEdit As ArmorText
    Public TitleEdit As ComboBox
    Public ACModEdit As ArmorSystem.ACModList
    ''' <summary>
    ''' MaxWidth starts from the action list's width, but it is reset below from the modifier list's
    ''' width.
    ''' </summary>
    Public Sub New(armor_toEdit As ArmorText)
        MaxWidth = Form1.Flow_Action.Width * 0.8
        Width = MaxWidth
        toEdit = armor_toEdit

        'Add AC Modifier
        ACModEdit = New ArmorSystem.ACModList(armor_toEdit.TextXml)

        'Title_Combo
        TitleEdit = New ComboBox With {
            .Font = New Font("Microsoft Sans Serif", 10),
            .Margin = New Padding(0),
            .Text = toEdit.Title
        }
        ' Update_Xml stores the lowercased choice, so "Armor" becomes the "armor" that ArmorText
        ' checks.
        TitleEdit.Items.AddRange({"Bonus", "Armor", "Override"})

        Controls.Add(TitleEdit)
        Controls.Add(ACModEdit)
        Label_title.Visible = False
        ' Set before isReady, so only the border takes this colour; the hidden title is not
        ' recoloured.
        TextCol = toEdit.TextCol

        ' The extra 30 pixels leave room for the title combo row.
        Height = ACModEdit.Height + 30
        MaxWidth = ACModEdit.Width + 10
        Width = MaxWidth
        TitleEdit.Height = 20
        TitleEdit.Width = MaxWidth

        Dim dd_toRemove As New ToolStripMenuItem("Remove")
        dropDownMenu.Items.Add(dd_toRemove)
        AddHandler dd_toRemove.Click, AddressOf Remove_ArmorText

        isReady = True
    End Sub

    Public Overrides Function EditingTextGen() As ActionText
        Return Nothing
    End Function
    ''' <summary>
    ''' The short text comes from TextXml.ACString, not from the editor controls.
    ''' </summary>
    Sub Update_Text()
        toEdit.Title = TitleEdit.Text
        toEdit.ShortString = toEdit.TextXml.ACString
    End Sub

    ''' <summary>
    ''' The box's armor is compared by reference. An armor that was removed or is new is set back on
    ''' its parent box.
    ''' </summary>
    Public Overrides Sub Update_Xml()
        toEdit.TextXml.BaseAC = ACModEdit.BaseAC
        toEdit.TextXml.ACMod = ACModEdit.SelectedMods
        toEdit.TextXml.ACtype = TitleEdit.Text.ToLower
        If toEdit.TextXml.ParentNode.ArmorInfo IsNot toEdit.TextXml Then
            toEdit.TextXml.ParentNode.ArmorInfo = toEdit.TextXml
        End If
    End Sub

    ''' <summary>
    ''' The box's armor is cleared only if it is still this one. The editor then leaves its parent
    ''' and disposes of both itself and the displayed ArmorText.
    ''' </summary>
    Private Sub Remove_ArmorText()
        If toEdit.TextXml.ParentNode.ArmorInfo Is toEdit.TextXml Then
            toEdit.TextXml.ParentNode.ArmorInfo = Nothing
        End If
        Parent.Controls.Remove(Me)
        toEdit.Dispose()
        MyBase.Dispose()
    End Sub
End Class

''' <summary>
'''     One damage entry: its description as title, its dice as DiceNCounter pictures, and its
'''     to-hit and damage text, which follow modifier changes.
''' </summary>
Public Class DiceText : Inherits ActionText
    Public TextXml As XmlDamage
    Public Flow_Dice As FlowLayoutPanel
    Public ToHitText As toHitLabel
    Public DamageText As damageLabel
    ''' <summary>
    ''' The size handed to every DiceNCounter this panel creates.
    ''' </summary>
    Dim diceSize As Double
    Dim _diceCol As Color = Color.LightBlue
    Dim _ready As Boolean = False

    ''' <summary>
    ''' Recolours the dice already shown. Dice built later take DiceCol in UpdateDiceDisplay.
    ''' </summary>
    Public Property DiceCol As Color
        Get
            Return _diceCol
        End Get
        Set(value As Color)
            _diceCol = value
            For Each dice In Flow_Dice.Controls.OfType(Of DiceNCounter)
                dice.dicecol = value
            Next
        End Set
    End Property

    ''' <summary>
    ''' The dice are drawn once this is set, so they take the colour given before it.
    ''' </summary>
    Public Property Ready As Boolean
        Get
            Return _ready
        End Get
        Set(value As Boolean)
            _ready = value
            If value Then UpdateDiceDisplay("")
        End Set
    End Property

    ''' <summary>
    ''' The spell damage's scaling text; an item's damage has none.
    ''' </summary>
    Public ReadOnly Property Spell_scaling As String
        Get
            If TypeOf TextXml Is XmlSpellDamage Then Return CType(TextXml, XmlSpellDamage).Xml_scaling
            Return ""
        End Get
    End Property

    Public Overrides Function EditingTextGen() As ActionText
        Return New DiceTextEdit(Me)
    End Function
    Public Overrides Sub Update_Xml()
    End Sub

    ''' <summary>
    ''' The flow breaks make the rows title, dice, to-hit and damage. The dice are added later, by
    ''' Ready or UpdateDiceDisplay.
    ''' </summary>
    Public Sub New(xsize As Double, xml_damage As XmlDamage)
        MaxWidth = Form1.Flow_Action.Width * 0.8
        Width = MaxWidth
        TextXml = xml_damage
        diceSize = xsize
        Label_title.Height = 20
        Label_title.Width = MaxWidth
        SetFlowBreak(Label_title, True)

        ' GrowAndShrink lets the dice row shrink again when the dice are rebuilt with fewer faces.
        Flow_Dice = New FlowLayoutPanel With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .Margin = New Padding(0)}
        ToHitText = New toHitLabel(xml_damage) With {.AutoSize = True, .Font = New Font("Microsoft Sans Serif", 10)}
        DamageText = New damageLabel(xml_damage) With {.AutoSize = True, .Font = New Font("Microsoft Sans Serif", 10)}
        Controls.AddRange({Flow_Dice, ToHitText, DamageText})
        SetFlowBreak(Flow_Dice, True)
        SetFlowBreak(ToHitText, True)
        ' A disposed entry stops following the modifiers.
        AddHandler Disposed, Sub()
                                 ToHitText.Remove()
                                 DamageText.Remove()
                             End Sub
        FitHeight()
        isReady = True
    End Sub

    ''' <summary>
    ''' Shows the base dice plus extraDice ("2d6+1d8"). A spell's base dice follow cantrip scaling
    ''' by character level; an item's are its basedice.
    ''' </summary>
    Public Sub UpdateDiceDisplay(extraDice As String)
        ' A spell's base dice come from ActionSystem.GenerateSpellDiceString; an item uses
        ' Xml_basedice unchanged.
        Dim baseDice As String = If(TypeOf TextXml Is XmlSpellDamage, ActionSystem.GenerateSpellDiceString(TextXml), TextXml.Xml_basedice)
        ' Copied to a list first, because disposing a child removes it from the collection being
        ' read.
        Flow_Dice.Controls.Cast(Of Control).ToList.ForEach(Sub(x) x.Dispose())
        ' For example, base "1d6" with extra "2d6" gives "1d6+2d6", so six faces show a count of
        ' 3. An empty extra leaves a trailing "+", which the regex ignores.
        For Each kvp In CountDice($"{baseDice}+{extraDice}").Where(Function(x) x.Value > 0)
            Flow_Dice.Controls.Add(New DiceNCounter(diceSize) With {.DiceType = kvp.Key, .DiceCount = kvp.Value, .dicecol = DiceCol, .Margin = New Padding(0)})
        Next
        FitHeight()
    End Sub

    ''' <summary>
    ''' Counts the dice of a dice string per face: "2d6+1d8+1d6" gives 6 = 3 and 8 = 1.
    ''' </summary>
    Public Shared Function CountDice(dice As String) As Dictionary(Of String, Integer)
        ' Text that is not an "NdM" term, such as "+3", is skipped. An empty string gives an empty
        ' dictionary. Faces are keyed as text.
        Dim diceCounts As New Dictionary(Of String, Integer)
        For Each term As Match In Regex.Matches(dice, "(\d+)d(\d+)")
            Dim faces As String = term.Groups(2).Value
            diceCounts(faces) = If(diceCounts.ContainsKey(faces), diceCounts(faces), 0) + CInt(term.Groups(1).Value)
        Next
        Return diceCounts
    End Function
End Class

''' <summary>
'''     Edits one DiceText in an editor tray: description, to-hit, base dice and damage.
''' </summary>
Public Class DiceTextEdit : Inherits ActionText
    Public toEdit As DiceText
    Public DescriptionEdit As TextBox
    Public ToHitEdit, DamageEdit As ActionSystem.DamageModList
    Public DiceEdit As ActionSystem.DiceList

    ''' <summary>
    ''' No MaxWidth is taken from the action list; the width comes from the three edit lists below.
    ''' </summary>
    Public Sub New(dice_toEdit As DiceText)
        toEdit = dice_toEdit
        Dim xdamage As XmlDamage = toEdit.TextXml

        DescriptionEdit = New TextBox With {.Font = New Font("Microsoft Sans Serif", 10), .Margin = New Padding(0), .Text = xdamage.Xml_diceDescription}
        ' Each keystroke renames this damage's row in any scaling editor next to it.
        AddHandler DescriptionEdit.TextChanged, Sub() Update_ScalingTitle()

        ' The tick box of each list is proficiency for the to-hit and save for half for the damage.
        ToHitEdit = New ActionSystem.DamageModList(xdamage.Xml_tohitmod, xdamage.Xml_tohitflat)
        FillTypes(ToHitEdit.option_type, {"", "Melee Attack", "Ranged Attack", "Spell Attack", "STR Save", "DEX Save", "CON Save", "INT Save", "WIS Save", "CHA Save"}, xdamage.Xml_tohittype)
        ToHitEdit.check_condition.Checked = xdamage.Xml_tohitProf

        ' The six usual faces start at 0. Base-dice faces outside this set are left out of the
        ' dice editor.
        Dim diceCounts As New Dictionary(Of String, Integer) From {{"4", 0}, {"6", 0}, {"8", 0}, {"10", 0}, {"12", 0}, {"20", 0}}
        For Each kvp In DiceText.CountDice(xdamage.Xml_basedice).Where(Function(x) diceCounts.ContainsKey(x.Key))
            diceCounts(kvp.Key) = kvp.Value
        Next
        DiceEdit = New ActionSystem.DiceList(diceCounts)

        DamageEdit = New ActionSystem.DamageModList(xdamage.Xml_extramoddmg, xdamage.Xml_extraflatdmg)
        FillTypes(DamageEdit.option_type, {"acid", "bludgeoning", "cold", "fire", "force", "healing", "lightning", "necrotic", "piercing", "poison", "psychic", "radiant", "slashing", "thunder"}, xdamage.Xml_damageType)
        DamageEdit.check_condition.Checked = xdamage.Xml_damageSaveHalf

        ' For example, a dice list of 300 and mod lists of 150 and 140 give Max(300, 296) + 6 =
        ' 306.
        MaxWidth = Math.Max(DiceEdit.Width, ToHitEdit.Width + DamageEdit.Width + 6) + 6
        Width = MaxWidth
        DescriptionEdit.Width = MaxWidth - 6
        ' The extra 6 pixels match ToHitEdit's right margin, so the two labels line up over their
        ' lists.
        Dim Label_ToHit As New Label With {.Text = "To hit (tick: proficient)", .Width = ToHitEdit.Width + 6, .Margin = New Padding(0)}
        Dim Label_Damage As New Label With {.Text = "Damage (tick: save for half)", .Width = DamageEdit.Width, .Margin = New Padding(0)}
        ToHitEdit.Margin = New Padding(0, 0, 6, 0)
        DamageEdit.Margin = New Padding(0)
        Controls.AddRange({DescriptionEdit, Label_ToHit, Label_Damage, ToHitEdit, DamageEdit, DiceEdit})
        ' The rows are: description; the two labels; the two lists; the dice.
        SetFlowBreak(DescriptionEdit, True)
        SetFlowBreak(Label_Damage, True)
        SetFlowBreak(DamageEdit, True)
        Label_title.Visible = False
        ' Set before isReady, so it only colours the border.
        TextCol = toEdit.TextCol
        FitHeight()

        Dim dd_toRemove As New ToolStripMenuItem("Remove")
        dropDownMenu.Items.Add(dd_toRemove)
        AddHandler dd_toRemove.Click, AddressOf Remove_DiceText

        isReady = True
    End Sub

    ''' <summary>
    ''' Lists the types and selects the stored one, which is added when it is not among them.
    ''' </summary>
    Private Shared Sub FillTypes(xcombo As ComboBox, xtypes As String(), xvalue As String)
        xcombo.Items.AddRange(xtypes)
        If Not xcombo.Items.Contains(xvalue) Then xcombo.Items.Add(xvalue)
        xcombo.SelectedItem = xvalue
    End Sub

    Public Overrides Function EditingTextGen() As ActionText
        Return Nothing
    End Function

    ''' <summary>
    ''' Shows this editor's description on its row of the spell's scaling editor.
    ''' </summary>
    Public Sub Update_ScalingTitle()
        If Parent Is Nothing Then Return
        For Each scalingEdit In Parent.Controls.OfType(Of SpellScalingEdit)
            For Each row In scalingEdit.Controls.OfType(Of Label).Where(Function(x) x.Tag Is toEdit)
                row.Text = DescriptionEdit.Text
            Next
        Next
    End Sub

    ''' <summary>
    ''' Copies every editor field into the DiceText's XmlDamage; the DiceText itself is not redrawn
    ''' here.
    ''' </summary>
    Public Overrides Sub Update_Xml()
        Dim xdamage As XmlDamage = toEdit.TextXml
        xdamage.Xml_diceDescription = DescriptionEdit.Text
        xdamage.Xml_tohittype = ToHitEdit.selectedType
        xdamage.Xml_tohitmod = ToHitEdit.selectedMod
        xdamage.Xml_tohitProf = ToHitEdit.check_condition.Checked
        xdamage.Xml_tohitflat = ToHitEdit.xFlat
        xdamage.Xml_basedice = DiceEdit.SelectedDice
        xdamage.Xml_damageType = DamageEdit.selectedType
        xdamage.Xml_extramoddmg = DamageEdit.selectedMod
        xdamage.Xml_damageSaveHalf = DamageEdit.check_condition.Checked
        xdamage.Xml_extraflatdmg = DamageEdit.xFlat
        ' A new damage is attached to its group, and a new group to its box.
        If xdamage.xmldoc.ParentNode Is Nothing Then xdamage.ParentNode.AddDamage(xdamage)
        If xdamage.ParentNode.ParentNode.DamageInfo IsNot xdamage.ParentNode Then
            xdamage.ParentNode.ParentNode.DamageInfo = xdamage.ParentNode
        End If
    End Sub

    ''' <summary>
    ''' Removes the damage from its group only if it was attached. Disposing toEdit also stops its
    ''' labels from following the modifiers.
    ''' </summary>
    Private Sub Remove_DiceText()
        If toEdit.TextXml.xmldoc.ParentNode IsNot Nothing Then toEdit.TextXml.ParentNode.RemoveDamage(toEdit.TextXml)
        Parent.Controls.Remove(Me)
        toEdit.Dispose()
        MyBase.Dispose()
    End Sub
End Class

''' <summary>
'''     One effect: its title and its text.
''' </summary>
Public Class EffectText : Inherits ActionText
    Public TextXml As XmlEffect
    Public LongLabel As Label
    ''' <summary>
    ''' The label grows with its text, so the panel's height is fitted again.
    ''' </summary>
    Public Property LongString As String
        Get
            Return LongLabel.Text
        End Get
        Set(value As String)
            LongLabel.Text = value
            FitHeight()
        End Set
    End Property

    Public Overrides Function EditingTextGen() As ActionText
        Return New EffectTextEdit(Me)
    End Function
    Public Overrides Sub Update_Xml()
    End Sub

    ''' <summary>
    ''' The long label wraps at 6 pixels less than the panel width, and a height of 0 leaves its
    ''' growth unlimited. The text is given later through LongString.
    ''' </summary>
    Public Sub New(xml_effect As XmlEffect)
        MaxWidth = Form1.Flow_Action.Width * 0.8
        Width = MaxWidth
        TextXml = xml_effect
        Title = xml_effect.Xml_Title
        Label_title.Height = 20
        Label_title.Width = MaxWidth
        LongLabel = New Label With {
            .Font = New Font("Microsoft Sans Serif", 10),
            .AutoSize = True,
            .MaximumSize = New Size(MaxWidth - 6, 0)
        }
        Controls.Add(LongLabel)
        FitHeight()
        isReady = True
    End Sub
End Class

''' <summary>
'''     Edits one EffectText in an editor tray: its title and its text.
''' </summary>
Public Class EffectTextEdit : Inherits ActionText
    Public toEdit As EffectText
    Public TitleEdit, LongEdit As TextBox

    Public Sub New(effect_toEdit As EffectText)
        MaxWidth = Form1.Flow_Action.Width * 0.8
        Width = MaxWidth
        toEdit = effect_toEdit
        TitleEdit = New TextBox With {.Font = New Font("Microsoft Sans Serif", 10), .Margin = New Padding(0), .Width = MaxWidth - 6, .Text = toEdit.TextXml.Xml_Title}
        ' A multi-line, 80-pixel box with a vertical scroll bar for the effect text.
        LongEdit = New TextBox With {.Font = New Font("Microsoft Sans Serif", 10), .Margin = New Padding(0), .Width = MaxWidth - 6, .Height = 80,
            .Multiline = True, .ScrollBars = ScrollBars.Vertical, .Text = toEdit.TextXml.Xml_EffectText}
        Controls.Add(TitleEdit)
        Controls.Add(LongEdit)
        Label_title.Visible = False
        TextCol = toEdit.TextCol
        FitHeight()

        Dim dd_toRemove As New ToolStripMenuItem("Remove")
        dropDownMenu.Items.Add(dd_toRemove)
        AddHandler dd_toRemove.Click, AddressOf Remove_EffectText

        isReady = True
    End Sub

    Public Overrides Function EditingTextGen() As ActionText
        Return Nothing
    End Function

    ''' <summary>
    ''' Only the XmlEffect is updated; the displayed EffectText keeps its old title and text.
    ''' </summary>
    Public Overrides Sub Update_Xml()
        Dim xeffect As XmlEffect = toEdit.TextXml
        xeffect.Xml_Title = TitleEdit.Text
        xeffect.Xml_EffectText = LongEdit.Text
        ' A new effect is attached to its group, and a new group to its box.
        If xeffect.xmldoc.ParentNode Is Nothing Then xeffect.ParentNode.AddEffect(xeffect)
        If xeffect.ParentNode.ParentNode.EffectInfo IsNot xeffect.ParentNode Then
            xeffect.ParentNode.ParentNode.EffectInfo = xeffect.ParentNode
        End If
    End Sub

    ''' <summary>
    ''' Detaches the effect only if it was attached. The editor then leaves its parent and disposes
    ''' of itself and the displayed EffectText.
    ''' </summary>
    Private Sub Remove_EffectText()
        If toEdit.TextXml.xmldoc.ParentNode IsNot Nothing Then toEdit.TextXml.ParentNode.RemoveEffect(toEdit.TextXml)
        Parent.Controls.Remove(Me)
        toEdit.Dispose()
        MyBase.Dispose()
    End Sub
End Class
