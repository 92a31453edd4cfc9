<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpellEditor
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
        Me.SpellEditor_Name = New System.Windows.Forms.TextBox()
        Me.ColorButton = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Item_Save = New System.Windows.Forms.Button()
        Me.Item_Remove = New System.Windows.Forms.Button()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Page_Info = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.FontDown = New System.Windows.Forms.Button()
        Me.Flow_TurnResource = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Check_Action = New System.Windows.Forms.CheckBox()
        Me.Check_Bonus = New System.Windows.Forms.CheckBox()
        Me.Check_Reaction = New System.Windows.Forms.CheckBox()
        Me.FontUp = New System.Windows.Forms.Button()
        Me.RichText_Long = New System.Windows.Forms.RichTextBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Option_casttime = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Check_isCantrip = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text_duration = New System.Windows.Forms.TextBox()
        Me.RichText_Castinfo = New System.Windows.Forms.RichTextBox()
        Me.Text_casttimeother = New System.Windows.Forms.TextBox()
        Me.CheckList_components = New System.Windows.Forms.CheckedListBox()
        Me.Val_spelllevel = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Page_Effect = New System.Windows.Forms.TabPage()
        Me.Flow_DiceTray = New System.Windows.Forms.FlowLayoutPanel()
        Me.ActionTextEditMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItem_AddEffect = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_AddArmor = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_AddDamage = New System.Windows.Forms.ToolStripMenuItem()
        Me.Page_global = New System.Windows.Forms.TabPage()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Check_Concentration = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Page_Info.SuspendLayout()
        Me.Flow_TurnResource.SuspendLayout()
        CType(Me.Val_spelllevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Page_Effect.SuspendLayout()
        Me.ActionTextEditMenu.SuspendLayout()
        Me.Page_global.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SpellEditor_Name
        '
        Me.SpellEditor_Name.BackColor = System.Drawing.Color.PowderBlue
        Me.SpellEditor_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.SpellEditor_Name, 5)
        Me.SpellEditor_Name.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpellEditor_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpellEditor_Name.Location = New System.Drawing.Point(3, 3)
        Me.SpellEditor_Name.Name = "SpellEditor_Name"
        Me.SpellEditor_Name.Size = New System.Drawing.Size(591, 30)
        Me.SpellEditor_Name.TabIndex = 12
        Me.SpellEditor_Name.Text = "Spell Name"
        Me.SpellEditor_Name.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColorButton
        '
        Me.ColorButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ColorButton.FlatAppearance.BorderSize = 2
        Me.ColorButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColorButton.Location = New System.Drawing.Point(416, 418)
        Me.ColorButton.Margin = New System.Windows.Forms.Padding(0)
        Me.ColorButton.Name = "ColorButton"
        Me.ColorButton.Size = New System.Drawing.Size(60, 26)
        Me.ColorButton.TabIndex = 105
        Me.ColorButton.Text = "Color"
        Me.ColorButton.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 98.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 302.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.SpellEditor_Name, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Item_Save, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ColorButton, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Item_Remove, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ResetButton, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(597, 449)
        Me.TableLayoutPanel1.TabIndex = 15
        '
        'Item_Save
        '
        Me.Item_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Item_Save.Location = New System.Drawing.Point(38, 417)
        Me.Item_Save.Name = "Item_Save"
        Me.Item_Save.Size = New System.Drawing.Size(91, 23)
        Me.Item_Save.TabIndex = 18
        Me.Item_Save.Text = "Save and Exit"
        Me.Item_Save.UseVisualStyleBackColor = True
        '
        'Item_Remove
        '
        Me.Item_Remove.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Item_Remove.Location = New System.Drawing.Point(233, 417)
        Me.Item_Remove.Name = "Item_Remove"
        Me.Item_Remove.Size = New System.Drawing.Size(57, 23)
        Me.Item_Remove.TabIndex = 17
        Me.Item_Remove.Text = "Clear all"
        Me.Item_Remove.UseVisualStyleBackColor = True
        '
        'ResetButton
        '
        Me.ResetButton.Location = New System.Drawing.Point(135, 417)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(91, 23)
        Me.ResetButton.TabIndex = 26
        Me.ResetButton.Text = "Reset Changes"
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TabControl1, 5)
        Me.TabControl1.Controls.Add(Me.Page_Info)
        Me.TabControl1.Controls.Add(Me.Page_Effect)
        Me.TabControl1.Controls.Add(Me.Page_global)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 39)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(591, 372)
        Me.TabControl1.TabIndex = 14
        '
        'Page_Info
        '
        Me.Page_Info.Controls.Add(Me.Check_Concentration)
        Me.Page_Info.Controls.Add(Me.Label7)
        Me.Page_Info.Controls.Add(Me.FontDown)
        Me.Page_Info.Controls.Add(Me.Flow_TurnResource)
        Me.Page_Info.Controls.Add(Me.FontUp)
        Me.Page_Info.Controls.Add(Me.RichText_Long)
        Me.Page_Info.Controls.Add(Me.ComboBox2)
        Me.Page_Info.Controls.Add(Me.Label16)
        Me.Page_Info.Controls.Add(Me.Option_casttime)
        Me.Page_Info.Controls.Add(Me.Label1)
        Me.Page_Info.Controls.Add(Me.Check_isCantrip)
        Me.Page_Info.Controls.Add(Me.Label4)
        Me.Page_Info.Controls.Add(Me.Text_duration)
        Me.Page_Info.Controls.Add(Me.RichText_Castinfo)
        Me.Page_Info.Controls.Add(Me.Text_casttimeother)
        Me.Page_Info.Controls.Add(Me.CheckList_components)
        Me.Page_Info.Controls.Add(Me.Val_spelllevel)
        Me.Page_Info.Controls.Add(Me.Label5)
        Me.Page_Info.Controls.Add(Me.Label3)
        Me.Page_Info.Controls.Add(Me.Label2)
        Me.Page_Info.Location = New System.Drawing.Point(4, 22)
        Me.Page_Info.Name = "Page_Info"
        Me.Page_Info.Padding = New System.Windows.Forms.Padding(3)
        Me.Page_Info.Size = New System.Drawing.Size(583, 346)
        Me.Page_Info.TabIndex = 0
        Me.Page_Info.Text = "Info"
        Me.Page_Info.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(377, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(114, 17)
        Me.Label7.TabIndex = 108
        Me.Label7.Text = "Spell Description"
        '
        'FontDown
        '
        Me.FontDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FontDown.Location = New System.Drawing.Point(529, 323)
        Me.FontDown.Margin = New System.Windows.Forms.Padding(0)
        Me.FontDown.Name = "FontDown"
        Me.FontDown.Size = New System.Drawing.Size(20, 20)
        Me.FontDown.TabIndex = 107
        Me.FontDown.Tag = "-1"
        Me.FontDown.Text = "-"
        Me.FontDown.UseVisualStyleBackColor = True
        '
        'Flow_TurnResource
        '
        Me.Flow_TurnResource.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Flow_TurnResource.Controls.Add(Me.Label6)
        Me.Flow_TurnResource.Controls.Add(Me.Check_Action)
        Me.Flow_TurnResource.Controls.Add(Me.Check_Bonus)
        Me.Flow_TurnResource.Controls.Add(Me.Check_Reaction)
        Me.Flow_TurnResource.Location = New System.Drawing.Point(290, 11)
        Me.Flow_TurnResource.Name = "Flow_TurnResource"
        Me.Flow_TurnResource.Size = New System.Drawing.Size(277, 52)
        Me.Flow_TurnResource.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(271, 23)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Prepare As"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Check_Action
        '
        Me.Check_Action.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Check_Action.AutoSize = True
        Me.Check_Action.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Action.Location = New System.Drawing.Point(3, 26)
        Me.Check_Action.Name = "Check_Action"
        Me.Check_Action.Size = New System.Drawing.Size(66, 21)
        Me.Check_Action.TabIndex = 0
        Me.Check_Action.Text = "Action"
        Me.Check_Action.UseVisualStyleBackColor = True
        '
        'Check_Bonus
        '
        Me.Check_Bonus.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Check_Bonus.AutoSize = True
        Me.Check_Bonus.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Bonus.Location = New System.Drawing.Point(75, 26)
        Me.Check_Bonus.Name = "Check_Bonus"
        Me.Check_Bonus.Size = New System.Drawing.Size(110, 21)
        Me.Check_Bonus.TabIndex = 1
        Me.Check_Bonus.Text = "Bonus Action"
        Me.Check_Bonus.UseVisualStyleBackColor = True
        '
        'Check_Reaction
        '
        Me.Check_Reaction.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Check_Reaction.AutoSize = True
        Me.Check_Reaction.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Reaction.Location = New System.Drawing.Point(191, 26)
        Me.Check_Reaction.Name = "Check_Reaction"
        Me.Check_Reaction.Size = New System.Drawing.Size(83, 21)
        Me.Check_Reaction.TabIndex = 2
        Me.Check_Reaction.Text = "Reaction"
        Me.Check_Reaction.UseVisualStyleBackColor = True
        '
        'FontUp
        '
        Me.FontUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FontUp.Location = New System.Drawing.Point(507, 323)
        Me.FontUp.Margin = New System.Windows.Forms.Padding(0)
        Me.FontUp.Name = "FontUp"
        Me.FontUp.Size = New System.Drawing.Size(20, 20)
        Me.FontUp.TabIndex = 106
        Me.FontUp.Tag = "1"
        Me.FontUp.Text = "+"
        Me.FontUp.UseVisualStyleBackColor = True
        '
        'RichText_Long
        '
        Me.RichText_Long.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichText_Long.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichText_Long.Location = New System.Drawing.Point(282, 94)
        Me.RichText_Long.Name = "RichText_Long"
        Me.RichText_Long.Size = New System.Drawing.Size(298, 227)
        Me.RichText_Long.TabIndex = 0
        Me.RichText_Long.Text = ""
        '
        'ComboBox2
        '
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"STR", "DEX", "CON", "INT", "WIS", "CHA", "None"})
        Me.ComboBox2.Location = New System.Drawing.Point(141, 74)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox2.TabIndex = 18
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(14, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(121, 17)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "Spell Casting Mod"
        '
        'Option_casttime
        '
        Me.Option_casttime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option_casttime.FormattingEnabled = True
        Me.Option_casttime.Items.AddRange(New Object() {"Action", "Bonus Action", "Reaction", "Ritual", "Other"})
        Me.Option_casttime.Location = New System.Drawing.Point(126, 108)
        Me.Option_casttime.Name = "Option_casttime"
        Me.Option_casttime.Size = New System.Drawing.Size(139, 24)
        Me.Option_casttime.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 17)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Spell Cast Time"
        '
        'Check_isCantrip
        '
        Me.Check_isCantrip.AutoSize = True
        Me.Check_isCantrip.Location = New System.Drawing.Point(177, 43)
        Me.Check_isCantrip.Name = "Check_isCantrip"
        Me.Check_isCantrip.Size = New System.Drawing.Size(69, 17)
        Me.Check_isCantrip.TabIndex = 14
        Me.Check_isCantrip.Text = "is Cantrip"
        Me.Check_isCantrip.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(14, 173)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Duration"
        '
        'Text_duration
        '
        Me.Text_duration.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_duration.Location = New System.Drawing.Point(17, 193)
        Me.Text_duration.Name = "Text_duration"
        Me.Text_duration.Size = New System.Drawing.Size(248, 23)
        Me.Text_duration.TabIndex = 8
        '
        'RichText_Castinfo
        '
        Me.RichText_Castinfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichText_Castinfo.Location = New System.Drawing.Point(17, 255)
        Me.RichText_Castinfo.Name = "RichText_Castinfo"
        Me.RichText_Castinfo.Size = New System.Drawing.Size(248, 72)
        Me.RichText_Castinfo.TabIndex = 13
        Me.RichText_Castinfo.Text = ""
        '
        'Text_casttimeother
        '
        Me.Text_casttimeother.Location = New System.Drawing.Point(14, 133)
        Me.Text_casttimeother.Name = "Text_casttimeother"
        Me.Text_casttimeother.Size = New System.Drawing.Size(251, 20)
        Me.Text_casttimeother.TabIndex = 4
        '
        'CheckList_components
        '
        Me.CheckList_components.CheckOnClick = True
        Me.CheckList_components.ColumnWidth = 40
        Me.CheckList_components.FormattingEnabled = True
        Me.CheckList_components.IntegralHeight = False
        Me.CheckList_components.Items.AddRange(New Object() {"V", "S", "M"})
        Me.CheckList_components.Location = New System.Drawing.Point(109, 9)
        Me.CheckList_components.MultiColumn = True
        Me.CheckList_components.Name = "CheckList_components"
        Me.CheckList_components.Size = New System.Drawing.Size(124, 19)
        Me.CheckList_components.TabIndex = 7
        '
        'Val_spelllevel
        '
        Me.Val_spelllevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_spelllevel.Location = New System.Drawing.Point(109, 40)
        Me.Val_spelllevel.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.Val_spelllevel.Name = "Val_spelllevel"
        Me.Val_spelllevel.Size = New System.Drawing.Size(52, 23)
        Me.Val_spelllevel.TabIndex = 5
        Me.Val_spelllevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Val_spelllevel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(14, 235)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 17)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Target and Area"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 17)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Component"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Spell Level"
        '
        'Page_Effect
        '
        Me.Page_Effect.Controls.Add(Me.Flow_DiceTray)
        Me.Page_Effect.Location = New System.Drawing.Point(4, 22)
        Me.Page_Effect.Name = "Page_Effect"
        Me.Page_Effect.Padding = New System.Windows.Forms.Padding(3)
        Me.Page_Effect.Size = New System.Drawing.Size(583, 346)
        Me.Page_Effect.TabIndex = 5
        Me.Page_Effect.Text = "Effect"
        Me.Page_Effect.UseVisualStyleBackColor = True
        '
        'Flow_DiceTray
        '
        Me.Flow_DiceTray.AutoScroll = True
        Me.Flow_DiceTray.BackColor = System.Drawing.Color.Transparent
        Me.Flow_DiceTray.ContextMenuStrip = Me.ActionTextEditMenu
        Me.Flow_DiceTray.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Flow_DiceTray.Location = New System.Drawing.Point(3, 3)
        Me.Flow_DiceTray.Name = "Flow_DiceTray"
        Me.Flow_DiceTray.Size = New System.Drawing.Size(577, 340)
        Me.Flow_DiceTray.TabIndex = 0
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
        'Page_global
        '
        Me.Page_global.Controls.Add(Me.CheckBox2)
        Me.Page_global.Controls.Add(Me.CheckBox1)
        Me.Page_global.Controls.Add(Me.NumericUpDown1)
        Me.Page_global.Controls.Add(Me.Label17)
        Me.Page_global.Location = New System.Drawing.Point(4, 22)
        Me.Page_global.Name = "Page_global"
        Me.Page_global.Padding = New System.Windows.Forms.Padding(3)
        Me.Page_global.Size = New System.Drawing.Size(583, 346)
        Me.Page_global.TabIndex = 4
        Me.Page_global.Text = "Global"
        Me.Page_global.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(62, 36)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(94, 21)
        Me.CheckBox2.TabIndex = 4
        Me.CheckBox2.Text = "Spell Save"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(62, 15)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(101, 21)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "Spell Attack"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.Location = New System.Drawing.Point(15, 31)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(37, 26)
        Me.NumericUpDown1.TabIndex = 1
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(14, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 20)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "STR"
        '
        'Check_Concentration
        '
        Me.Check_Concentration.AutoSize = True
        Me.Check_Concentration.Location = New System.Drawing.Point(173, 174)
        Me.Check_Concentration.Name = "Check_Concentration"
        Me.Check_Concentration.Size = New System.Drawing.Size(92, 17)
        Me.Check_Concentration.TabIndex = 109
        Me.Check_Concentration.Text = "Concentration"
        Me.Check_Concentration.UseVisualStyleBackColor = True
        '
        'SpellEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(597, 449)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimumSize = New System.Drawing.Size(613, 488)
        Me.Name = "SpellEditor"
        Me.Text = "SpellEditor"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.Page_Info.ResumeLayout(False)
        Me.Page_Info.PerformLayout()
        Me.Flow_TurnResource.ResumeLayout(False)
        Me.Flow_TurnResource.PerformLayout()
        CType(Me.Val_spelllevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Page_Effect.ResumeLayout(False)
        Me.ActionTextEditMenu.ResumeLayout(False)
        Me.Page_global.ResumeLayout(False)
        Me.Page_global.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SpellEditor_Name As TextBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Item_Remove As Button
    Friend WithEvents Item_Save As Button
    Friend WithEvents ColorButton As Button
    Friend WithEvents ResetButton As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents Page_Info As TabPage
    Friend WithEvents RichText_Long As RichTextBox
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Option_casttime As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Check_isCantrip As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Text_duration As TextBox
    Friend WithEvents RichText_Castinfo As RichTextBox
    Friend WithEvents Text_casttimeother As TextBox
    Friend WithEvents CheckList_components As CheckedListBox
    Friend WithEvents Val_spelllevel As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents FontUp As Button
    Friend WithEvents FontDown As Button
    Friend WithEvents Page_Effect As TabPage
    Friend WithEvents Flow_DiceTray As FlowLayoutPanel
    Friend WithEvents Page_global As TabPage
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Flow_TurnResource As FlowLayoutPanel
    Friend WithEvents Label6 As Label
    Friend WithEvents Check_Action As CheckBox
    Friend WithEvents Check_Bonus As CheckBox
    Friend WithEvents Check_Reaction As CheckBox
    Friend WithEvents NumericUpDown1 As NumericUpDown
    Friend WithEvents Label17 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents ActionTextEditMenu As ContextMenuStrip
    Friend WithEvents MenuItem_AddEffect As ToolStripMenuItem
    Friend WithEvents MenuItem_AddArmor As ToolStripMenuItem
    Friend WithEvents MenuItem_AddDamage As ToolStripMenuItem
    Friend WithEvents Check_Concentration As CheckBox
End Class
