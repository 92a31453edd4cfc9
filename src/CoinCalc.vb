' Keeps a four-coin wallet (CP, SP, GP, PP) on a form. Each balance lives in a label and is
' mirrored into the bound XML element. The exchange tab adds or subtracts typed amounts and can
' split them among party members. After each change it writes a comma-separated snapshot of all
' four balances to an in-memory log, and Undo rolls back one entry at a time. The convert tab
' trades one chosen coin into the others at powers of a shared conversion factor, using the ranks
' in Dict_ConvRank. CoinXml must be assigned before CoinCalc_Loaded is called, since that method
' reads it without a check.
Imports System.ComponentModel

Public Class CoinCalc
    ''' <summary>
    ''' Wallet element with pp, gp, sp and cp children and a convert attribute; the bank setters
    ''' write through to it only when it is set.
    ''' </summary>
    Public CoinXml As Xml.XmlElement
    ''' <summary>
    ''' Each balance is stored as its label's text, and the getter parses it back with CInt, so the
    ''' label is what the rest of the class reads; the setter also copies the value into the
    ''' matching XML child.
    ''' </summary>
    Public Property bank_pp As Integer
        Set(value As Integer)
            Label_BankPP.Text = value
            If CoinXml IsNot Nothing Then CoinXml.SelectSingleNode("pp").InnerText = value
        End Set
        Get
            Return CInt(Label_BankPP.Text)
        End Get
    End Property
    Public Property bank_gp As Integer
        Set(value As Integer)
            Label_BankGP.Text = value
            If CoinXml IsNot Nothing Then CoinXml.SelectSingleNode("gp").InnerText = value
        End Set
        Get
            Return CInt(Label_BankGP.Text)
        End Get
    End Property
    Public Property bank_sp As Integer
        Set(value As Integer)
            Label_BankSP.Text = value
            If CoinXml IsNot Nothing Then CoinXml.SelectSingleNode("sp").InnerText = value
        End Set
        Get
            Return CInt(Label_BankSP.Text)
        End Get
    End Property
    Public Property bank_cp As Integer
        Set(value As Integer)
            Label_BankCP.Text = value
            If CoinXml IsNot Nothing Then CoinXml.SelectSingleNode("cp").InnerText = value
        End Set
        Get
            Return CInt(Label_BankCP.Text)
        End Get
    End Property

    ''' <summary>
    ''' Copies the factor and the four balances from CoinXml into the UI without going through the
    ''' setters, then logs a Start snapshot; Undo never removes that first entry, so it is the floor
    ''' it can roll back to.
    ''' </summary>
    Public Sub CoinCalc_Loaded()
        conv = CoinXml.Attributes("convert").Value
        Button_SetConvFactor.Text = conv
        Label_BankCP.Text = CoinXml.SelectSingleNode("cp").InnerText
        Label_BankSP.Text = CoinXml.SelectSingleNode("sp").InnerText
        Label_BankGP.Text = CoinXml.SelectSingleNode("gp").InnerText
        Label_BankPP.Text = CoinXml.SelectSingleNode("pp").InnerText
        ' Each entry is Kind,cp,sp,gp,pp holding the balances after the step; Undo reads fields 1
        ' to 4 by position, so every Add must keep this order.
        Coin_log.Add($"Start,{Label_BankCP.Text},{Label_BankSP.Text},{Label_BankGP.Text},{Label_BankPP.Text}")
    End Sub
    '=====LOGGING ===
    Private Coin_log As New List(Of String)
    '=== EXCHANGE =====
    Private Sub Button_CoinExg_Click(sender As Object, e As EventArgs) Handles Button_AddCoin.Click, Button_SubCoin.Click
        ' The clicked button's Tag is the multiplier applied to every amount, and its name decides
        ' whether the log says Add or Sub. Nothing is logged when all four amounts are zero, so
        ' Undo never meets an empty step.
        If Val_ExgCP.Value = 0 And Val_ExgSP.Value = 0 And Val_ExgGP.Value = 0 And Val_ExgPP.Value = 0 Then Exit Sub 'Don't do anything if nothing is added

        Dim cointext As String = "Add"
        If sender.Name.Contains("Sub") Then cointext = "Sub"

        bank_pp += Val_ExgPP.Value * sender.Tag
        bank_gp += Val_ExgGP.Value * sender.Tag
        bank_sp += Val_ExgSP.Value * sender.Tag
        bank_cp += Val_ExgCP.Value * sender.Tag
        Coin_log.Add($"{cointext},{bank_cp},{bank_sp},{bank_gp},{bank_pp}")
        ' Clearing the inputs afterwards also wipes the split text, so the amounts are not left
        ' ready to be applied a second time.
        Button_clear.PerformClick()
    End Sub

    Private Sub Button_Undo_Click(sender As Object, e As EventArgs) Handles Button_ConvUndo.Click, Button_Undo.Click
        ' Two entries are needed: the snapshot before the last step supplies the balances to
        ' restore, and the Start entry is never removed.
        If Coin_log.Count < 2 Then
            Exit Sub
        End If
        Dim PrevLogIndex = Coin_log.Count - 1
        Dim PrevPrevLogIndex = Coin_log.Count - 2
        Dim PrevLog = Coin_log.Item(PrevLogIndex)
        Dim PrevPrevLog = Coin_log.Item(PrevPrevLogIndex)
        ' Balances come from the second-to-last snapshot, so the last step is undone whatever kind
        ' it was.
        bank_cp = PrevPrevLog.Split(",")(1)
        bank_sp = PrevPrevLog.Split(",")(2)
        bank_gp = PrevPrevLog.Split(",")(3)
        bank_pp = PrevPrevLog.Split(",")(4)
        Coin_log.RemoveAt(PrevLogIndex)

        ' A conversion is undone by the balance restore alone. For an exchange, the difference
        ' between the two snapshots is put back in the inputs so it can be edited and applied
        ' again. Example: CP 50, Sub 10 CP gives 40; undo restores 50 and puts 40 − 50 = −10 in
        ' the CP input.
        If PrevLog.Contains("Convert") Then
            CoinPages.SelectedTab = CoinPage_Convert
            Exit Sub
        Else
            CoinPages.SelectedTab = CoinPage_Exg
            Val_ExgCP.Value = PrevLog.Split(",")(1) - PrevPrevLog.Split(",")(1)
            Val_ExgSP.Value = PrevLog.Split(",")(2) - PrevPrevLog.Split(",")(2)
            Val_ExgGP.Value = PrevLog.Split(",")(3) - PrevPrevLog.Split(",")(3)
            Val_ExgPP.Value = PrevLog.Split(",")(4) - PrevPrevLog.Split(",")(4)
        End If

    End Sub

    ''' <summary>
    ''' Divides the exchange amounts among Val_split members, one coin at a time from PP down. Each
    ''' coin's share per member is the floor of amount ÷ members. The leftover is carried down as
    ''' conv times as many of the next coin, but only when the bank holds that many of the next
    ''' coin; otherwise it is listed as remaining.
    ''' </summary>
    Private Sub Button_Split_Click(sender As Object, e As EventArgs) Handles Button_Split.Click
        If Val_split.Value = 0 Then
            MessageBox.Show("Cannot split between 0 members")
            Exit Sub
        End If
        Text_SplitResult.Text = ""
        Dim n_split As Integer = Convert.ToInt32(Val_split.Value)
        Dim x_pp As Double = Convert.ToDouble(Val_ExgPP.Value)
        Dim x_gp As Double = Convert.ToDouble(Val_ExgGP.Value)
        Dim x_sp As Double = Convert.ToDouble(Val_ExgSP.Value)
        Dim x_cp As Double = Convert.ToDouble(Val_ExgCP.Value)
        Dim cash_split As String = ""
        Dim cash_remainder As String = ""
        Dim pp As Integer = 0
        Dim gp As Integer = 0
        Dim sp As Integer = 0
        Dim cp As Integer = 0
        'Section for ff pp
        If x_pp > 0 Then
            ' Example with conv 10, 7 PP, 3 members and enough lower coins: 2 PP each, and 1 PP
            ' left becomes 10 GP. That gives 3 GP each, with 1 GP becoming 10 SP, then 3 SP each,
            ' with 1 SP becoming 10 CP, then 3 CP each and 1 CP remaining.
            Dim pp_split As Integer = Math.Floor(x_pp / n_split)
            Dim pp_remainder As Integer = x_pp - (pp_split * n_split)
            pp += pp_split
            cash_split += If(pp_split = 0, "", $"{pp_split}PP ")

            ' The leftover is broken only if the bank's GP balance covers it; the label text is
            ' converted to a number for the comparison.
            If pp_remainder * conv > Label_BankGP.Text Then
                cash_remainder += $"{pp_remainder}PP "
            Else
                ' The leftover coin is added to the result while its value in the next coin is
                ' subtracted, so the inputs record trading that coin for change. In the example
                ' above the inputs end at 3 PP, −6 GP, −6 SP, −7 CP, worth 2333 CP, the same as
                ' one share of 2 PP 3 GP 3 SP 3 CP.
                pp += pp_remainder
                gp -= pp_remainder * conv
                x_gp += pp_remainder * conv
            End If
        End If
        'Ff gp
        If x_gp > 0 Then
            Dim gp_split As Integer = Math.Floor(x_gp / n_split)
            Dim gp_remainder As Integer = x_gp - (gp_split * n_split)
            gp += gp_split
            cash_split += If(gp_split = 0, "", $"{gp_split}GP ")

            If gp_remainder * conv > Label_BankSP.Text Then
                cash_remainder += $"{gp_remainder}GP "
            Else
                gp += gp_remainder
                sp -= gp_remainder * conv
                x_sp += gp_remainder * conv
            End If
        End If
        'ff sp
        If x_sp > 0 Then
            Dim sp_split As Integer = Math.Floor(x_sp / n_split)
            Dim sp_remainder As Integer = x_sp - (sp_split * n_split)
            sp += sp_split
            cash_split += If(sp_split = 0, "", $"{sp_split}SP ")

            If sp_remainder * conv > Label_BankCP.Text Then
                cash_remainder += $"{sp_remainder}SP "
            Else
                sp += sp_remainder
                cp -= sp_remainder * conv
                x_cp += sp_remainder * conv
            End If
        End If
        'ff cp
        If x_cp > 0 Then
            Dim cp_split As Integer = Math.Floor(x_cp / n_split)
            Dim cp_remainder As Integer = x_cp - (cp_split * n_split)
            cp += cp_split
            cash_split += If(cp_split = 0, "", $"{cp_split}CP ")
            ' CP has no lower coin, so its leftover is always listed, even when it is 0.
            cash_remainder += $"{cp_remainder}CP "
        End If
        Text_SplitResult.Text = $"{cash_split}to Each | Remaining {cash_remainder}"
        Val_ExgPP.Value = pp
        Val_ExgGP.Value = gp
        Val_ExgSP.Value = sp
        Val_ExgCP.Value = cp
    End Sub

    ''' <summary>
    ''' The exchange handler also reaches this through PerformClick after applying a step.
    ''' </summary>
    Private Sub Button_clear_Click(sender As Object, e As EventArgs) Handles Button_clear.Click
        Val_ExgPP.Value = 0
        Val_ExgGP.Value = 0
        Val_ExgSP.Value = 0
        Val_ExgCP.Value = 0
        Text_SplitResult.Clear()
    End Sub
    '==== MENUS === Conversion factor
    Private Sub Menu_Coin_Opening(sender As Object, e As CancelEventArgs) Handles Menu_CP.Opening, Menu_SP.Opening, Menu_GP.Opening, Menu_PP.Opening
        ' Shared by the four coin context menus; the first item, when there is one, is relabelled
        ' with the current factor.
        Dim s As ContextMenuStrip = CType(sender, ContextMenuStrip)
        If s.Items.Count Then
            s.Items(0).Text = $"Conversion Factor {conv}"
        End If
    End Sub

    ''' <summary>
    ''' Shared across all instances of the form, so a factor set in one applies to the others until
    ''' their CoinCalc_Loaded reloads it.
    ''' </summary>
    Private Shared conv As Integer = 10
    Private Sub Button_SetConvFactor_Click(sender As Object, e As EventArgs) Handles Button_SetConvFactor.Click
        ' Loops on the input prompt until a factor is confirmed with Yes or the user cancels; No
        ' asks again. A non-integer entry fails Integer.Parse and offers Retry or Cancel.
        Dim result = MessageBox.Show($"Wallet History will be cleared, Proceed?", "Confirmation", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        If result = Windows.Forms.DialogResult.OK Then
            Dim b As Boolean = False
            While b = False
                Dim str As String = InputBox("Enter New Value for Coin Conversion", "Coin Conversion Factor", $"{conv}")

                Try
                    Dim newconv As Integer = Integer.Parse(str)
                    result = MessageBox.Show("New Conversions:" +
                                             $"{vbCrLf}{newconv}CP->SP" +
                                             $"{vbCrLf}{newconv}SP->GP" +
                                             $"{vbCrLf}{newconv}GP->PP" +
                                             $"{vbCrLf}{vbCrLf}Confirm?",
                                       "Confirmation", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    If result = DialogResult.Yes Then
                        b = True
                        conv = newconv
                        ' The new factor is shown on the button and written to the convert
                        ' attribute so it is stored with the wallet.
                        sender.Text = conv
                        CoinXml.SetAttribute("convert", conv)

                    ElseIf result = DialogResult.Cancel Then
                        MessageBox.Show("Change aborted. Wallet history is not lost")
                        Exit While


                    End If
                Catch ex As Exception

                    result = MessageBox.Show("Failed. Conversion factor must be an integer", "Integer Error", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
                    If result = DialogResult.Cancel Then
                        MessageBox.Show("Change aborted. Wallet history is not lost")

                        Exit While
                    End If
                End Try
            End While
        End If
    End Sub

    ''' <summary>
    ''' The button's text names the coin, and reflection looks up the bank_ property named by that
    ''' text in lower case, so the text must match a property such as bank_gp. A zero or negative
    ''' balance stops the conversion, and any failure in the lookup is reported instead of starting
    ''' it.
    ''' </summary>
    Private Sub Button_SetConv_Click(sender As Object, e As EventArgs) Handles Button_SetConvCP.Click, Button_SetConvGP.Click, Button_SetConvPP.Click, Button_SetConvSP.Click
        Dim value As String = sender.Text
        Dim bankProperty = Me.GetType.GetProperty("bank_" + value.ToLower)
        Try
            If bankProperty.GetValue(Me) <= 0 Then
                MessageBox.Show($"You don't have any {value} to convert!")
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("Error Starting Conversion Sequence, critical fail")
            Exit Sub
        End Try
        StartConvert(value)
    End Sub

    ''' <summary>
    ''' Makes xstart the master coin: its input is locked at the full balance, and each other input
    ''' steps by what one master coin buys. Example with conv 10 and 25 GP as master: SP steps by 10
    ''' up to 250, CP by 100 up to 2500, and PP by 1 up to floor(2.5) = 2, since a higher coin's
    ''' step would be under 1.
    ''' </summary>
    Private Sub StartConvert(ByVal xstart As String)
        ' The flag keeps Val_Conv_ValueChanged from recalculating while the controls are
        ' rewritten. Turning the mode off disables the starter, undo and factor buttons until the
        ' conversion is confirmed or cleared.
        ignoreConvValues = True
        Dim xcalc As List(Of String) = Dict_ConvRank.Keys.ToList
        State_ConvButtonEnabled = False

        Dim masterrank = Dict_ConvRank.Item(xstart)
        xcalc.Remove(xstart)
        Dim xmaster As NumericUpDown = CoinPage_Convert.Controls.Item($"Val_Conv{xstart}")
        xmaster.Enabled = False
        xmaster.Increment = 1
        xmaster.Value = Me.GetType.GetProperty("bank_" + xstart.ToLower).GetValue(Me)
        xmaster.Maximum = xmaster.Value

        For Each coin As String In xcalc
            Dim xctrl As NumericUpDown = CoinPage_Convert.Controls.Item($"Val_Conv{coin}")
            ' Each control's Tag holds its coin key, which gives its rank.
            Dim targetRank As Integer = Dict_ConvRank.Item(xctrl.Tag)
            xctrl.Increment = Math.Max(1, conv ^ (masterrank - targetRank))
            xctrl.Value = 0
            xctrl.Minimum = 0
            xctrl.Maximum = Math.Floor(xmaster.Value * (conv ^ (masterrank - targetRank)))
            xctrl.Enabled = True
        Next
        Label_ConvertStatus.Text = "Converting " + xstart
        Label_ConvertStatus.Tag = xstart
        ignoreConvValues = False

    End Sub
    Private Sub Val_Conv_ValueChanged(sender As Object, e As EventArgs) Handles Val_ConvPP.ValueChanged, Val_ConvGP.ValueChanged, Val_ConvCP.ValueChanged, Val_ConvSP.ValueChanged
        ' Re-entry guard, because the handler changes other Val_Conv values, which would fire it
        ' again.
        If ignoreConvValues Then Exit Sub
        ignoreConvValues = True
        ' A lower coin is bought in whole master coins, so an amount typed between its steps drops
        ' to the step below: with GP as master, 25 SP becomes 20 SP for 2 GP.
        sender.Value -= sender.Value Mod sender.Increment
        Dim masterCoin As String = Label_ConvertStatus.Tag
        Dim xmaster As NumericUpDown = CoinPage_Convert.Controls.Item($"Val_Conv{masterCoin}")
        Dim xcalc As List(Of String) = Dict_ConvRank.Keys.ToList
        Dim masterrank = Dict_ConvRank.Item(masterCoin)
        xcalc.Remove(masterCoin)
        Dim masterSpent As Integer = 0
        For Each coin As String In xcalc
            Dim xctrl As NumericUpDown = CoinPage_Convert.Controls.Item($"Val_Conv{coin}")
            Dim targetRank As Integer = Dict_ConvRank.Item(xctrl.Tag)
            ' Cost of this target in master coins, since rank difference is the exponent. With
            ' conv 10 and GP as master, 20 SP costs 20 × 10^-1 = 2 GP and 1 PP costs 10 GP.
            masterSpent += xctrl.Value * (conv ^ (targetRank - masterrank))
        Next
        ' The master shows what is left of the balance, and each target's maximum becomes what
        ' that remainder buys plus its own current value. Example: with 25 GP as master, choosing
        ' 100 SP spends 10 GP and leaves 15; the SP maximum is 150 + 100 = 250 and the PP maximum
        ' is floor(1.5) = 1.
        xmaster.Value = Me.GetType.GetProperty("bank_" + masterCoin.ToLower).GetValue(Me) - masterSpent
        For Each coin As String In xcalc
            Dim xctrl As NumericUpDown = CoinPage_Convert.Controls.Item($"Val_Conv{coin}")
            Dim targetRank As Integer = Dict_ConvRank.Item(xctrl.Tag)
            xctrl.Maximum = Math.Floor(xmaster.Value * (conv ^ (masterrank - targetRank))) + xctrl.Value
        Next
        ignoreConvValues = False
    End Sub

    Private Sub Button_ConvClear_Click(sender As Object, e As EventArgs) Handles Button_ConvClear.Click
        ConvReset()
    End Sub

    ''' <summary>
    ''' Returns the tab to idle. The wide ranges keep later value assignments inside bounds, and the
    ''' inputs stay disabled until a coin is chosen.
    ''' </summary>
    Private Sub ConvReset()
        State_ConvButtonEnabled = True
        ignoreConvValues = True
        Dim xcalc As List(Of String) = Dict_ConvRank.Keys.ToList
        For Each coin As String In xcalc
            Dim xctrl As NumericUpDown = CoinPage_Convert.Controls.Item($"Val_Conv{coin}")
            xctrl.Value = 0
            xctrl.Minimum = -100000
            xctrl.Maximum = +100000
            xctrl.Enabled = False
        Next
        ignoreConvValues = False
        Label_ConvertStatus.Text = $"Select the denomination{vbCrLf}you want to convert away"
    End Sub

    Private Sub Button_ConvOk_Click(sender As Object, e As EventArgs) Handles Button_ConvOk.Click
        ' The flag is True only when no conversion is in progress, so OK does nothing then.
        If State_ConvButtonEnabled Then Exit Sub
        Dim xcalc As List(Of String) = Dict_ConvRank.Keys.ToList
        For Each coin As String In xcalc
            Dim xctrl As NumericUpDown = CoinPage_Convert.Controls.Item($"Val_Conv{coin}")
            ' Enabled inputs are targets, and their amounts are added to the bank. The disabled
            ' one is the master, whose shown value is already the balance left, so it replaces the
            ' balance.
            If xctrl.Enabled Then
                Dim output = Me.GetType.GetProperty("bank_" + coin.ToLower).GetValue(Me)
                Me.GetType.GetProperty("bank_" + coin.ToLower).SetValue(Me,
                    output + Integer.Parse(xctrl.Value))
            Else
                Me.GetType.GetProperty("bank_" + coin.ToLower).SetValue(Me,
                    Integer.Parse(xctrl.Value))
            End If
        Next

        ' The snapshot lets Undo restore the balances from before the conversion.
        Coin_log.Add($"Convert,{bank_cp},{bank_sp},{bank_gp},{bank_pp}")
        ConvReset()
    End Sub

    ''' <summary>
    ''' Starts True, so value changes made while the form loads do nothing until StartConvert or
    ''' ConvReset clears it.
    ''' </summary>
    Private ignoreConvValues As Boolean = True
    ''' <summary>
    ''' Rank is the exponent of conv for each coin: one coin is worth conv^(rank difference) of a
    ''' lower one. The key order, PP to CP, is the order in which the loops visit the inputs.
    ''' </summary>
    Private Shared Dict_ConvRank As New Dictionary(Of String, Integer) _
        From {
        {"PP", 4},
        {"GP", 3},
        {"SP", 2},
        {"CP", 1}
    }

    Private _State_ConvButtons As Boolean = True
    ''' <summary>
    ''' Also records whether the convert tab is idle; Button_ConvOk_Click reads it.
    ''' </summary>
    Public Property State_ConvButtonEnabled As Boolean
        Set(value As Boolean)
            _State_ConvButtons = value
            Button_SetConvCP.Enabled = value
            Button_SetConvSP.Enabled = value
            Button_SetConvGP.Enabled = value
            Button_SetConvPP.Enabled = value
            Button_ConvUndo.Enabled = value
            Button_SetConvFactor.Enabled = value
        End Set
        Get
            Return _State_ConvButtons
        End Get
    End Property

    Private Sub Val_Exg_Enter(sender As Object, e As EventArgs) Handles Val_ExgCP.Enter, Val_ExgSP.Enter, Val_ExgGP.Enter, Val_ExgPP.Enter, Val_ConvCP.Enter, Val_ConvSP.Enter, Val_ConvGP.Enter, Val_ConvPP.Enter
        ' The second child control of the NumericUpDown is taken to be its text box; selecting all
        ' lets a typed number replace the old one.
        CType(CType(sender, NumericUpDown).Controls.Item(1), TextBox).SelectAll() 'autoselect text
    End Sub

    Private Sub Val_ExgCP_MouseClick(sender As Object, e As MouseEventArgs) Handles Val_ExgCP.MouseClick, Val_ExgSP.MouseClick, Val_ExgGP.MouseClick, Val_ExgPP.MouseClick, Val_ConvCP.MouseClick, Val_ConvSP.MouseClick, Val_ConvGP.MouseClick, Val_ConvPP.MouseClick
        CType(CType(sender, NumericUpDown).Controls.Item(1), TextBox).SelectAll() 'autoselect text by extension

    End Sub
End Class
