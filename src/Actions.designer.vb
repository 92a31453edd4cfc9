<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Actions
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
        Dim Panel3 As Panel
        CloseButton = New Button()
        Item_Save = New Button()
        Item_Remove = New Button()
        ActionName_Text = New TextBox()
        Label3 = New Label()
        ActionTooltip_Text = New TextBox()
        Label1 = New Label()
        Label2 = New Label()
        Label4 = New Label()
        Panel1 = New Panel()
        AddOption = New ComboBox()
        Label5 = New Label()
        TableLayoutPanel1 = New TableLayoutPanel()
        Panel2 = New Panel()
        Panel3 = New Panel()
        Panel3.SuspendLayout()
        Panel1.SuspendLayout()
        TableLayoutPanel1.SuspendLayout()
        Panel2.SuspendLayout()
        SuspendLayout()
        ' 
        ' Panel3
        ' 
        Panel3.Controls.Add(CloseButton)
        Panel3.Controls.Add(Item_Save)
        Panel3.Controls.Add(Item_Remove)
        Panel3.Dock = DockStyle.Fill
        Panel3.Location = New Point(3, 423)
        Panel3.Name = "Panel3"
        Panel3.Size = New Size(308, 35)
        Panel3.TabIndex = 30
        ' 
        ' CloseButton
        ' 
        CloseButton.Anchor = AnchorStyles.Bottom
        CloseButton.Location = New Point(188, 8)
        CloseButton.Name = "CloseButton"
        CloseButton.Size = New Size(59, 23)
        CloseButton.TabIndex = 0
        CloseButton.Text = "Close"
        CloseButton.UseVisualStyleBackColor = True
        ' 
        ' Item_Save
        ' 
        Item_Save.Anchor = AnchorStyles.Bottom
        Item_Save.Location = New Point(58, 8)
        Item_Save.Name = "Item_Save"
        Item_Save.Size = New Size(59, 23)
        Item_Save.TabIndex = 27
        Item_Save.Text = "Save"
        Item_Save.UseVisualStyleBackColor = True
        ' 
        ' Item_Remove
        ' 
        Item_Remove.Anchor = AnchorStyles.Bottom
        Item_Remove.Enabled = False
        Item_Remove.Location = New Point(123, 8)
        Item_Remove.Name = "Item_Remove"
        Item_Remove.Size = New Size(59, 23)
        Item_Remove.TabIndex = 26
        Item_Remove.Text = "Remove"
        Item_Remove.UseVisualStyleBackColor = True
        ' 
        ' ActionName_Text
        ' 
        ActionName_Text.BackColor = Color.MediumSeaGreen
        ActionName_Text.BorderStyle = BorderStyle.None
        ActionName_Text.Dock = DockStyle.Fill
        ActionName_Text.Font = New Font("Microsoft Sans Serif", 15F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ActionName_Text.Location = New Point(3, 3)
        ActionName_Text.Name = "ActionName_Text"
        ActionName_Text.Size = New Size(308, 23)
        ActionName_Text.TabIndex = 1
        ActionName_Text.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Dock = DockStyle.Fill
        Label3.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Underline, GraphicsUnit.Point, CByte(0))
        Label3.Location = New Point(3, 44)
        Label3.Name = "Label3"
        Label3.Size = New Size(308, 21)
        Label3.TabIndex = 13
        Label3.Text = "Tooltip"
        ' 
        ' ActionTooltip_Text
        ' 
        ActionTooltip_Text.BorderStyle = BorderStyle.None
        ActionTooltip_Text.Dock = DockStyle.Fill
        ActionTooltip_Text.Font = New Font("Microsoft Sans Serif", 10F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ActionTooltip_Text.Location = New Point(3, 68)
        ActionTooltip_Text.Name = "ActionTooltip_Text"
        ActionTooltip_Text.Size = New Size(308, 16)
        ActionTooltip_Text.TabIndex = 2
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label1.Location = New Point(20, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(53, 16)
        Label1.TabIndex = 18
        Label1.Text = "Options"
        ' 
        ' Label2
        ' 
        Label2.Anchor = AnchorStyles.None
        Label2.AutoSize = True
        Label2.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label2.Location = New Point(104, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(43, 16)
        Label2.TabIndex = 19
        Label2.Text = "To Hit"
        ' 
        ' Label4
        ' 
        Label4.Anchor = AnchorStyles.None
        Label4.AutoSize = True
        Label4.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label4.Location = New Point(182, 0)
        Label4.Name = "Label4"
        Label4.Size = New Size(60, 16)
        Label4.TabIndex = 20
        Label4.Text = "Damage"
        ' 
        ' Panel1
        ' 
        Panel1.AutoScroll = True
        Panel1.Controls.Add(AddOption)
        Panel1.Dock = DockStyle.Fill
        Panel1.Location = New Point(3, 121)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(308, 296)
        Panel1.TabIndex = 29
        ' 
        ' AddOption
        ' 
        AddOption.FormattingEnabled = True
        AddOption.Items.AddRange(New Object() {"Melee", "Range", "None"})
        AddOption.Location = New Point(0, 1)
        AddOption.Name = "AddOption"
        AddOption.Size = New Size(103, 21)
        AddOption.TabIndex = 22
        AddOption.Text = "Add Option"
        ' 
        ' Label5
        ' 
        Label5.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Label5.AutoSize = True
        Label5.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label5.Location = New Point(267, 0)
        Label5.Name = "Label5"
        Label5.Size = New Size(46, 16)
        Label5.TabIndex = 30
        Label5.Text = "M/R/N"
        ' 
        ' TableLayoutPanel1
        ' 
        TableLayoutPanel1.ColumnCount = 1
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100F))
        TableLayoutPanel1.Controls.Add(Panel1, 0, 5)
        TableLayoutPanel1.Controls.Add(ActionName_Text, 0, 0)
        TableLayoutPanel1.Controls.Add(ActionTooltip_Text, 0, 3)
        TableLayoutPanel1.Controls.Add(Panel2, 0, 4)
        TableLayoutPanel1.Controls.Add(Label3, 0, 2)
        TableLayoutPanel1.Controls.Add(Panel3, 0, 6)
        TableLayoutPanel1.Dock = DockStyle.Fill
        TableLayoutPanel1.Location = New Point(0, 0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 7
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 28F))
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 16F))
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 21F))
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 27F))
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 26F))
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 100F))
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 41F))
        TableLayoutPanel1.Size = New Size(314, 461)
        TableLayoutPanel1.TabIndex = 31
        ' 
        ' Panel2
        ' 
        Panel2.Controls.Add(Label5)
        Panel2.Controls.Add(Label1)
        Panel2.Controls.Add(Label2)
        Panel2.Controls.Add(Label4)
        Panel2.Dock = DockStyle.Fill
        Panel2.Location = New Point(0, 92)
        Panel2.Margin = New Padding(0)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(314, 26)
        Panel2.TabIndex = 14
        ' 
        ' Actions
        ' 
        AutoScaleDimensions = New SizeF(96F, 96F)
        AutoScaleMode = AutoScaleMode.Dpi
        ClientSize = New Size(314, 461)
        ControlBox = False
        Controls.Add(TableLayoutPanel1)
        FormBorderStyle = FormBorderStyle.SizableToolWindow
        MaximumSize = New Size(330, 1000)
        Name = "Actions"
        Text = " "
        Panel3.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        Panel2.ResumeLayout(False)
        Panel2.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents ActionName_Text As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ActionTooltip_Text As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents CloseButton As Button
    Friend WithEvents Item_Save As Button
    Friend WithEvents Item_Remove As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents AddOption As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel2 As Panel
End Class
