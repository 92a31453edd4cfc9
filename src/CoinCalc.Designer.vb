<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CoinCalc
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
        Me.Label_BankCP = New System.Windows.Forms.Label()
        Me.Menu_CP = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Menu_SP = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Menu_GP = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Menu_PP = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Label_BankSP = New System.Windows.Forms.Label()
        Me.Label_BankGP = New System.Windows.Forms.Label()
        Me.Label_BankPP = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button_AddCoin = New System.Windows.Forms.Button()
        Me.Button_SubCoin = New System.Windows.Forms.Button()
        Me.Button_Split = New System.Windows.Forms.Button()
        Me.Button_clear = New System.Windows.Forms.Button()
        Me.Button_Undo = New System.Windows.Forms.Button()
        Me.Val_split = New System.Windows.Forms.NumericUpDown()
        Me.Text_SplitResult = New System.Windows.Forms.TextBox()
        Me.Val_ExgPP = New System.Windows.Forms.NumericUpDown()
        Me.Val_ExgGP = New System.Windows.Forms.NumericUpDown()
        Me.Val_ExgSP = New System.Windows.Forms.NumericUpDown()
        Me.Val_ExgCP = New System.Windows.Forms.NumericUpDown()
        Me.CoinPages = New System.Windows.Forms.TabControl()
        Me.CoinPage_Exg = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CoinPage_Convert = New System.Windows.Forms.TabPage()
        Me.Label_ConvertStatus = New System.Windows.Forms.Label()
        Me.Button_ConvClear = New System.Windows.Forms.Button()
        Me.Button_ConvUndo = New System.Windows.Forms.Button()
        Me.Button_ConvOk = New System.Windows.Forms.Button()
        Me.Button_SetConvFactor = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button_SetConvPP = New System.Windows.Forms.Button()
        Me.Button_SetConvGP = New System.Windows.Forms.Button()
        Me.Button_SetConvSP = New System.Windows.Forms.Button()
        Me.Button_SetConvCP = New System.Windows.Forms.Button()
        Me.Val_ConvGP = New System.Windows.Forms.NumericUpDown()
        Me.Val_ConvPP = New System.Windows.Forms.NumericUpDown()
        Me.Val_ConvCP = New System.Windows.Forms.NumericUpDown()
        Me.Val_ConvSP = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Val_split, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_ExgPP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_ExgGP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_ExgSP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_ExgCP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CoinPages.SuspendLayout()
        Me.CoinPage_Exg.SuspendLayout()
        Me.CoinPage_Convert.SuspendLayout()
        CType(Me.Val_ConvGP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_ConvPP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_ConvCP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Val_ConvSP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_BankCP
        '
        Me.Label_BankCP.ContextMenuStrip = Me.Menu_CP
        Me.Label_BankCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_BankCP.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_BankCP.Location = New System.Drawing.Point(7, 15)
        Me.Label_BankCP.Name = "Label_BankCP"
        Me.Label_BankCP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_BankCP.Size = New System.Drawing.Size(64, 24)
        Me.Label_BankCP.TabIndex = 36
        Me.Label_BankCP.Tag = "CP"
        Me.Label_BankCP.Text = "0"
        Me.Label_BankCP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Menu_CP
        '
        Me.Menu_CP.Name = "Menu_CP"
        Me.Menu_CP.Size = New System.Drawing.Size(61, 4)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.BurlyWood
        Me.Label6.ContextMenuStrip = Me.Menu_CP
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(75, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.Label6.Size = New System.Drawing.Size(28, 17)
        Me.Label6.TabIndex = 37
        Me.Label6.Tag = "1"
        Me.Label6.Text = "CP"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Silver
        Me.Label7.ContextMenuStrip = Me.Menu_SP
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(75, 39)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.Label7.Size = New System.Drawing.Size(28, 17)
        Me.Label7.TabIndex = 38
        Me.Label7.Tag = "2"
        Me.Label7.Text = "SP"
        '
        'Menu_SP
        '
        Me.Menu_SP.Name = "Menu_SP"
        Me.Menu_SP.Size = New System.Drawing.Size(61, 4)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Gold
        Me.Label9.ContextMenuStrip = Me.Menu_GP
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(75, 61)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 17)
        Me.Label9.TabIndex = 39
        Me.Label9.Tag = "3"
        Me.Label9.Text = "GP"
        '
        'Menu_GP
        '
        Me.Menu_GP.Name = "Menu_GP"
        Me.Menu_GP.Size = New System.Drawing.Size(61, 4)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.LightCyan
        Me.Label13.ContextMenuStrip = Me.Menu_PP
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(75, 82)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.Label13.Size = New System.Drawing.Size(28, 17)
        Me.Label13.TabIndex = 40
        Me.Label13.Tag = "4"
        Me.Label13.Text = "PP"
        '
        'Menu_PP
        '
        Me.Menu_PP.Name = "Menu_PP"
        Me.Menu_PP.Size = New System.Drawing.Size(61, 4)
        '
        'Label_BankSP
        '
        Me.Label_BankSP.ContextMenuStrip = Me.Menu_SP
        Me.Label_BankSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_BankSP.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_BankSP.Location = New System.Drawing.Point(7, 36)
        Me.Label_BankSP.Name = "Label_BankSP"
        Me.Label_BankSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_BankSP.Size = New System.Drawing.Size(64, 24)
        Me.Label_BankSP.TabIndex = 41
        Me.Label_BankSP.Tag = "SP"
        Me.Label_BankSP.Text = "0"
        Me.Label_BankSP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_BankGP
        '
        Me.Label_BankGP.ContextMenuStrip = Me.Menu_GP
        Me.Label_BankGP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_BankGP.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_BankGP.Location = New System.Drawing.Point(7, 58)
        Me.Label_BankGP.Name = "Label_BankGP"
        Me.Label_BankGP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_BankGP.Size = New System.Drawing.Size(64, 24)
        Me.Label_BankGP.TabIndex = 42
        Me.Label_BankGP.Tag = "GP"
        Me.Label_BankGP.Text = "0"
        Me.Label_BankGP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_BankPP
        '
        Me.Label_BankPP.ContextMenuStrip = Me.Menu_PP
        Me.Label_BankPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_BankPP.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_BankPP.Location = New System.Drawing.Point(7, 79)
        Me.Label_BankPP.Name = "Label_BankPP"
        Me.Label_BankPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_BankPP.Size = New System.Drawing.Size(64, 24)
        Me.Label_BankPP.TabIndex = 43
        Me.Label_BankPP.Tag = "PP"
        Me.Label_BankPP.Text = "0"
        Me.Label_BankPP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label_BankSP)
        Me.GroupBox1.Controls.Add(Me.Label_BankGP)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label_BankCP)
        Me.GroupBox1.Controls.Add(Me.Label_BankPP)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(113, 106)
        Me.GroupBox1.TabIndex = 44
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Wallet"
        '
        'Button_AddCoin
        '
        Me.Button_AddCoin.Location = New System.Drawing.Point(123, 19)
        Me.Button_AddCoin.Name = "Button_AddCoin"
        Me.Button_AddCoin.Size = New System.Drawing.Size(46, 23)
        Me.Button_AddCoin.TabIndex = 45
        Me.Button_AddCoin.Tag = "1"
        Me.Button_AddCoin.Text = "Add"
        Me.Button_AddCoin.UseVisualStyleBackColor = True
        '
        'Button_SubCoin
        '
        Me.Button_SubCoin.Location = New System.Drawing.Point(123, 47)
        Me.Button_SubCoin.Name = "Button_SubCoin"
        Me.Button_SubCoin.Size = New System.Drawing.Size(46, 23)
        Me.Button_SubCoin.TabIndex = 46
        Me.Button_SubCoin.Tag = "-1"
        Me.Button_SubCoin.Text = "Sub"
        Me.Button_SubCoin.UseVisualStyleBackColor = True
        '
        'Button_Split
        '
        Me.Button_Split.Location = New System.Drawing.Point(346, 10)
        Me.Button_Split.Name = "Button_Split"
        Me.Button_Split.Size = New System.Drawing.Size(46, 23)
        Me.Button_Split.TabIndex = 47
        Me.Button_Split.Text = "Split"
        Me.Button_Split.UseVisualStyleBackColor = True
        '
        'Button_clear
        '
        Me.Button_clear.Location = New System.Drawing.Point(175, 47)
        Me.Button_clear.Name = "Button_clear"
        Me.Button_clear.Size = New System.Drawing.Size(46, 23)
        Me.Button_clear.TabIndex = 51
        Me.Button_clear.Text = "Clear"
        Me.Button_clear.UseVisualStyleBackColor = True
        '
        'Button_Undo
        '
        Me.Button_Undo.Location = New System.Drawing.Point(175, 19)
        Me.Button_Undo.Name = "Button_Undo"
        Me.Button_Undo.Size = New System.Drawing.Size(46, 23)
        Me.Button_Undo.TabIndex = 50
        Me.Button_Undo.Text = "Undo"
        Me.Button_Undo.UseVisualStyleBackColor = True
        '
        'Val_split
        '
        Me.Val_split.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_split.Location = New System.Drawing.Point(294, 11)
        Me.Val_split.Name = "Val_split"
        Me.Val_split.Size = New System.Drawing.Size(46, 23)
        Me.Val_split.TabIndex = 49
        Me.Val_split.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_SplitResult
        '
        Me.Text_SplitResult.Location = New System.Drawing.Point(252, 40)
        Me.Text_SplitResult.Multiline = True
        Me.Text_SplitResult.Name = "Text_SplitResult"
        Me.Text_SplitResult.ReadOnly = True
        Me.Text_SplitResult.Size = New System.Drawing.Size(179, 45)
        Me.Text_SplitResult.TabIndex = 48
        '
        'Val_ExgPP
        '
        Me.Val_ExgPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_ExgPP.Location = New System.Drawing.Point(9, 68)
        Me.Val_ExgPP.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.Val_ExgPP.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.Val_ExgPP.Name = "Val_ExgPP"
        Me.Val_ExgPP.Size = New System.Drawing.Size(63, 23)
        Me.Val_ExgPP.TabIndex = 44
        Me.Val_ExgPP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Val_ExgGP
        '
        Me.Val_ExgGP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_ExgGP.Location = New System.Drawing.Point(9, 46)
        Me.Val_ExgGP.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.Val_ExgGP.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.Val_ExgGP.Name = "Val_ExgGP"
        Me.Val_ExgGP.Size = New System.Drawing.Size(63, 23)
        Me.Val_ExgGP.TabIndex = 43
        Me.Val_ExgGP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Val_ExgSP
        '
        Me.Val_ExgSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_ExgSP.Location = New System.Drawing.Point(9, 24)
        Me.Val_ExgSP.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.Val_ExgSP.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.Val_ExgSP.Name = "Val_ExgSP"
        Me.Val_ExgSP.Size = New System.Drawing.Size(63, 23)
        Me.Val_ExgSP.TabIndex = 42
        Me.Val_ExgSP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Val_ExgCP
        '
        Me.Val_ExgCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_ExgCP.Location = New System.Drawing.Point(9, 2)
        Me.Val_ExgCP.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.Val_ExgCP.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.Val_ExgCP.Name = "Val_ExgCP"
        Me.Val_ExgCP.Size = New System.Drawing.Size(63, 23)
        Me.Val_ExgCP.TabIndex = 41
        Me.Val_ExgCP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CoinPages
        '
        Me.CoinPages.Controls.Add(Me.CoinPage_Exg)
        Me.CoinPages.Controls.Add(Me.CoinPage_Convert)
        Me.CoinPages.ItemSize = New System.Drawing.Size(60, 15)
        Me.CoinPages.Location = New System.Drawing.Point(120, 0)
        Me.CoinPages.Multiline = True
        Me.CoinPages.Name = "CoinPages"
        Me.CoinPages.Padding = New System.Drawing.Point(0, 0)
        Me.CoinPages.SelectedIndex = 0
        Me.CoinPages.Size = New System.Drawing.Size(457, 116)
        Me.CoinPages.TabIndex = 46
        Me.CoinPages.Tag = "283, 116"
        '
        'CoinPage_Exg
        '
        Me.CoinPage_Exg.Controls.Add(Me.Label1)
        Me.CoinPage_Exg.Controls.Add(Me.Label2)
        Me.CoinPage_Exg.Controls.Add(Me.Label3)
        Me.CoinPage_Exg.Controls.Add(Me.Label4)
        Me.CoinPage_Exg.Controls.Add(Me.Button_clear)
        Me.CoinPage_Exg.Controls.Add(Me.Val_ExgGP)
        Me.CoinPage_Exg.Controls.Add(Me.Button_Undo)
        Me.CoinPage_Exg.Controls.Add(Me.Val_split)
        Me.CoinPage_Exg.Controls.Add(Me.Text_SplitResult)
        Me.CoinPage_Exg.Controls.Add(Me.Val_ExgPP)
        Me.CoinPage_Exg.Controls.Add(Me.Button_AddCoin)
        Me.CoinPage_Exg.Controls.Add(Me.Button_Split)
        Me.CoinPage_Exg.Controls.Add(Me.Val_ExgCP)
        Me.CoinPage_Exg.Controls.Add(Me.Val_ExgSP)
        Me.CoinPage_Exg.Controls.Add(Me.Button_SubCoin)
        Me.CoinPage_Exg.Location = New System.Drawing.Point(4, 19)
        Me.CoinPage_Exg.Name = "CoinPage_Exg"
        Me.CoinPage_Exg.Padding = New System.Windows.Forms.Padding(3)
        Me.CoinPage_Exg.Size = New System.Drawing.Size(449, 93)
        Me.CoinPage_Exg.TabIndex = 0
        Me.CoinPage_Exg.Text = "Exchange"
        Me.CoinPage_Exg.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.BurlyWood
        Me.Label1.ContextMenuStrip = Me.Menu_CP
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(77, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.Label1.Size = New System.Drawing.Size(28, 17)
        Me.Label1.TabIndex = 52
        Me.Label1.Tag = "1"
        Me.Label1.Text = "CP"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.Label2.ContextMenuStrip = Me.Menu_SP
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(77, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.Label2.Size = New System.Drawing.Size(28, 17)
        Me.Label2.TabIndex = 53
        Me.Label2.Tag = "2"
        Me.Label2.Text = "SP"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Gold
        Me.Label3.ContextMenuStrip = Me.Menu_GP
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(77, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 17)
        Me.Label3.TabIndex = 54
        Me.Label3.Tag = "3"
        Me.Label3.Text = "GP"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.LightCyan
        Me.Label4.ContextMenuStrip = Me.Menu_PP
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(77, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.Label4.Size = New System.Drawing.Size(28, 17)
        Me.Label4.TabIndex = 55
        Me.Label4.Tag = "4"
        Me.Label4.Text = "PP"
        '
        'CoinPage_Convert
        '
        Me.CoinPage_Convert.Controls.Add(Me.Label8)
        Me.CoinPage_Convert.Controls.Add(Me.Label_ConvertStatus)
        Me.CoinPage_Convert.Controls.Add(Me.Button_ConvClear)
        Me.CoinPage_Convert.Controls.Add(Me.Button_ConvUndo)
        Me.CoinPage_Convert.Controls.Add(Me.Button_ConvOk)
        Me.CoinPage_Convert.Controls.Add(Me.Button_SetConvFactor)
        Me.CoinPage_Convert.Controls.Add(Me.Label5)
        Me.CoinPage_Convert.Controls.Add(Me.Button_SetConvPP)
        Me.CoinPage_Convert.Controls.Add(Me.Button_SetConvGP)
        Me.CoinPage_Convert.Controls.Add(Me.Button_SetConvSP)
        Me.CoinPage_Convert.Controls.Add(Me.Button_SetConvCP)
        Me.CoinPage_Convert.Controls.Add(Me.Val_ConvGP)
        Me.CoinPage_Convert.Controls.Add(Me.Val_ConvPP)
        Me.CoinPage_Convert.Controls.Add(Me.Val_ConvCP)
        Me.CoinPage_Convert.Controls.Add(Me.Val_ConvSP)
        Me.CoinPage_Convert.Location = New System.Drawing.Point(4, 19)
        Me.CoinPage_Convert.Name = "CoinPage_Convert"
        Me.CoinPage_Convert.Padding = New System.Windows.Forms.Padding(3)
        Me.CoinPage_Convert.Size = New System.Drawing.Size(449, 93)
        Me.CoinPage_Convert.TabIndex = 1
        Me.CoinPage_Convert.Text = "Convert"
        Me.CoinPage_Convert.UseVisualStyleBackColor = True
        '
        'Label_ConvertStatus
        '
        Me.Label_ConvertStatus.AutoSize = True
        Me.Label_ConvertStatus.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_ConvertStatus.Location = New System.Drawing.Point(126, 12)
        Me.Label_ConvertStatus.Name = "Label_ConvertStatus"
        Me.Label_ConvertStatus.Size = New System.Drawing.Size(129, 26)
        Me.Label_ConvertStatus.TabIndex = 73
        Me.Label_ConvertStatus.Text = "Select the denomination " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "you want to convert away"
        Me.Label_ConvertStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_ConvClear
        '
        Me.Button_ConvClear.Location = New System.Drawing.Point(267, 41)
        Me.Button_ConvClear.Name = "Button_ConvClear"
        Me.Button_ConvClear.Size = New System.Drawing.Size(70, 23)
        Me.Button_ConvClear.TabIndex = 72
        Me.Button_ConvClear.Text = "Cancel"
        Me.Button_ConvClear.UseVisualStyleBackColor = True
        '
        'Button_ConvUndo
        '
        Me.Button_ConvUndo.Location = New System.Drawing.Point(267, 64)
        Me.Button_ConvUndo.Name = "Button_ConvUndo"
        Me.Button_ConvUndo.Size = New System.Drawing.Size(70, 23)
        Me.Button_ConvUndo.TabIndex = 71
        Me.Button_ConvUndo.Text = "Undo"
        Me.Button_ConvUndo.UseVisualStyleBackColor = True
        '
        'Button_ConvOk
        '
        Me.Button_ConvOk.Location = New System.Drawing.Point(267, 12)
        Me.Button_ConvOk.Name = "Button_ConvOk"
        Me.Button_ConvOk.Size = New System.Drawing.Size(70, 23)
        Me.Button_ConvOk.TabIndex = 70
        Me.Button_ConvOk.Tag = "1"
        Me.Button_ConvOk.Text = "Confirm"
        Me.Button_ConvOk.UseVisualStyleBackColor = True
        '
        'Button_SetConvFactor
        '
        Me.Button_SetConvFactor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SetConvFactor.Location = New System.Drawing.Point(375, 47)
        Me.Button_SetConvFactor.Name = "Button_SetConvFactor"
        Me.Button_SetConvFactor.Size = New System.Drawing.Size(49, 23)
        Me.Button_SetConvFactor.TabIndex = 69
        Me.Button_SetConvFactor.Text = "10"
        Me.Button_SetConvFactor.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(367, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 30)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "Conversion" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Factor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Button_SetConvPP
        '
        Me.Button_SetConvPP.BackColor = System.Drawing.Color.LightCyan
        Me.Button_SetConvPP.FlatAppearance.BorderSize = 0
        Me.Button_SetConvPP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_SetConvPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SetConvPP.Location = New System.Drawing.Point(75, 68)
        Me.Button_SetConvPP.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_SetConvPP.Name = "Button_SetConvPP"
        Me.Button_SetConvPP.Size = New System.Drawing.Size(34, 22)
        Me.Button_SetConvPP.TabIndex = 67
        Me.Button_SetConvPP.Text = "PP"
        Me.Button_SetConvPP.UseVisualStyleBackColor = False
        '
        'Button_SetConvGP
        '
        Me.Button_SetConvGP.BackColor = System.Drawing.Color.Gold
        Me.Button_SetConvGP.FlatAppearance.BorderSize = 0
        Me.Button_SetConvGP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_SetConvGP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SetConvGP.Location = New System.Drawing.Point(75, 46)
        Me.Button_SetConvGP.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_SetConvGP.Name = "Button_SetConvGP"
        Me.Button_SetConvGP.Size = New System.Drawing.Size(34, 22)
        Me.Button_SetConvGP.TabIndex = 66
        Me.Button_SetConvGP.Text = "GP"
        Me.Button_SetConvGP.UseVisualStyleBackColor = False
        '
        'Button_SetConvSP
        '
        Me.Button_SetConvSP.BackColor = System.Drawing.Color.Silver
        Me.Button_SetConvSP.FlatAppearance.BorderSize = 0
        Me.Button_SetConvSP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_SetConvSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SetConvSP.Location = New System.Drawing.Point(75, 24)
        Me.Button_SetConvSP.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_SetConvSP.Name = "Button_SetConvSP"
        Me.Button_SetConvSP.Size = New System.Drawing.Size(34, 22)
        Me.Button_SetConvSP.TabIndex = 65
        Me.Button_SetConvSP.Text = "SP"
        Me.Button_SetConvSP.UseVisualStyleBackColor = False
        '
        'Button_SetConvCP
        '
        Me.Button_SetConvCP.BackColor = System.Drawing.Color.BurlyWood
        Me.Button_SetConvCP.FlatAppearance.BorderSize = 0
        Me.Button_SetConvCP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_SetConvCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SetConvCP.Location = New System.Drawing.Point(75, 2)
        Me.Button_SetConvCP.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_SetConvCP.Name = "Button_SetConvCP"
        Me.Button_SetConvCP.Size = New System.Drawing.Size(34, 22)
        Me.Button_SetConvCP.TabIndex = 64
        Me.Button_SetConvCP.Text = "CP"
        Me.Button_SetConvCP.UseVisualStyleBackColor = False
        '
        'Val_ConvGP
        '
        Me.Val_ConvGP.Enabled = False
        Me.Val_ConvGP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_ConvGP.Location = New System.Drawing.Point(9, 46)
        Me.Val_ConvGP.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.Val_ConvGP.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.Val_ConvGP.Name = "Val_ConvGP"
        Me.Val_ConvGP.Size = New System.Drawing.Size(63, 23)
        Me.Val_ConvGP.TabIndex = 58
        Me.Val_ConvGP.Tag = "GP"
        Me.Val_ConvGP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Val_ConvPP
        '
        Me.Val_ConvPP.Enabled = False
        Me.Val_ConvPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_ConvPP.Location = New System.Drawing.Point(9, 68)
        Me.Val_ConvPP.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.Val_ConvPP.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.Val_ConvPP.Name = "Val_ConvPP"
        Me.Val_ConvPP.Size = New System.Drawing.Size(63, 23)
        Me.Val_ConvPP.TabIndex = 59
        Me.Val_ConvPP.Tag = "PP"
        Me.Val_ConvPP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Val_ConvCP
        '
        Me.Val_ConvCP.Enabled = False
        Me.Val_ConvCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_ConvCP.Location = New System.Drawing.Point(9, 2)
        Me.Val_ConvCP.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.Val_ConvCP.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.Val_ConvCP.Name = "Val_ConvCP"
        Me.Val_ConvCP.Size = New System.Drawing.Size(63, 23)
        Me.Val_ConvCP.TabIndex = 56
        Me.Val_ConvCP.Tag = "CP"
        Me.Val_ConvCP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Val_ConvSP
        '
        Me.Val_ConvSP.Enabled = False
        Me.Val_ConvSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Val_ConvSP.Location = New System.Drawing.Point(9, 24)
        Me.Val_ConvSP.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.Val_ConvSP.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.Val_ConvSP.Name = "Val_ConvSP"
        Me.Val_ConvSP.Size = New System.Drawing.Size(63, 23)
        Me.Val_ConvSP.TabIndex = 57
        Me.Val_ConvSP.Tag = "SP"
        Me.Val_ConvSP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label8.Location = New System.Drawing.Point(134, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 39)
        Me.Label8.TabIndex = 74
        Me.Label8.Text = "Then Add to the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "denomination " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "you want to convert to"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CoinCalc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CoinPages)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "CoinCalc"
        Me.Size = New System.Drawing.Size(580, 116)
        Me.Tag = "405, 116"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Val_split, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_ExgPP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_ExgGP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_ExgSP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_ExgCP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CoinPages.ResumeLayout(False)
        Me.CoinPage_Exg.ResumeLayout(False)
        Me.CoinPage_Exg.PerformLayout()
        Me.CoinPage_Convert.ResumeLayout(False)
        Me.CoinPage_Convert.PerformLayout()
        CType(Me.Val_ConvGP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_ConvPP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_ConvCP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Val_ConvSP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label_BankCP As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label_BankSP As Label
    Friend WithEvents Label_BankGP As Label
    Friend WithEvents Label_BankPP As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Button_AddCoin As Button
    Friend WithEvents Button_SubCoin As Button
    Friend WithEvents Button_Split As Button
    Friend WithEvents Val_ExgPP As NumericUpDown
    Friend WithEvents Val_ExgGP As NumericUpDown
    Friend WithEvents Val_ExgSP As NumericUpDown
    Friend WithEvents Val_ExgCP As NumericUpDown
    Friend WithEvents Text_SplitResult As TextBox
    Friend WithEvents Val_split As NumericUpDown
    Friend WithEvents Button_Undo As Button
    Friend WithEvents Button_clear As Button
    Friend WithEvents Menu_PP As ContextMenuStrip
    Friend WithEvents Menu_GP As ContextMenuStrip
    Friend WithEvents Menu_SP As ContextMenuStrip
    Friend WithEvents Menu_CP As ContextMenuStrip
    Friend WithEvents CoinPages As TabControl
    Friend WithEvents CoinPage_Exg As TabPage
    Friend WithEvents CoinPage_Convert As TabPage
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Val_ConvGP As NumericUpDown
    Friend WithEvents Val_ConvPP As NumericUpDown
    Friend WithEvents Val_ConvCP As NumericUpDown
    Friend WithEvents Val_ConvSP As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents Button_SetConvPP As Button
    Friend WithEvents Button_SetConvGP As Button
    Friend WithEvents Button_SetConvSP As Button
    Friend WithEvents Button_SetConvCP As Button
    Friend WithEvents Button_SetConvFactor As Button
    Friend WithEvents Label_ConvertStatus As Label
    Friend WithEvents Button_ConvClear As Button
    Friend WithEvents Button_ConvUndo As Button
    Friend WithEvents Button_ConvOk As Button
    Friend WithEvents Label8 As Label
End Class
