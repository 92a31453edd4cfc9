<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResourceColorEdit
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button_ExtraOff = New System.Windows.Forms.Button()
        Me.Button_ExtraOn = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button_MainOff = New System.Windows.Forms.Button()
        Me.Button_MainOn = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Button_ExtraOff)
        Me.GroupBox1.Controls.Add(Me.Button_ExtraOn)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Button_MainOff)
        Me.GroupBox1.Controls.Add(Me.Button_MainOn)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(100, 83)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Combat"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(73, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Off"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(52, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "On"
        '
        'Button_ExtraOff
        '
        Me.Button_ExtraOff.FlatAppearance.BorderSize = 2
        Me.Button_ExtraOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ExtraOff.Location = New System.Drawing.Point(74, 57)
        Me.Button_ExtraOff.Name = "Button_ExtraOff"
        Me.Button_ExtraOff.Size = New System.Drawing.Size(20, 20)
        Me.Button_ExtraOff.TabIndex = 7
        Me.Button_ExtraOff.UseVisualStyleBackColor = True
        '
        'Button_ExtraOn
        '
        Me.Button_ExtraOn.FlatAppearance.BorderSize = 2
        Me.Button_ExtraOn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ExtraOn.Location = New System.Drawing.Point(53, 57)
        Me.Button_ExtraOn.Name = "Button_ExtraOn"
        Me.Button_ExtraOn.Size = New System.Drawing.Size(20, 20)
        Me.Button_ExtraOn.TabIndex = 6
        Me.Button_ExtraOn.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(25, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Off"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "On"
        '
        'Button_MainOff
        '
        Me.Button_MainOff.FlatAppearance.BorderSize = 2
        Me.Button_MainOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MainOff.Location = New System.Drawing.Point(26, 57)
        Me.Button_MainOff.Name = "Button_MainOff"
        Me.Button_MainOff.Size = New System.Drawing.Size(20, 20)
        Me.Button_MainOff.TabIndex = 3
        Me.Button_MainOff.UseVisualStyleBackColor = True
        '
        'Button_MainOn
        '
        Me.Button_MainOn.FlatAppearance.BorderSize = 2
        Me.Button_MainOn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MainOn.Location = New System.Drawing.Point(5, 57)
        Me.Button_MainOn.Name = "Button_MainOn"
        Me.Button_MainOn.Size = New System.Drawing.Size(20, 20)
        Me.Button_MainOn.TabIndex = 2
        Me.Button_MainOn.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(59, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Extra"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Main"
        '
        'ResourceColorEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ResourceColorEdit"
        Me.Size = New System.Drawing.Size(102, 84)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Button_ExtraOff As Button
    Friend WithEvents Button_ExtraOn As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Button_MainOff As Button
    Friend WithEvents Button_MainOn As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
End Class
