<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ACDisplay
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.AC_val = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.PBox_Shield = New System.Windows.Forms.PictureBox()
        Me.PBox_Armor = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PBox_Misc = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.AC_val, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox_Shield, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox_Armor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PBox_Misc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AC_val
        '
        Me.AC_val.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AC_val.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AC_val.Location = New System.Drawing.Point(23, 5)
        Me.AC_val.Name = "AC_val"
        Me.AC_val.Size = New System.Drawing.Size(39, 26)
        Me.AC_val.TabIndex = 1035
        Me.AC_val.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(1, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(21, 13)
        Me.Label47.TabIndex = 1034
        Me.Label47.Text = "AC"
        '
        'PBox_Shield
        '
        Me.PBox_Shield.BackColor = System.Drawing.Color.Transparent
        Me.PBox_Shield.BackgroundImage = My.Resources.Resources.Shield
        Me.PBox_Shield.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PBox_Shield.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBox_Shield.Location = New System.Drawing.Point(68, 4)
        Me.PBox_Shield.Name = "PBox_Shield"
        Me.PBox_Shield.Size = New System.Drawing.Size(31, 31)
        Me.PBox_Shield.TabIndex = 1039
        Me.PBox_Shield.TabStop = False
        Me.PBox_Shield.Tag = "shield"
        Me.ToolTip1.SetToolTip(Me.PBox_Shield, "Shield")
        '
        'PBox_Armor
        '
        Me.PBox_Armor.BackColor = System.Drawing.Color.Transparent
        Me.PBox_Armor.BackgroundImage = My.Resources.Resources.Armor
        Me.PBox_Armor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PBox_Armor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBox_Armor.Location = New System.Drawing.Point(104, 4)
        Me.PBox_Armor.Name = "PBox_Armor"
        Me.PBox_Armor.Size = New System.Drawing.Size(31, 31)
        Me.PBox_Armor.TabIndex = 1040
        Me.PBox_Armor.TabStop = False
        Me.PBox_Armor.Tag = "armor"
        Me.ToolTip1.SetToolTip(Me.PBox_Armor, "Armor")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(141, 26)
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.EditToolStripMenuItem.Text = "Edit Base AC"
        '
        'PBox_Misc
        '
        Me.PBox_Misc.BackColor = System.Drawing.Color.Transparent
        Me.PBox_Misc.BackgroundImage = My.Resources.Resources.Misc
        Me.PBox_Misc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PBox_Misc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBox_Misc.Location = New System.Drawing.Point(140, 4)
        Me.PBox_Misc.Name = "PBox_Misc"
        Me.PBox_Misc.Size = New System.Drawing.Size(31, 31)
        Me.PBox_Misc.TabIndex = 1041
        Me.PBox_Misc.TabStop = False
        Me.PBox_Misc.Tag = "misc"
        Me.ToolTip1.SetToolTip(Me.PBox_Misc, "Magic Items")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'ACDisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.PBox_Misc)
        Me.Controls.Add(Me.PBox_Armor)
        Me.Controls.Add(Me.PBox_Shield)
        Me.Controls.Add(Me.AC_val)
        Me.Controls.Add(Me.Label47)
        Me.Name = "ACDisplay"
        Me.Size = New System.Drawing.Size(180, 39)
        CType(Me.AC_val, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox_Shield, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox_Armor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PBox_Misc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents AC_val As NumericUpDown
    Friend WithEvents Label47 As Label
    Friend WithEvents PBox_Shield As PictureBox
    Friend WithEvents PBox_Armor As PictureBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents EditToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PBox_Misc As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
End Class
