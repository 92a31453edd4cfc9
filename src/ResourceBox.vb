''' <summary>
''' Shows one XmlResource as a panel with a name label, a description label and a row of small
''' toggle buttons: one button per main use and one per extra use, each coloured on or off. Until
''' construction ends, the counts come from BoxInfo. ReadInfo builds the buttons from those numbers,
''' and then isReady flips so that the count properties read the buttons instead. Clicking a button
''' toggles its colour and then tallies the buttons back into BoxInfo. The nested ResEditor edits
''' the same XmlResource through text and number boxes; it loads from the resource when created and
''' writes to it on Save.
''' </summary>
Public Class ResourceBox

    Inherits Panel

    ''' <summary>
    ''' Backing data for this box; its Count, Used, Extra and ExtraUsed fields are the source of the
    ''' buttons and receive the tallies after clicks.
    ''' </summary>
    Public BoxInfo As XmlResource
    ''' <summary>
    ''' A 5x5 grey square in the top-left corner that only changes the cursor on hover; no dragging
    ''' is wired up in this class.
    ''' </summary>
    Public BoxGrab As Label

    Public Property ResName As String
        Get
            Return Label_ResName.Text
        End Get
        Set(value As String)
            Me.Label_ResName.Text = value
        End Set

    End Property

    Public Property ResInfo As String
        Get
            Return Me.Label_ResInfo.Text
        End Get
        Set(value As String)
            Me.Label_ResInfo.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Remaining main uses, for example 4 counted minus 1 used gives 3; it follows whichever source
    ''' isReady selects for the two counts.
    ''' </summary>
    Public ReadOnly Property ResUsable As Integer
        Get
            Return Me.ResCount - Me.ResUsed
        End Get
    End Property

    Public ReadOnly Property ExtraUsable As Integer
        Get
            Return Me.ExtraCount - Me.ExtraUsed
        End Get
    End Property


    ''' <summary>
    ''' Before isReady, this returns the stored number; afterwards it counts buttons whose Name
    ''' contains "main", which relies on the "main_" names given in SetResourceButtons.
    ''' </summary>
    Public ReadOnly Property ResCount As Integer
        Get
            If Not (Me.isReady) Then
                Return BoxInfo.Count
            End If
            Return Me.Flow_ResButtons.Controls.OfType(Of ResButtons).Where(Function(x) (x.Name.Contains("main"))).Count

        End Get
    End Property

    Public ReadOnly Property ResUsed As Integer
        Get
            If Not (Me.isReady) Then
                Return BoxInfo.Used
            End If
            ' A main button counts as used when it is not Usable, meaning its colour is not the on
            ' colour.
            Return Me.Flow_ResButtons.Controls.OfType(Of ResButtons).Where(Function(x) (x.Name.Contains("main") And Not (x.Usable))).Count
        End Get
    End Property

    Public ReadOnly Property ExtraCount As Integer
        Get
            If Not (Me.isReady) Then
                Return BoxInfo.Extra
            End If
            Return Me.Flow_ResButtons.Controls.OfType(Of ResButtons).Where(Function(x) x.Name.Contains("extra")).Count
        End Get
    End Property

    Public ReadOnly Property ExtraUsed As Integer
        Get
            If Not (Me.isReady) Then
                Return BoxInfo.ExtraUsed
            End If
            Return Me.Flow_ResButtons.Controls.OfType(Of ResButtons).Where(Function(x) (x.Name.Contains("extra") And Not (x.Usable))).Count
        End Get
    End Property

    Public Flow_ResButtons As FlowLayoutPanel

    Public Label_ResName As Label
    Public Label_ResInfo As Label

    Private DropMenu As ContextMenuStrip
    Public resEdit As New ToolStripMenuItem("Edit")
    ''' <summary>
    ''' False while the constructor runs, so that count properties and ReadInfo use BoxInfo; true
    ''' afterwards, so that counts come from the buttons and ReadInfo no longer rebuilds them.
    ''' </summary>
    Public isReady As Boolean = False


    ''' <summary>
    ''' Sizes the box from Form1.Flow_SpellSlots, so that panel must already have its size when a
    ''' box is created.
    ''' </summary>
    Public Sub New(xinfo As XmlResource)
        MyBase.New()
        Me.BoxInfo = xinfo
        Me.Width = Form1.Flow_SpellSlots.Width * 0.3
        Me.Height = Form1.Flow_SpellSlots.Height * 0.45

        Me.DropMenu = New ContextMenuStrip
        Dim DropMenu_remove = New ToolStripMenuItem("Remove")
        Me.DropMenu.Items.Add(Me.resEdit)
        Me.DropMenu.Items.Add(DropMenu_remove)
        Me.ContextMenuStrip = DropMenu
        AddHandler DropMenu_remove.Click, AddressOf Res_Remove
        ' Tag carries this box so that a Click handler for the Edit item can tell which box it
        ' came from; no such handler is attached in this class.
        Me.resEdit.Tag = Me

        Me.Label_ResName = New Label With {.Name = "Label_ResName", .Text = "Resource", .Size = New Size(Me.Width * 0.55, 18), .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular), .TextAlign = ContentAlignment.TopCenter, .Location = New Point(0, 0)}
        Me.Label_ResInfo = New Label With {.Name = "Label_ResInfo", .Text = "Description", .Size = New Size(Me.Width * 0.55, Me.Height - Me.Label_ResName.Height), .Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular), .TextAlign = ContentAlignment.MiddleCenter, .Location = New Point(0, Me.Label_ResName.Height)}
        ' Sits to the right of the labels, which take 55% of the width, and takes the other 45%
        ' with an 8-pixel gap.
        Me.Flow_ResButtons = New FlowLayoutPanel With {.Size = New Size(Me.Width * 0.45, 45), .Location = New Point(8 + Me.Label_ResName.Width, 0), .Name = "Flow_ResButtons", .Margin = New Padding(0), .Padding = New Padding(0)}
        BoxGrab = New Label With {.Text = "", .Size = New Size(5, 5), .BackColor = Color.Gray, .Location = New Point(0, 0)}

        Me.Controls.Add(Me.Label_ResName)
        Me.Controls.Add(Me.Label_ResInfo)
        Me.Controls.Add(Me.Flow_ResButtons)
        Me.Controls.Add(Me.BoxGrab)

        ' Keeps the grab square above the name label, which also starts at (0,0).
        BoxGrab.BringToFront()

        AddHandler BoxGrab.MouseEnter, AddressOf Flick_Move
        AddHandler BoxGrab.MouseLeave, AddressOf Flick_Cursor

        ' Must run before isReady is set, because ReadInfo builds the buttons only while isReady
        ' is false and SetResourceButtons then reads its totals from BoxInfo.
        Call ReadInfo()
        Me.isReady = True
    End Sub

    Private Sub Flick_Move()
        BoxGrab.Cursor = Cursors.SizeAll
    End Sub

    Private Sub Flick_Cursor()
        BoxGrab.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Detaches from the parent control first, then drops the resource from its XmlResource parent,
    ''' then disposes; Parent must be set or the first line throws.
    ''' </summary>
    Private Sub Res_Remove()
        Me.Parent.Controls.Remove(Me)
        Me.BoxInfo.ParentNode.RemoveResource(Me.BoxInfo)
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Clears and rebuilds every button. For example, Count 4 and Used 1 give available 3, so
    ''' main_1 to main_3 start on and main_4 starts off; the extras follow the same rule with their
    ''' own colours.
    ''' </summary>
    Public Sub SetResourceButtons()
        Me.Flow_ResButtons.Controls.Clear()
        Dim total As Integer = Me.ResCount
        Dim used As Integer = Me.ResUsed
        Dim available As Integer = total - used

        For x As Integer = 1 To total
            ' The colours come from the parent node under "mainon" and "mainoff". These are set
            ' before Usable, but the explicit Usable assignment on the next line decides the
            ' starting colour.
            Dim NewResource As New ResButtons With {.Name = "main_" & x, .OnState_Color = Me.BoxInfo.ParentNode("mainon"), .OffState_Color = Me.BoxInfo.ParentNode("mainoff")}
            NewResource.Usable = x <= available
            Me.Flow_ResButtons.Controls.Add(NewResource)
            ' The button's constructor already attached its toggle handler, and handlers run in
            ' the order they are added, so the toggle happens before this tally reads the new
            ' state.
            AddHandler NewResource.Click, Sub() Me.TallyMainButtons()
        Next

        total = Me.ExtraCount
        used = Me.ExtraUsed
        available = total - used

        For x As Integer = 1 To total
            Dim NewResource As New ResButtons With {.Name = "extra_" & x, .OnState_Color = Me.BoxInfo.ParentNode("extraon"), .OffState_Color = Me.BoxInfo.ParentNode("extraoff")}
            NewResource.Usable = x <= available
            Me.Flow_ResButtons.Controls.Add(NewResource)
            AddHandler NewResource.Click, Sub() Me.TallyExtraButtons()

        Next


    End Sub

    ''' <summary>
    ''' Copies the button-based counts back into BoxInfo; it only gives button counts once isReady
    ''' is true.
    ''' </summary>
    Public Sub TallyMainButtons()
        BoxInfo.Count = Me.ResCount
        BoxInfo.Used = Me.ResUsed
    End Sub

    Public Sub TallyExtraButtons()
        BoxInfo.Extra = Me.ExtraCount
        BoxInfo.ExtraUsed = Me.ExtraUsed
    End Sub

    ''' <summary>
    ''' Refreshes both labels from BoxInfo on every call, but builds the buttons only during
    ''' construction.
    ''' </summary>
    Public Sub ReadInfo()
        Me.ResName = Me.BoxInfo.ResourceName
        Me.ResInfo = Me.BoxInfo.ResourceInfo
        If Not (Me.isReady) Then
            Me.SetResourceButtons()
        End If

    End Sub

    ''' <summary>
    ''' A 12x12 flat button whose on or off state is stored only as its BackColor.
    ''' </summary>
    Public Class ResButtons
        Inherits Button
        Public Property OnState_Color As Color
            Set(value As Color)
                Me._onstate_color = value
                ' Usable is read after the new colour is stored, so it compares the current
                ' BackColor with the new on colour.
                If Me.Usable Then
                    Me.BackColor = value
                End If
            End Set
            Get
                Return Me._onstate_color
            End Get
        End Property
        Public Property OffState_Color As Color
            Set(value As Color)
                Me._offstate_color = value
                If Not (Me.Usable) Then
                    Me.BackColor = value
                End If
            End Set
            Get
                Return Me._offstate_color
            End Get
        End Property

        Public _onstate_color, _offstate_color As Color

        Public Sub New()
            MyBase.New()
            Me.Text = ""
            Me.Size = New Size(12, 12)
            Me.FlatStyle = FlatStyle.Flat
            Me.FlatAppearance.BorderSize = 2
            Me.Margin = New Padding(1)
            Me.Padding = New Padding(0)

            ' Added in the constructor so that it runs before any Click handler added by the box.
            AddHandler Me.Click, AddressOf Me.FlickButton_Handler
        End Sub

        ''' <summary>
        ''' Setting this paints the button with the on or off colour. Reading it checks whether
        ''' BackColor equals the on colour, so if both colours are equal, every button reads as
        ''' usable.
        ''' </summary>
        Public Property Usable As Boolean
            Set(value As Boolean)
                If value Then
                    Me.BackColor = OnState_Color
                Else
                    Me.BackColor = OffState_Color
                End If
            End Set
            Get
                Return Me.BackColor = OnState_Color
            End Get
        End Property

        Public Sub FlickButton_Handler()
            Me.Usable = Not (Me.Usable)
        End Sub

    End Class

    ''' <summary>
    ''' Inline editor for the same XmlResource, with name and description text boxes, count boxes
    ''' for uses and extras, and Save and Cancel buttons.
    ''' </summary>
    Public Class ResEditor
        Inherits Panel

        Public BoxInfo As XmlResource
        Public Text_ResName As TextBox
        Public Text_ResInfo As TextBox
        Public Val_Count, Val_Extra As NumericUpDown
        Public isReady As Boolean = False
        Public SaveButton, CancelButton As Button

        ''' <summary>
        ''' Each property here switches direction with isReady. Before ready, the getter reads
        ''' BoxInfo and the setter fills the control; after ready, the getter reads the control and
        ''' the setter writes BoxInfo.
        ''' </summary>
        Public Property ResName As String
            Get
                If Not (Me.isReady) Then
                    Return BoxInfo.ResourceName
                End If
                Return Me.Text_ResName.Text
            End Get
            Set(value As String)
                If Not (Me.isReady) Then
                    Me.Text_ResName.Text = value
                Else
                    BoxInfo.ResourceName = value
                End If

            End Set
        End Property

        Public Property ResInfo As String
            Get
                If Not (Me.isReady) Then
                    Return BoxInfo.ResourceInfo
                End If
                Return Me.Text_ResInfo.Text
            End Get
            Set(value As String)
                If Not (Me.isReady) Then
                    Me.Text_ResInfo.Text = value
                Else
                    BoxInfo.ResourceInfo = value
                End If
            End Set
        End Property

        Public Property ResCount As Integer
            Get
                If Not (Me.isReady) Then
                    Return Me.BoxInfo.Count
                End If
                ' The NumericUpDown Value is a Decimal. With the default zero decimal places, it
                ' converts to a whole number.
                Return Convert.ToInt32(Me.Val_Count.Value)
            End Get
            Set(value As Integer)
                If Not (Me.isReady) Then
                    ' The NumericUpDown keeps its default 0–100 range, so a stored count outside
                    ' that range makes this assignment throw.
                    Me.Val_Count.Value = value
                Else
                    BoxInfo.Count = value
                End If
            End Set
        End Property

        Public Property ResExtra As Integer
            Get
                If Not (Me.isReady) Then
                    Return Me.BoxInfo.Extra
                End If
                Return Convert.ToInt32(Me.Val_Extra.Value)
            End Get
            Set(value As Integer)
                If Not (Me.isReady) Then
                    Me.Val_Extra.Value = value
                Else
                    BoxInfo.Extra = value
                End If
            End Set
        End Property


        Public Sub New(xinfo As XmlResource)
            MyBase.New()
            Me.BoxInfo = xinfo
            Me.Width = Form1.Flow_SpellSlots.Width * 0.45
            Me.Height = Form1.Flow_SpellSlots.Height * 0.45
            Me.Text_ResName = New TextBox With {.Name = "Text_ResName", .Text = "New Item", .Size = New Size(Me.Width * 0.4, 18), .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular), .TextAlign = HorizontalAlignment.Center, .Location = New Point(0, 0)}
            Me.Text_ResInfo = New TextBox With {.Name = "Text_ResInfo", .Text = "Description", .Multiline = True, .Size = New Size(Me.Width * 0.4, Me.Height - Me.Text_ResName.Height), .Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular), .TextAlign = HorizontalAlignment.Center, .Location = New Point(0, Me.Text_ResName.Height)}
            Dim LabelUses As New Label With {.Text = "Uses", .TextAlign = ContentAlignment.MiddleCenter, .Size = New Size(39, 22), .Location = New Point(Me.Text_ResName.Right * 1.05, 0)}
            Me.Val_Count = New NumericUpDown With {.Name = "Val_Count", .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular), .Size = New Size(39, 26), .Location = New Point(Me.Text_ResName.Right * 1.05, Me.Text_ResName.Height)}
            Dim LabelExtra As New Label With {.Text = "Extra", .TextAlign = ContentAlignment.MiddleCenter, .Size = New Size(39, 22), .Location = New Point(Val_Count.Right * 1.05, 0)}
            Me.Val_Extra = New NumericUpDown With {.Name = "Val_Extra", .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular), .Size = New Size(39, 26), .Location = New Point(Me.Val_Count.Right * 1.05, Me.Text_ResName.Height)}
            Me.Controls.Add(Me.Text_ResName)
            Me.Controls.Add(Me.Text_ResInfo)
            Me.Controls.Add(LabelUses)
            Me.Controls.Add(Me.Val_Count)
            Me.Controls.Add(LabelExtra)
            Me.Controls.Add(Me.Val_Extra)


            Me.SaveButton = New Button With {.Text = "Save", .Size = New Size(Me.Width * 0.2, 22), .BackColor = SystemColors.Control, .Location = New Point(Me.Val_Extra.Right * 1.05, 5)}
            Me.CancelButton = New Button With {.Text = "Cancel", .Size = New Size(Me.Width * 0.2, 22), .BackColor = SystemColors.Control, .Location = New Point(Me.Val_Extra.Right * 1.05, Me.SaveButton.Bottom)}
            Me.Controls.Add(Me.SaveButton)
            Me.Controls.Add(Me.CancelButton)
            AddHandler Me.SaveButton.Click, AddressOf Me.Confirm_Edit
            AddHandler Me.CancelButton.Click, AddressOf Me.Cancel_Edit

            ' While isReady is false, ReadInfo copies BoxInfo into the controls; after the flag is
            ' set, the same call copies the controls into BoxInfo.
            Call Me.ReadInfo()
            Me.isReady = True
        End Sub

        ''' <summary>
        ''' Saves by running ReadInfo with isReady true. The editor stays open, and no ResourceBox
        ''' is refreshed here.
        ''' </summary>
        Public Sub Confirm_Edit()
            Me.ReadInfo()
        End Sub

        ''' <summary>
        ''' Closes the editor without writing anything to BoxInfo; Parent must be set.
        ''' </summary>
        Public Sub Cancel_Edit()
            Me.Parent.Controls.Remove(Me)
            Me.Dispose()
        End Sub

        ''' <summary>
        ''' Assigns each property to itself. Because the getters and setters read and write opposite
        ''' sides, this loads from BoxInfo before ready and saves to BoxInfo after. The order does
        ''' not matter, since each line touches only its own field.
        ''' </summary>
        Public Sub ReadInfo()
            Me.ResName = Me.ResName
            Me.ResInfo = Me.ResInfo
            Me.ResCount = Me.ResCount
            Me.ResExtra = Me.ResExtra
        End Sub
    End Class


End Class
