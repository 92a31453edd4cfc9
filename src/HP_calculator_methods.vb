''' <summary>
''' Shared handlers and helpers behind the HP calculator and coin purse on Form1; they work directly
''' on Form1's controls and on the dictionary Form1.PlayerStat(4). GoldHpInitialise copies that
''' dictionary into same-named controls, and GoldHpCounter copies the controls back, keeping the AC
''' bonus as a difference from the stored base. Hpupdate_Click reads the HP boxes through
''' Hpbox_reader and works out per-slot changes with Heal_math. It then writes the results with
''' Hpbox_update and pushes the prior values onto History, which Undo_Click pops. The money handlers
''' parse coin text such as "3pp 12gp" from money_amount, send "a&gt;b" text through CurrencyConvert
''' and GoldConversion, and call Currency_Overflow when a subtraction exceeds the coins of that
''' kind. Split_Click and Mol_split_Click divide the amount into shares and write a net result back
''' into money_amount in the same coin format.
''' </summary>
Public Class HP_calculator_methods

    ''' <summary>
    ''' One entry per applied HP change, holding the five HP slots as they were before that change and
    ''' the Infobox line count before its log lines; Undo_Click pops the last one.
    ''' </summary>
    Public Shared History As List(Of Integer()) = New List(Of Integer())()

    ''' <summary>
    ''' Pair of integers returned by Hpbox_reader (base and bonus parts of an "a+b" box) and by
    ''' Heal_math (amount applied and amount left over).
    ''' </summary>
    Structure MyResult
        Public xval1 As Integer
        Public xval2 As Integer

    End Structure


    ''' <summary>
    ''' Each key names a control found anywhere on Form1. A key with no such control makes
    ''' FirstOrDefault return Nothing, so setting Text throws and the Catch skips the key. AC_extra
    ''' is the exception: it has no control, so its value is added onto AC_val's Value instead.
    ''' </summary>
    Public Shared Sub GoldHpInitialise()
        'Update based on updated saved file
        For Each xpair As KeyValuePair(Of String, Object) In Form1.PlayerStat(4)
            Try
                Form1.Controls.Find(xpair.Key, True).FirstOrDefault.Text = xpair.Value
            Catch ex As Exception
                If xpair.Key = "AC_extra" Then
                    Dim xAC As Control = Form1.Controls.Find("AC_val", True).FirstOrDefault
                    Dim xac_val_temp As Integer = 0
                    ' Unparsable AC_extra text adds 0, since TryParse leaves the value at 0.
                    Integer.TryParse(xpair.Value, xac_val_temp)
                    ' Casting to Object makes the Value access late-bound, because xAC is typed
                    ' only as Control.
                    CType(xAC, Object).Value += xac_val_temp
                End If
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Reverses GoldHpInitialise: each control's Text goes back under its key. AC_val is left alone
    ''' as the stored base, and AC_extra is saved as the shown AC minus that base. For example, base
    ''' 14 with the control at 16 stores 2, which GoldHpInitialise adds back on the next load.
    ''' </summary>
    Public Shared Sub GoldHpCounter()
        'Update PlayerStat file based on the GoldHP Sheet
        For ix = 0 To Form1.PlayerStat(4).Count - 1
            Dim xkey = Form1.PlayerStat(4).Keys(ix)
            If xkey = "AC_extra" Then
                Form1.PlayerStat(4)(xkey) = Form1.AC_val.Value - Form1.PlayerStat(4)("AC_val")
            ElseIf xkey <> "AC_val" Then
                Dim xtextbox As Object = Form1.Controls.Find(xkey, True).FirstOrDefault
                ' Any key other than AC_val and AC_extra must name a control, else xtextbox is
                ' Nothing and reading Text throws, as nothing here catches it.
                Form1.PlayerStat(4)(xkey) = xtextbox.Text
            End If
        Next


    End Sub
    ''' <summary>
    ''' Guard for Hpupdate_Click: Hpbox_reader and the Temphp parse read Lines(0), which fails on a
    ''' box with no lines. A box holding only spaces still has a line and passes.
    ''' </summary>
    Public Shared Function Textboxes_checker()
        'Checks whether any textbox for the HP calculator is empty
        If Form1.Maxhp.Lines.Count = 0 OrElse Form1.Currhp.Lines.Length = 0 OrElse Form1.Temphp.Lines.Length = 0 OrElse Form1.Hpchangeamount.Text = "" Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Splits the first line of an HP box at "+" into base (xval1) and bonus (xval2). Text after a
    ''' second "+" is ignored, and a part that fails to parse counts as 0. "30+5" gives 30 and 5,
    ''' "12" gives 12 and 0, and "1+2+3" gives 1 and 2.
    ''' </summary>
    Public Shared Function Hpbox_reader(xbox) As MyResult
        'Reads HP from the textboxes of the HP calculator
        Dim xresult As MyResult
        xresult.xval1 = 0
        xresult.xval2 = 0

        If xbox.Lines(0).Contains("+") Then
            If xbox.Lines(0).Split("+").Length > 1 Then
                Integer.TryParse(xbox.Lines(0).Split("+")(0), xresult.xval1)
                Integer.TryParse(xbox.Lines(0).Split("+")(1), xresult.xval2)
            Else
                MessageBox.Show("Incorrect Inputs!")
                Return xresult
            End If
        Else
            Integer.TryParse(xbox.Lines(0), xresult.xval1)
        End If


        Return xresult
    End Function

    ''' <summary>
    ''' Writes a slot array back in the format Hpbox_reader reads, dropping the "+bonus" part when
    ''' the bonus is 0. Only slots 0 to 4 are read, so History entries, which carry an extra slot 5,
    ''' can be passed in as they are.
    ''' </summary>
    Public Shared Sub Hpbox_update(xvals As Integer())
        'Updates the HP calculator text boxes based on final values

        Form1.Temphp.Text = xvals(4)

        If xvals(1) = 0 Then
            Form1.Maxhp.Text = xvals(0)
        Else
            Form1.Maxhp.Text = xvals(0).ToString & "+" & xvals(1).ToString
        End If

        If xvals(3) = 0 Then
            Form1.Currhp.Text = xvals(2)
        Else
            Form1.Currhp.Text = xvals(2).ToString & "+" & xvals(3).ToString
        End If
    End Sub


    ''' <summary>
    ''' Applies xchange up to the headroom xmax - xcurr, returning the applied part in xval1 and the
    ''' excess in xval2. Max 30, current 25, heal 8: headroom 5, so 5 is applied and 3 is left over.
    ''' When called with xmax 0 and xcurr set to minus a pool, the headroom is the pool itself; the
    ''' damage branches use this to drain one pool and pass the rest on.
    ''' </summary>
    Public Shared Function Heal_math(xmax As Integer, xcurr As Integer, xchange As Integer) As MyResult
        'Calculates the amount of current HP that can be healed based on max HP

        Dim xhealspace As Integer = xmax - xcurr
        Dim xresult As MyResult

        xresult.xval1 = 0
        xresult.xval2 = 0

        If xchange <= xhealspace Then
            xresult.xval1 = xchange
        Else
            xresult.xval1 = xhealspace
            xresult.xval2 = xchange - xhealspace
        End If

        Return xresult
    End Function

    ''' <summary>
    ''' Slot layout for all arrays here: 0 max, 1 bonus max, 2 current, 3 bonus current, 4 temp; x
    ''' also holds in 5 the Infobox line count before this change's log lines.
    ''' </summary>
    Public Shared Sub Hpupdate_Click(sender As Object, e As EventArgs)
        'Reads values form text boxes and calculates the sum of the initial increase to HP and changes based on chosen checkboxes HP type to release correct Infobox message and modify HP based on user preferernces

        Dim x As Integer() = New Integer(5) {}
        Dim newxarray As Integer() = New Integer(4) {}
        ' Per-slot deltas. Each checked branch below computes its deltas from the unchanged x, so
        ' when several boxes are ticked, a later branch overwrites an earlier branch's delta for
        ' the same slot, while every branch still logs its own line.
        Dim newxchange As Integer() = New Integer(4) {}
        Dim newxval As Integer = 0

        ' With any box empty, nothing is read, changed or pushed onto History.
        If Textboxes_checker() Then
            Dim ResultX As MyResult

            ResultX = Hpbox_reader(Form1.Maxhp)
            x(0) = ResultX.xval1
            x(1) = ResultX.xval2

            ResultX = Hpbox_reader(Form1.Currhp)
            x(2) = ResultX.xval1
            x(3) = ResultX.xval2

            Integer.TryParse(Form1.Temphp.Lines(0), x(4))
            Integer.TryParse(Form1.Hpchangeamount.Text, newxval)
            x(5) = Form1.Infobox.Lines.Length

            ' Temp HP does not stack: only the amount above the current temp is gained. Temp 5
            ' receiving 8 gains 3 and ends at 8; receiving 3 gains 0 and stays at 5.
            If Form1.Temp.Checked Then
                Dim xgaintemphp As Integer = newxval - x(4)
                If xgaintemphp > 0 Then
                    newxchange(4) = xgaintemphp
                    Form1.Infobox.AppendText("- Received " & newxval & " Temp HP and gained " & xgaintemphp & vbNewLine)
                Else
                    Form1.Infobox.AppendText("- Received " & newxval & " Temp HP and gained " & 0 & vbNewLine)
                End If
            End If

            ' The same replace-if-higher rule applies to the bonus max: bonus max 5 receiving 10
            ' gains 5, which is added to both bonus max and bonus current.
            If Form1.Aid.Checked Then
                Dim xgainhp As Integer = newxval - x(1)
                If xgainhp > 0 Then
                    newxchange(1) = xgainhp
                    newxchange(3) = xgainhp
                    Form1.Infobox.AppendText("- Received " & newxval & " Max HP and gained " & xgainhp & " Max and Current HP" & vbNewLine)
                Else
                    Form1.Infobox.AppendText("- Received " & newxval & " Max HP and gained " & 0 & " Max and Current HP" & vbNewLine)
                End If
            End If

            ' Healing fills current up to max first, then the excess fills bonus current up to
            ' bonus max; anything beyond both is dropped. Max 30, current 25, bonus max 5 with 2
            ' filled, heal 10: 5 goes to current, 3 to bonus, 2 is lost, and the log shows 8.
            If Form1.Heal.Checked Then
                ResultX = Heal_math(x(0), x(2), newxval)
                newxchange(2) = ResultX.xval1
                ResultX = Heal_math(x(1), x(3), ResultX.xval2)

                newxchange(3) = ResultX.xval1

                Form1.Infobox.AppendText("- Received " & newxval & " Healing and gained " & (newxchange(2) + newxchange(3)) & " HP total" & vbNewLine)
            End If

            ' Damage drains temp, then bonus current, then current, each through Heal_math with
            ' the pool as headroom. Excess past current is dropped, so current stops at 0. Temp 4,
            ' bonus 3, current 20, damage 10: temp -4, bonus -3, current -3, ending at 17.
            If Form1.Dmg.Checked Then

                ResultX = Heal_math(0, -1 * x(4), newxval)
                newxchange(4) = -1 * ResultX.xval1
                ResultX = Heal_math(0, -1 * x(3), ResultX.xval2)
                newxchange(3) = -1 * ResultX.xval1
                ResultX = Heal_math(0, -1 * x(2), ResultX.xval2)

                newxchange(2) = -1 * ResultX.xval1

                Form1.Infobox.AppendText("- Received " & newxval & " Damage and lose " & -1 * (newxchange(4) + newxchange(3) + newxchange(2)) & " HP total" & vbNewLine)
            End If

            ' newxval / 2 is floating division, and passing it to the Integer parameter rounds to
            ' nearest with halves to even: 7 gives 4 (from 3.5) and 5 gives 2 (from 2.5).
            If Form1.Resist.Checked Then

                ResultX = Heal_math(0, -1 * x(4), newxval / 2)
                newxchange(4) = -1 * ResultX.xval1
                ResultX = Heal_math(0, -1 * x(3), ResultX.xval2)
                newxchange(3) = -1 * ResultX.xval1
                ResultX = Heal_math(0, -1 * x(2), ResultX.xval2)
                newxchange(2) = -1 * ResultX.xval1

                Form1.Infobox.AppendText("- Received " & newxval & " Damage, halved and lose " & -1 * (newxchange(4) + newxchange(3) + newxchange(2)) & " HP total" & vbNewLine)
            End If

            ' Quarter damage, rounded the same way: 10 gives 2 (from 2.5) and 6 gives 2 (from
            ' 1.5).
            If Form1.Half.Checked Then

                ResultX = Heal_math(0, -1 * x(4), newxval / 4)
                newxchange(4) = -1 * ResultX.xval1

                ResultX = Heal_math(0, -1 * x(3), ResultX.xval2)
                newxchange(3) = -1 * ResultX.xval1
                ResultX = Heal_math(0, -1 * x(2), ResultX.xval2)
                newxchange(2) = -1 * ResultX.xval1

                Form1.Infobox.AppendText("- Received " & newxval & " Damage, halved twice and lose " & -1 * (newxchange(4) + newxchange(3) + newxchange(2)) & " HP total" & vbNewLine)
            End If

            ' newxarray has five slots, so slot 5 of x is not copied. With no box ticked, all
            ' deltas are 0 and the boxes are simply rewritten in normalised form (unparsable text
            ' becomes 0), while an entry is still pushed.
            For ix = 0 To newxarray.Count - 1
                newxarray(ix) = x(ix) + newxchange(ix)
            Next

            Hpbox_update(newxarray)
            ' x is a new array on each click, so storing it directly means later clicks never
            ' alter earlier entries.
            History.Add(x)
        End If
    End Sub


    ''' <summary>
    ''' Only the base part before "+" is checked, so "0+5" still shows the message. Empty or
    ''' non-numeric text also parses to 0 and shows it.
    ''' </summary>
    Public Shared Sub Currhp_TextChanged(sender As Object, e As EventArgs)
        'Checks current HP falls to 0 and displays a message
        Dim xvalue As Integer = 0
        If Form1.Currhp.Text.Contains("+") Then
            Integer.TryParse(Form1.Currhp.Text.Split("+"c)(0), xvalue)
        Else
            Integer.TryParse(Form1.Currhp.Text, xvalue)
        End If

        If xvalue = 0 Then MessageBox.Show("You are Dead. Good luck! :D")
    End Sub

    ''' <summary>
    ''' History is left as it is, so a later Undo still restores the HP values.
    ''' </summary>
    Public Shared Sub Clear_Click(sender As Object, e As EventArgs)
        'Clears the Infobox
        Form1.Infobox.Clear()
    End Sub

    ''' <summary>
    ''' Restores the values saved by the most recent Hpupdate_Click and removes that entry. Repeated
    ''' clicks step back one change at a time; once History is empty, a click does nothing.
    ''' </summary>
    Public Shared Sub Undo_Click(sender As Object, e As EventArgs)
        'Undos the last change in the HP calculator
        If History.Count > 0 Then
            Hpbox_update(History(History.Count - 1))
            ' Drops the lines the undone change logged, which followed its saved line count; after a
            ' Clear there are none.
            Form1.Infobox.Lines = Form1.Infobox.Lines.Take(History(History.Count - 1)(5)).ToArray()
            History.RemoveAt(History.Count - 1)
        End If
    End Sub


    ''' <summary>
    ''' Input is coin text such as "3pp 12gp 5sp", with case and spaces ignored. "set0" zeroes all
    ''' four coins, and "&gt;" text goes to CurrencyConvert. Both clear money_amount, so the parse
    ''' below then finds nothing to add.
    ''' </summary>
    Public Shared Sub Money_add_Click(sender As Object, e As EventArgs)
        'Adds the entered amounts to the currency values
        If Form1.money_amount.Text.ToLower.Replace(" ", "").Contains("set0") Then
            Form1.cp_val.Text = 0
            Form1.sp_val.Text = 0
            Form1.gp_val.Text = 0
            Form1.pp_val.Text = 0
            Form1.money_amount.Clear()
        ElseIf Form1.money_amount.Text.Contains(">") Then
            Call CurrencyConvert(Form1.money_amount.Text)
        ElseIf Form1.money_amount.Text = "" Or Not Form1.money_amount.Text.ToLower.Contains("p") Then
            Exit Sub
        End If

        'Gets the values and converts to int 
        Dim xsplit As String() = Form1.money_amount.Text.Replace(" ", "").ToLower.Replace("o", "p").Split("p"c)
        For ix = 0 To xsplit.Count - 1
            If xsplit(ix).Contains("c") Then
                Dim xvalue As Integer = 0
                Integer.TryParse(xsplit(ix).Split("c")(0), xvalue)
                ' Text += with a number converts the label text to a number and adds, so each
                ' *_val label must hold numeric text.
                Form1.cp_val.Text += xvalue
            End If
            If xsplit(ix).Contains("s") Then
                Dim xvalue As Integer = 0
                Integer.TryParse(xsplit(ix).Split("s")(0), xvalue)
                Form1.sp_val.Text += xvalue
            End If
            If xsplit(ix).Contains("g") Then
                Dim xvalue As Integer = 0
                Integer.TryParse(xsplit(ix).Split("g")(0), xvalue)
                Form1.gp_val.Text += xvalue
            End If
            Dim xvalue1 As Integer = 0
            ' Only a piece with no letter left parses here; "12g" fails TryParse and is therefore
            ' not also counted as platinum.
            If Integer.TryParse(xsplit(ix), xvalue1) Then
                Dim xvalue As Integer = Integer.Parse(xsplit(ix))
                Form1.pp_val.Text += xvalue
            End If
        Next
        Form1.money_amount.Clear()

    End Sub


    ''' <summary>
    ''' Takes the same input forms as Money_add_Click but takes each coin away, calling
    ''' Currency_Overflow whenever more is taken than that coin's label holds.
    ''' </summary>
    Public Shared Sub Money_subtract_Click(sender As Object, e As EventArgs)
        'Processes subtracting gold amounts
        If Form1.money_amount.Text.ToLower.Replace(" ", "").Contains("set0") Then
            Form1.cp_val.Text = 0
            Form1.sp_val.Text = 0
            Form1.gp_val.Text = 0
            Form1.pp_val.Text = 0
            Form1.money_amount.Clear()
        ElseIf Form1.money_amount.Text.Contains(">") Then
            Call CurrencyConvert(Form1.money_amount.Text)
        ElseIf Form1.money_amount.Text = "" Or Not Form1.money_amount.Text.ToLower.Contains("p") Then
            Exit Sub
        End If

        Dim xsplit As String() = Form1.money_amount.Text.Replace(" ", "").ToLower.Replace("o", "p").Split("p"c)
        For ix = 0 To xsplit.Count - 1
            ' Holdings are re-read for every piece, so each piece sees what earlier pieces and any
            ' conversion dialog left. The total is the purse in copper: 2gp 3sp 4cp is 234.
            Dim xhave_cp As Integer = Integer.Parse(Form1.cp_val.Text)
            Dim xhave_sp As Integer = Integer.Parse(Form1.sp_val.Text)
            Dim xhave_gp As Integer = Integer.Parse(Form1.gp_val.Text)
            Dim xhave_pp As Integer = Integer.Parse(Form1.pp_val.Text)

            Dim xhave_total As Integer = xhave_cp + xhave_sp * 10 + xhave_gp * 100 + xhave_pp * 1000
            Dim xvalue As Integer = 0
            Dim xcheck As Boolean = True

            If xsplit(ix).Contains("c") Then
                Integer.TryParse(xsplit(ix).Split("c")(0), xvalue)
                If xvalue > xhave_cp Then
                    ' Passes the shortfall in this coin; xcheck stays True when there is enough.
                    xcheck = Currency_Overflow(xvalue - xhave_cp, Form1.cp_val, xhave_total, 1)
                End If

                ' On a refusal the handler stops with money_amount left as typed, and pieces
                ' already subtracted in this click stay subtracted.
                If Not xcheck Then Exit Sub
                Form1.cp_val.Text -= xvalue
            End If
            If xsplit(ix).Contains("s") Then
                Integer.TryParse(xsplit(ix).Split("s")(0), xvalue)
                If xvalue > xhave_sp Then
                    xcheck = Currency_Overflow(xvalue - xhave_sp, Form1.sp_val, xhave_total, 10)
                End If

                If Not xcheck Then Exit Sub
                Form1.sp_val.Text -= xvalue
            End If
            If xsplit(ix).Contains("g") Then
                Integer.TryParse(xsplit(ix).Split("g")(0), xvalue)
                If xvalue > xhave_gp Then
                    xcheck = Currency_Overflow(xvalue - xhave_gp, Form1.gp_val, xhave_total, 100)
                End If

                If Not xcheck Then Exit Sub
                Form1.gp_val.Text -= xvalue
            End If
            Dim xvalue1 As Integer = 0
            If Integer.TryParse(xsplit(ix), xvalue1) Then
                xvalue = Integer.Parse(xsplit(ix))

                If xvalue > xhave_pp Then
                    ' Platinum counts as 1000 copper per coin in the purse check.
                    xcheck = Currency_Overflow(xvalue - xhave_pp, Form1.pp_val, xhave_total, 1000)
                End If

                If Not xcheck Then Exit Sub
                Form1.pp_val.Text -= xvalue
            End If
        Next
        Form1.money_amount.Clear()
    End Sub

    ''' <summary>
    ''' Handles text of the form amount, coin, "&gt;", coin, such as "3pp&gt;gp". The source coin is
    ''' the first of cp, sp, gp, pp found on the left side, checked in that order, and its number is
    ''' the left side with that code removed. Both labels are looked up directly on GoldPage as the
    ''' coin code followed by "_val".
    ''' </summary>
    Public Shared Sub CurrencyConvert(xstring As String)
        Dim xcurrency_from As String = xstring.Replace(" ", "").Split(">")(0).ToLower
        Dim xcurrency_to As String = xstring.Replace(" ", "").Split(">")(1).ToLower
        Dim xto_label = Form1.GoldPage.Controls.Find($"{xcurrency_to}_val", False).FirstOrDefault
        Dim xfrom_label As Label = Nothing
        Dim xconvert_value As Integer = 0
        Dim xconvert_factor As Double = 1
        Dim xvalue_after_conversion As Integer = 0

        If xcurrency_from.Contains("cp") Then
            Integer.TryParse(xcurrency_from.Replace("cp", ""), xconvert_value)
            xconvert_factor = GoldConversion("cp", xcurrency_to)
            xfrom_label = Form1.GoldPage.Controls.Find("cp_val", False).FirstOrDefault
        ElseIf xcurrency_from.Contains("sp") Then
            Integer.TryParse(xcurrency_from.Replace("sp", ""), xconvert_value)
            xconvert_factor = GoldConversion("sp", xcurrency_to)
            xfrom_label = Form1.GoldPage.Controls.Find("sp_val", False).FirstOrDefault
        ElseIf xcurrency_from.Contains("gp") Then
            Integer.TryParse(xcurrency_from.Replace("gp", ""), xconvert_value)
            xconvert_factor = GoldConversion("gp", xcurrency_to)
            xfrom_label = Form1.GoldPage.Controls.Find("gp_val", False).FirstOrDefault
        ElseIf xcurrency_from.Contains("pp") Then
            Integer.TryParse(xcurrency_from.Replace("pp", ""), xconvert_value)
            xconvert_factor = GoldConversion("pp", xcurrency_to)
            xfrom_label = Form1.GoldPage.Controls.Find("pp_val", False).FirstOrDefault
        End If
        ' A coin name that names no *_val label converts nothing; clearing money_amount keeps the
        ' caller from reading the text as coins to add or subtract.
        If xto_label Is Nothing OrElse xfrom_label Is Nothing Then
            MessageBox.Show("Incorrect Inputs!")
            Form1.money_amount.Clear()
            Exit Sub
        End If

        ' Only whole target coins are made, and the amount taken from the source is worked back
        ' from them. For 3pp>gp: factor 10, 30 gp added, 30 / 10 = 3 pp removed. For 150cp>gp: 1 gp
        ' added, 100 cp removed.
        xvalue_after_conversion = Math.Floor(xconvert_value * xconvert_factor)
        xfrom_label.Text -= xvalue_after_conversion / xconvert_factor
        ' When both sides name the same coin, the factor is 1 and these two lines cancel, so
        ' "5gp>gp" changes nothing.
        xto_label.Text += xvalue_after_conversion
        Form1.money_amount.Clear()
    End Sub

    ''' <summary>
    ''' Returns how many xfinal coins one xcurrency coin is worth, with each step along cp, sp, gp,
    ''' pp a factor of 10: gp to cp gives 100 and cp to gp gives 0.01. Any pair not listed,
    ''' including the same coin twice or an unknown code, gives 1.
    ''' </summary>
    Public Shared Function GoldConversion(xcurrency, xfinal)
        'Convert currencies
        If xfinal = "sp" And xcurrency = "cp" Then
            Return 0.1
        ElseIf xfinal = "gp" And xcurrency = "cp" Then
            Return 0.01
        ElseIf xfinal = "pp" And xcurrency = "cp" Then
            Return 0.001
        ElseIf xfinal = "cp" And xcurrency = "sp" Then
            Return 10
        ElseIf xfinal = "gp" And xcurrency = "sp" Then
            Return 0.1
        ElseIf xfinal = "pp" And xcurrency = "sp" Then
            Return 0.01
        ElseIf xfinal = "cp" And xcurrency = "gp" Then
            Return 100
        ElseIf xfinal = "sp" And xcurrency = "gp" Then
            Return 10
        ElseIf xfinal = "pp" And xcurrency = "gp" Then
            Return 0.1
        ElseIf xfinal = "cp" And xcurrency = "pp" Then
            Return 1000
        ElseIf xfinal = "sp" And xcurrency = "pp" Then
            Return 100
        ElseIf xfinal = "gp" And xcurrency = "pp" Then
            Return 10
        Else
            Return 1
        End If
    End Function

    ''' <summary>
    ''' xover is the shortfall in the label's own coin, and convert_factor is that coin's worth in
    ''' copper; needing 5gp while holding 2gp gives xover 3, so 500 copper is checked against the
    ''' total. If the purse can cover it, the user is asked whether to convert. On Yes, the label's
    ''' Tag holds the shortfall while the Editor dialog runs with the label as Edit_Function, and
    ''' True comes back only when Tag reads -99999 after the dialog closes.
    ''' </summary>
    Public Shared Function Currency_Overflow(xover As Integer, xcurrency As Label, xtotal As Integer, convert_factor As Integer)
        'If not enough gold, asks the user if they want to convert 
        ' The purse must cover the whole amount, that is the shortfall plus the coins held.
        If (xover + Integer.Parse(xcurrency.Text)) * convert_factor > xtotal Then
            ' The coin code in the message is the label name before "_", giving text such as "You
            ' are 3gp short".
            MessageBox.Show($"You are {xover}{xcurrency.Name.Split("_")(0)} short to complete this transaction!")
            Return False
        End If

        Dim result = MessageBox.Show("You will need to convert currencies to complete this transation. Proceed?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.Yes Then
            xcurrency.Tag = xover

            Dim currencyForm As Editor = New Editor With {
                .Edit_Function = xcurrency,
                .TopMost = True
            }
            currencyForm.ShowDialog()
            currencyForm.Dispose()

            If xcurrency.Tag = -99999 Then Return True

        End If

        Return False

    End Function


    ''' <summary>
    ''' Divides money_amount among split_ways people: each coin is floor-divided and its remainder
    ''' kept in xleft (index 0 is cp through 3 for pp). Leftovers are then broken into the next
    ''' lower coin, from pp down to sp, and shared again.
    ''' </summary>
    Public Shared Sub Split_Click(sender As Object, e As EventArgs)
        ' Splits the gold amount between the given number of ways
        If Not (Form1.money_amount.Text = "" Or Not Form1.money_amount.Text.ToLower.Contains("p") Or Form1.split_ways.Text = "") Then
            Dim xways As Integer = 1
            Integer.TryParse(Form1.split_ways.Text, xways)
            ' A count that is 0 or does not parse (TryParse then gives 0) would divide by zero.
            If xways = 0 Then
                MessageBox.Show("Cannot split between 0 members")
                Exit Sub
            End If
            Dim xeach As Integer() = New Integer(3) {}
            Dim xleft As Integer() = New Integer(3) {}
            Dim xsplit As String() = Form1.money_amount.Text.Replace(" ", "").ToLower.Replace("o", "p").Split("p"c)

            ' A coin given in two pieces keeps only the later piece, since these lines assign
            ' rather than add.
            For ix = 0 To xsplit.Count - 1
                If xsplit(ix).Contains("c") Then
                    Dim xvalue As Integer = 0
                    Integer.TryParse(xsplit(ix).Split("c")(0), xvalue)
                    ' Math.Floor of floating division: 10 among 3 gives 3 each with 1 left over.
                    Dim xrounddown As Integer = Math.Floor(xvalue / xways)

                    xeach(0) = xrounddown
                    xleft(0) = xvalue - xrounddown * xways
                End If
                If xsplit(ix).Contains("s") Then
                    Dim xvalue As Integer = 0
                    Integer.TryParse(xsplit(ix).Split("s")(0), xvalue)
                    Dim xrounddown As Integer = Math.Floor(xvalue / xways)
                    xeach(1) = xrounddown
                    xleft(1) = xvalue - xrounddown * xways
                End If
                If xsplit(ix).Contains("g") Then
                    Dim xvalue As Integer = 0
                    Integer.TryParse(xsplit(ix).Split("g")(0), xvalue)
                    Dim xrounddown As Integer = Math.Floor(xvalue / xways)
                    xeach(2) = xrounddown
                    xleft(2) = xvalue - xrounddown * xways
                End If
                Dim xvalue1 As Integer = 0
                If Integer.TryParse(xsplit(ix), xvalue1) Then
                    Dim xvalue As Integer = Integer.Parse(xsplit(ix))
                    Dim xrounddown As Integer = Math.Floor(xvalue / xways)
                    xeach(3) = xrounddown
                    xleft(3) = xvalue - xrounddown * xways
                End If
            Next

            ' Clone makes a separate array, so raising xeach below leaves xfinal alone. Each step
            ' below adds to xfinal exactly the copper value it adds to xeach, so xfinal always
            ' stays worth one share.
            Dim xfinal As Integer() = xeach.Clone()

            ' Takes the largest ix up to the pp remainder for which gp_val holds at least 10 * ix
            ' (compared as numbers). It adds ix pp to xfinal and takes 10 * ix gp off it, shares
            ' that gp out again, and adds what does not divide evenly to the gp remainder. Trace:
            ' 7pp among 3 with 50gp held gives 2pp each with 1 left. Then ix 1 gives 3gp each with
            ' 1gp remaining, and xfinal becomes 3pp -7gp, still worth 2pp 3gp.
            For ix = xleft(3) To 1 Step -1
                If Form1.gp_val.Text >= 10 * ix Then
                    xfinal(3) += ix
                    Dim xpp As Integer = Math.Floor((10 * ix) / xways)
                    xeach(2) += xpp
                    xfinal(2) += -10 * ix + xpp
                    xleft(3) -= ix
                    xleft(2) += 10 * ix - xpp * xways
                    Exit For
                End If
            Next
            ' The same step for the gp remainder, breaking gold into silver against sp_val; it
            ' also picks up any gp left over from the step above.
            For ix = xleft(2) To 1 Step -1
                If Form1.sp_val.Text >= 10 * ix Then
                    xfinal(2) += ix
                    Dim xpp As Integer = Math.Floor((10 * ix) / xways)
                    xeach(1) += xpp
                    xfinal(1) += -10 * ix + xpp
                    xleft(2) -= ix
                    xleft(1) += 10 * ix - xpp * xways
                    Exit For
                End If
            Next
            ' The same step again for silver into copper against cp_val; copper has no lower coin,
            ' so its remainder stays in xleft(0).
            For ix = xleft(1) To 1 Step -1
                If Form1.cp_val.Text >= 10 * ix Then
                    xfinal(1) += ix
                    Dim xpp As Integer = Math.Floor((10 * ix) / xways)
                    xeach(0) += xpp
                    xfinal(0) += -10 * ix + xpp
                    xleft(1) -= ix
                    xleft(0) += 10 * ix - xpp * xways
                    Exit For
                End If
            Next

            Dim xeachstr As String() = {"", "", "", ""}
            Dim xleftover2 As String() = {"", "", "", ""}
            Dim xfinalstr As String() = {"", "", "", ""}
            Dim xcurrency As String() = {"CP ", "SP ", "GP ", "PP "}

            ' Zero counts are left out of the Each and Remain texts but kept in xfinalstr. Its
            ' form, a number then CP, SP, GP, PP (negatives included), parses back through the
            ' money handlers' coin format.
            For ix = 0 To xeach.Count - 1
                If xeach(ix) <> 0 Then
                    xeachstr(ix) = xeach(ix).ToString & xcurrency(ix)
                End If
                If xleft(ix) <> 0 Then
                    xleftover2(ix) = xleft(ix).ToString & xcurrency(ix)
                End If
                xfinalstr(ix) = xfinal(ix).ToString & xcurrency(ix)
            Next

            Form1.money_others.Text = Join(xeachstr, " ") & "Each  | " & Join(xleftover2, " ") & "Remain"
            Form1.money_amount.Text = Join(xfinalstr, " ")
        End If
    End Sub

    ''' <summary>
    ''' Works like Split_Click, except that o is not read as p and broken-down coins are shared only
    ''' among the split_ways - 1 others. Here xfinal just swaps ix larger coins for 10 * ix smaller
    ''' ones, so it stays worth the first share while each other share grows. Trace: 7pp among 3
    ''' with 50gp held gives each of the 2 others 2pp 5gp, with none remaining; xfinal is 3pp -10gp,
    ''' worth 2pp.
    ''' </summary>
    Public Shared Sub Mol_split_Click(sender As Object, e As EventArgs)
        ' Splits the gold amount between the given number of ways
        If Not (Form1.money_amount.Text = "" Or Not Form1.money_amount.Text.ToLower.Contains("p") Or Form1.split_ways.Text = "") Then
            Dim xways As Integer = 1
            Integer.TryParse(Form1.split_ways.Text, xways)
            ' A count that is 0 or does not parse (TryParse then gives 0) would divide by zero.
            If xways = 0 Then
                MessageBox.Show("Cannot split between 0 members")
                Exit Sub
            End If
            Dim xeach As Integer() = New Integer(3) {}
            Dim xleft As Integer() = New Integer(3) {}
            Dim xsplit As String() = Form1.money_amount.Text.Replace(" ", "").ToLower.Split("p"c)

            For ix = 0 To xsplit.Count - 1
                If xsplit(ix).Contains("c") Then
                    Dim xvalue As Integer = 0
                    Integer.TryParse(xsplit(ix).Split("c")(0), xvalue)
                    Dim xrounddown As Integer = Math.Floor(xvalue / xways)

                    xeach(0) = xrounddown
                    xleft(0) = xvalue - xrounddown * xways
                End If
                If xsplit(ix).Contains("s") Then
                    Dim xvalue As Integer = 0
                    Integer.TryParse(xsplit(ix).Split("s")(0), xvalue)
                    Dim xrounddown As Integer = Math.Floor(xvalue / xways)
                    xeach(1) = xrounddown
                    xleft(1) = xvalue - xrounddown * xways
                End If
                If xsplit(ix).Contains("g") Then
                    Dim xvalue As Integer = 0
                    Integer.TryParse(xsplit(ix).Split("g")(0), xvalue)
                    Dim xrounddown As Integer = Math.Floor(xvalue / xways)
                    xeach(2) = xrounddown
                    xleft(2) = xvalue - xrounddown * xways
                End If
                Dim xvalue1 As Integer = 0
                If Integer.TryParse(xsplit(ix), xvalue1) Then
                    Dim xvalue As Integer = Integer.Parse(xsplit(ix))
                    Dim xrounddown As Integer = Math.Floor(xvalue / xways)
                    xeach(3) = xrounddown
                    xleft(3) = xvalue - xrounddown * xways
                End If
            Next

            Dim xfinal As Integer() = xeach.Clone()

            For ix = xleft(3) To 1 Step -1
                If Form1.gp_val.Text >= 10 * ix Then
                    xfinal(3) += ix
                    ' With one way every remainder is 0, so these loops never run and xways - 1 is
                    ' never 0 here.
                    Dim xpp As Integer = Math.Floor((10 * ix) / (xways - 1))
                    xeach(2) += xpp
                    xfinal(2) += -10 * ix
                    xleft(3) -= ix
                    ' This equals 10 * ix - xpp * (xways - 1): the part of the broken coins that
                    ' does not divide evenly among the others.
                    xleft(2) += 10 * ix - xpp * xways + xpp
                    Exit For
                End If
            Next
            For ix = xleft(2) To 1 Step -1
                If Form1.sp_val.Text >= 10 * ix Then
                    xfinal(2) += ix
                    Dim xpp As Integer = Math.Floor((10 * ix) / (xways - 1))
                    xeach(1) += xpp
                    xfinal(1) += -10 * ix
                    xleft(2) -= ix
                    xleft(1) += 10 * ix - xpp * xways + xpp
                    Exit For
                End If
            Next
            For ix = xleft(1) To 1 Step -1
                If Form1.cp_val.Text >= 10 * ix Then
                    xfinal(1) += ix
                    Dim xpp As Integer = Math.Floor((10 * ix) / (xways - 1))
                    xeach(0) += xpp
                    xfinal(0) += -10 * ix
                    xleft(1) -= ix
                    xleft(0) += 10 * ix - xpp * xways + xpp
                    Exit For
                End If
            Next

            Dim xeachstr As String() = {"", "", "", ""}
            Dim xleftover2 As String() = {"", "", "", ""}
            Dim xfinalstr As String() = {"", "", "", ""}
            Dim xcurrency As String() = {"CP ", "SP ", "GP ", "PP "}


            For ix = 0 To xeach.Count - 1
                If xeach(ix) <> 0 Then
                    xeachstr(ix) = xeach(ix).ToString() & xcurrency(ix)
                End If
                If xleft(ix) <> 0 Then
                    xleftover2(ix) = xleft(ix).ToString() & xcurrency(ix)
                End If
                xfinalstr(ix) = xfinal(ix).ToString() & xcurrency(ix)
            Next
            Form1.money_others.Text = Join(xeachstr, " ") & "Each  | " & Join(xleftover2, " ") & "Remain"
            Form1.money_amount.Text = Join(xfinalstr, " ")
        End If
    End Sub
End Class
