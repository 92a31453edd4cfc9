' Shows and edits a character's hit points stored in an XML node, mirroring them in numeric
' controls and a painted bar, and keeps a capped history that can be undone. The isReady flag
' reverses every HP property: when False it copies XML into the controls, and when True it copies
' the controls into XML, so loading and undo fill the controls without logging. Edits made while
' ready restart a 50 ms timer that fills a progress bar. Only when the bar fills is one snapshot
' string added to HpState, one label to HpActivity and one hplog element to the XML log. Undo
' parses the second-last snapshot back through logPattern and drops the last entry from both lists
' and from the XML.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Public Class HPbar
    'This is the object in control
    Public HPXml As Xml.XmlNode
    ''' <summary>
    ''' Snapshot strings shaped as current/max signed-aid (temp), e.g. "20/30 +5 (3)", so logPattern
    ''' can parse them; HpActivity holds the label for the same index, and both lists are trimmed to
    ''' 20.
    ''' </summary>
    Public HpState As New List(Of String)
    Public HpActivity As New List(Of String)
    Dim Action_Timer As Timer
    ''' <summary>
    ''' Sets the direction of every HP property (see ReadHp); the value-changed handlers also do
    ''' nothing while it is False.
    ''' </summary>
    Public isReady As Boolean = False
    Dim isLongRest As Boolean = False
    ''' <summary>
    ''' True from the first edit until the timer finalises it; while it is set, the Undo, Take and
    ''' Heal buttons stay disabled.
    ''' </summary>
    Dim isChanging As Boolean = False
    Dim isUndoing As Boolean = False
    ''' <summary>
    ''' Groups are 1 current, 2 max, 3 optional signed aid and 4 temp, so "20/30 +5 (3)" gives 20,
    ''' 30, +5 and 3; Integer.Parse accepts the leading plus sign.
    ''' </summary>
    Dim logPattern As String = "(\d+)/(\d+)\s*([+-]\d+)?\s*\((\d+)\)"

    ''' <summary>
    ''' Adds the label for the snapshot just recorded (none when undoing, since undo removes rather
    ''' than adds), trims each list by its oldest entry once it passes 20, mirrors the change in the
    ''' XML log, then clears both one-shot flags.
    ''' </summary>
    Private Sub Hp_Action()
        If isLongRest = True Then
            HpActivity.Add("Long Rest")
        ElseIf isUndoing = False Then
            HpActivity.Add("Hp Change")
        End If
        If HpState.Count > 20 Then
            HpState.RemoveAt(0)
        End If
        If HpActivity.Count > 20 Then
            HpActivity.RemoveAt(0)
        End If
        UpdateHpLog()
        isLongRest = False
        isUndoing = False

    End Sub
    ''' <summary>
    ''' Like AidHp and TempHp, the getter reads the control when isReady is True and the XML
    ''' otherwise, and the setter writes the opposite side, so a self-assignment copies values in
    ''' one direction.
    ''' </summary>
    Private Property CurrHp As Integer
        'Current HP only has 1 value, no children.
        Get
            If isReady = True Then
                Return Val_CurrHp.Value
            Else
                Return HPXml.SelectSingleNode("current").InnerText
            End If


        End Get
        Set(value As Integer)
            If isReady = True Then
                ' The death message appears only when a zero is written to the XML, that is, while
                ' ready.
                If value = 0 Then
                    MessageBox.Show("You are Dead. Good Luck :D")
                End If
                'Sets the Hp in the XML
                HPXml.SelectSingleNode("current").InnerText = value
            Else
                Val_CurrHp.Value = value
            End If


        End Set
    End Property
    ''' <summary>
    ''' The getter always reads the stored maximum, but the setter only changes the label, so the
    ''' label can show max plus aid without altering the XML.
    ''' </summary>
    Private Property MaxHp As Integer
        Get
            Return HPXml.SelectSingleNode("max").InnerText

        End Get
        Set(value As Integer)


            Label_MaxHp.Text = value
        End Set
    End Property
    Private Property AidHp As Integer
        'Aid Hp ()
        Get
            If isReady = True Then
                Return Val_AidHp.Value
            Else
                Return HPXml.SelectSingleNode("aid").InnerText
            End If
        End Get
        Set(value As Integer)
            ' Set first so the current control can hold values up to max plus aid; when lowered,
            ' NumericUpDown pulls a larger current down to the new maximum. E.g. max 30 with aid 5
            ' gives a ceiling and label of 35.
            Val_CurrHp.Maximum = value + MaxHp
            MaxHp = MaxHp + value
            If isReady = True Then
                Dim preVal As Integer
                preVal = HPXml.SelectSingleNode("aid").InnerText
                HPXml.SelectSingleNode("aid").InnerText = value
                ' Shifts current by the change in aid, measured against the value the XML held
                ' before this write.
                MakeConsistent_Hp(value, preVal)
            Else
                Me.Val_AidHp.Value = value
            End If

        End Set
    End Property
    ''' <summary>
    ''' With isReady False the current-HP change skips the change handler and its log tick, so the
    ''' new current is then written to the sheet through CurrHp; it never goes below 0.
    ''' Example: aid 5 to 8 with current 20 below the maximum gives 23.
    ''' </summary>
    Private Sub MakeConsistent_Hp(value As Integer, oldAid As Integer)
        If isUndoing = False Then
            isReady = False
            ' At the ceiling, current is left as it is. This also covers a lowered aid, where the
            ' control has already clamped current: max 30, aid 5 to 0, current 35 is clamped to 30
            ' and kept.
            If Val_CurrHp.Value = Val_CurrHp.Maximum Then
                Val_CurrHp.Value += 0
            Else
                ' E.g. aid 5 to 0 with current 3 gives -2, which is held at the control's minimum.
                Val_CurrHp.Value = Math.Max(Val_CurrHp.Minimum, Val_CurrHp.Value + value - oldAid)
            End If
            isReady = True
            CurrHp = Val_CurrHp.Value
        End If
    End Sub
    Private Property TempHp As Integer
        'Hp that does not affect effective Hp maximum.
        Get
            If isReady = True Then
                Return Val_TempHp.Value
            Else
                Return HPXml.SelectSingleNode("temp").InnerText
            End If
        End Get
        Set(value As Integer)
            If isReady = True Then
                HPXml.SelectSingleNode("temp").InnerText = value
            Else
                Val_TempHp.Value = value
            End If

        End Set
    End Property
    Public Sub getHpLog()
        ' A sheet without a log gets an empty one, which UpdateHpLog then appends to.
        If HPXml.SelectSingleNode("log") Is Nothing Then HPXml.AppendChild(HPXml.OwnerDocument.CreateElement("log"))
        ' An empty log is seeded with the current snapshot, labelled "New Load"; that entry stays
        ' in memory and gives undo a state to return to after the first change. The getters read
        ' the controls here because isReady is already True.
        If Not HPXml.SelectSingleNode("log").HasChildNodes Then
            Dim AidHpDisp As String
            AidHpDisp = If(AidHp < 0, $"{AidHp}", $"+{AidHp}")
            HpState.Add($"{CurrHp}/{MaxHp} {AidHpDisp} ({TempHp})")
            HpActivity.Add("New Load")
        End If
        ' Rebuilds both lists from the saved hplog elements in document order, so the newest entry
        ' ends up last.
        For Each XmlItem As Xml.XmlElement In HPXml.SelectSingleNode("log")
            HpState.Add(XmlItem.InnerText)
            HpActivity.Add(XmlItem.GetAttribute("activity"))
        Next

    End Sub
    Public Sub UpdateHpLog()

        Dim LogList As Xml.XmlElement = HPXml.SelectSingleNode("log")
        If isUndoing = True Then
            ' Undo has already removed the in-memory entry, so the newest XML entry is removed
            ' too, keeping both histories aligned.
            LogList.RemoveChild(LogList.LastChild)
            WriteDisp_HpLog()
            Exit Sub

        End If
        Dim newHpLog As Xml.XmlElement
        ' The element is created from the character's document, and AppendChild requires it to
        ' belong to the same document as the log node.
        newHpLog = Form1.Current_Character.CharXml.CreateElement("hplog")
        newHpLog.InnerText = HpState.Last()
        newHpLog.SetAttribute("activity", HpActivity.Last())

        LogList.AppendChild(newHpLog)
        If LogList.ChildNodes.Count > 20 Then
            LogList.RemoveChild(LogList.ChildNodes(0))
        End If
        WriteDisp_HpLog()
    End Sub
    Public Sub WriteDisp_HpLog()
        Form1.HpChange_Log.Clear()
        ' Zip pairs entries by index and stops at the shorter list, giving lines such as "Hp
        ' Change: 20/30 +5 (3)".
        Dim zippedStates As List(Of String) = HpState.Zip(HpActivity, Function(x, y) $"{y}: {x}").ToList()
        Form1.HpChange_Log.Text = String.Join(vbCrLf, zippedStates)

    End Sub

    ''' <summary>
    ''' With isReady False, each self-assignment copies XML into a control; with it True, a control
    ''' into XML. Aid is set before current so that the current control's maximum is raised first.
    ''' </summary>
    Public Sub ReadHp()
        MaxHp = MaxHp
        AidHp = AidHp
        TempHp = TempHp
        CurrHp = CurrHp
    End Sub

    Private ReadOnly Property TotalHp As Integer
        Get
            Return MaxHp + TempHp + AidHp
        End Get
    End Property

    ''' <summary>
    ''' ReadHp must run before isReady is set, so that it fills the controls from XML; the timer is
    ''' only created here, and Log_Ticking starts it.
    ''' </summary>
    Public Sub HPBar_Loaded()
        ReadHp()
        isReady = True
        getHpLog()
        WriteDisp_HpLog()

        Action_Timer = New Timer() With {.Interval = 50}
        AddHandler Action_Timer.Tick, AddressOf Update_Progress

    End Sub


    Private Sub Update_Progress()
        ' Each 50 ms tick adds 50, so the bar fills after Maximum/50 ticks unless another edit
        ' resets it to zero first.
        ProgressBar1.Value += 50  ' Increase progress

        ' Check if progress has reached 100%
        If ProgressBar1.Value = ProgressBar1.Maximum Then
            Action_Timer.Stop()  ' Stop the timer
            Finalise_Change()
            isChanging = False
        End If
    End Sub

    Private Sub Finalise_Change()
        Dim AidHpDisp As String
        AidHpDisp = If(AidHp < 0, $"{AidHp}", $"+{AidHp}")
        HpState.Add($"{CurrHp}/{MaxHp} {AidHpDisp} ({TempHp})")
        Hp_Action()
        ' The buttons disabled by Log_Ticking are re-enabled only here, after the snapshot is
        ' recorded.
        Button_Undo.Enabled = True
        Button_Take.Enabled = True
        Button_Heal.Enabled = True
    End Sub

