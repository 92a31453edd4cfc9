Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.ActionPage = New System.Windows.Forms.TabPage()
        Me.Flow_Action = New System.Windows.Forms.FlowLayoutPanel()
        Me.BonusPage = New System.Windows.Forms.TabPage()
        Me.Flow_Bonus = New System.Windows.Forms.FlowLayoutPanel()
        Me.ReactionPage = New System.Windows.Forms.TabPage()
        Me.Flow_Reaction = New System.Windows.Forms.FlowLayoutPanel()
        Me.FeaturePage = New System.Windows.Forms.TabPage()
        Me.Flow_FeatureDisp = New System.Windows.Forms.FlowLayoutPanel()
        Me.NotePage = New System.Windows.Forms.TabPage()
        Me.Flow_NotesDisp = New System.Windows.Forms.FlowLayoutPanel()
        Me.SaveAdv = New System.Windows.Forms.Button()
        Me.ResourceTabs = New System.Windows.Forms.TabControl()
        Me.ResourcePage = New System.Windows.Forms.TabPage()
        Me.Flow_ResCombatDisp = New System.Windows.Forms.FlowLayoutPanel()
        Me.AdventuringPage = New System.Windows.Forms.TabPage()
        Me.Flow_ResAdvDisp = New System.Windows.Forms.FlowLayoutPanel()
        Me.SpellSlotPage = New System.Windows.Forms.TabPage()
        Me.Flow_SpellSlots = New System.Windows.Forms.FlowLayoutPanel()
        Me.GoldPage = New System.Windows.Forms.TabPage()
        Me.CoinCalc1 = New DND_HP.CoinCalc()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.MonsterList = New System.Windows.Forms.ListView()
        Me.MonsterName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MonsterStatus = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MonsterDmg = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MonsterAC = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MonsterHP = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MonsterMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddMonsterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveMonsterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMonsterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonsterEdit_AC = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonsterEdit_DMG = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonsterEdit_statusbox = New System.Windows.Forms.ToolStripComboBox()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadPreviousToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EquipmentMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EquipmentAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.EquipmentSub = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.AttributesPage = New System.Windows.Forms.TabPage()
        Me.CombatSpellPage = New System.Windows.Forms.TabPage()
        Me.SpellMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SpellAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpellSub = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PickSpell = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSpell_Cantrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSpell_1stLvlA = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSpell_1stLvlH = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSpell_2ndLvlA = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSpell_2ndLvlH = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSpell_3rdLvlA = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSpell_3rdLvlH = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSpell_4thLvlA = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSpell_5thLvlA = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSpell_5thLvlH = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSpell_6thLvlA = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSpell_7thLvlA = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSpell_8thLvlA = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSpell_9thLvlA = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickArtificer = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickArtificer_cantrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickArtificer_1st = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickArtificer_2nd = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickArtificer_3rd = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickArtificer_4th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickArtificer_5th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickBard = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickBard_cantrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickBard_1st = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickBard_2nd = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickBard_3rd = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickBard_4th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickBard_5th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickBard_6th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickBard_7th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickBard_8th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickBard_9th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickCleric = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickCleric_cantrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickCleric_1st = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickCleric_2nd = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickCleric_3rd = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickCleric_4th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickCleric_5th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickCleric_6th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickCleric_7th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickCleric_8th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickCleric_9th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickDruid = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickDruid_cantrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickDruid_1st = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickDruid_2nd = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickDruid_3rd = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickDruid_4th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickDruid_5th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickDruid_6th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickDruid_7th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickDruid_8th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickDruid_9th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickPaladin = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickPaladin_1st = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickPaladin_2nd = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickPaladin_3rd = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickPaladin_4th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickPaladin_5th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickRanger = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickRanger_1st = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickRanger_2nd = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickRanger_3rd = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickRanger_4th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickRanger_5th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSorcerer = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSorcerer_cantrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSorcerer_1st = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSorcerer_2nda = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSorcerer_2ndb = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSorcerer_3rd = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSorcerer_4th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSorcerer_5th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSorcerer_6th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSorcerer_7th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSorcerer_8th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSorcerer_9th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWarlock = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWarlock_cantrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWarlock_1st = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWarlock_2nd = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWarlock_3rd = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWarlock_4th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWarlock_5th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWarlock_6th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWarlock_7th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWarlock_8th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWarlock_9th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWizard = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWizard_cantrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWizard_1st = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWizard_2nda = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWizard_2ndb = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWizard_3rda = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWizard_3rdb = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWizard_4th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWizard_5th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWizard_6th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWizard_7th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWizard_8th = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickWizard_9th = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PickSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickSearch_SearchBox = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SpellPage_FlowControls = New System.Windows.Forms.FlowLayoutPanel()
        Me.EquipmentPage = New System.Windows.Forms.TabPage()
        Me.EquipmentPage_FlowControls = New System.Windows.Forms.FlowLayoutPanel()
        Me.BigAppControl = New System.Windows.Forms.TabControl()
        Me.ChromePage = New System.Windows.Forms.TabPage()
        Me.OwlBearText = New System.Windows.Forms.TextBox()
        Me.OwlbearLaunch = New System.Windows.Forms.Button()
        Me.OwlBearKill = New System.Windows.Forms.Button()
        Me.DiscordPage = New System.Windows.Forms.TabPage()
        Me.CloseDiscord = New System.Windows.Forms.Button()
        Me.LaunchDiscord = New System.Windows.Forms.Button()
        Me.DataPage = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HpChange_Log = New System.Windows.Forms.RichTextBox()
        Me.Person_Button = New System.Windows.Forms.Button()
        Me.Invert_Button = New System.Windows.Forms.Button()
        Me.AddChar = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Owlbear_signal = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.OptionalCheckList = New System.Windows.Forms.CheckedListBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ImportantCheckList = New System.Windows.Forms.CheckedListBox()
        Me.RBEdit = New System.Windows.Forms.Button()
        Me.InstructionBox = New System.Windows.Forms.RichTextBox()
        Me.DataLoad = New System.Windows.Forms.Button()
        Me.DataOpen = New System.Windows.Forms.Button()
        Me.AttributeMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AttributeEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorEditor = New System.Windows.Forms.ColorDialog()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.HPACPanel = New System.Windows.Forms.Panel()
        Me.Label_CharNameDets = New System.Windows.Forms.Label()
        Me.PBox_CharToken = New System.Windows.Forms.PictureBox()
        Me.HPbar1 = New DND_HP.HPbar()
        Me.AcDisplay1 = New DND_HP.ACDisplay()
        Me.Flow_CharStat = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabControl1.SuspendLayout()
        Me.ActionPage.SuspendLayout()
        Me.BonusPage.SuspendLayout()
        Me.ReactionPage.SuspendLayout()
        Me.FeaturePage.SuspendLayout()
        Me.NotePage.SuspendLayout()
        Me.ResourceTabs.SuspendLayout()
        Me.ResourcePage.SuspendLayout()
        Me.AdventuringPage.SuspendLayout()
        Me.SpellSlotPage.SuspendLayout()
        Me.GoldPage.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.MonsterMenuStrip.SuspendLayout()
        Me.EquipmentMenuStrip.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.CombatSpellPage.SuspendLayout()
        Me.SpellMenuStrip.SuspendLayout()
        Me.EquipmentPage.SuspendLayout()
        Me.BigAppControl.SuspendLayout()
        Me.ChromePage.SuspendLayout()
        Me.DiscordPage.SuspendLayout()
        Me.DataPage.SuspendLayout()
        Me.AttributeMenuStrip.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.HPACPanel.SuspendLayout()
        CType(Me.PBox_CharToken, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.ActionPage)
        Me.TabControl1.Controls.Add(Me.BonusPage)
        Me.TabControl1.Controls.Add(Me.ReactionPage)
        Me.TabControl1.Controls.Add(Me.FeaturePage)
        Me.TabControl1.Controls.Add(Me.NotePage)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(1541, 342)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(356, 695)
        Me.TabControl1.TabIndex = 1002
        '
        'ActionPage
        '
        Me.ActionPage.BackColor = System.Drawing.Color.White
        Me.ActionPage.Controls.Add(Me.Flow_Action)
        Me.ActionPage.Location = New System.Drawing.Point(4, 25)
        Me.ActionPage.Name = "ActionPage"
        Me.ActionPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ActionPage.Size = New System.Drawing.Size(348, 666)
        Me.ActionPage.TabIndex = 0
        Me.ActionPage.Text = "Actions"
        '
        'Flow_Action
        '
        Me.Flow_Action.AutoScroll = True
        Me.Flow_Action.BackColor = System.Drawing.Color.Transparent
        Me.Flow_Action.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Flow_Action.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.Flow_Action.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Flow_Action.Location = New System.Drawing.Point(3, 3)
        Me.Flow_Action.Name = "Flow_Action"
        Me.Flow_Action.Size = New System.Drawing.Size(342, 660)
        Me.Flow_Action.TabIndex = 3
        Me.Flow_Action.WrapContents = False
        '
        'BonusPage
        '
        Me.BonusPage.BackColor = System.Drawing.Color.White
        Me.BonusPage.Controls.Add(Me.Flow_Bonus)
        Me.BonusPage.Location = New System.Drawing.Point(4, 25)
        Me.BonusPage.Name = "BonusPage"
        Me.BonusPage.Padding = New System.Windows.Forms.Padding(3)
        Me.BonusPage.Size = New System.Drawing.Size(348, 666)
        Me.BonusPage.TabIndex = 2
        Me.BonusPage.Text = "Bonus Action"
        '
        'Flow_Bonus
        '
        Me.Flow_Bonus.AutoScroll = True
        Me.Flow_Bonus.BackColor = System.Drawing.Color.Transparent
        Me.Flow_Bonus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Flow_Bonus.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.Flow_Bonus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Flow_Bonus.Location = New System.Drawing.Point(3, 3)
        Me.Flow_Bonus.Name = "Flow_Bonus"
        Me.Flow_Bonus.Size = New System.Drawing.Size(342, 660)
        Me.Flow_Bonus.TabIndex = 1008
        '
        'ReactionPage
        '
        Me.ReactionPage.BackColor = System.Drawing.Color.White
        Me.ReactionPage.Controls.Add(Me.Flow_Reaction)
        Me.ReactionPage.Location = New System.Drawing.Point(4, 25)
        Me.ReactionPage.Name = "ReactionPage"
        Me.ReactionPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ReactionPage.Size = New System.Drawing.Size(348, 666)
        Me.ReactionPage.TabIndex = 3
        Me.ReactionPage.Text = "Reactions"
        '
        'Flow_Reaction
        '
        Me.Flow_Reaction.AutoScroll = True
        Me.Flow_Reaction.BackColor = System.Drawing.Color.Transparent
        Me.Flow_Reaction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Flow_Reaction.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.Flow_Reaction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Flow_Reaction.Location = New System.Drawing.Point(3, 3)
        Me.Flow_Reaction.Name = "Flow_Reaction"
        Me.Flow_Reaction.Size = New System.Drawing.Size(342, 660)
        Me.Flow_Reaction.TabIndex = 1015
        '
        'FeaturePage
        '
        Me.FeaturePage.BackColor = System.Drawing.Color.White
        Me.FeaturePage.Controls.Add(Me.Flow_FeatureDisp)
        Me.FeaturePage.Location = New System.Drawing.Point(4, 25)
        Me.FeaturePage.Margin = New System.Windows.Forms.Padding(0)
        Me.FeaturePage.Name = "FeaturePage"
        Me.FeaturePage.Size = New System.Drawing.Size(348, 666)
        Me.FeaturePage.TabIndex = 1
        Me.FeaturePage.Text = "Features"
        '
        'Flow_FeatureDisp
        '
        Me.Flow_FeatureDisp.AutoScroll = True
        Me.Flow_FeatureDisp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Flow_FeatureDisp.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.Flow_FeatureDisp.Location = New System.Drawing.Point(0, 0)
        Me.Flow_FeatureDisp.Name = "Flow_FeatureDisp"
        Me.Flow_FeatureDisp.Size = New System.Drawing.Size(348, 666)
        Me.Flow_FeatureDisp.TabIndex = 0
        Me.Flow_FeatureDisp.WrapContents = False
        '
        'NotePage
        '
        Me.NotePage.AutoScroll = True
        Me.NotePage.BackColor = System.Drawing.Color.LemonChiffon
        Me.NotePage.Controls.Add(Me.Flow_NotesDisp)
        Me.NotePage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotePage.Location = New System.Drawing.Point(4, 25)
        Me.NotePage.Name = "NotePage"
        Me.NotePage.Size = New System.Drawing.Size(348, 666)
        Me.NotePage.TabIndex = 4
        Me.NotePage.Text = "Notes"
        '
        'Flow_NotesDisp
        '
        Me.Flow_NotesDisp.AutoScroll = True
        Me.Flow_NotesDisp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Flow_NotesDisp.Location = New System.Drawing.Point(0, 0)
        Me.Flow_NotesDisp.Name = "Flow_NotesDisp"
        Me.Flow_NotesDisp.Size = New System.Drawing.Size(348, 666)
        Me.Flow_NotesDisp.TabIndex = 0
        '
        'SaveAdv
        '
        Me.SaveAdv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveAdv.Location = New System.Drawing.Point(284, 0)
        Me.SaveAdv.Name = "SaveAdv"
        Me.SaveAdv.Size = New System.Drawing.Size(71, 23)
        Me.SaveAdv.TabIndex = 1022
        Me.SaveAdv.Text = "Save Sheet"
        Me.SaveAdv.UseVisualStyleBackColor = True
        '
        'ResourceTabs
        '
        Me.ResourceTabs.Controls.Add(Me.ResourcePage)
        Me.ResourceTabs.Controls.Add(Me.AdventuringPage)
        Me.ResourceTabs.Controls.Add(Me.SpellSlotPage)
        Me.ResourceTabs.Controls.Add(Me.GoldPage)
        Me.ResourceTabs.Controls.Add(Me.TabPage1)
        Me.ResourceTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResourceTabs.Location = New System.Drawing.Point(930, 3)
        Me.ResourceTabs.Name = "ResourceTabs"
        Me.TableLayoutPanel1.SetColumnSpan(Me.ResourceTabs, 2)
        Me.ResourceTabs.SelectedIndex = 0
        Me.ResourceTabs.Size = New System.Drawing.Size(605, 142)
        Me.ResourceTabs.TabIndex = 1026
        '
        'ResourcePage
        '
        Me.ResourcePage.AutoScroll = True
        Me.ResourcePage.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ResourcePage.Controls.Add(Me.Flow_ResCombatDisp)
        Me.ResourcePage.Location = New System.Drawing.Point(4, 22)
        Me.ResourcePage.Margin = New System.Windows.Forms.Padding(0)
        Me.ResourcePage.Name = "ResourcePage"
        Me.ResourcePage.Size = New System.Drawing.Size(597, 116)
        Me.ResourcePage.TabIndex = 0
        Me.ResourcePage.Text = "Resource-Combat"
        '
        'Flow_ResCombatDisp
        '
        Me.Flow_ResCombatDisp.AutoScroll = True
        Me.Flow_ResCombatDisp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Flow_ResCombatDisp.Location = New System.Drawing.Point(0, 0)
        Me.Flow_ResCombatDisp.Name = "Flow_ResCombatDisp"
        Me.Flow_ResCombatDisp.Size = New System.Drawing.Size(597, 116)
        Me.Flow_ResCombatDisp.TabIndex = 0
        '
        'AdventuringPage
        '
        Me.AdventuringPage.AutoScroll = True
        Me.AdventuringPage.BackColor = System.Drawing.Color.Wheat
        Me.AdventuringPage.Controls.Add(Me.Flow_ResAdvDisp)
        Me.AdventuringPage.Location = New System.Drawing.Point(4, 22)
        Me.AdventuringPage.Name = "AdventuringPage"
        Me.AdventuringPage.Size = New System.Drawing.Size(597, 116)
        Me.AdventuringPage.TabIndex = 3
        Me.AdventuringPage.Text = "Resource-Adventuring"
        '
        'Flow_ResAdvDisp
        '
        Me.Flow_ResAdvDisp.AutoScroll = True
        Me.Flow_ResAdvDisp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Flow_ResAdvDisp.Location = New System.Drawing.Point(0, 0)
        Me.Flow_ResAdvDisp.Name = "Flow_ResAdvDisp"
        Me.Flow_ResAdvDisp.Size = New System.Drawing.Size(597, 116)
        Me.Flow_ResAdvDisp.TabIndex = 0
        '
        'SpellSlotPage
        '
        Me.SpellSlotPage.BackColor = System.Drawing.Color.Plum
        Me.SpellSlotPage.Controls.Add(Me.Flow_SpellSlots)
        Me.SpellSlotPage.Location = New System.Drawing.Point(4, 22)
        Me.SpellSlotPage.Name = "SpellSlotPage"
        Me.SpellSlotPage.Size = New System.Drawing.Size(597, 116)
        Me.SpellSlotPage.TabIndex = 4
        Me.SpellSlotPage.Text = "SpellSlots"
        '
        'Flow_SpellSlots
        '
        Me.Flow_SpellSlots.AutoScroll = True
        Me.Flow_SpellSlots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Flow_SpellSlots.Location = New System.Drawing.Point(0, 0)
        Me.Flow_SpellSlots.Name = "Flow_SpellSlots"
        Me.Flow_SpellSlots.Size = New System.Drawing.Size(597, 116)
        Me.Flow_SpellSlots.TabIndex = 0
        '
        'GoldPage
        '
        Me.GoldPage.Controls.Add(Me.CoinCalc1)
        Me.GoldPage.Location = New System.Drawing.Point(4, 22)
        Me.GoldPage.Name = "GoldPage"
        Me.GoldPage.Padding = New System.Windows.Forms.Padding(3)
        Me.GoldPage.Size = New System.Drawing.Size(597, 116)
        Me.GoldPage.TabIndex = 1
        Me.GoldPage.Text = "Gold"
        Me.GoldPage.UseVisualStyleBackColor = True
        '
        'CoinCalc1
        '
        Me.CoinCalc1.bank_cp = 0
        Me.CoinCalc1.bank_gp = 0
        Me.CoinCalc1.bank_pp = 0
        Me.CoinCalc1.bank_sp = 0
        Me.CoinCalc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CoinCalc1.Location = New System.Drawing.Point(3, 3)
        Me.CoinCalc1.Margin = New System.Windows.Forms.Padding(0)
        Me.CoinCalc1.Name = "CoinCalc1"
        Me.CoinCalc1.Size = New System.Drawing.Size(591, 110)
        Me.CoinCalc1.State_ConvButtonEnabled = True
        Me.CoinCalc1.TabIndex = 0
        Me.CoinCalc1.Tag = "405, 116"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.MonsterList)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(597, 116)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "Monsters"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'MonsterList
        '
        Me.MonsterList.AllowColumnReorder = True
        Me.MonsterList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.MonsterName, Me.MonsterStatus, Me.MonsterDmg, Me.MonsterAC, Me.MonsterHP})
        Me.MonsterList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MonsterList.HideSelection = False
        Me.MonsterList.LabelEdit = True
        Me.MonsterList.Location = New System.Drawing.Point(3, 3)
        Me.MonsterList.Margin = New System.Windows.Forms.Padding(0)
        Me.MonsterList.MultiSelect = False
        Me.MonsterList.Name = "MonsterList"
        Me.MonsterList.ShowItemToolTips = True
        Me.MonsterList.Size = New System.Drawing.Size(591, 110)
        Me.MonsterList.TabIndex = 0
        Me.MonsterList.UseCompatibleStateImageBehavior = False
        Me.MonsterList.View = System.Windows.Forms.View.Details
        '
        'MonsterName
        '
        Me.MonsterName.Text = "Name"
        Me.MonsterName.Width = 162
        '
        'MonsterStatus
        '
        Me.MonsterStatus.Text = "Status"
        Me.MonsterStatus.Width = 63
        '
        'MonsterDmg
        '
        Me.MonsterDmg.Text = "Damage Taken"
        Me.MonsterDmg.Width = 88
        '
        'MonsterAC
        '
        Me.MonsterAC.Text = "AC"
        Me.MonsterAC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MonsterAC.Width = 28
        '
        'MonsterHP
        '
        Me.MonsterHP.Text = "HP"
        Me.MonsterHP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MonsterHP.Width = 36
        '
        'MonsterMenuStrip
        '
        Me.MonsterMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddMonsterToolStripMenuItem, Me.RemoveMonsterToolStripMenuItem, Me.EditMonsterToolStripMenuItem, Me.SaveToolStripMenuItem, Me.LoadPreviousToolStripMenuItem})
        Me.MonsterMenuStrip.Name = "MonsterMenuStrip"
        Me.MonsterMenuStrip.Size = New System.Drawing.Size(165, 114)
        '
        'AddMonsterToolStripMenuItem
        '
        Me.AddMonsterToolStripMenuItem.Name = "AddMonsterToolStripMenuItem"
        Me.AddMonsterToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AddMonsterToolStripMenuItem.Text = "Add Monster"
        '
        'RemoveMonsterToolStripMenuItem
        '
        Me.RemoveMonsterToolStripMenuItem.Name = "RemoveMonsterToolStripMenuItem"
        Me.RemoveMonsterToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.RemoveMonsterToolStripMenuItem.Text = "Remove Monster"
        '
        'EditMonsterToolStripMenuItem
        '
        Me.EditMonsterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MonsterEdit_AC, Me.MonsterEdit_DMG, Me.MonsterEdit_statusbox})
        Me.EditMonsterToolStripMenuItem.Name = "EditMonsterToolStripMenuItem"
        Me.EditMonsterToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.EditMonsterToolStripMenuItem.Text = "Edit Monster"
        '
        'MonsterEdit_AC
        '
        Me.MonsterEdit_AC.Name = "MonsterEdit_AC"
        Me.MonsterEdit_AC.Size = New System.Drawing.Size(180, 22)
        Me.MonsterEdit_AC.Text = "AC"
        '
        'MonsterEdit_DMG
        '
        Me.MonsterEdit_DMG.Name = "MonsterEdit_DMG"
        Me.MonsterEdit_DMG.Size = New System.Drawing.Size(180, 22)
        Me.MonsterEdit_DMG.Text = "Damage"
        '
        'MonsterEdit_statusbox
        '
        Me.MonsterEdit_statusbox.Items.AddRange(New Object() {"Healthy", "Bloodied", "Dead"})
        Me.MonsterEdit_statusbox.Name = "MonsterEdit_statusbox"
        Me.MonsterEdit_statusbox.Size = New System.Drawing.Size(120, 23)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'LoadPreviousToolStripMenuItem
        '
        Me.LoadPreviousToolStripMenuItem.Name = "LoadPreviousToolStripMenuItem"
        Me.LoadPreviousToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.LoadPreviousToolStripMenuItem.Text = "Load Previous"
        '
        'EquipmentMenuStrip
        '
        Me.EquipmentMenuStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.EquipmentMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EquipmentAdd, Me.EquipmentSub})
        Me.EquipmentMenuStrip.Name = "EquipmentMenuStrip"
        Me.EquipmentMenuStrip.Size = New System.Drawing.Size(141, 48)
        '
        'EquipmentAdd
        '
        Me.EquipmentAdd.Name = "EquipmentAdd"
        Me.EquipmentAdd.Size = New System.Drawing.Size(140, 22)
        Me.EquipmentAdd.Text = "Add Slot"
        '
        'EquipmentSub
        '
        Me.EquipmentSub.Name = "EquipmentSub"
        Me.EquipmentSub.Size = New System.Drawing.Size(140, 22)
        Me.EquipmentSub.Text = "Remove Slot"
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.AttributesPage)
        Me.TabControl3.Controls.Add(Me.CombatSpellPage)
        Me.TabControl3.Controls.Add(Me.EquipmentPage)
        Me.TabControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl3.Location = New System.Drawing.Point(0, 0)
        Me.TabControl3.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(927, 148)
        Me.TabControl3.TabIndex = 0
        '
        'AttributesPage
        '
        Me.AttributesPage.AutoScroll = True
        Me.AttributesPage.BackColor = System.Drawing.SystemColors.Control
        Me.AttributesPage.Location = New System.Drawing.Point(4, 22)
        Me.AttributesPage.Name = "AttributesPage"
        Me.AttributesPage.Padding = New System.Windows.Forms.Padding(3)
        Me.AttributesPage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AttributesPage.Size = New System.Drawing.Size(919, 122)
        Me.AttributesPage.TabIndex = 0
        Me.AttributesPage.Text = "Attributes"
        '
        'CombatSpellPage
        '
        Me.CombatSpellPage.AutoScroll = True
        Me.CombatSpellPage.ContextMenuStrip = Me.SpellMenuStrip
        Me.CombatSpellPage.Controls.Add(Me.SpellPage_FlowControls)
        Me.CombatSpellPage.Location = New System.Drawing.Point(4, 22)
        Me.CombatSpellPage.Name = "CombatSpellPage"
        Me.CombatSpellPage.Padding = New System.Windows.Forms.Padding(3)
        Me.CombatSpellPage.Size = New System.Drawing.Size(919, 122)
        Me.CombatSpellPage.TabIndex = 1
        Me.CombatSpellPage.Text = "Spells"
        Me.CombatSpellPage.UseVisualStyleBackColor = True
        '
        'SpellMenuStrip
        '
        Me.SpellMenuStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.SpellMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpellAdd, Me.SpellSub, Me.ToolStripSeparator2, Me.PickSpell, Me.PickArtificer, Me.PickBard, Me.PickCleric, Me.PickDruid, Me.PickPaladin, Me.PickRanger, Me.PickSorcerer, Me.PickWarlock, Me.PickWizard, Me.ToolStripSeparator1, Me.PickSearch})
        Me.SpellMenuStrip.Name = "SpellMenuStrip"
        Me.SpellMenuStrip.Size = New System.Drawing.Size(176, 302)
        '
        'SpellAdd
        '
        Me.SpellAdd.Name = "SpellAdd"
        Me.SpellAdd.Size = New System.Drawing.Size(175, 22)
        Me.SpellAdd.Text = "Add Slot"
        '
        'SpellSub
        '
        Me.SpellSub.Name = "SpellSub"
        Me.SpellSub.Size = New System.Drawing.Size(175, 22)
        Me.SpellSub.Text = "Remove Slot"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(172, 6)
        '
        'PickSpell
        '
        Me.PickSpell.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PickSpell_Cantrip, Me.PickSpell_1stLvlA, Me.PickSpell_1stLvlH, Me.PickSpell_2ndLvlA, Me.PickSpell_2ndLvlH, Me.PickSpell_3rdLvlA, Me.PickSpell_3rdLvlH, Me.PickSpell_4thLvlA, Me.PickSpell_5thLvlA, Me.PickSpell_5thLvlH, Me.PickSpell_6thLvlA, Me.PickSpell_7thLvlA, Me.PickSpell_8thLvlA, Me.PickSpell_9thLvlA})
        Me.PickSpell.Enabled = False
        Me.PickSpell.Name = "PickSpell"
        Me.PickSpell.Size = New System.Drawing.Size(175, 22)
        Me.PickSpell.Text = "Pick All Spells"
        '
        'PickSpell_Cantrip
        '
        Me.PickSpell_Cantrip.Name = "PickSpell_Cantrip"
        Me.PickSpell_Cantrip.Size = New System.Drawing.Size(150, 22)
        Me.PickSpell_Cantrip.Text = "Cantrip"
        '
        'PickSpell_1stLvlA
        '
        Me.PickSpell_1stLvlA.Name = "PickSpell_1stLvlA"
        Me.PickSpell_1stLvlA.Size = New System.Drawing.Size(150, 22)
        Me.PickSpell_1stLvlA.Text = "1st Level A-G"
        '
        'PickSpell_1stLvlH
        '
        Me.PickSpell_1stLvlH.Name = "PickSpell_1stLvlH"
        Me.PickSpell_1stLvlH.Size = New System.Drawing.Size(150, 22)
        Me.PickSpell_1stLvlH.Text = "1st Level H-Z"
        '
        'PickSpell_2ndLvlA
        '
        Me.PickSpell_2ndLvlA.Name = "PickSpell_2ndLvlA"
        Me.PickSpell_2ndLvlA.Size = New System.Drawing.Size(150, 22)
        Me.PickSpell_2ndLvlA.Text = "2nd Level A-L"
        '
        'PickSpell_2ndLvlH
        '
        Me.PickSpell_2ndLvlH.Name = "PickSpell_2ndLvlH"
        Me.PickSpell_2ndLvlH.Size = New System.Drawing.Size(150, 22)
        Me.PickSpell_2ndLvlH.Text = "2nd Level M-Z"
        '
        'PickSpell_3rdLvlA
        '
        Me.PickSpell_3rdLvlA.Name = "PickSpell_3rdLvlA"
        Me.PickSpell_3rdLvlA.Size = New System.Drawing.Size(150, 22)
        Me.PickSpell_3rdLvlA.Text = "3rd Level A-I"
        '
        'PickSpell_3rdLvlH
        '
        Me.PickSpell_3rdLvlH.Name = "PickSpell_3rdLvlH"
        Me.PickSpell_3rdLvlH.Size = New System.Drawing.Size(150, 22)
        Me.PickSpell_3rdLvlH.Text = "3rd Level J-Z"
        '
        'PickSpell_4thLvlA
        '
        Me.PickSpell_4thLvlA.Name = "PickSpell_4thLvlA"
        Me.PickSpell_4thLvlA.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.PickSpell_4thLvlA.Size = New System.Drawing.Size(150, 22)
        Me.PickSpell_4thLvlA.Text = "4th Level A-Z"
        '
        'PickSpell_5thLvlA
        '
        Me.PickSpell_5thLvlA.Name = "PickSpell_5thLvlA"
        Me.PickSpell_5thLvlA.Size = New System.Drawing.Size(150, 22)
        Me.PickSpell_5thLvlA.Text = "5th Level A-H"
        '
        'PickSpell_5thLvlH
        '
        Me.PickSpell_5thLvlH.Name = "PickSpell_5thLvlH"
        Me.PickSpell_5thLvlH.Size = New System.Drawing.Size(150, 22)
        Me.PickSpell_5thLvlH.Text = "5th Level H-Z"
        '
        'PickSpell_6thLvlA
        '
        Me.PickSpell_6thLvlA.Name = "PickSpell_6thLvlA"
        Me.PickSpell_6thLvlA.Size = New System.Drawing.Size(150, 22)
        Me.PickSpell_6thLvlA.Text = "6th Level A-Z"
        '
        'PickSpell_7thLvlA
        '
        Me.PickSpell_7thLvlA.Name = "PickSpell_7thLvlA"
        Me.PickSpell_7thLvlA.Size = New System.Drawing.Size(150, 22)
        Me.PickSpell_7thLvlA.Text = "7th Level A-Z"
        '
        'PickSpell_8thLvlA
        '
        Me.PickSpell_8thLvlA.Name = "PickSpell_8thLvlA"
        Me.PickSpell_8thLvlA.Size = New System.Drawing.Size(150, 22)
        Me.PickSpell_8thLvlA.Text = "8th Level A-Z"
        '
        'PickSpell_9thLvlA
        '
        Me.PickSpell_9thLvlA.Name = "PickSpell_9thLvlA"
        Me.PickSpell_9thLvlA.Size = New System.Drawing.Size(150, 22)
        Me.PickSpell_9thLvlA.Text = "9th Level A-Z"
        '
        'PickArtificer
        '
        Me.PickArtificer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PickArtificer_cantrip, Me.PickArtificer_1st, Me.PickArtificer_2nd, Me.PickArtificer_3rd, Me.PickArtificer_4th, Me.PickArtificer_5th})
        Me.PickArtificer.Enabled = False
        Me.PickArtificer.Name = "PickArtificer"
        Me.PickArtificer.Size = New System.Drawing.Size(175, 22)
        Me.PickArtificer.Text = "Pick Artificer Spells"
        '
        'PickArtificer_cantrip
        '
        Me.PickArtificer_cantrip.Name = "PickArtificer_cantrip"
        Me.PickArtificer_cantrip.Size = New System.Drawing.Size(124, 22)
        Me.PickArtificer_cantrip.Text = "Cantrip"
        '
        'PickArtificer_1st
        '
        Me.PickArtificer_1st.Name = "PickArtificer_1st"
        Me.PickArtificer_1st.Size = New System.Drawing.Size(124, 22)
        Me.PickArtificer_1st.Text = "1st Level"
        '
        'PickArtificer_2nd
        '
        Me.PickArtificer_2nd.Name = "PickArtificer_2nd"
        Me.PickArtificer_2nd.Size = New System.Drawing.Size(124, 22)
        Me.PickArtificer_2nd.Text = "2nd Level"
        '
        'PickArtificer_3rd
        '
        Me.PickArtificer_3rd.Name = "PickArtificer_3rd"
        Me.PickArtificer_3rd.Size = New System.Drawing.Size(124, 22)
        Me.PickArtificer_3rd.Text = "3rd Level"
        '
        'PickArtificer_4th
        '
        Me.PickArtificer_4th.Name = "PickArtificer_4th"
        Me.PickArtificer_4th.Size = New System.Drawing.Size(124, 22)
        Me.PickArtificer_4th.Text = "4th Level"
        '
        'PickArtificer_5th
        '
        Me.PickArtificer_5th.Name = "PickArtificer_5th"
        Me.PickArtificer_5th.Size = New System.Drawing.Size(124, 22)
        Me.PickArtificer_5th.Text = "5th Level"
        '
        'PickBard
        '
        Me.PickBard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PickBard_cantrip, Me.PickBard_1st, Me.PickBard_2nd, Me.PickBard_3rd, Me.PickBard_4th, Me.PickBard_5th, Me.PickBard_6th, Me.PickBard_7th, Me.PickBard_8th, Me.PickBard_9th})
        Me.PickBard.Enabled = False
        Me.PickBard.Name = "PickBard"
        Me.PickBard.Size = New System.Drawing.Size(175, 22)
        Me.PickBard.Text = "Pick Bard Spells"
        '
        'PickBard_cantrip
        '
        Me.PickBard_cantrip.Name = "PickBard_cantrip"
        Me.PickBard_cantrip.Size = New System.Drawing.Size(124, 22)
        Me.PickBard_cantrip.Text = "Cantrip"
        '
        'PickBard_1st
        '
        Me.PickBard_1st.Name = "PickBard_1st"
        Me.PickBard_1st.Size = New System.Drawing.Size(124, 22)
        Me.PickBard_1st.Text = "1st Level"
        '
        'PickBard_2nd
        '
        Me.PickBard_2nd.Name = "PickBard_2nd"
        Me.PickBard_2nd.Size = New System.Drawing.Size(124, 22)
        Me.PickBard_2nd.Text = "2nd Level"
        '
        'PickBard_3rd
        '
        Me.PickBard_3rd.Name = "PickBard_3rd"
        Me.PickBard_3rd.Size = New System.Drawing.Size(124, 22)
        Me.PickBard_3rd.Text = "3rd Level"
        '
        'PickBard_4th
        '
        Me.PickBard_4th.Name = "PickBard_4th"
        Me.PickBard_4th.Size = New System.Drawing.Size(124, 22)
        Me.PickBard_4th.Text = "4th Level"
        '
        'PickBard_5th
        '
        Me.PickBard_5th.Name = "PickBard_5th"
        Me.PickBard_5th.Size = New System.Drawing.Size(124, 22)
        Me.PickBard_5th.Text = "5th Level"
        '
        'PickBard_6th
        '
        Me.PickBard_6th.Name = "PickBard_6th"
        Me.PickBard_6th.Size = New System.Drawing.Size(124, 22)
        Me.PickBard_6th.Text = "6th Level"
        '
        'PickBard_7th
        '
        Me.PickBard_7th.Name = "PickBard_7th"
        Me.PickBard_7th.Size = New System.Drawing.Size(124, 22)
        Me.PickBard_7th.Text = "7th Level"
        '
        'PickBard_8th
        '
        Me.PickBard_8th.Name = "PickBard_8th"
        Me.PickBard_8th.Size = New System.Drawing.Size(124, 22)
        Me.PickBard_8th.Text = "8th Level"
        '
        'PickBard_9th
        '
        Me.PickBard_9th.Name = "PickBard_9th"
        Me.PickBard_9th.Size = New System.Drawing.Size(124, 22)
        Me.PickBard_9th.Text = "9th Level"
        '
        'PickCleric
        '
        Me.PickCleric.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PickCleric_cantrip, Me.PickCleric_1st, Me.PickCleric_2nd, Me.PickCleric_3rd, Me.PickCleric_4th, Me.PickCleric_5th, Me.PickCleric_6th, Me.PickCleric_7th, Me.PickCleric_8th, Me.PickCleric_9th})
        Me.PickCleric.Enabled = False
        Me.PickCleric.Name = "PickCleric"
        Me.PickCleric.Size = New System.Drawing.Size(175, 22)
        Me.PickCleric.Text = "Pick Cleric Spells"
        '
        'PickCleric_cantrip
        '
        Me.PickCleric_cantrip.Name = "PickCleric_cantrip"
        Me.PickCleric_cantrip.Size = New System.Drawing.Size(124, 22)
        Me.PickCleric_cantrip.Text = "Cantrip"
        '
        'PickCleric_1st
        '
        Me.PickCleric_1st.Name = "PickCleric_1st"
        Me.PickCleric_1st.Size = New System.Drawing.Size(124, 22)
        Me.PickCleric_1st.Text = "1st Level"
        '
        'PickCleric_2nd
        '
        Me.PickCleric_2nd.Name = "PickCleric_2nd"
        Me.PickCleric_2nd.Size = New System.Drawing.Size(124, 22)
        Me.PickCleric_2nd.Text = "2nd Level"
        '
        'PickCleric_3rd
        '
        Me.PickCleric_3rd.Name = "PickCleric_3rd"
        Me.PickCleric_3rd.Size = New System.Drawing.Size(124, 22)
        Me.PickCleric_3rd.Text = "3rd Level"
        '
        'PickCleric_4th
        '
        Me.PickCleric_4th.Name = "PickCleric_4th"
        Me.PickCleric_4th.Size = New System.Drawing.Size(124, 22)
        Me.PickCleric_4th.Text = "4th Level"
        '
        'PickCleric_5th
        '
        Me.PickCleric_5th.Name = "PickCleric_5th"
        Me.PickCleric_5th.Size = New System.Drawing.Size(124, 22)
        Me.PickCleric_5th.Text = "5th Level"
        '
        'PickCleric_6th
        '
        Me.PickCleric_6th.Name = "PickCleric_6th"
        Me.PickCleric_6th.Size = New System.Drawing.Size(124, 22)
        Me.PickCleric_6th.Text = "6th Level"
        '
        'PickCleric_7th
        '
        Me.PickCleric_7th.Name = "PickCleric_7th"
        Me.PickCleric_7th.Size = New System.Drawing.Size(124, 22)
        Me.PickCleric_7th.Text = "7th Level"
        '
        'PickCleric_8th
        '
        Me.PickCleric_8th.Name = "PickCleric_8th"
        Me.PickCleric_8th.Size = New System.Drawing.Size(124, 22)
        Me.PickCleric_8th.Text = "8th Level"
        '
        'PickCleric_9th
        '
        Me.PickCleric_9th.Name = "PickCleric_9th"
        Me.PickCleric_9th.Size = New System.Drawing.Size(124, 22)
        Me.PickCleric_9th.Text = "9th Level"
        '
        'PickDruid
        '
        Me.PickDruid.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PickDruid_cantrip, Me.PickDruid_1st, Me.PickDruid_2nd, Me.PickDruid_3rd, Me.PickDruid_4th, Me.PickDruid_5th, Me.PickDruid_6th, Me.PickDruid_7th, Me.PickDruid_8th, Me.PickDruid_9th})
        Me.PickDruid.Enabled = False
        Me.PickDruid.Name = "PickDruid"
        Me.PickDruid.Size = New System.Drawing.Size(175, 22)
        Me.PickDruid.Text = "Pick Druid Spells"
        '
        'PickDruid_cantrip
        '
        Me.PickDruid_cantrip.Name = "PickDruid_cantrip"
        Me.PickDruid_cantrip.Size = New System.Drawing.Size(124, 22)
        Me.PickDruid_cantrip.Text = "Cantrip"
        '
        'PickDruid_1st
        '
        Me.PickDruid_1st.Name = "PickDruid_1st"
        Me.PickDruid_1st.Size = New System.Drawing.Size(124, 22)
        Me.PickDruid_1st.Text = "1st Level"
        '
        'PickDruid_2nd
        '
        Me.PickDruid_2nd.Name = "PickDruid_2nd"
        Me.PickDruid_2nd.Size = New System.Drawing.Size(124, 22)
        Me.PickDruid_2nd.Text = "2nd Level"
        '
        'PickDruid_3rd
        '
        Me.PickDruid_3rd.Name = "PickDruid_3rd"
        Me.PickDruid_3rd.Size = New System.Drawing.Size(124, 22)
        Me.PickDruid_3rd.Text = "3rd Level"
        '
        'PickDruid_4th
        '
        Me.PickDruid_4th.Name = "PickDruid_4th"
        Me.PickDruid_4th.Size = New System.Drawing.Size(124, 22)
        Me.PickDruid_4th.Text = "4th Level"
        '
        'PickDruid_5th
        '
        Me.PickDruid_5th.Name = "PickDruid_5th"
        Me.PickDruid_5th.Size = New System.Drawing.Size(124, 22)
        Me.PickDruid_5th.Text = "5th Level"
        '
        'PickDruid_6th
        '
        Me.PickDruid_6th.Name = "PickDruid_6th"
        Me.PickDruid_6th.Size = New System.Drawing.Size(124, 22)
        Me.PickDruid_6th.Text = "6th Level"
        '
        'PickDruid_7th
        '
        Me.PickDruid_7th.Name = "PickDruid_7th"
        Me.PickDruid_7th.Size = New System.Drawing.Size(124, 22)
        Me.PickDruid_7th.Text = "7th Level"
        '
        'PickDruid_8th
        '
        Me.PickDruid_8th.Name = "PickDruid_8th"
        Me.PickDruid_8th.Size = New System.Drawing.Size(124, 22)
        Me.PickDruid_8th.Text = "8th Level"
        '
        'PickDruid_9th
        '
        Me.PickDruid_9th.Name = "PickDruid_9th"
        Me.PickDruid_9th.Size = New System.Drawing.Size(124, 22)
        Me.PickDruid_9th.Text = "9th Level"
        '
        'PickPaladin
        '
        Me.PickPaladin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PickPaladin_1st, Me.PickPaladin_2nd, Me.PickPaladin_3rd, Me.PickPaladin_4th, Me.PickPaladin_5th})
        Me.PickPaladin.Enabled = False
        Me.PickPaladin.Name = "PickPaladin"
        Me.PickPaladin.Size = New System.Drawing.Size(175, 22)
        Me.PickPaladin.Text = "Pick Paladin Spells"
        '
        'PickPaladin_1st
        '
        Me.PickPaladin_1st.Name = "PickPaladin_1st"
        Me.PickPaladin_1st.Size = New System.Drawing.Size(124, 22)
        Me.PickPaladin_1st.Text = "1st Level"
        '
        'PickPaladin_2nd
        '
        Me.PickPaladin_2nd.Name = "PickPaladin_2nd"
        Me.PickPaladin_2nd.Size = New System.Drawing.Size(124, 22)
        Me.PickPaladin_2nd.Text = "2nd Level"
        '
        'PickPaladin_3rd
        '
        Me.PickPaladin_3rd.Name = "PickPaladin_3rd"
        Me.PickPaladin_3rd.Size = New System.Drawing.Size(124, 22)
        Me.PickPaladin_3rd.Text = "3rd Level"
        '
        'PickPaladin_4th
        '
        Me.PickPaladin_4th.Name = "PickPaladin_4th"
        Me.PickPaladin_4th.Size = New System.Drawing.Size(124, 22)
        Me.PickPaladin_4th.Text = "4th Level"
        '
        'PickPaladin_5th
        '
        Me.PickPaladin_5th.Name = "PickPaladin_5th"
        Me.PickPaladin_5th.Size = New System.Drawing.Size(124, 22)
        Me.PickPaladin_5th.Text = "5th Level"
        '
        'PickRanger
        '
        Me.PickRanger.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PickRanger_1st, Me.PickRanger_2nd, Me.PickRanger_3rd, Me.PickRanger_4th, Me.PickRanger_5th})
        Me.PickRanger.Enabled = False
        Me.PickRanger.Name = "PickRanger"
        Me.PickRanger.Size = New System.Drawing.Size(175, 22)
        Me.PickRanger.Text = "Pick Ranger Spells"
        '
        'PickRanger_1st
        '
        Me.PickRanger_1st.Name = "PickRanger_1st"
        Me.PickRanger_1st.Size = New System.Drawing.Size(124, 22)
        Me.PickRanger_1st.Text = "1st Level"
        '
        'PickRanger_2nd
        '
        Me.PickRanger_2nd.Name = "PickRanger_2nd"
        Me.PickRanger_2nd.Size = New System.Drawing.Size(124, 22)
        Me.PickRanger_2nd.Text = "2nd Level"
        '
        'PickRanger_3rd
        '
        Me.PickRanger_3rd.Name = "PickRanger_3rd"
        Me.PickRanger_3rd.Size = New System.Drawing.Size(124, 22)
        Me.PickRanger_3rd.Text = "3rd Level"
        '
        'PickRanger_4th
        '
        Me.PickRanger_4th.Name = "PickRanger_4th"
        Me.PickRanger_4th.Size = New System.Drawing.Size(124, 22)
        Me.PickRanger_4th.Text = "4th Level"
        '
        'PickRanger_5th
        '
        Me.PickRanger_5th.Name = "PickRanger_5th"
        Me.PickRanger_5th.Size = New System.Drawing.Size(124, 22)
        Me.PickRanger_5th.Text = "5th Level"
        '
        'PickSorcerer
        '
        Me.PickSorcerer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PickSorcerer_cantrip, Me.PickSorcerer_1st, Me.PickSorcerer_2nda, Me.PickSorcerer_2ndb, Me.PickSorcerer_3rd, Me.PickSorcerer_4th, Me.PickSorcerer_5th, Me.PickSorcerer_6th, Me.PickSorcerer_7th, Me.PickSorcerer_8th, Me.PickSorcerer_9th})
        Me.PickSorcerer.Enabled = False
        Me.PickSorcerer.Name = "PickSorcerer"
        Me.PickSorcerer.Size = New System.Drawing.Size(175, 22)
        Me.PickSorcerer.Text = "Pick Sorcerer Spells"
        '
        'PickSorcerer_cantrip
        '
        Me.PickSorcerer_cantrip.Name = "PickSorcerer_cantrip"
        Me.PickSorcerer_cantrip.Size = New System.Drawing.Size(143, 22)
        Me.PickSorcerer_cantrip.Text = "Cantrip"
        '
        'PickSorcerer_1st
        '
        Me.PickSorcerer_1st.Name = "PickSorcerer_1st"
        Me.PickSorcerer_1st.Size = New System.Drawing.Size(143, 22)
        Me.PickSorcerer_1st.Text = "1st Level"
        '
        'PickSorcerer_2nda
        '
        Me.PickSorcerer_2nda.Name = "PickSorcerer_2nda"
        Me.PickSorcerer_2nda.Size = New System.Drawing.Size(143, 22)
        Me.PickSorcerer_2nda.Text = "2nd Level A-I"
        '
        'PickSorcerer_2ndb
        '
        Me.PickSorcerer_2ndb.Name = "PickSorcerer_2ndb"
        Me.PickSorcerer_2ndb.Size = New System.Drawing.Size(143, 22)
        Me.PickSorcerer_2ndb.Text = "2nd Level J-Z"
        '
        'PickSorcerer_3rd
        '
        Me.PickSorcerer_3rd.Name = "PickSorcerer_3rd"
        Me.PickSorcerer_3rd.Size = New System.Drawing.Size(143, 22)
        Me.PickSorcerer_3rd.Text = "3rd Level"
        '
        'PickSorcerer_4th
        '
        Me.PickSorcerer_4th.Name = "PickSorcerer_4th"
        Me.PickSorcerer_4th.Size = New System.Drawing.Size(143, 22)
        Me.PickSorcerer_4th.Text = "4th Level"
        '
        'PickSorcerer_5th
        '
        Me.PickSorcerer_5th.Name = "PickSorcerer_5th"
        Me.PickSorcerer_5th.Size = New System.Drawing.Size(143, 22)
        Me.PickSorcerer_5th.Text = "5th Level"
        '
        'PickSorcerer_6th
        '
        Me.PickSorcerer_6th.Name = "PickSorcerer_6th"
        Me.PickSorcerer_6th.Size = New System.Drawing.Size(143, 22)
        Me.PickSorcerer_6th.Text = "6th Level"
        '
        'PickSorcerer_7th
        '
        Me.PickSorcerer_7th.Name = "PickSorcerer_7th"
        Me.PickSorcerer_7th.Size = New System.Drawing.Size(143, 22)
        Me.PickSorcerer_7th.Text = "7th Level"
        '
        'PickSorcerer_8th
        '
        Me.PickSorcerer_8th.Name = "PickSorcerer_8th"
        Me.PickSorcerer_8th.Size = New System.Drawing.Size(143, 22)
        Me.PickSorcerer_8th.Text = "8th Level"
        '
        'PickSorcerer_9th
        '
        Me.PickSorcerer_9th.Name = "PickSorcerer_9th"
        Me.PickSorcerer_9th.Size = New System.Drawing.Size(143, 22)
        Me.PickSorcerer_9th.Text = "9th Level"
        '
        'PickWarlock
        '
        Me.PickWarlock.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PickWarlock_cantrip, Me.PickWarlock_1st, Me.PickWarlock_2nd, Me.PickWarlock_3rd, Me.PickWarlock_4th, Me.PickWarlock_5th, Me.PickWarlock_6th, Me.PickWarlock_7th, Me.PickWarlock_8th, Me.PickWarlock_9th})
        Me.PickWarlock.Enabled = False
        Me.PickWarlock.Name = "PickWarlock"
        Me.PickWarlock.Size = New System.Drawing.Size(175, 22)
        Me.PickWarlock.Text = "Pick Warlock Spells"
        '
        'PickWarlock_cantrip
        '
        Me.PickWarlock_cantrip.Name = "PickWarlock_cantrip"
        Me.PickWarlock_cantrip.Size = New System.Drawing.Size(124, 22)
        Me.PickWarlock_cantrip.Text = "Cantrip"
        '
        'PickWarlock_1st
        '
        Me.PickWarlock_1st.Name = "PickWarlock_1st"
        Me.PickWarlock_1st.Size = New System.Drawing.Size(124, 22)
        Me.PickWarlock_1st.Text = "1st Level"
        '
        'PickWarlock_2nd
        '
        Me.PickWarlock_2nd.Name = "PickWarlock_2nd"
        Me.PickWarlock_2nd.Size = New System.Drawing.Size(124, 22)
        Me.PickWarlock_2nd.Text = "2nd Level"
        '
        'PickWarlock_3rd
        '
        Me.PickWarlock_3rd.Name = "PickWarlock_3rd"
        Me.PickWarlock_3rd.Size = New System.Drawing.Size(124, 22)
        Me.PickWarlock_3rd.Text = "3rd Level"
        '
        'PickWarlock_4th
        '
        Me.PickWarlock_4th.Name = "PickWarlock_4th"
        Me.PickWarlock_4th.Size = New System.Drawing.Size(124, 22)
        Me.PickWarlock_4th.Text = "4th Level"
        '
        'PickWarlock_5th
        '
        Me.PickWarlock_5th.Name = "PickWarlock_5th"
        Me.PickWarlock_5th.Size = New System.Drawing.Size(124, 22)
        Me.PickWarlock_5th.Text = "5th Level"
        '
        'PickWarlock_6th
        '
        Me.PickWarlock_6th.Name = "PickWarlock_6th"
        Me.PickWarlock_6th.Size = New System.Drawing.Size(124, 22)
        Me.PickWarlock_6th.Text = "6th Level"
        '
        'PickWarlock_7th
        '
        Me.PickWarlock_7th.Name = "PickWarlock_7th"
        Me.PickWarlock_7th.Size = New System.Drawing.Size(124, 22)
        Me.PickWarlock_7th.Text = "7th Level"
        '
        'PickWarlock_8th
        '
        Me.PickWarlock_8th.Name = "PickWarlock_8th"
        Me.PickWarlock_8th.Size = New System.Drawing.Size(124, 22)
        Me.PickWarlock_8th.Text = "8th Level"
        '
        'PickWarlock_9th
        '
        Me.PickWarlock_9th.Name = "PickWarlock_9th"
        Me.PickWarlock_9th.Size = New System.Drawing.Size(124, 22)
        Me.PickWarlock_9th.Text = "9th Level"
        '
        'PickWizard
        '
        Me.PickWizard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PickWizard_cantrip, Me.PickWizard_1st, Me.PickWizard_2nda, Me.PickWizard_2ndb, Me.PickWizard_3rda, Me.PickWizard_3rdb, Me.PickWizard_4th, Me.PickWizard_5th, Me.PickWizard_6th, Me.PickWizard_7th, Me.PickWizard_8th, Me.PickWizard_9th})
        Me.PickWizard.Enabled = False
        Me.PickWizard.Name = "PickWizard"
        Me.PickWizard.Size = New System.Drawing.Size(175, 22)
        Me.PickWizard.Text = "Pick Wizard Spells"
        '
        'PickWizard_cantrip
        '
        Me.PickWizard_cantrip.Name = "PickWizard_cantrip"
        Me.PickWizard_cantrip.Size = New System.Drawing.Size(146, 22)
        Me.PickWizard_cantrip.Text = "Cantrip"
        '
        'PickWizard_1st
        '
        Me.PickWizard_1st.Name = "PickWizard_1st"
        Me.PickWizard_1st.Size = New System.Drawing.Size(146, 22)
        Me.PickWizard_1st.Text = "1st Level"
        '
        'PickWizard_2nda
        '
        Me.PickWizard_2nda.Name = "PickWizard_2nda"
        Me.PickWizard_2nda.Size = New System.Drawing.Size(146, 22)
        Me.PickWizard_2nda.Text = "2nd Level A-J"
        '
        'PickWizard_2ndb
        '
        Me.PickWizard_2ndb.Name = "PickWizard_2ndb"
        Me.PickWizard_2ndb.Size = New System.Drawing.Size(146, 22)
        Me.PickWizard_2ndb.Text = "2nd Level K-Z"
        '
        'PickWizard_3rda
        '
        Me.PickWizard_3rda.Name = "PickWizard_3rda"
        Me.PickWizard_3rda.Size = New System.Drawing.Size(146, 22)
        Me.PickWizard_3rda.Text = "3rd Level A-J"
        '
        'PickWizard_3rdb
        '
        Me.PickWizard_3rdb.Name = "PickWizard_3rdb"
        Me.PickWizard_3rdb.Size = New System.Drawing.Size(146, 22)
        Me.PickWizard_3rdb.Text = "3rd Level K-Z"
        '
        'PickWizard_4th
        '
        Me.PickWizard_4th.Name = "PickWizard_4th"
        Me.PickWizard_4th.Size = New System.Drawing.Size(146, 22)
        Me.PickWizard_4th.Text = "4th Level"
        '
        'PickWizard_5th
        '
        Me.PickWizard_5th.Name = "PickWizard_5th"
        Me.PickWizard_5th.Size = New System.Drawing.Size(146, 22)
        Me.PickWizard_5th.Text = "5th Level"
        '
        'PickWizard_6th
        '
        Me.PickWizard_6th.Name = "PickWizard_6th"
        Me.PickWizard_6th.Size = New System.Drawing.Size(146, 22)
        Me.PickWizard_6th.Text = "6th Level"
        '
        'PickWizard_7th
        '
        Me.PickWizard_7th.Name = "PickWizard_7th"
        Me.PickWizard_7th.Size = New System.Drawing.Size(146, 22)
        Me.PickWizard_7th.Text = "7th Level"
        '
        'PickWizard_8th
        '
        Me.PickWizard_8th.Name = "PickWizard_8th"
        Me.PickWizard_8th.Size = New System.Drawing.Size(146, 22)
        Me.PickWizard_8th.Text = "8th Level"
        '
        'PickWizard_9th
        '
        Me.PickWizard_9th.Name = "PickWizard_9th"
        Me.PickWizard_9th.Size = New System.Drawing.Size(146, 22)
        Me.PickWizard_9th.Text = "9th Level"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(172, 6)
        '
        'PickSearch
        '
        Me.PickSearch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PickSearch_SearchBox, Me.ToolStripSeparator3})
        Me.PickSearch.Enabled = False
        Me.PickSearch.Name = "PickSearch"
        Me.PickSearch.Size = New System.Drawing.Size(175, 22)
        Me.PickSearch.Text = "Search Spell"
        '
        'PickSearch_SearchBox
        '
        Me.PickSearch_SearchBox.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.PickSearch_SearchBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PickSearch_SearchBox.Name = "PickSearch_SearchBox"
        Me.PickSearch_SearchBox.Size = New System.Drawing.Size(150, 23)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(207, 6)
        '
        'SpellPage_FlowControls
        '
        Me.SpellPage_FlowControls.AutoScroll = True
        Me.SpellPage_FlowControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpellPage_FlowControls.Location = New System.Drawing.Point(3, 3)
        Me.SpellPage_FlowControls.Name = "SpellPage_FlowControls"
        Me.SpellPage_FlowControls.Size = New System.Drawing.Size(913, 116)
        Me.SpellPage_FlowControls.TabIndex = 0
        '
        'EquipmentPage
        '
        Me.EquipmentPage.AutoScroll = True
        Me.EquipmentPage.ContextMenuStrip = Me.EquipmentMenuStrip
        Me.EquipmentPage.Controls.Add(Me.EquipmentPage_FlowControls)
        Me.EquipmentPage.Location = New System.Drawing.Point(4, 22)
        Me.EquipmentPage.Name = "EquipmentPage"
        Me.EquipmentPage.Padding = New System.Windows.Forms.Padding(3)
        Me.EquipmentPage.Size = New System.Drawing.Size(919, 122)
        Me.EquipmentPage.TabIndex = 2
        Me.EquipmentPage.Text = "Equipment"
        Me.EquipmentPage.UseVisualStyleBackColor = True
        '
        'EquipmentPage_FlowControls
        '
        Me.EquipmentPage_FlowControls.AllowDrop = True
        Me.EquipmentPage_FlowControls.AutoScroll = True
        Me.EquipmentPage_FlowControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EquipmentPage_FlowControls.Location = New System.Drawing.Point(3, 3)
        Me.EquipmentPage_FlowControls.Name = "EquipmentPage_FlowControls"
        Me.EquipmentPage_FlowControls.Size = New System.Drawing.Size(913, 116)
        Me.EquipmentPage_FlowControls.TabIndex = 0
        '
        'BigAppControl
        '
        Me.BigAppControl.Alignment = System.Windows.Forms.TabAlignment.Right
        Me.TableLayoutPanel1.SetColumnSpan(Me.BigAppControl, 3)
        Me.BigAppControl.Controls.Add(Me.ChromePage)
        Me.BigAppControl.Controls.Add(Me.DiscordPage)
        Me.BigAppControl.Controls.Add(Me.DataPage)
        Me.BigAppControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BigAppControl.Location = New System.Drawing.Point(3, 151)
        Me.BigAppControl.Multiline = True
        Me.BigAppControl.Name = "BigAppControl"
        Me.BigAppControl.Padding = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.SetRowSpan(Me.BigAppControl, 4)
        Me.BigAppControl.SelectedIndex = 0
        Me.BigAppControl.Size = New System.Drawing.Size(1532, 886)
        Me.BigAppControl.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.BigAppControl.TabIndex = 1032
        '
        'ChromePage
        '
        Me.ChromePage.Controls.Add(Me.OwlBearText)
        Me.ChromePage.Controls.Add(Me.OwlbearLaunch)
        Me.ChromePage.Controls.Add(Me.OwlBearKill)
        Me.ChromePage.Location = New System.Drawing.Point(4, 4)
        Me.ChromePage.Name = "ChromePage"
        Me.ChromePage.Size = New System.Drawing.Size(1505, 878)
        Me.ChromePage.TabIndex = 0
        Me.ChromePage.Text = "OwlBear"
        Me.ChromePage.UseVisualStyleBackColor = True
        '
        'OwlBearText
        '
        Me.OwlBearText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OwlBearText.Location = New System.Drawing.Point(1037, 2)
        Me.OwlBearText.Name = "OwlBearText"
        Me.OwlBearText.Size = New System.Drawing.Size(382, 20)
        Me.OwlBearText.TabIndex = 2
        '
        'OwlbearLaunch
        '
        Me.OwlbearLaunch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OwlbearLaunch.BackColor = System.Drawing.Color.Transparent
        Me.OwlbearLaunch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OwlbearLaunch.Location = New System.Drawing.Point(1425, 0)
        Me.OwlbearLaunch.Name = "OwlbearLaunch"
        Me.OwlbearLaunch.Size = New System.Drawing.Size(59, 24)
        Me.OwlbearLaunch.TabIndex = 1
        Me.OwlbearLaunch.Text = "Launch"
        Me.OwlbearLaunch.UseVisualStyleBackColor = False
        '
        'OwlBearKill
        '
        Me.OwlBearKill.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OwlBearKill.BackColor = System.Drawing.Color.Transparent
        Me.OwlBearKill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OwlBearKill.Location = New System.Drawing.Point(1483, 0)
        Me.OwlBearKill.Name = "OwlBearKill"
        Me.OwlBearKill.Size = New System.Drawing.Size(21, 24)
        Me.OwlBearKill.TabIndex = 0
        Me.OwlBearKill.Text = "X"
        Me.OwlBearKill.UseVisualStyleBackColor = False
        '
        'DiscordPage
        '
        Me.DiscordPage.BackColor = System.Drawing.Color.Gray
        Me.DiscordPage.Controls.Add(Me.CloseDiscord)
        Me.DiscordPage.Controls.Add(Me.LaunchDiscord)
        Me.DiscordPage.Location = New System.Drawing.Point(4, 4)
        Me.DiscordPage.Name = "DiscordPage"
        Me.DiscordPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DiscordPage.Size = New System.Drawing.Size(1505, 878)
        Me.DiscordPage.TabIndex = 1
        Me.DiscordPage.Text = "Discord"
        '
        'CloseDiscord
        '
        Me.CloseDiscord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseDiscord.Location = New System.Drawing.Point(101, 17)
        Me.CloseDiscord.Name = "CloseDiscord"
        Me.CloseDiscord.Size = New System.Drawing.Size(70, 41)
        Me.CloseDiscord.TabIndex = 1
        Me.CloseDiscord.Text = "Close"
        Me.CloseDiscord.UseVisualStyleBackColor = True
        '
        'LaunchDiscord
        '
        Me.LaunchDiscord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LaunchDiscord.Location = New System.Drawing.Point(26, 17)
        Me.LaunchDiscord.Name = "LaunchDiscord"
        Me.LaunchDiscord.Size = New System.Drawing.Size(70, 41)
        Me.LaunchDiscord.TabIndex = 0
        Me.LaunchDiscord.Text = "Embed Discord"
        Me.LaunchDiscord.UseVisualStyleBackColor = True
        '
        'DataPage
        '
        Me.DataPage.Controls.Add(Me.Label1)
        Me.DataPage.Controls.Add(Me.HpChange_Log)
        Me.DataPage.Controls.Add(Me.Person_Button)
        Me.DataPage.Controls.Add(Me.Invert_Button)
        Me.DataPage.Controls.Add(Me.AddChar)
        Me.DataPage.Controls.Add(Me.RichTextBox1)
        Me.DataPage.Controls.Add(Me.Label15)
        Me.DataPage.Controls.Add(Me.Owlbear_signal)
        Me.DataPage.Controls.Add(Me.Label14)
        Me.DataPage.Controls.Add(Me.OptionalCheckList)
        Me.DataPage.Controls.Add(Me.Label10)
        Me.DataPage.Controls.Add(Me.ImportantCheckList)
        Me.DataPage.Controls.Add(Me.RBEdit)
        Me.DataPage.Controls.Add(Me.InstructionBox)
        Me.DataPage.Controls.Add(Me.DataLoad)
        Me.DataPage.Controls.Add(Me.DataOpen)
        Me.DataPage.Location = New System.Drawing.Point(4, 4)
        Me.DataPage.Name = "DataPage"
        Me.DataPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DataPage.Size = New System.Drawing.Size(1505, 878)
        Me.DataPage.TabIndex = 2
        Me.DataPage.Text = "Instructions"
        Me.DataPage.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1241, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "HP Changes History"
        '
        'HpChange_Log
        '
        Me.HpChange_Log.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HpChange_Log.Location = New System.Drawing.Point(1244, 37)
        Me.HpChange_Log.Name = "HpChange_Log"
        Me.HpChange_Log.Size = New System.Drawing.Size(209, 273)
        Me.HpChange_Log.TabIndex = 0
        Me.HpChange_Log.Text = ""
        '
        'Person_Button
        '
        Me.Person_Button.Location = New System.Drawing.Point(103, 829)
        Me.Person_Button.Name = "Person_Button"
        Me.Person_Button.Size = New System.Drawing.Size(75, 34)
        Me.Person_Button.TabIndex = 13
        Me.Person_Button.Text = "In-Person Mode"
        Me.Person_Button.UseVisualStyleBackColor = True
        '
        'Invert_Button
        '
        Me.Invert_Button.Location = New System.Drawing.Point(15, 829)
        Me.Invert_Button.Name = "Invert_Button"
        Me.Invert_Button.Size = New System.Drawing.Size(75, 34)
        Me.Invert_Button.TabIndex = 12
        Me.Invert_Button.Text = "Invert Layout"
        Me.Invert_Button.UseVisualStyleBackColor = True
        '
        'AddChar
        '
        Me.AddChar.Location = New System.Drawing.Point(268, 6)
        Me.AddChar.Name = "AddChar"
        Me.AddChar.Size = New System.Drawing.Size(92, 24)
        Me.AddChar.TabIndex = 11
        Me.AddChar.Text = "Add Character"
        Me.AddChar.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(14, 541)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(375, 256)
        Me.RichTextBox1.TabIndex = 10
        Me.RichTextBox1.Text = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(11, 38)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(387, 40)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Instructions!! READ!!  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click on one of the entries in the check box to start -->" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Owlbear_signal
        '
        Me.Owlbear_signal.Location = New System.Drawing.Point(1523, 0)
        Me.Owlbear_signal.Name = "Owlbear_signal"
        Me.Owlbear_signal.Size = New System.Drawing.Size(46, 90)
        Me.Owlbear_signal.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(410, 230)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 17)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Optional"
        '
        'OptionalCheckList
        '
        Me.OptionalCheckList.BackColor = System.Drawing.SystemColors.Control
        Me.OptionalCheckList.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionalCheckList.FormattingEnabled = True
        Me.OptionalCheckList.Items.AddRange(New Object() {"Equipment", "Spells Known", "Spell Slots", "Features"})
        Me.OptionalCheckList.Location = New System.Drawing.Point(413, 250)
        Me.OptionalCheckList.Name = "OptionalCheckList"
        Me.OptionalCheckList.Size = New System.Drawing.Size(178, 76)
        Me.OptionalCheckList.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(410, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(117, 17)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Important to Start"
        '
        'ImportantCheckList
        '
        Me.ImportantCheckList.BackColor = System.Drawing.SystemColors.Control
        Me.ImportantCheckList.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportantCheckList.FormattingEnabled = True
        Me.ImportantCheckList.Items.AddRange(New Object() {"DnD Attributes", "Hp and AC", "Other stats", "Combat Resources", "Adventuring Resources", "Actions", "Bonus Actions", "Reactions", "Owlbear Link"})
        Me.ImportantCheckList.Location = New System.Drawing.Point(413, 38)
        Me.ImportantCheckList.Name = "ImportantCheckList"
        Me.ImportantCheckList.Size = New System.Drawing.Size(178, 166)
        Me.ImportantCheckList.TabIndex = 4
        '
        'RBEdit
        '
        Me.RBEdit.Location = New System.Drawing.Point(82, 6)
        Me.RBEdit.Name = "RBEdit"
        Me.RBEdit.Size = New System.Drawing.Size(70, 24)
        Me.RBEdit.TabIndex = 3
        Me.RBEdit.Text = "Colours"
        Me.RBEdit.UseVisualStyleBackColor = True
        '
        'InstructionBox
        '
        Me.InstructionBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InstructionBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InstructionBox.Location = New System.Drawing.Point(14, 79)
        Me.InstructionBox.Name = "InstructionBox"
        Me.InstructionBox.ReadOnly = True
        Me.InstructionBox.Size = New System.Drawing.Size(375, 450)
        Me.InstructionBox.TabIndex = 2
        Me.InstructionBox.Text = ""
        '
        'DataLoad
        '
        Me.DataLoad.Location = New System.Drawing.Point(158, 6)
        Me.DataLoad.Name = "DataLoad"
        Me.DataLoad.Size = New System.Drawing.Size(104, 24)
        Me.DataLoad.TabIndex = 1
        Me.DataLoad.Text = "Overwrite Current"
        Me.DataLoad.UseVisualStyleBackColor = True
        '
        'DataOpen
        '
        Me.DataOpen.Enabled = False
        Me.DataOpen.Location = New System.Drawing.Point(6, 6)
        Me.DataOpen.Name = "DataOpen"
        Me.DataOpen.Size = New System.Drawing.Size(70, 24)
        Me.DataOpen.TabIndex = 0
        Me.DataOpen.Text = "Open"
        Me.DataOpen.UseVisualStyleBackColor = True
        '
        'AttributeMenuStrip
        '
        Me.AttributeMenuStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.AttributeMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AttributeEdit})
        Me.AttributeMenuStrip.Name = "AttributeMenuStrip"
        Me.AttributeMenuStrip.Size = New System.Drawing.Size(95, 26)
        '
        'AttributeEdit
        '
        Me.AttributeEdit.Name = "AttributeEdit"
        Me.AttributeEdit.Size = New System.Drawing.Size(94, 22)
        Me.AttributeEdit.Text = "Edit"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.8!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.54!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.67!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 361.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ResourceTabs, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BigAppControl, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.HPACPanel, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Flow_CharStat, 3, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.MaximumSize = New System.Drawing.Size(1900, 1040)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 148.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 147.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1900, 1040)
        Me.TableLayoutPanel1.TabIndex = 1034
        '
        'HPACPanel
        '
        Me.HPACPanel.Controls.Add(Me.Label_CharNameDets)
        Me.HPACPanel.Controls.Add(Me.PBox_CharToken)
        Me.HPACPanel.Controls.Add(Me.HPbar1)
        Me.HPACPanel.Controls.Add(Me.SaveAdv)
        Me.HPACPanel.Controls.Add(Me.AcDisplay1)
        Me.HPACPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HPACPanel.Location = New System.Drawing.Point(1541, 3)
        Me.HPACPanel.Name = "HPACPanel"
        Me.TableLayoutPanel1.SetRowSpan(Me.HPACPanel, 3)
        Me.HPACPanel.Size = New System.Drawing.Size(356, 186)
        Me.HPACPanel.TabIndex = 1033
        '
        'Label_CharNameDets
        '
        Me.Label_CharNameDets.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CharNameDets.Location = New System.Drawing.Point(216, 128)
        Me.Label_CharNameDets.Name = "Label_CharNameDets"
        Me.Label_CharNameDets.Size = New System.Drawing.Size(129, 55)
        Me.Label_CharNameDets.TabIndex = 1037
        Me.Label_CharNameDets.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PBox_CharToken
        '
        Me.PBox_CharToken.BackColor = System.Drawing.Color.Transparent
        Me.PBox_CharToken.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PBox_CharToken.Location = New System.Drawing.Point(235, 29)
        Me.PBox_CharToken.Name = "PBox_CharToken"
        Me.PBox_CharToken.Size = New System.Drawing.Size(95, 95)
        Me.PBox_CharToken.TabIndex = 1036
        Me.PBox_CharToken.TabStop = False
        '
        'HPbar1
        '
        Me.HPbar1.Location = New System.Drawing.Point(0, 43)
        Me.HPbar1.Name = "HPbar1"
        Me.HPbar1.Size = New System.Drawing.Size(210, 140)
        Me.HPbar1.TabIndex = 1035
        '
        'AcDisplay1
        '
        Me.AcDisplay1.Location = New System.Drawing.Point(3, 3)
        Me.AcDisplay1.Name = "AcDisplay1"
        Me.AcDisplay1.Size = New System.Drawing.Size(180, 39)
        Me.AcDisplay1.TabIndex = 0
        '
        'Flow_CharStat
        '
        Me.Flow_CharStat.AutoScroll = True
        Me.Flow_CharStat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Flow_CharStat.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.Flow_CharStat.Location = New System.Drawing.Point(1538, 192)
        Me.Flow_CharStat.Margin = New System.Windows.Forms.Padding(0)
        Me.Flow_CharStat.Name = "Flow_CharStat"
        Me.Flow_CharStat.Size = New System.Drawing.Size(362, 147)
        Me.Flow_CharStat.TabIndex = 1034
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1904, 1041)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(1920, 1080)
        Me.MinimumSize = New System.Drawing.Size(301, 323)
        Me.Name = "Form1"
        Me.Text = "HP Calculator"
        Me.TabControl1.ResumeLayout(False)
        Me.ActionPage.ResumeLayout(False)
        Me.BonusPage.ResumeLayout(False)
        Me.ReactionPage.ResumeLayout(False)
        Me.FeaturePage.ResumeLayout(False)
        Me.NotePage.ResumeLayout(False)
        Me.ResourceTabs.ResumeLayout(False)
        Me.ResourcePage.ResumeLayout(False)
        Me.AdventuringPage.ResumeLayout(False)
        Me.SpellSlotPage.ResumeLayout(False)
        Me.GoldPage.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.MonsterMenuStrip.ResumeLayout(False)
        Me.EquipmentMenuStrip.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.CombatSpellPage.ResumeLayout(False)
        Me.SpellMenuStrip.ResumeLayout(False)
        Me.EquipmentPage.ResumeLayout(False)
        Me.BigAppControl.ResumeLayout(False)
        Me.ChromePage.ResumeLayout(False)
        Me.ChromePage.PerformLayout()
        Me.DiscordPage.ResumeLayout(False)
        Me.DataPage.ResumeLayout(False)
        Me.DataPage.PerformLayout()
        Me.AttributeMenuStrip.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.HPACPanel.ResumeLayout(False)
        CType(Me.PBox_CharToken, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
