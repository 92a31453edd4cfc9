' Shows each item child of a features XML element as a FeatureBox in a flow panel, and keeps the
' XML in step when boxes are added, removed or dragged into a new order. The constructor builds
' one context menu, which the panel and every box share, and wraps each existing item in an
' XmlFeature. Dragging runs through three shared handlers in order: StartReorder on mouse down,
' ReorderDragging on move and EndReorder on release. The dragged box and the drag flag live in
' shared fields that NoteSystem also reads and clears. XmlFeature seeds empty item elements and
' exposes their name, short, long and origin values.
Option Explicit On
Imports System.Xml

Public Class FeatureSystem
    Public DispPanel As FlowLayoutPanel
    ''' <summary>
    ''' This field is shared, so constructing another FeatureSystem replaces the element that the
    ''' reorder and menu actions of every instance write to.
    ''' </summary>
    Public Shared FeatureXml As XmlElement

    Private Shared Box_StartPosition As Point
    ''' <summary>
    ''' Holds the box whose grab control last got a left mouse down, and EndReorder sets it back to
    ''' Nothing after a committed reorder.
    ''' </summary>
    Public Shared Box_to_reorder As Panel = Nothing
    ''' <summary>
    ''' Becomes True only once a drag passes the 5 pixel threshold, so a plain click on the grab
    ''' control never reorders anything.
    ''' </summary>
    Public Shared isReordering As Boolean = False

    Public WithEvents FeatureMenu As ContextMenuStrip
    Public WithEvents FeatureAdd, FeatureSub As ToolStripMenuItem
    Sub New(xflow As FlowLayoutPanel, xml_features As XmlElement)
        DispPanel = xflow
        FeatureXml = xml_features

        FeatureMenu = New ContextMenuStrip
        DispPanel.ContextMenuStrip = FeatureMenu

        FeatureAdd = New ToolStripMenuItem With {.Text = "Add"}
        FeatureSub = New ToolStripMenuItem With {.Text = "Remove"}
        FeatureMenu.Items.Add(FeatureAdd)
        FeatureMenu.Items.Add(FeatureSub)

        ' Each existing item becomes a box in document order, and XmlFeature fills in any item
        ' that has no children.
        For Each item As XmlElement In xml_features.SelectNodes("item")

            Dim NewFeature As New FeatureBox(New XmlFeature(item)) With {.ContextMenuStrip = FeatureMenu}
            DispPanel.Controls.Add(NewFeature)
        Next item
    End Sub
    ''' <summary>
    ''' sender is a control inside the box, so sender.Parent is the box and its parent is the flow
    ''' panel. Layout is suspended so the panel does not snap the box back into its slot while it
    ''' moves.
    ''' </summary>
    Public Shared Sub StartReorder(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            Box_to_reorder = sender.Parent
            Box_StartPosition = e.Location
            CType(sender.Parent.Parent, FlowLayoutPanel).SuspendLayout()
        End If
    End Sub
    Public Shared Sub ReorderDragging(sender As Object, e As MouseEventArgs)
        Dim mother As FlowLayoutPanel = sender.Parent.Parent
        If e.Button <> MouseButtons.Left Then
            mother.ResumeLayout()
            Exit Sub
        End If
        If Box_to_reorder Is Nothing Then
            mother.ResumeLayout()
            Exit Sub
        End If

        ' e is relative to the grab control, which moves with the box, so this offset is how far
        ' the pointer has strayed from the original grab point since the box last moved.
        Dim xoff As Integer = e.X - Box_StartPosition.X
        Dim yoff As Integer = e.Y - Box_StartPosition.Y

        ' With a grab at (10,10) and a move to (13,14), the offset (3,4) has distance 5, so the
        ' box shifts 3 right and 4 down and the grab point is back under the pointer. A move to
        ' (12,12) gives about 2.83, so nothing moves.
        If Math.Sqrt(yoff * yoff + xoff * xoff) >= 5 Then
            Box_to_reorder.Left += xoff
            Box_to_reorder.Top += yoff
            isReordering = True
        End If
    End Sub
    Public Shared Sub EndReorder(sender As Object, e As MouseEventArgs)
        If e.Button <> MouseButtons.Left Or isReordering = False Then
            Form1.Flow_FeatureDisp.ResumeLayout()
            Exit Sub
        End If
        ' Sorting by the current Top places the dropped box among the others by its vertical
        ' position. Re-adding the boxes in that order makes the panel lay them out in the same
        ' sequence once layout resumes.
        Dim S_List = Form1.Flow_FeatureDisp.Controls.OfType(Of FeatureBox).ToList
        S_List = (From box In S_List Order By box.Top).ToList

        Form1.Flow_FeatureDisp.Controls.Clear()
        Form1.Flow_FeatureDisp.Controls.AddRange(S_List.ToArray)

        ' The XML is rebuilt from the same list so that the saved order matches the display.
        FeatureXml_Refresh(S_List)

        Form1.Flow_FeatureDisp.ResumeLayout()
        Box_to_reorder = Nothing
        isReordering = False
    End Sub
    Private Shared Sub FeatureXml_Refresh(xlist As List(Of FeatureBox))
        ' XmlElement.RemoveAll clears the element's attributes as well as its children, and then
        ' each box's element is appended back in sorted order.
        FeatureXml.RemoveAll()
        xlist.ForEach(Sub(x) FeatureXml.AppendChild(x.BoxInfo.xmldoc))
    End Sub
    Private Sub FeatureMenu_Opening() Handles FeatureMenu.Opening
        ' Boxes share this menu, so Remove is offered only when the menu opened over something
        ' other than the bare panel.
        If Not TypeOf FeatureMenu.SourceControl Is FlowLayoutPanel Then
            FeatureSub.Enabled = True
        Else
            FeatureSub.Enabled = False
        End If
    End Sub
    Private Sub FeatureAdd_Click() Handles FeatureAdd.Click
        ' The element comes from the character's document so it can be appended to FeatureXml. It
        ' is empty, so XmlFeature seeds its name, short, long and origin before the box is built.
        Dim NewElement = Form1.Current_Character.CharXml.CreateElement("item")
        FeatureXml.AppendChild(NewElement)
        Dim NewBox As New FeatureBox(New XmlFeature(NewElement)) With {.ContextMenuStrip = FeatureMenu}
        DispPanel.Controls.Add(NewBox)

        ' Simulates a click on the new box's button right after the box is added.
        NewBox.Box_button.PerformClick()
    End Sub
    Public Sub FeatureSub_Click() Handles FeatureSub.Click
        ' TryCast gives Nothing when the menu's source is not a FeatureBox, and in that case
        ' nothing is removed.
        Dim Tbox = TryCast(FeatureMenu.SourceControl, FeatureBox)
        If Not Tbox Is Nothing Then
            DispPanel.Controls.Remove(Tbox)
            ' The box is detached from the panel, and its element from the XML, before it is
            ' disposed.
            FeatureXml.RemoveChild(Tbox.BoxInfo.xmldoc)
            Tbox.Dispose()
        End If
    End Sub
End Class

Public Class XmlFeature
    Inherits Xmlinfo
    Sub New(xinfo As XmlElement)
        MyBase.New(xinfo)
        ' Only a childless element is seeded. An element that has children is used as it is, and
        ' the properties below then need name, short and long children, because SelectSingleNode
        ' returns Nothing and they throw when a child is missing.
        If xinfo.ChildNodes.Count = 0 Then

            Dim xml_name = Form1.Current_Character.CharXml.CreateElement("name")
            Dim xml_short = Form1.Current_Character.CharXml.CreateElement("short")
            Dim xml_long = Form1.Current_Character.CharXml.CreateElement("long")


            xml_name.InnerText = "Empty"
            Me.xmldoc.SetAttribute("origin", "Nothing")


            Me.xmldoc.AppendChild(xml_name)
            Me.xmldoc.AppendChild(xml_short)
            Me.xmldoc.AppendChild(xml_long)
        End If
    End Sub
    Public Property BoxName As String
        Get
            Return Me.xmldoc.SelectSingleNode("name").InnerText
        End Get
        Set(value As String)
            Me.xmldoc.SelectSingleNode("name").InnerText = value
        End Set
    End Property
    Public Property Xml_Long As String
        Get
            Return Me.xmldoc.SelectSingleNode("long").InnerText
        End Get
        Set(value As String)
            Me.xmldoc.SelectSingleNode("long").InnerText = value
        End Set
    End Property
    Public Property Xml_Origin As String
        Get
            ' GetAttribute returns an empty string when origin is absent.
            Return Me.xmldoc.GetAttribute("origin")
        End Get
        Set(value As String)
            Me.xmldoc.SetAttribute("origin", value)
        End Set
    End Property
    Public Property Xml_Short As String
        Get
            Return Me.xmldoc.SelectSingleNode("short").InnerText
        End Get
        Set(value As String)
            Me.xmldoc.SelectSingleNode("short").InnerText = value
        End Set
    End Property
End Class