#Region "Drawing"
    Private Function Hp_to_Px(xhp As Integer) As Integer
        ' Scales HP to pixels across the whole bar; "/" yields a Double, which is rounded to
        ' Integer. E.g. a width of 200 with max 30, aid 5 and temp 5 gives 5 px per point, so 20
        ' HP is 100 px.
        Return xhp * (HPbar_main.Width / TotalHp)
    End Function

    Private Sub HPbar_main_Paint(sender As Object, e As PaintEventArgs) Handles HPbar_main.Paint
        HPbar_main.BackColor = Color.Transparent
        If isReady = True Then
            Dim GreenStrip As New Rectangle(0, 0, Hp_to_Px(CurrHp), HPbar_main.Height)
            Using StripPen As New Pen(Color.LimeGreen, 2), StripBrush As New SolidBrush(Color.LimeGreen)
                e.Graphics.DrawRectangle(StripPen, GreenStrip)
                e.Graphics.FillRectangle(StripBrush, GreenStrip)
            End Using
            ' Starts where max plus aid ends (35 × 5 = 175 px in the example above) and extends
            ' past the right edge, where drawing is clipped.
            Dim YellowStrip As New Rectangle(Hp_to_Px(TotalHp - TempHp), 0, HPbar_main.Width, HPbar_main.Height)
            Using StripPen As New Pen(Color.Gold, 2), StripBrush As New SolidBrush(Color.Gold)
                e.Graphics.DrawRectangle(StripPen, YellowStrip)
                e.Graphics.FillRectangle(StripBrush, YellowStrip)
            End Using

            ' - - - - - - - - - - - 
            Dim TextToPrint As String = CurrHp
            Dim fontToWrite As New Font("Microsoft Sans Serif", 12)
            Dim brush As New SolidBrush(Color.Black)
            ' Calculate text size in pixels
            Dim textSize As SizeF = e.Graphics.MeasureString(TextToPrint, fontToWrite)

            ' Calculate X and Y coordinates for centering
            Dim x As Single = (HPbar_main.Width - textSize.Width) / 2
            Dim y As Single = (HPbar_main.Height - textSize.Height) / 2

            ' Draw the text on the PictureBox using Graphics object
            e.Graphics.DrawString(TextToPrint, fontToWrite, brush, x, y)
            fontToWrite.Dispose()
            brush.Dispose()

        End If
    End Sub
