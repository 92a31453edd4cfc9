<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AttributeDisplay
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Label_Main = New System.Windows.Forms.Label()
        Me.Val_Mod = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_Score = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewAllEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.Val_Mod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_Main
        '
        Me.Label_Main.BackColor = System.Drawing.SystemColors.Control
        Me.Label_Main.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Main.Location = New System.Drawing.Point(4, 23)
        Me.Label_Main.Name = "Label_Main"
        Me.Label_Main.Size = New System.Drawing.Size(45, 32)
        Me.Label_Main.TabIndex = 0
        Me.Label_Main.Tag = "none"
        Me.Label_Main.Text = "STA"
        Me.Label_Main.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Val_Mod
        '
        Me.Val_Mod.BackColor = System.Drawing.SystemColors.Control
        Me.Val_Mod.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Val_Mod.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_Mod.Location = New System.Drawing.Point(9, 6)
        Me.Val_Mod.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.Val_Mod.Name = "Val_Mod"
        Me.Val_Mod.Size = New System.Drawing.Size(40, 22)
        Me.Val_Mod.TabIndex = 1
        Me.Val_Mod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 32)
        Me.Label1.TabIndex = 2
        Me.Label1.Tag = "none"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Score
        '
        Me.Label_Score.BackColor = System.Drawing.SystemColors.Control
        Me.Label_Score.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Score.Location = New System.Drawing.Point(4, 48)
        Me.Label_Score.Name = "Label_Score"
        Me.Label_Score.Size = New System.Drawing.Size(45, 23)
        Me.Label_Score.TabIndex = 3
        Me.Label_Score.Tag = "none"
        Me.Label_Score.Text = "10"
        Me.Label_Score.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewAllEditToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(142, 26)
        '
        'ViewAllEditToolStripMenuItem
        '
        Me.ViewAllEditToolStripMenuItem.Name = "ViewAllEditToolStripMenuItem"
        Me.ViewAllEditToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ViewAllEditToolStripMenuItem.Text = "View All/Edit"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Location = New System.Drawing.Point(51, 4)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(173, 141)
        Me.Panel1.TabIndex = 4
        '
        'AttributeDisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label_Score)
        Me.Controls.Add(Me.Val_Mod)
        Me.Controls.Add(Me.Label_Main)
        Me.Controls.Add(Me.Label1)
        Me.Name = "AttributeDisplay"
        Me.Size = New System.Drawing.Size(224, 145)
        CType(Me.Val_Mod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label_Main As Label
    Friend WithEvents Val_Mod As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Label_Score As Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ViewAllEditToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel1 As Panel
End Class
