<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ActionBox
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Label_title = New Label()
        Button_popout = New Button()
        Button_expand = New Button()
        Label_castingText = New Label()
        Val_spellLevel = New NumericUpDown()
        Button_cast = New Button()
        CType(Val_spellLevel, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Label_title
        ' 
        Label_title.BorderStyle = BorderStyle.FixedSingle
        Label_title.Font = New Font("Microsoft Sans Serif", 10F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label_title.Location = New Point(0, 0)
        Label_title.Name = "Label_title"
        Label_title.Size = New Size(269, 25)
        Label_title.TabIndex = 0
        Label_title.Text = "Label1"
        Label_title.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' Button_popout
        ' 
        Button_popout.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Button_popout.Location = New Point(269, -1)
        Button_popout.Margin = New Padding(0)
        Button_popout.Name = "Button_popout"
        Button_popout.RightToLeft = RightToLeft.No
        Button_popout.Size = New Size(26, 26)
        Button_popout.TabIndex = 1
        Button_popout.Text = "🡥"
        Button_popout.UseVisualStyleBackColor = True
        ' 
        ' Button_expand
        ' 
        Button_expand.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Button_expand.Location = New Point(295, -1)
        Button_expand.Margin = New Padding(0)
        Button_expand.Name = "Button_expand"
        Button_expand.Size = New Size(26, 26)
        Button_expand.TabIndex = 2
        Button_expand.Tag = "close"
        Button_expand.Text = "˅"
        Button_expand.UseVisualStyleBackColor = True
        ' 
        ' Label_castingText
        ' 
        Label_castingText.Font = New Font("Microsoft Sans Serif", 10F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label_castingText.Location = New Point(3, 28)
        Label_castingText.Name = "Label_castingText"
        Label_castingText.Size = New Size(137, 26)
        Label_castingText.TabIndex = 3
        Label_castingText.Text = "Spell at Level"
        Label_castingText.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' Val_spellLevel
        ' 
        Val_spellLevel.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Val_spellLevel.Location = New Point(170, 29)
        Val_spellLevel.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Val_spellLevel.Name = "Val_spellLevel"
        Val_spellLevel.Size = New Size(41, 26)
        Val_spellLevel.TabIndex = 4
        ' 
        ' Button_cast
        ' 
        Button_cast.Font = New Font("Microsoft Sans Serif", 10F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Button_cast.Location = New Point(220, 29)
        Button_cast.Name = "Button_cast"
        Button_cast.Size = New Size(75, 26)
        Button_cast.TabIndex = 5
        Button_cast.Text = "Cast"
        Button_cast.TextAlign = ContentAlignment.TopCenter
        Button_cast.UseVisualStyleBackColor = True
        ' 
        ' ActionBox
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(Button_cast)
        Controls.Add(Val_spellLevel)
        Controls.Add(Label_castingText)
        Controls.Add(Button_expand)
        Controls.Add(Button_popout)
        Controls.Add(Label_title)
        Margin = New Padding(0)
        Name = "ActionBox"
        Size = New Size(320, 150)
        CType(Val_spellLevel, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents Label_title As Label
    Friend WithEvents Button_popout As Button
    Friend WithEvents Button_expand As Button
    Friend WithEvents Label_castingText As Label
    Friend WithEvents Val_spellLevel As NumericUpDown
    Friend WithEvents Button_cast As Button
End Class
