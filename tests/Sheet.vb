Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as its start does (My.Application with Form1 as main form), on a UI
''' thread of its own, choosing the sample sheet in the start's file dialog, with a test extension
''' installed beside it (TestExtension) for the time of the start. Tests run their steps on that thread, where Form1 is the window.
''' </summary>
Public Module Sheet
    Public Window As Form1
    ''' <summary>
    ''' What the next modal windows get; a modal window with no handler is closed and its text kept
    ''' in Closed.
    ''' </summary>
    Public ReadOnly Handlers As New Queue(Of Action(Of Form))
    Public ReadOnly Closed As New List(Of String)

    Public Sub OnUi(steps As Action)
        If Window Is Nothing Then Start()
        Dim failure As Exception = Nothing
        ' The steps run in the UI thread's own context, where Form1 is the window; a flowed
        ' context would give them another default instance.
        Using ExecutionContext.SuppressFlow()
            Window.Invoke(Sub()
                              Try
                                  steps()
                              Catch ex As Exception
                                  failure = ex
                              End Try
                          End Sub)
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub Start()
        TestExtension.Install()
        Dim ready As New ManualResetEventSlim
        Dim ui As New Thread(Sub()
                                 Dim closer As New Windows.Forms.Timer With {.Interval = 100}
                                 AddHandler closer.Tick, AddressOf CloseDialogs
                                 closer.Start()
                                 Handlers.Enqueue(ChooseFile(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dnd_stat.xml")))
                                 AddHandler Form1.Shown, Sub()
                                                             Window = Form1
                                                             ready.Set()
                                                         End Sub
                                 My.Application.Run({})
                             End Sub) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Dim shown = ready.Wait(TimeSpan.FromMinutes(2))
        TestExtension.Remove()
        If Not shown Then Throw New TimeoutException("Form1 was not shown")
    End Sub

    ''' <summary>
    ''' Answers a file dialog with the given path.
    ''' </summary>
    Public Function ChooseFile(path As String) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    Public Function Descendants(Of T As Control)(parent As Control) As IEnumerable(Of T)
        Return parent.Controls.OfType(Of T).Concat(parent.Controls.Cast(Of Control).SelectMany(Function(c) Descendants(Of T)(c)))
    End Function

    Public Sub Click(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Opens a control's context menu as the menu key does (WM_CONTEXTMENU), which sets its SourceControl.
    ''' </summary>
    Public Sub OpenMenu(control As Control)
        Dim menuKey = Message.Create(control.Handle, &H7B, control.Handle, New IntPtr(-1))
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {menuKey})
    End Sub

    ''' <summary>
    ''' Drags a box by its grab square dx pixels sideways and dy down, through the grab's mouse events.
    ''' </summary>
    Public Sub Drag(grab As Control, dx As Integer, dy As Integer)
        For Each handler In {"OnMouseDown", "OnMouseMove", "OnMouseUp"}
            Dim at = If(handler = "OnMouseDown", New Point(2, 2), New Point(2 + dx, 2 + dy))
            GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grab, {New MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0)})
        Next
    End Sub

    Public Function SaveSheet() As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString & ".xml")
        Handlers.Enqueue(ChooseFile(path))
        Form1.SaveAdv.PerformClick()
        Dim saved = IO.File.ReadAllText(path)
        IO.File.Delete(path)
        Return saved
    End Function

    ''' <summary>
    ''' The card of that name, with its tab selected so that it can be clicked.
    ''' </summary>
    Public Function Card(flow As FlowLayoutPanel, name As String) As CardBox
        Dim page As TabPage = flow.Parent
        CType(page.Parent, TabControl).SelectedTab = page
        Return flow.Controls.OfType(Of CardBox).First(Function(c) c.BoxInfo.BoxName = name)
    End Function

    Private Sub CloseDialogs(sender As Object, e As EventArgs)
        For Each dialog In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
            If Handlers.Count > 0 Then
                Handlers.Dequeue()(dialog)
            Else
                Dim message = dialog.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Closed.Add(If(message Is Nothing, dialog.Text, CStr(message.GetValue(dialog))))
                dialog.Close()
            End If
        Next
    End Sub
End Module
