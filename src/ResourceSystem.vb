' Displays a group of resources as boxes in a flow panel and keeps the group's XML and resource
' list in the order shown. The base class owns the add menu, the editor workflow and per-instance
' drag reordering, but it builds no boxes itself: Initialise_One is empty here.
' CommonResourceSystem overrides Initialise_One to create a ResourceBox and wire its edit button
' and grab handle to the handlers below. Creating or editing opens a ResEditor in the panel, and
' the editor's save button routes back to Confirm_Create or Confirm_Edit.
Option Explicit On
Imports System.Xml
Public Class ResourceSystem
    Public FlowDisp As FlowLayoutPanel
    ''' <summary>
    ''' Not set by this constructor, so a subclass must assign it before any resource is created,
    ''' reordered or reset.
    ''' </summary>
    Public SysInfo As XmlResourceGroup

    Public DropMenu As ContextMenuStrip
    Public Box_to_reorder As ResourceBox
    Private Box_StartPosition As Point
    Public isReordering As Boolean = False
    Sub New(xflow As FlowLayoutPanel)
        FlowDisp = xflow
        DropMenu = New ContextMenuStrip
        Dim Tadd As New ToolStripMenuItem("Add Item")
        DropMenu.Items.Add(Tadd)

        FlowDisp.ContextMenuStrip = DropMenu

        AddHandler Tadd.Click, Sub() Create_Resource()
    End Sub

    Private Sub Create_Resource()
        Dim newres = SysInfo.NewResource
        Dim reseditor As New ResourceBox.ResEditor(newres)
        AddHandler reseditor.SaveButton.Click, AddressOf Confirm_Create
        FlowDisp.Controls.Add(reseditor)
    End Sub
    Private Sub Confirm_Create(sender As Object, e As EventArgs)
        ' The save button's parent is the editor, and the editor's BoxInfo is the resource made in
        ' Create_Resource.
        Dim reseditor As ResourceBox.ResEditor = sender.Parent
        Dim newres As XmlResource = reseditor.BoxInfo
        ' The resource is added to its group before its box is built, and then the editor is
        ' closed.
        newres.ParentNode.AddResource(newres)
        Initialise_One(newres)
        reseditor.Cancel_Edit()

    End Sub
    ''' <summary>
    ''' Hook for building one box per resource. The base does nothing, so without an override
    ''' SysReset and Confirm_Create show no boxes.
    ''' </summary>
    Public Overridable Sub Initialise_One(xres As XmlResource)

    End Sub
    '------Drag Reorder
    Public Sub StartReorder(sender As Object, e As MouseEventArgs)
        ' Follows the same drag steps as FeatureSystem but uses this instance's fields, so each
        ' resource panel tracks its own drag.
        If e.Button = MouseButtons.Left Then
            Box_to_reorder = sender.Parent
            Box_StartPosition = e.Location
            FlowDisp.SuspendLayout()
        End If
    End Sub
    Public Sub ReorderDragging(sender As Object, e As MouseEventArgs)
        If e.Button <> MouseButtons.Left Then
            FlowDisp.ResumeLayout()
            Exit Sub
        End If
        If Box_to_reorder Is Nothing Then
            FlowDisp.ResumeLayout()
            Exit Sub
        End If

        Dim xoff As Integer = e.X - Box_StartPosition.X
        Dim yoff As Integer = e.Y - Box_StartPosition.Y

        ' The box moves only once the pointer is at least 5 pixels from the grab point: an offset
        ' of (3,4) is exactly 5 and moves it, while (2,2) does not.
        If Math.Sqrt(yoff * yoff + xoff * xoff) >= 5 Then
            Box_to_reorder.Left += xoff
            Box_to_reorder.Top += yoff
            isReordering = True
        End If
    End Sub
    Public Sub EndReorder(sender As Object, e As MouseEventArgs)
        ' A release without a real drag only resumes layout.
        If e.Button <> MouseButtons.Left Or isReordering = False Then
            FlowDisp.ResumeLayout()
            Exit Sub
        End If
        Dim S_List = FlowDisp.Controls.OfType(Of ResourceBox).ToList
        ' Boxes sort by row, Top divided by Height and floored, then by Left. With Height 50, Top
        ' 120 is row 2. A box dragged to Top -30 gives -1, so it sorts before the first row.
        S_List = (From Box In S_List Order By Math.Floor(Box.Top / Box.Height) Ascending, Box.Left Ascending).ToList

        FlowDisp.Controls.Clear()
        FlowDisp.Controls.AddRange(S_List.ToArray)

        ResourceXml_Refresh(S_List)

        FlowDisp.ResumeLayout()
        Box_to_reorder = Nothing
        isReordering = False
    End Sub
    Private Sub ResourceXml_Refresh(xlist As List(Of ResourceBox))
        Dim AttributeBuffer As New List(Of XmlAttribute)

        ' Attributes are cloned before RemoveAll, which strips them along with the children. They
        ' are set back by name and value after the resources are appended in display order.
        For Each attr As XmlAttribute In SysInfo.xmldoc.Attributes
            AttributeBuffer.Add(attr.CloneNode(True))
        Next
        SysInfo.xmldoc.RemoveAll()

        xlist.ForEach(Sub(x) SysInfo.xmldoc.AppendChild(x.BoxInfo.xmldoc))
        ' The cached resource list is rebuilt from the same sorted boxes so that it stays in the
        ' same order as the XML.
        SysInfo._list_resource = xlist.Select(Function(x) x.BoxInfo).ToList
        AttributeBuffer.ForEach(Sub(x) SysInfo.xmldoc.SetAttribute(x.Name, x.Value))
    End Sub
    '------Resource Alteration
    Public Sub Edit_Resource(sender As Object, e As EventArgs)
        ' Relies on the clicked control's Tag holding its ResourceBox. ReadInfo runs before the
        ' editor is built on the same BoxInfo.
        Dim target As ResourceBox = sender.Tag
        target.ReadInfo()
        Dim reseditor As New ResourceBox.ResEditor(target.BoxInfo)
        ' The name field is disabled so that an edit cannot rename the resource.
        reseditor.Text_ResName.Enabled = False
        ' Confirm_Edit finds the box being edited through this Tag.
        reseditor.Tag = target
        AddHandler reseditor.SaveButton.Click, AddressOf Confirm_Edit
        FlowDisp.Controls.Add(reseditor)
    End Sub
    Private Sub Confirm_Edit(sender As Object, e As EventArgs)
        Dim reseditor As ResourceBox.ResEditor = sender.Parent
        Dim target As ResourceBox = reseditor.Tag
        ' isReady is cleared while ReadInfo runs and set again afterwards.
        target.isReady = False
        target.ReadInfo()
        target.isReady = True
        reseditor.Cancel_Edit()
    End Sub
    Public Sub SysReset()
        ' A snapshot is taken first because disposing a control removes it from Controls, which
        ' would change the collection while it is being walked.
        Dim _disposing = FlowDisp.Controls.OfType(Of Control).ToList
        _disposing.ForEach(Sub(x) x.Dispose)
        FlowDisp.Controls.Clear()
        ' Boxes are rebuilt from the group's resource list through Initialise_One.
        SysInfo.List_Resource.ForEach(Sub(x) Initialise_One(x))
    End Sub
End Class
Public Class CommonResourceSystem
    Inherits ResourceSystem
    Sub New(xflow As FlowLayoutPanel, xinfo As XmlResourceGroup)
        MyBase.New(xflow)
        ' Assigned before the loop because the base constructor leaves SysInfo unset and the loop
        ' reads the resources from it.
        SysInfo = xinfo
        SysInfo.List_Resource.ForEach(Sub(x) Initialise_One(x))
    End Sub
    Public Overrides Sub Initialise_One(xres As XmlResource)
        Dim NewBox As New ResourceBox(xres)
        FlowDisp.Controls.Add(NewBox)

        AddHandler NewBox.resEdit.Click, AddressOf Edit_Resource

        ' The three mouse events on the grab handle drive the reorder in order: down starts it,
        ' move drags the box and up commits the new order.
        AddHandler NewBox.BoxGrab.MouseDown, AddressOf StartReorder
        AddHandler NewBox.BoxGrab.MouseMove, AddressOf ReorderDragging
        AddHandler NewBox.BoxGrab.MouseUp, AddressOf EndReorder

    End Sub


End Class
