<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Spells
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Spells))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Item_Remove = New System.Windows.Forms.Button()
        Me.Item_Close = New System.Windows.Forms.Button()
        Me.Item_Save = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ColorButton = New System.Windows.Forms.Button()
        Me.FontUp = New System.Windows.Forms.Button()
        Me.FontDown = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Spelldamage = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UpcastDmgPlus = New System.Windows.Forms.Label()
        Me.SpellCast = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UpcastDmgDice = New System.Windows.Forms.Label()
        Me.UpcastCurrLvl = New System.Windows.Forms.Label()
        Me.DownCast = New System.Windows.Forms.Button()
        Me.Upcast = New System.Windows.Forms.Button()
        Me.Spellinfo4 = New System.Windows.Forms.TextBox()
        Me.Spellinfo3 = New System.Windows.Forms.TextBox()
        Me.Spellinfo2 = New System.Windows.Forms.TextBox()
        Me.Spellinfo1 = New System.Windows.Forms.TextBox()
        Me.Spellland = New System.Windows.Forms.TextBox()
        Me.Spelllong = New System.Windows.Forms.RichTextBox()
        Me.Spelltype = New System.Windows.Forms.TextBox()
        Me.Spellname = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Spelldiceloc = New System.Windows.Forms.TrackBar()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spelldiceloc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel4, 2)
        Me.Panel4.Controls.Add(Me.Item_Remove)
        Me.Panel4.Controls.Add(Me.Item_Close)
        Me.Panel4.Location = New System.Drawing.Point(89, 394)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(251, 30)
        Me.Panel4.TabIndex = 103
        '
        'Item_Remove
        '
        Me.Item_Remove.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Item_Remove.Enabled = False
        Me.Item_Remove.Location = New System.Drawing.Point(48, 3)
        Me.Item_Remove.Name = "Item_Remove"
        Me.Item_Remove.Size = New System.Drawing.Size(59, 23)
        Me.Item_Remove.TabIndex = 99
        Me.Item_Remove.Text = "Remove"
        Me.Item_Remove.UseVisualStyleBackColor = True
        '
        'Item_Close
        '
        Me.Item_Close.Location = New System.Drawing.Point(113, 4)
        Me.Item_Close.Name = "Item_Close"
        Me.Item_Close.Size = New System.Drawing.Size(59, 23)
        Me.Item_Close.TabIndex = 97
        Me.Item_Close.Text = "Close"
        Me.Item_Close.UseVisualStyleBackColor = True
        '
        'Item_Save
        '
        Me.Item_Save.Location = New System.Drawing.Point(47, 6)
        Me.Item_Save.Name = "Item_Save"
        Me.Item_Save.Size = New System.Drawing.Size(59, 23)
        Me.Item_Save.TabIndex = 98
        Me.Item_Save.Text = "Save"
        Me.Item_Save.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel3, 2)
        Me.Panel3.Controls.Add(Me.ColorButton)
        Me.Panel3.Controls.Add(Me.FontUp)
        Me.Panel3.Controls.Add(Me.Item_Save)
        Me.Panel3.Controls.Add(Me.FontDown)
        Me.Panel3.Location = New System.Drawing.Point(89, 359)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(251, 35)
        Me.Panel3.TabIndex = 102
        '
        'ColorButton
        '
        Me.ColorButton.FlatAppearance.BorderSize = 2
        Me.ColorButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColorButton.Location = New System.Drawing.Point(128, 4)
        Me.ColorButton.Name = "ColorButton"
        Me.ColorButton.Size = New System.Drawing.Size(27, 27)
        Me.ColorButton.TabIndex = 106
        Me.ColorButton.UseVisualStyleBackColor = True
        '
        'FontUp
        '
        Me.FontUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FontUp.Location = New System.Drawing.Point(210, 0)
        Me.FontUp.Margin = New System.Windows.Forms.Padding(0)
        Me.FontUp.Name = "FontUp"
        Me.FontUp.Size = New System.Drawing.Size(20, 20)
        Me.FontUp.TabIndex = 104
        Me.FontUp.Text = "+"
        Me.FontUp.UseVisualStyleBackColor = True
        '
        'FontDown
        '
        Me.FontDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FontDown.Location = New System.Drawing.Point(230, 0)
        Me.FontDown.Margin = New System.Windows.Forms.Padding(0)
        Me.FontDown.Name = "FontDown"
        Me.FontDown.Size = New System.Drawing.Size(20, 20)
        Me.FontDown.TabIndex = 105
        Me.FontDown.Text = "-"
        Me.FontDown.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 2)
        Me.Panel2.Controls.Add(Me.Spelldamage)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.UpcastDmgPlus)
        Me.Panel2.Controls.Add(Me.SpellCast)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.UpcastDmgDice)
        Me.Panel2.Controls.Add(Me.UpcastCurrLvl)
        Me.Panel2.Controls.Add(Me.DownCast)
        Me.Panel2.Controls.Add(Me.Upcast)
        Me.Panel2.Location = New System.Drawing.Point(89, 94)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel2, 2)
        Me.Panel2.Size = New System.Drawing.Size(251, 97)
        Me.Panel2.TabIndex = 101
        '
        'Spelldamage
        '
        Me.Spelldamage.BackColor = System.Drawing.Color.SkyBlue
        Me.Spelldamage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Spelldamage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spelldamage.Location = New System.Drawing.Point(27, 9)
        Me.Spelldamage.Multiline = True
        Me.Spelldamage.Name = "Spelldamage"
        Me.Spelldamage.Size = New System.Drawing.Size(125, 43)
        Me.Spelldamage.TabIndex = 95
        Me.Spelldamage.Text = "2d10" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(+4 Acid)"
        Me.Spelldamage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(152, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 20)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "+"
        '
        'UpcastDmgPlus
        '
        Me.UpcastDmgPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpcastDmgPlus.Location = New System.Drawing.Point(166, 20)
        Me.UpcastDmgPlus.Name = "UpcastDmgPlus"
        Me.UpcastDmgPlus.Size = New System.Drawing.Size(32, 23)
        Me.UpcastDmgPlus.TabIndex = 91
        Me.UpcastDmgPlus.Text = "0"
        Me.UpcastDmgPlus.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SpellCast
        '
        Me.SpellCast.Enabled = False
        Me.SpellCast.Location = New System.Drawing.Point(186, 57)
        Me.SpellCast.Name = "SpellCast"
        Me.SpellCast.Size = New System.Drawing.Size(50, 35)
        Me.SpellCast.TabIndex = 96
        Me.SpellCast.Text = "Cast"
        Me.SpellCast.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(63, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 20)
        Me.Label4.TabIndex = 92
        Me.Label4.Text = "At Level"
        '
        'UpcastDmgDice
        '
        Me.UpcastDmgDice.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpcastDmgDice.Location = New System.Drawing.Point(194, 20)
        Me.UpcastDmgDice.Name = "UpcastDmgDice"
        Me.UpcastDmgDice.Size = New System.Drawing.Size(42, 23)
        Me.UpcastDmgDice.TabIndex = 90
        Me.UpcastDmgDice.Text = "d10"
        '
        'UpcastCurrLvl
        '
        Me.UpcastCurrLvl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpcastCurrLvl.Location = New System.Drawing.Point(123, 63)
        Me.UpcastCurrLvl.Name = "UpcastCurrLvl"
        Me.UpcastCurrLvl.Size = New System.Drawing.Size(32, 23)
        Me.UpcastCurrLvl.TabIndex = 93
        Me.UpcastCurrLvl.Text = "0"
        Me.UpcastCurrLvl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DownCast
        '
        Me.DownCast.Font = New System.Drawing.Font("Wingdings 3", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.DownCast.Location = New System.Drawing.Point(156, 74)
        Me.DownCast.Name = "DownCast"
        Me.DownCast.Size = New System.Drawing.Size(24, 18)
        Me.DownCast.TabIndex = 95
        Me.DownCast.Text = "q"
        Me.DownCast.UseVisualStyleBackColor = True
        '
        'Upcast
        '
        Me.Upcast.Font = New System.Drawing.Font("Wingdings 3", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Upcast.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Upcast.Location = New System.Drawing.Point(156, 57)
        Me.Upcast.Name = "Upcast"
        Me.Upcast.Size = New System.Drawing.Size(24, 18)
        Me.Upcast.TabIndex = 94
        Me.Upcast.Text = "p"
        Me.Upcast.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Upcast.UseVisualStyleBackColor = True
        '
        'Spellinfo4
        '
        Me.Spellinfo4.BackColor = System.Drawing.Color.SkyBlue
        Me.Spellinfo4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.Spellinfo4, 3)
        Me.Spellinfo4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spellinfo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spellinfo4.Location = New System.Drawing.Point(0, 74)
        Me.Spellinfo4.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Spellinfo4.Multiline = True
        Me.Spellinfo4.Name = "Spellinfo4"
        Me.Spellinfo4.Size = New System.Drawing.Size(342, 20)
        Me.Spellinfo4.TabIndex = 94
        Me.Spellinfo4.Text = "1 Target 120ft"
        Me.Spellinfo4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Spellinfo3
        '
        Me.Spellinfo3.BackColor = System.Drawing.Color.SkyBlue
        Me.Spellinfo3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Spellinfo3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spellinfo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spellinfo3.Location = New System.Drawing.Point(177, 52)
        Me.Spellinfo3.Margin = New System.Windows.Forms.Padding(1, 2, 0, 0)
        Me.Spellinfo3.Name = "Spellinfo3"
        Me.Spellinfo3.Size = New System.Drawing.Size(165, 19)
        Me.Spellinfo3.TabIndex = 93
        Me.Spellinfo3.Text = "Instant"
        Me.Spellinfo3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Spellinfo2
        '
        Me.Spellinfo2.BackColor = System.Drawing.Color.SkyBlue
        Me.Spellinfo2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Spellinfo2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spellinfo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spellinfo2.Location = New System.Drawing.Point(88, 52)
        Me.Spellinfo2.Margin = New System.Windows.Forms.Padding(1, 2, 1, 0)
        Me.Spellinfo2.Name = "Spellinfo2"
        Me.Spellinfo2.Size = New System.Drawing.Size(87, 19)
        Me.Spellinfo2.TabIndex = 92
        Me.Spellinfo2.Text = "V, S"
        Me.Spellinfo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Spellinfo1
        '
        Me.Spellinfo1.BackColor = System.Drawing.Color.SkyBlue
        Me.Spellinfo1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Spellinfo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spellinfo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spellinfo1.Location = New System.Drawing.Point(0, 52)
        Me.Spellinfo1.Margin = New System.Windows.Forms.Padding(0, 2, 1, 0)
        Me.Spellinfo1.Name = "Spellinfo1"
        Me.Spellinfo1.Size = New System.Drawing.Size(86, 19)
        Me.Spellinfo1.TabIndex = 91
        Me.Spellinfo1.Text = "Action"
        Me.Spellinfo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Spellland
        '
        Me.Spellland.BackColor = System.Drawing.Color.SkyBlue
        Me.Spellland.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.Spellland, 2)
        Me.Spellland.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spellland.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spellland.Location = New System.Drawing.Point(88, 30)
        Me.Spellland.Margin = New System.Windows.Forms.Padding(1, 2, 0, 0)
        Me.Spellland.Name = "Spellland"
        Me.Spellland.Size = New System.Drawing.Size(254, 19)
        Me.Spellland.TabIndex = 90
        Me.Spellland.Text = "To Hit" & Global.Microsoft.VisualBasic.ChrW(13) & " " & Global.Microsoft.VisualBasic.ChrW(10) & "d20+8"
        Me.Spellland.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Spelllong
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Spelllong, 2)
        Me.Spelllong.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spelllong.Location = New System.Drawing.Point(87, 191)
        Me.Spelllong.Margin = New System.Windows.Forms.Padding(0)
        Me.Spelllong.Name = "Spelllong"
        Me.Spelllong.Size = New System.Drawing.Size(255, 168)
        Me.Spelllong.TabIndex = 0
        Me.Spelllong.Text = ""
        '
        'Spelltype
        '
        Me.Spelltype.BackColor = System.Drawing.Color.SkyBlue
        Me.Spelltype.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Spelltype.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spelltype.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spelltype.Location = New System.Drawing.Point(0, 30)
        Me.Spelltype.Margin = New System.Windows.Forms.Padding(0, 2, 1, 0)
        Me.Spelltype.Name = "Spelltype"
        Me.Spelltype.Size = New System.Drawing.Size(86, 19)
        Me.Spelltype.TabIndex = 89
        Me.Spelltype.Text = "Cantrip"
        Me.Spelltype.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Spellname
        '
        Me.Spellname.BackColor = System.Drawing.Color.SkyBlue
        Me.Spellname.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.Spellname, 3)
        Me.Spellname.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spellname.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spellname.Location = New System.Drawing.Point(0, 0)
        Me.Spellname.Margin = New System.Windows.Forms.Padding(0)
        Me.Spellname.Name = "Spellname"
        Me.Spellname.Size = New System.Drawing.Size(342, 28)
        Me.Spellname.TabIndex = 88
        Me.Spellname.Text = "FireBolt"
        Me.Spellname.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Spelldiceloc)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 97)
        Me.Panel1.Name = "Panel1"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel1, 5)
        Me.Panel1.Size = New System.Drawing.Size(81, 324)
        Me.Panel1.TabIndex = 100
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(-4, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(52, 322)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'Spelldiceloc
        '
        Me.Spelldiceloc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Spelldiceloc.Location = New System.Drawing.Point(41, 17)
        Me.Spelldiceloc.Maximum = 6
        Me.Spelldiceloc.Name = "Spelldiceloc"
        Me.Spelldiceloc.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Spelldiceloc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spelldiceloc.Size = New System.Drawing.Size(45, 300)
        Me.Spelldiceloc.TabIndex = 8
        Me.Spelldiceloc.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.4386!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.02339!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.07437!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Spellname, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Spelltype, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Spelllong, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Spellland, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Spellinfo1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Spellinfo2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Spellinfo3, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Spellinfo4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 1, 8)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(342, 424)
        Me.TableLayoutPanel1.TabIndex = 99
        '
        'Spells
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(342, 424)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "Spells"
        Me.Text = " "
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spelldiceloc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Spelldiceloc As TrackBar
    Friend WithEvents Spellname As TextBox
    Friend WithEvents Spelltype As TextBox
    Friend WithEvents Spelllong As RichTextBox
    Friend WithEvents Spellland As TextBox
    Friend WithEvents Spellinfo1 As TextBox
    Friend WithEvents Spellinfo2 As TextBox
    Friend WithEvents Spellinfo3 As TextBox
    Friend WithEvents Spellinfo4 As TextBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Spelldamage As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents UpcastDmgPlus As Label
    Friend WithEvents SpellCast As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents UpcastDmgDice As Label
    Friend WithEvents UpcastCurrLvl As Label
    Friend WithEvents DownCast As Button
    Friend WithEvents Upcast As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents FontUp As Button
    Friend WithEvents FontDown As Button
    Friend WithEvents Item_Remove As Button
    Friend WithEvents Item_Save As Button
    Friend WithEvents Item_Close As Button
    Friend WithEvents ColorButton As Button
End Class
