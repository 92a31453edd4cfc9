Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class HPbar
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    Private components As IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.HPbar_main = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Val_CurrHp = New System.Windows.Forms.NumericUpDown()
        Me.Val_AidHp = New System.Windows.Forms.NumericUpDown()
        Me.Val_TempHp = New System.Windows.Forms.NumericUpDown()
        Me.Val_ChangeHp = New System.Windows.Forms.NumericUpDown()
        Me.Button_Heal = New System.Windows.Forms.Button()
        Me.Button_Take = New System.Windows.Forms.Button()
        Me.Button_Undo = New System.Windows.Forms.Button()
        Me.HpBarMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LongRestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label_MaxHp = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.HPbar_main, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_CurrHp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_AidHp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_TempHp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_ChangeHp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HpBarMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'HPbar_main
        '
        Me.HPbar_main.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HPbar_main.Location = New System.Drawing.Point(0, 0)
        Me.HPbar_main.Name = "HPbar_main"
        Me.HPbar_main.Size = New System.Drawing.Size(191, 24)
        Me.HPbar_main.TabIndex = 0
        Me.HPbar_main.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Temp"
        '
        'Val_CurrHp
        '
        Me.Val_CurrHp.BackColor = System.Drawing.Color.White
        Me.Val_CurrHp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_CurrHp.Location = New System.Drawing.Point(148, -2)
        Me.Val_CurrHp.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.Val_CurrHp.Name = "Val_CurrHp"
        Me.Val_CurrHp.Size = New System.Drawing.Size(60, 26)
        Me.Val_CurrHp.TabIndex = 9
        Me.Val_CurrHp.Tag = ">Hp"
        Me.Val_CurrHp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Val_CurrHp.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Val_AidHp
        '
        Me.Val_AidHp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_AidHp.Location = New System.Drawing.Point(74, 58)
        Me.Val_AidHp.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.Val_AidHp.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.Val_AidHp.Name = "Val_AidHp"
        Me.Val_AidHp.Size = New System.Drawing.Size(52, 26)
        Me.Val_AidHp.TabIndex = 11
        Me.Val_AidHp.Tag = ">Aid"
        Me.Val_AidHp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Val_AidHp.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Val_TempHp
        '
        Me.Val_TempHp.BackColor = System.Drawing.Color.Gold
        Me.Val_TempHp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_TempHp.Location = New System.Drawing.Point(12, 58)
        Me.Val_TempHp.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.Val_TempHp.Name = "Val_TempHp"
        Me.Val_TempHp.Size = New System.Drawing.Size(53, 26)
        Me.Val_TempHp.TabIndex = 12
        Me.Val_TempHp.Tag = ">Temp"
        Me.Val_TempHp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Val_TempHp.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Val_ChangeHp
        '
        Me.Val_ChangeHp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_ChangeHp.Location = New System.Drawing.Point(73, 98)
        Me.Val_ChangeHp.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.Val_ChangeHp.Name = "Val_ChangeHp"
        Me.Val_ChangeHp.Size = New System.Drawing.Size(55, 26)
        Me.Val_ChangeHp.TabIndex = 13
        Me.Val_ChangeHp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button_Heal
        '
        Me.Button_Heal.BackColor = System.Drawing.Color.LimeGreen
        Me.Button_Heal.FlatAppearance.BorderSize = 2
        Me.Button_Heal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Heal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Heal.Location = New System.Drawing.Point(12, 99)
        Me.Button_Heal.Name = "Button_Heal"
        Me.Button_Heal.Size = New System.Drawing.Size(55, 29)
        Me.Button_Heal.TabIndex = 14
        Me.Button_Heal.Tag = "+"
        Me.Button_Heal.Text = "Heal"
        Me.Button_Heal.UseVisualStyleBackColor = False
        '
        'Button_Take
        '
        Me.Button_Take.BackColor = System.Drawing.Color.IndianRed
        Me.Button_Take.FlatAppearance.BorderSize = 2
        Me.Button_Take.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Take.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Take.Location = New System.Drawing.Point(134, 99)
        Me.Button_Take.Name = "Button_Take"
        Me.Button_Take.Size = New System.Drawing.Size(55, 29)
        Me.Button_Take.TabIndex = 15
        Me.Button_Take.Tag = "-"
        Me.Button_Take.Text = "DMG"
        Me.Button_Take.UseVisualStyleBackColor = False
        '
        'Button_Undo
        '
        Me.Button_Undo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Undo.Location = New System.Drawing.Point(133, 59)
        Me.Button_Undo.Name = "Button_Undo"
        Me.Button_Undo.Size = New System.Drawing.Size(57, 25)
        Me.Button_Undo.TabIndex = 17
        Me.Button_Undo.Tag = "+"
        Me.Button_Undo.Text = "Undo"
        Me.Button_Undo.UseVisualStyleBackColor = True
        '
        'HpBarMenu
        '
        Me.HpBarMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LongRestToolStripMenuItem, Me.ViToolStripMenuItem})
        Me.HpBarMenu.Name = "HpBarMenu"
        Me.HpBarMenu.Size = New System.Drawing.Size(139, 48)
        '
        'LongRestToolStripMenuItem
        '
        Me.LongRestToolStripMenuItem.Name = "LongRestToolStripMenuItem"
        Me.LongRestToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.LongRestToolStripMenuItem.Text = "Long Rest"
        '
        'ViToolStripMenuItem
        '
        Me.ViToolStripMenuItem.Name = "ViToolStripMenuItem"
        Me.ViToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ViToolStripMenuItem.Text = "View HP log"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(73, 124)
        Me.ProgressBar1.Maximum = 500
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(55, 10)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 18
        '
        'Label_MaxHp
        '
        Me.Label_MaxHp.AutoSize = True
        Me.Label_MaxHp.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MaxHp.Location = New System.Drawing.Point(175, 25)
        Me.Label_MaxHp.Name = "Label_MaxHp"
        Me.Label_MaxHp.Size = New System.Drawing.Size(16, 17)
        Me.Label_MaxHp.TabIndex = 19
        Me.Label_MaxHp.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(78, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 17)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Bonus"
        '
        'HPbar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ContextMenuStrip = Me.HpBarMenu
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_MaxHp)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button_Undo)
        Me.Controls.Add(Me.Button_Take)
        Me.Controls.Add(Me.Button_Heal)
        Me.Controls.Add(Me.Val_ChangeHp)
        Me.Controls.Add(Me.Val_TempHp)
        Me.Controls.Add(Me.Val_AidHp)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.HPbar_main)
        Me.Controls.Add(Me.Val_CurrHp)
        Me.Name = "HPbar"
        Me.Size = New System.Drawing.Size(210, 146)
        CType(Me.HPbar_main, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_CurrHp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_AidHp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_TempHp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_ChangeHp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HpBarMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents HPbar_main As PictureBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Val_CurrHp As NumericUpDown
    Friend WithEvents Val_AidHp As NumericUpDown
    Friend WithEvents Val_TempHp As NumericUpDown
    Friend WithEvents Val_ChangeHp As NumericUpDown
    Friend WithEvents Button_Heal As Button
    Friend WithEvents Button_Take As Button
    Friend WithEvents Button_Undo As Button
    Friend WithEvents HpBarMenu As ContextMenuStrip
    Friend WithEvents LongRestToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Label_MaxHp As Label
    Friend WithEvents Label1 As Label
End Class