#End Region


    ''' <summary>
    ''' Changes made by code while ready, from Take, Heal or Long Rest, also arrive here, so each
    ''' one restarts the timer and writes to the XML.
    ''' </summary>
    Private Sub Val_CurrHp_ValueChanged(sender As Object, e As EventArgs) Handles Val_CurrHp.ValueChanged
        If isReady = True Then
            Dim instance As NumericUpDown = CType(sender, NumericUpDown)
            Log_Ticking(instance)
            CurrHp = instance.Value

            HPbar_main.Invalidate()
        End If
    End Sub
    Private Sub Val_MaxHp_ValueChanged(sender As Object, e As EventArgs)
        If isReady = True Then
            Dim instance As NumericUpDown = CType(sender, NumericUpDown)
            Log_Ticking(instance)
            MaxHp = instance.Value


            HPbar_main.Invalidate()
        End If
    End Sub
    Private Sub Val_TempHp_ValueChanged(sender As Object, e As EventArgs) Handles Val_TempHp.ValueChanged
        If isReady = True Then
            Dim instance As NumericUpDown = CType(sender, NumericUpDown)
            Log_Ticking(instance)
            TempHp = instance.Value


            HPbar_main.Invalidate()
        End If
    End Sub
    Private Sub Val_AidHp_ValueChanged(sender As Object, e As EventArgs) Handles Val_AidHp.ValueChanged
        If isReady = True Then
            Dim instance As NumericUpDown = CType(sender, NumericUpDown)
            Log_Ticking(instance)
            AidHp = instance.Value

            HPbar_main.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Each edit stops the timer and empties the bar, so edits made before the bar fills, such as
    ''' temp and current together from one Take, end up as a single snapshot.
    ''' </summary>
    Private Sub Log_Ticking(valobj As NumericUpDown)
        Action_Timer.Stop()
        ProgressBar1.Value = 0
        If isChanging = False Then
            isChanging = True
            Button_Undo.Enabled = False
            Button_Take.Enabled = False
            Button_Heal.Enabled = False
        End If
        Action_Timer.Start()

    End Sub

    Private Sub Button_Take_Click(sender As Object, e As EventArgs) Handles Button_Take.Click
        Dim damage As Integer = Val_ChangeHp.Value
        ' A negative result means the damage exceeds temp, and its magnitude is what reaches
        ' current. E.g. temp 3 with damage 10 gives -7, temp drops to 0 and current 20 becomes 13;
        ' damage 3 gives 0, which zeroes temp and leaves current unchanged.
        Dim TempHpRepr As Integer = TempHp - damage

        If TempHpRepr > 0 Then  'Change is soaked by temp
            Val_TempHp.Value -= damage
            HPbar_main.Invalidate()
            Exit Sub
        End If
        If TempHp > 0 Then  'Hp does not soak. Approprite Hp change will occur. Make temp = 0
            Val_TempHp.Value = 0
        End If

        ' Now Hp
        If CurrHp - Math.Abs(TempHpRepr) > 0 Then
            Val_CurrHp.Value -= Math.Abs(TempHpRepr)
            HPbar_main.Invalidate()
            Exit Sub
        End If
        Val_CurrHp.Value = 0
        HPbar_main.Invalidate()

    End Sub

    Private Sub Button_Heal_Click(sender As Object, e As EventArgs) Handles Button_Heal.Click
        ' Healing is capped at the room left under max plus aid. E.g. max 30, aid 5, current 20
        ' and a heal of 20 is cut to 15, reaching 35.
        Dim maxHeal As Integer = MaxHp + AidHp - CurrHp
        Dim actualHeal As Decimal = Val_ChangeHp.Value

        If maxHeal = 0 Then
            Exit Sub
        End If
        If maxHeal < actualHeal Then
            actualHeal = maxHeal
        End If

        Val_CurrHp.Value += actualHeal

        HPbar_main.Invalidate()
    End Sub
    Private Sub Undo_Action(sender As Object, e As EventArgs) Handles Button_Undo.Click
        If HpState.Count < 2 Then 'Empty hp log = empty box. Or one value. This should not happen as the first transaction would add the second.
            Exit Sub
        Else
            isUndoing = True

            ' The second-last snapshot is the state before the latest change; the last one matches
            ' what is shown now.
            Dim previousState As String = HpState(HpState.Count - 2)
            ' With isReady False, the setters below fill the controls without logging, and aid is
            ' set before current so the current control's maximum is already raised.
            isReady = False
            Dim match As Match = Regex.Match(previousState, logPattern)
            If match.Success Then
                MaxHp = Integer.Parse(match.Groups(2).Value)
                AidHp = If(match.Groups(3).Success, Integer.Parse(match.Groups(3).Value), 0)
                TempHp = Integer.Parse(match.Groups(4).Value)
                CurrHp = Integer.Parse(match.Groups(1).Value)
            Else
                MessageBox.Show("Error in log. Cannot Undo.")
                isReady = True
                isUndoing = False
                Exit Sub
            End If
            HpState.RemoveAt(HpState.Count - 1)
            HpActivity.RemoveAt(HpActivity.Count - 1)
            isReady = True
            ' Copies the restored controls back into the XML; isUndoing stops MakeConsistent_Hp
            ' from shifting current a second time.
            ReadHp()

            ' Because isUndoing is set, this adds no label and removes the last hplog element
            ' instead of appending one.
            Hp_Action()

            HPbar_main.Invalidate()

        End If


    End Sub

    Private Sub LongRestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LongRestToolStripMenuItem.Click

        isLongRest = True

        ' Clearing aid lowers the current control's maximum to the stored max, so TotalHp below
        ' equals max and current is refilled to it.
        Val_AidHp.Value = 0
        Val_TempHp.Value = 0
        Val_CurrHp.Value = TotalHp
        ' At full HP with no aid or temp nothing changed, so no entry is pending to take the label.
        If isChanging = False Then isLongRest = False
        HPbar_main.Invalidate()
    End Sub
End Class
