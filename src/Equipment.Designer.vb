<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Equipment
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
        Me.ItemEditor_Name = New System.Windows.Forms.TextBox()
        Me.Item_Remove = New System.Windows.Forms.Button()
        Me.Item_Save = New System.Windows.Forms.Button()
        Me.FontDown = New System.Windows.Forms.Button()
        Me.FontUp = New System.Windows.Forms.Button()
        Me.ItemEditor_Long = New System.Windows.Forms.RichTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ItemEditor_Short = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ColorButton = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ItemEditor_Name
        '
        Me.ItemEditor_Name.BackColor = System.Drawing.Color.PowderBlue
        Me.ItemEditor_Name.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemEditor_Name.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemEditor_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemEditor_Name.Location = New System.Drawing.Point(0, 0)
        Me.ItemEditor_Name.Name = "ItemEditor_Name"
        Me.ItemEditor_Name.Size = New System.Drawing.Size(280, 23)
        Me.ItemEditor_Name.TabIndex = 11
        Me.ItemEditor_Name.Text = "Equipment Name"
        Me.ItemEditor_Name.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Item_Remove
        '
        Me.Item_Remove.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Item_Remove.Enabled = False
        Me.Item_Remove.Location = New System.Drawing.Point(111, 321)
        Me.Item_Remove.Name = "Item_Remove"
        Me.Item_Remove.Size = New System.Drawing.Size(59, 23)
        Me.Item_Remove.TabIndex = 16
        Me.Item_Remove.Text = "Remove"
        Me.Item_Remove.UseVisualStyleBackColor = True
        '
        'Item_Save
        '
        Me.Item_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Item_Save.Location = New System.Drawing.Point(48, 321)
        Me.Item_Save.Name = "Item_Save"
        Me.Item_Save.Size = New System.Drawing.Size(57, 23)
        Me.Item_Save.TabIndex = 17
        Me.Item_Save.Text = "Save"
        Me.Item_Save.UseVisualStyleBackColor = True
        '
        'FontDown
        '
        Me.FontDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FontDown.Location = New System.Drawing.Point(242, 89)
        Me.FontDown.Margin = New System.Windows.Forms.Padding(0)
        Me.FontDown.Name = "FontDown"
        Me.FontDown.Size = New System.Drawing.Size(20, 20)
        Me.FontDown.TabIndex = 103
        Me.FontDown.Text = "-"
        Me.FontDown.UseVisualStyleBackColor = True
        '
        'FontUp
        '
        Me.FontUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FontUp.Location = New System.Drawing.Point(222, 89)
        Me.FontUp.Margin = New System.Windows.Forms.Padding(0)
        Me.FontUp.Name = "FontUp"
        Me.FontUp.Size = New System.Drawing.Size(20, 20)
        Me.FontUp.TabIndex = 102
        Me.FontUp.Text = "+"
        Me.FontUp.UseVisualStyleBackColor = True
        '
        'ItemEditor_Long
        '
        Me.ItemEditor_Long.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.ItemEditor_Long, 5)
        Me.ItemEditor_Long.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemEditor_Long.Location = New System.Drawing.Point(3, 112)
        Me.ItemEditor_Long.Name = "ItemEditor_Long"
        Me.ItemEditor_Long.Size = New System.Drawing.Size(274, 203)
        Me.ItemEditor_Long.TabIndex = 15
        Me.ItemEditor_Long.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label4, 3)
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(167, 20)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Long Description"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ItemEditor_Short
        '
        Me.ItemEditor_Short.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.ItemEditor_Short, 5)
        Me.ItemEditor_Short.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemEditor_Short.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemEditor_Short.Location = New System.Drawing.Point(3, 66)
        Me.ItemEditor_Short.Name = "ItemEditor_Short"
        Me.ItemEditor_Short.Size = New System.Drawing.Size(274, 15)
        Me.ItemEditor_Short.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label3, 3)
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(167, 23)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Short Description"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(176, 321)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(53, 23)
        Me.CloseButton.TabIndex = 25
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ItemEditor_Short, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ItemEditor_Long, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Item_Save, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Item_Remove, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.CloseButton, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.FontUp, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.FontDown, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ColorButton, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(280, 351)
        Me.TableLayoutPanel1.TabIndex = 26
        '
        'ColorButton
        '
        Me.ColorButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ColorButton.FlatAppearance.BorderSize = 2
        Me.ColorButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColorButton.Location = New System.Drawing.Point(194, 33)
        Me.ColorButton.Name = "ColorButton"
        Me.TableLayoutPanel1.SetRowSpan(Me.ColorButton, 2)
        Me.ColorButton.Size = New System.Drawing.Size(27, 27)
        Me.ColorButton.TabIndex = 104
        Me.ColorButton.UseVisualStyleBackColor = True
        '
        'Equipment
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(280, 351)
        Me.ControlBox = False
        Me.Controls.Add(Me.ItemEditor_Name)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "Equipment"
        Me.Text = " "
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ItemEditor_Name As TextBox
    Friend WithEvents Item_Remove As Button
    Friend WithEvents Item_Save As Button
    Friend WithEvents FontDown As Button
    Friend WithEvents FontUp As Button
    Friend WithEvents ItemEditor_Long As RichTextBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents CloseButton As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents ItemEditor_Short As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ColorButton As Button
End Class
