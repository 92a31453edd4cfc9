<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CharacterInfoDisp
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Val_PlayerLevel = New System.Windows.Forms.NumericUpDown()
        Me.Text_charBkg = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text_charClass = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text_charName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Flow_resDisp = New System.Windows.Forms.FlowLayoutPanel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_PlayerLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(166, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(125, 125)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'Val_PlayerLevel
        '
        Me.Val_PlayerLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_PlayerLevel.Location = New System.Drawing.Point(59, 97)
        Me.Val_PlayerLevel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Val_PlayerLevel.Name = "Val_PlayerLevel"
        Me.Val_PlayerLevel.Size = New System.Drawing.Size(42, 23)
        Me.Val_PlayerLevel.TabIndex = 11
        Me.Val_PlayerLevel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Text_charBkg
        '
        Me.Text_charBkg.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_charBkg.Location = New System.Drawing.Point(129, 188)
        Me.Text_charBkg.Name = "Text_charBkg"
        Me.Text_charBkg.Size = New System.Drawing.Size(194, 23)
        Me.Text_charBkg.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Level"
        '
        'Text_charClass
        '
        Me.Text_charClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_charClass.Location = New System.Drawing.Point(129, 159)
        Me.Text_charClass.Name = "Text_charClass"
        Me.Text_charClass.Size = New System.Drawing.Size(194, 23)
        Me.Text_charClass.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 17)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Chracter Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 191)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 17)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Background"
        '
        'Text_charName
        '
        Me.Text_charName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_charName.Location = New System.Drawing.Point(129, 131)
        Me.Text_charName.Name = "Text_charName"
        Me.Text_charName.Size = New System.Drawing.Size(194, 23)
        Me.Text_charName.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Class"
        '
        'Flow_resDisp
        '
        Me.Flow_resDisp.Location = New System.Drawing.Point(3, 217)
        Me.Flow_resDisp.Name = "Flow_resDisp"
        Me.Flow_resDisp.Size = New System.Drawing.Size(320, 100)
        Me.Flow_resDisp.TabIndex = 19
        '
        'CharacterInfoDisp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Flow_resDisp)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Val_PlayerLevel)
        Me.Controls.Add(Me.Text_charBkg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Text_charClass)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Text_charName)
        Me.Controls.Add(Me.Label3)
        Me.Name = "CharacterInfoDisp"
        Me.Size = New System.Drawing.Size(329, 317)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_PlayerLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Val_PlayerLevel As NumericUpDown
    Friend WithEvents Text_charBkg As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Text_charClass As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Text_charName As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Flow_resDisp As FlowLayoutPanel
End Class
