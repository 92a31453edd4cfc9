<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Feature_Prompt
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
        Me.FeatureEditor_Short = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FeatureEditor_Long = New System.Windows.Forms.RichTextBox()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.FeatureEditor_Name = New System.Windows.Forms.TextBox()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FontDown = New System.Windows.Forms.Button()
        Me.FontUp = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FeatureEditor_origin = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FeatureEditor_Short
        '
        Me.FeatureEditor_Short.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.FeatureEditor_Short, 5)
        Me.FeatureEditor_Short.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FeatureEditor_Short.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FeatureEditor_Short.Location = New System.Drawing.Point(3, 58)
        Me.FeatureEditor_Short.Name = "FeatureEditor_Short"
        Me.FeatureEditor_Short.Size = New System.Drawing.Size(307, 22)
        Me.FeatureEditor_Short.TabIndex = 3
        '
        'Label3
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label3, 5)
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(307, 18)
        Me.Label3.TabIndex = 99
        Me.Label3.Text = "Short Description"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label4, 3)
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(188, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Long Description"
        '
        'FeatureEditor_Long
        '
        Me.FeatureEditor_Long.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.FeatureEditor_Long, 5)
        Me.FeatureEditor_Long.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FeatureEditor_Long.Location = New System.Drawing.Point(3, 109)
        Me.FeatureEditor_Long.Name = "FeatureEditor_Long"
        Me.FeatureEditor_Long.Size = New System.Drawing.Size(307, 201)
        Me.FeatureEditor_Long.TabIndex = 4
        Me.FeatureEditor_Long.Text = ""
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(197, 316)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(60, 39)
        Me.ClearButton.TabIndex = 0
        Me.ClearButton.Text = "Clear All"
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(58, 316)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(64, 39)
        Me.SaveButton.TabIndex = 8
        Me.SaveButton.Text = "Save and Exit"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'FeatureEditor_Name
        '
        Me.FeatureEditor_Name.BackColor = System.Drawing.Color.LemonChiffon
        Me.FeatureEditor_Name.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FeatureEditor_Name.Dock = System.Windows.Forms.DockStyle.Top
        Me.FeatureEditor_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FeatureEditor_Name.Location = New System.Drawing.Point(0, 0)
        Me.FeatureEditor_Name.Name = "FeatureEditor_Name"
        Me.FeatureEditor_Name.Size = New System.Drawing.Size(313, 23)
        Me.FeatureEditor_Name.TabIndex = 1
        Me.FeatureEditor_Name.Text = "Feature Name"
        Me.FeatureEditor_Name.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ResetButton
        '
        Me.ResetButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ResetButton.Location = New System.Drawing.Point(130, 316)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(59, 39)
        Me.ResetButton.TabIndex = 10
        Me.ResetButton.Text = "Reset Changes"
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.13115!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.09836!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.27869!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.4918!))
        Me.TableLayoutPanel1.Controls.Add(Me.FontDown, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ResetButton, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.ClearButton, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.FeatureEditor_Short, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.SaveButton, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.FeatureEditor_Long, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.FontUp, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FeatureEditor_origin, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 23)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(313, 358)
        Me.TableLayoutPanel1.TabIndex = 100
        '
        'FontDown
        '
        Me.FontDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FontDown.Location = New System.Drawing.Point(263, 86)
        Me.FontDown.Margin = New System.Windows.Forms.Padding(0)
        Me.FontDown.Name = "FontDown"
        Me.FontDown.Size = New System.Drawing.Size(20, 20)
        Me.FontDown.TabIndex = 101
        Me.FontDown.Text = "-"
        Me.FontDown.UseVisualStyleBackColor = True
        '
        'FontUp
        '
        Me.FontUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FontUp.Location = New System.Drawing.Point(243, 86)
        Me.FontUp.Margin = New System.Windows.Forms.Padding(0)
        Me.FontUp.Name = "FontUp"
        Me.FontUp.Size = New System.Drawing.Size(20, 20)
        Me.FontUp.TabIndex = 100
        Me.FontUp.Text = "+"
        Me.FontUp.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 17)
        Me.Label1.TabIndex = 102
        Me.Label1.Text = "Origin"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'FeatureEditor_origin
        '
        Me.FeatureEditor_origin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.FeatureEditor_origin, 4)
        Me.FeatureEditor_origin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FeatureEditor_origin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FeatureEditor_origin.Location = New System.Drawing.Point(57, 3)
        Me.FeatureEditor_origin.Name = "FeatureEditor_origin"
        Me.FeatureEditor_origin.Size = New System.Drawing.Size(253, 22)
        Me.FeatureEditor_origin.TabIndex = 2
        '
        'Feature_Prompt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(313, 381)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.FeatureEditor_Name)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "Feature_Prompt"
        Me.Text = " Feature Editor"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FeatureEditor_Short As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents FeatureEditor_Long As RichTextBox
    Friend WithEvents ClearButton As Button
    Friend WithEvents SaveButton As Button
    Friend WithEvents FeatureEditor_Name As TextBox
    Friend WithEvents ResetButton As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents FontDown As Button
    Friend WithEvents FontUp As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents FeatureEditor_origin As TextBox
End Class
