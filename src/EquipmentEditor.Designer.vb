<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EquipmentEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ItemEditor_Name = New System.Windows.Forms.TextBox()
        Me.Item_Reset = New System.Windows.Forms.Button()
        Me.Item_Save = New System.Windows.Forms.Button()
        Me.ActionTextEditMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItem_AddEffect = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_AddArmor = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_AddDamage = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_Clear = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ColorButton = New System.Windows.Forms.Button()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Val_BaseAC = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Val_ModMaxstr = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckList_StatMod = New System.Windows.Forms.CheckedListBox()
        Me.Val_ModMaxcon = New System.Windows.Forms.NumericUpDown()
        Me.Val_ModMaxwis = New System.Windows.Forms.NumericUpDown()
        Me.Val_ModMaxdex = New System.Windows.Forms.NumericUpDown()
        Me.Val_ModMaxint = New System.Windows.Forms.NumericUpDown()
        Me.Val_ModMaxcha = New System.Windows.Forms.NumericUpDown()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Check_misc = New System.Windows.Forms.CheckBox()
        Me.Check_armor = New System.Windows.Forms.CheckBox()
        Me.Check_shield = New System.Windows.Forms.CheckBox()
        Me.DescriptionPage_Weapon = New System.Windows.Forms.TabPage()
        Me.Flow_DiceTray = New System.Windows.Forms.FlowLayoutPanel()
        Me.DescriptionPages_Long = New System.Windows.Forms.TabPage()
        Me.FontUp = New System.Windows.Forms.Button()
        Me.FontDown = New System.Windows.Forms.Button()
        Me.ItemEditor_Long = New System.Windows.Forms.RichTextBox()
        Me.Flow_TurnResource = New System.Windows.Forms.FlowLayoutPanel()
        Me.Check_Reaction = New System.Windows.Forms.CheckBox()
        Me.Check_Bonus = New System.Windows.Forms.CheckBox()
        Me.Check_Action = New System.Windows.Forms.CheckBox()
        Me.TabPages_Description = New System.Windows.Forms.TabControl()
        Me.ActionTextEditMenu.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Val_BaseAC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_ModMaxstr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_ModMaxcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_ModMaxwis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_ModMaxdex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_ModMaxint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_ModMaxcha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.DescriptionPage_Weapon.SuspendLayout()
        Me.DescriptionPages_Long.SuspendLayout()
        Me.Flow_TurnResource.SuspendLayout()
        Me.TabPages_Description.SuspendLayout()
        Me.SuspendLayout()
        '
        'ItemEditor_Name
        '
        Me.ItemEditor_Name.BackColor = System.Drawing.Color.PowderBlue
        Me.ItemEditor_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ItemEditor_Name.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemEditor_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemEditor_Name.Location = New System.Drawing.Point(0, 0)
        Me.ItemEditor_Name.Multiline = True
        Me.ItemEditor_Name.Name = "ItemEditor_Name"
        Me.ItemEditor_Name.Size = New System.Drawing.Size(344, 30)
        Me.ItemEditor_Name.TabIndex = 11
        Me.ItemEditor_Name.Text = "Equipment Name"
        Me.ItemEditor_Name.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Item_Reset
        '
        Me.Item_Reset.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Item_Reset.Location = New System.Drawing.Point(97, 351)
        Me.Item_Reset.Name = "Item_Reset"
        Me.Item_Reset.Size = New System.Drawing.Size(91, 23)
        Me.Item_Reset.TabIndex = 16
        Me.Item_Reset.Text = "Reset Changes"
        Me.Item_Reset.UseVisualStyleBackColor = True
        '
        'Item_Save
        '
        Me.Item_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Item_Save.Location = New System.Drawing.Point(3, 351)
        Me.Item_Save.Name = "Item_Save"
        Me.Item_Save.Size = New System.Drawing.Size(86, 23)
        Me.Item_Save.TabIndex = 17
        Me.Item_Save.Text = "Save and Exit"
        Me.Item_Save.UseVisualStyleBackColor = True
        '
        'ActionTextEditMenu
        '
        Me.ActionTextEditMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_AddEffect, Me.MenuItem_AddArmor, Me.MenuItem_AddDamage})
        Me.ActionTextEditMenu.Name = "ActionTextEditMenu"
        Me.ActionTextEditMenu.Size = New System.Drawing.Size(144, 70)
        '
        'MenuItem_AddEffect
        '
        Me.MenuItem_AddEffect.Name = "MenuItem_AddEffect"
        Me.MenuItem_AddEffect.Size = New System.Drawing.Size(143, 22)
        Me.MenuItem_AddEffect.Text = "Add Effect"
        '
        'MenuItem_AddArmor
        '
        Me.MenuItem_AddArmor.Name = "MenuItem_AddArmor"
        Me.MenuItem_AddArmor.Size = New System.Drawing.Size(143, 22)
        Me.MenuItem_AddArmor.Text = "Add Armor"
        '
        'MenuItem_AddDamage
        '
        Me.MenuItem_AddDamage.Name = "MenuItem_AddDamage"
        Me.MenuItem_AddDamage.Size = New System.Drawing.Size(143, 22)
        Me.MenuItem_AddDamage.Text = "Add Damage"
        '
        'Item_Clear
        '
        Me.Item_Clear.Location = New System.Drawing.Point(196, 351)
        Me.Item_Clear.Name = "Item_Clear"
        Me.Item_Clear.Size = New System.Drawing.Size(68, 23)
        Me.Item_Clear.TabIndex = 25
        Me.Item_Clear.Text = "Clear All"
        Me.Item_Clear.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 92.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 101.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Item_Save, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Item_Reset, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TabPages_Description, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Item_Clear, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ColorButton, 3, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(344, 381)
        Me.TableLayoutPanel1.TabIndex = 26
        '
        'ColorButton
        '
        Me.ColorButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ColorButton.FlatAppearance.BorderSize = 2
        Me.ColorButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColorButton.Location = New System.Drawing.Point(273, 348)
        Me.ColorButton.Margin = New System.Windows.Forms.Padding(0)
        Me.ColorButton.Name = "ColorButton"
        Me.ColorButton.Size = New System.Drawing.Size(64, 26)
        Me.ColorButton.TabIndex = 104
        Me.ColorButton.Text = "Color"
        Me.ColorButton.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.FlowLayoutPanel1)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(330, 283)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Armor"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Val_ModMaxcha)
        Me.Panel1.Controls.Add(Me.Val_ModMaxint)
        Me.Panel1.Controls.Add(Me.Val_ModMaxdex)
        Me.Panel1.Controls.Add(Me.Val_ModMaxwis)
        Me.Panel1.Controls.Add(Me.Val_ModMaxcon)
        Me.Panel1.Controls.Add(Me.CheckList_StatMod)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Val_ModMaxstr)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Val_BaseAC)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(60, 78)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(211, 184)
        Me.Panel1.TabIndex = 1
        '
        'Val_BaseAC
        '
        Me.Val_BaseAC.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_BaseAC.Location = New System.Drawing.Point(104, 10)
        Me.Val_BaseAC.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.Val_BaseAC.Name = "Val_BaseAC"
        Me.Val_BaseAC.Size = New System.Drawing.Size(49, 23)
        Me.Val_BaseAC.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(36, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Base AC"
        '
        'Val_ModMaxstr
        '
        Me.Val_ModMaxstr.Enabled = False
        Me.Val_ModMaxstr.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_ModMaxstr.Location = New System.Drawing.Point(9, 120)
        Me.Val_ModMaxstr.Name = "Val_ModMaxstr"
        Me.Val_ModMaxstr.Size = New System.Drawing.Size(49, 23)
        Me.Val_ModMaxstr.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(-2, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(210, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Max from Modifier (0 for no limit)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(134, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Bonus from Modifier"
        '
        'CheckList_StatMod
        '
        Me.CheckList_StatMod.CheckOnClick = True
        Me.CheckList_StatMod.ColumnWidth = 60
        Me.CheckList_StatMod.FormattingEnabled = True
        Me.CheckList_StatMod.Items.AddRange(New Object() {"STR", "DEX", "CON", "INT", "WIS", "CHA"})
        Me.CheckList_StatMod.Location = New System.Drawing.Point(7, 61)
        Me.CheckList_StatMod.MultiColumn = True
        Me.CheckList_StatMod.Name = "CheckList_StatMod"
        Me.CheckList_StatMod.Size = New System.Drawing.Size(184, 34)
        Me.CheckList_StatMod.TabIndex = 5
        '
        'Val_ModMaxcon
        '
        Me.Val_ModMaxcon.Enabled = False
        Me.Val_ModMaxcon.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_ModMaxcon.Location = New System.Drawing.Point(68, 120)
        Me.Val_ModMaxcon.Name = "Val_ModMaxcon"
        Me.Val_ModMaxcon.Size = New System.Drawing.Size(49, 23)
        Me.Val_ModMaxcon.TabIndex = 6
        '
        'Val_ModMaxwis
        '
        Me.Val_ModMaxwis.Enabled = False
        Me.Val_ModMaxwis.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_ModMaxwis.Location = New System.Drawing.Point(129, 120)
        Me.Val_ModMaxwis.Name = "Val_ModMaxwis"
        Me.Val_ModMaxwis.Size = New System.Drawing.Size(49, 23)
        Me.Val_ModMaxwis.TabIndex = 7
        '
        'Val_ModMaxdex
        '
        Me.Val_ModMaxdex.Enabled = False
        Me.Val_ModMaxdex.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_ModMaxdex.Location = New System.Drawing.Point(9, 142)
        Me.Val_ModMaxdex.Name = "Val_ModMaxdex"
        Me.Val_ModMaxdex.Size = New System.Drawing.Size(49, 23)
        Me.Val_ModMaxdex.TabIndex = 8
        '
        'Val_ModMaxint
        '
        Me.Val_ModMaxint.Enabled = False
        Me.Val_ModMaxint.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_ModMaxint.Location = New System.Drawing.Point(68, 142)
        Me.Val_ModMaxint.Name = "Val_ModMaxint"
        Me.Val_ModMaxint.Size = New System.Drawing.Size(49, 23)
        Me.Val_ModMaxint.TabIndex = 9
        '
        'Val_ModMaxcha
        '
        Me.Val_ModMaxcha.Enabled = False
        Me.Val_ModMaxcha.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_ModMaxcha.Location = New System.Drawing.Point(129, 142)
        Me.Val_ModMaxcha.Name = "Val_ModMaxcha"
        Me.Val_ModMaxcha.Size = New System.Drawing.Size(49, 23)
        Me.Val_ModMaxcha.TabIndex = 10
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Check_shield)
        Me.FlowLayoutPanel1.Controls.Add(Me.Check_armor)
        Me.FlowLayoutPanel1.Controls.Add(Me.Check_misc)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(43, 29)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(245, 27)
        Me.FlowLayoutPanel1.TabIndex = 2
        '
        'Check_misc
        '
        Me.Check_misc.AutoSize = True
        Me.Check_misc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_misc.Location = New System.Drawing.Point(146, 3)
        Me.Check_misc.Name = "Check_misc"
        Me.Check_misc.Size = New System.Drawing.Size(94, 21)
        Me.Check_misc.TabIndex = 2
        Me.Check_misc.Text = "Magic Item"
        Me.Check_misc.UseVisualStyleBackColor = True
        '
        'Check_armor
        '
        Me.Check_armor.AutoSize = True
        Me.Check_armor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_armor.Location = New System.Drawing.Point(75, 3)
        Me.Check_armor.Name = "Check_armor"
        Me.Check_armor.Size = New System.Drawing.Size(65, 21)
        Me.Check_armor.TabIndex = 1
        Me.Check_armor.Text = "Armor"
        Me.Check_armor.UseVisualStyleBackColor = True
        '
        'Check_shield
        '
        Me.Check_shield.AutoSize = True
        Me.Check_shield.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_shield.Location = New System.Drawing.Point(3, 3)
        Me.Check_shield.Name = "Check_shield"
        Me.Check_shield.Size = New System.Drawing.Size(66, 21)
        Me.Check_shield.TabIndex = 0
        Me.Check_shield.Text = "Shield"
        Me.Check_shield.UseVisualStyleBackColor = True
        '
        'DescriptionPage_Weapon
        '
        Me.DescriptionPage_Weapon.Controls.Add(Me.Flow_DiceTray)
        Me.DescriptionPage_Weapon.Location = New System.Drawing.Point(4, 22)
        Me.DescriptionPage_Weapon.Name = "DescriptionPage_Weapon"
        Me.DescriptionPage_Weapon.Size = New System.Drawing.Size(330, 283)
        Me.DescriptionPage_Weapon.TabIndex = 2
        Me.DescriptionPage_Weapon.Text = "Item Effects"
        Me.DescriptionPage_Weapon.UseVisualStyleBackColor = True
        '
        'Flow_DiceTray
        '
        Me.Flow_DiceTray.AutoScroll = True
        Me.Flow_DiceTray.ContextMenuStrip = Me.ActionTextEditMenu
        Me.Flow_DiceTray.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Flow_DiceTray.Location = New System.Drawing.Point(0, 0)
        Me.Flow_DiceTray.Name = "Flow_DiceTray"
        Me.Flow_DiceTray.Size = New System.Drawing.Size(330, 283)
        Me.Flow_DiceTray.TabIndex = 0
        '
        'DescriptionPages_Long
        '
        Me.DescriptionPages_Long.Controls.Add(Me.Flow_TurnResource)
        Me.DescriptionPages_Long.Controls.Add(Me.ItemEditor_Long)
        Me.DescriptionPages_Long.Controls.Add(Me.FontDown)
        Me.DescriptionPages_Long.Controls.Add(Me.FontUp)
        Me.DescriptionPages_Long.Location = New System.Drawing.Point(4, 22)
        Me.DescriptionPages_Long.Name = "DescriptionPages_Long"
        Me.DescriptionPages_Long.Padding = New System.Windows.Forms.Padding(3)
        Me.DescriptionPages_Long.Size = New System.Drawing.Size(330, 283)
        Me.DescriptionPages_Long.TabIndex = 0
        Me.DescriptionPages_Long.Text = "Item Description"
        Me.DescriptionPages_Long.UseVisualStyleBackColor = True
        '
        'FontUp
        '
        Me.FontUp.Location = New System.Drawing.Point(285, 3)
        Me.FontUp.Margin = New System.Windows.Forms.Padding(0)
        Me.FontUp.Name = "FontUp"
        Me.FontUp.Size = New System.Drawing.Size(20, 20)
        Me.FontUp.TabIndex = 102
        Me.FontUp.Text = "+"
        Me.FontUp.UseVisualStyleBackColor = True
        '
        'FontDown
        '
        Me.FontDown.Location = New System.Drawing.Point(305, 3)
        Me.FontDown.Margin = New System.Windows.Forms.Padding(0)
        Me.FontDown.Name = "FontDown"
        Me.FontDown.Size = New System.Drawing.Size(20, 20)
        Me.FontDown.TabIndex = 103
        Me.FontDown.Text = "-"
        Me.FontDown.UseVisualStyleBackColor = True
        '
        'ItemEditor_Long
        '
        Me.ItemEditor_Long.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ItemEditor_Long.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ItemEditor_Long.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemEditor_Long.Location = New System.Drawing.Point(2, 26)
        Me.ItemEditor_Long.Name = "ItemEditor_Long"
        Me.ItemEditor_Long.Size = New System.Drawing.Size(325, 254)
        Me.ItemEditor_Long.TabIndex = 15
        Me.ItemEditor_Long.Text = ""
        '
        'Flow_TurnResource
        '
        Me.Flow_TurnResource.Controls.Add(Me.Check_Action)
        Me.Flow_TurnResource.Controls.Add(Me.Check_Bonus)
        Me.Flow_TurnResource.Controls.Add(Me.Check_Reaction)
        Me.Flow_TurnResource.Location = New System.Drawing.Point(3, 0)
        Me.Flow_TurnResource.Name = "Flow_TurnResource"
        Me.Flow_TurnResource.Size = New System.Drawing.Size(278, 23)
        Me.Flow_TurnResource.TabIndex = 16
        '
        'Check_Reaction
        '
        Me.Check_Reaction.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Check_Reaction.AutoSize = True
        Me.Check_Reaction.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Reaction.Location = New System.Drawing.Point(191, 3)
        Me.Check_Reaction.Name = "Check_Reaction"
        Me.Check_Reaction.Size = New System.Drawing.Size(83, 21)
        Me.Check_Reaction.TabIndex = 2
        Me.Check_Reaction.Text = "Reaction"
        Me.Check_Reaction.UseVisualStyleBackColor = True
        '
        'Check_Bonus
        '
        Me.Check_Bonus.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Check_Bonus.AutoSize = True
        Me.Check_Bonus.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Bonus.Location = New System.Drawing.Point(75, 3)
        Me.Check_Bonus.Name = "Check_Bonus"
        Me.Check_Bonus.Size = New System.Drawing.Size(110, 21)
        Me.Check_Bonus.TabIndex = 1
        Me.Check_Bonus.Text = "Bonus Action"
        Me.Check_Bonus.UseVisualStyleBackColor = True
        '
        'Check_Action
        '
        Me.Check_Action.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Check_Action.AutoSize = True
        Me.Check_Action.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Action.Location = New System.Drawing.Point(3, 3)
        Me.Check_Action.Name = "Check_Action"
        Me.Check_Action.Size = New System.Drawing.Size(66, 21)
        Me.Check_Action.TabIndex = 0
        Me.Check_Action.Text = "Action"
        Me.Check_Action.UseVisualStyleBackColor = True
        '
        'TabPages_Description
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TabPages_Description, 4)
        Me.TabPages_Description.Controls.Add(Me.DescriptionPages_Long)
        Me.TabPages_Description.Controls.Add(Me.DescriptionPage_Weapon)
        Me.TabPages_Description.Controls.Add(Me.TabPage1)
        Me.TabPages_Description.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPages_Description.Location = New System.Drawing.Point(3, 36)
        Me.TabPages_Description.Name = "TabPages_Description"
        Me.TabPages_Description.SelectedIndex = 0
        Me.TabPages_Description.Size = New System.Drawing.Size(338, 309)
        Me.TabPages_Description.TabIndex = 105
        '
        'EquipmentEditor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(344, 381)
        Me.Controls.Add(Me.ItemEditor_Name)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimumSize = New System.Drawing.Size(360, 420)
        Me.Name = "EquipmentEditor"
        Me.Text = " Equipment Editor"
        Me.ActionTextEditMenu.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Val_BaseAC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_ModMaxstr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_ModMaxcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_ModMaxwis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_ModMaxdex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_ModMaxint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_ModMaxcha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.DescriptionPage_Weapon.ResumeLayout(False)
        Me.DescriptionPages_Long.ResumeLayout(False)
        Me.Flow_TurnResource.ResumeLayout(False)
        Me.Flow_TurnResource.PerformLayout()
        Me.TabPages_Description.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ItemEditor_Name As TextBox
    Friend WithEvents Item_Reset As Button
    Friend WithEvents Item_Save As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Item_Clear As Button
    Friend WithEvents ColorButton As Button
    Friend WithEvents ActionTextEditMenu As ContextMenuStrip
    Friend WithEvents MenuItem_AddEffect As ToolStripMenuItem
    Friend WithEvents MenuItem_AddArmor As ToolStripMenuItem
    Friend WithEvents MenuItem_AddDamage As ToolStripMenuItem
    Friend WithEvents TabPages_Description As TabControl
    Friend WithEvents DescriptionPages_Long As TabPage
    Friend WithEvents Flow_TurnResource As FlowLayoutPanel
    Friend WithEvents Check_Action As CheckBox
    Friend WithEvents Check_Bonus As CheckBox
    Friend WithEvents Check_Reaction As CheckBox
    Friend WithEvents ItemEditor_Long As RichTextBox
    Friend WithEvents FontDown As Button
    Friend WithEvents FontUp As Button
    Friend WithEvents DescriptionPage_Weapon As TabPage
    Friend WithEvents Flow_DiceTray As FlowLayoutPanel
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents Check_shield As CheckBox
    Friend WithEvents Check_armor As CheckBox
    Friend WithEvents Check_misc As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Val_ModMaxcha As NumericUpDown
    Friend WithEvents Val_ModMaxint As NumericUpDown
    Friend WithEvents Val_ModMaxdex As NumericUpDown
    Friend WithEvents Val_ModMaxwis As NumericUpDown
    Friend WithEvents Val_ModMaxcon As NumericUpDown
    Friend WithEvents CheckList_StatMod As CheckedListBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Val_ModMaxstr As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Val_BaseAC As NumericUpDown
End Class
