' Does for notes what the feature display does for features: each item child of the notes element
' becomes a NoteBox in a flow panel, the panel and boxes share one Add/Remove context menu, and
' additions, removals and reorders are written back to the XML. No drag state is kept here.
' EndReorder reads and clears FeatureSystem's shared isReordering and Box_to_reorder, so
' FeatureSystem's StartReorder and ReorderDragging must have tracked the drag. XmlNotes seeds
' childless items and exposes their name and long text.
Option Explicit On
Imports System.Xml
Public Class NoteSystem
    Public DispPanel As FlowLayoutPanel
    ''' <summary>
    ''' This field is shared, so the most recently constructed NoteSystem decides which element
    ''' EndReorder and the menu actions write to.
    ''' </summary>
    Public Shared NotesXml As XmlElement

    Public WithEvents NoteMenu As ContextMenuStrip
    Public WithEvents NoteAdd, NoteSub As ToolStripMenuItem
    Sub New(xflow As FlowLayoutPanel, xml_notes As XmlElement)
        DispPanel = xflow
        NotesXml = xml_notes

        NoteMenu = New ContextMenuStrip
        DispPanel.ContextMenuStrip = NoteMenu

        NoteAdd = New ToolStripMenuItem With {.Text = "Add"}
        NoteSub = New ToolStripMenuItem With {.Text = "Remove"}
        NoteMenu.Items.Add(NoteAdd)
        NoteMenu.Items.Add(NoteSub)

        ' Existing items become boxes in document order, and XmlNotes fills in any that have no
        ' children.
        For Each item As XmlElement In xml_notes.SelectNodes("item")

            Dim NewNotes As New NoteBox(New XmlNotes(item)) With {.ContextMenuStrip = NoteMenu}
            DispPanel.Controls.Add(NewNotes)
        Next item
    End Sub
    Private Sub NoteMenu_Opening() Handles NoteMenu.Opening
        ' Remove is enabled only when the menu opened on a box rather than on the panel itself.
        If Not TypeOf NoteMenu.SourceControl Is FlowLayoutPanel Then
            NoteSub.Enabled = True
        Else
            NoteSub.Enabled = False
        End If
    End Sub
    Private Sub NoteAdd_Click() Handles NoteAdd.Click
        ' The element is created in the character's document so the append succeeds, and XmlNotes
        ' then fills the empty element.
        Dim NewElement = Form1.Current_Character.CharXml.CreateElement("item")
        NotesXml.AppendChild(NewElement)
        Dim NewBox As New NoteBox(New XmlNotes(NewElement)) With {.ContextMenuStrip = NoteMenu}
        DispPanel.Controls.Add(NewBox)

        ' Simulates a click on the new box's button as soon as the box is shown.
        NewBox.Box_button.PerformClick()
    End Sub
    Public Sub NoteSub_Click() Handles NoteSub.Click
        ' TryCast gives Nothing when the source control is not a NoteBox, so Remove then does
        ' nothing.
        Dim Tbox = TryCast(NoteMenu.SourceControl, NoteBox)
        If Not Tbox Is Nothing Then
            DispPanel.Controls.Remove(Tbox)
            NotesXml.RemoveChild(Tbox.BoxInfo.xmldoc)
            Tbox.Dispose()
        End If
    End Sub
    Public Shared Sub EndReorder(sender As Object, e As MouseEventArgs)
        ' Unless the left button is released after a drag past FeatureSystem's threshold, only
        ' layout is resumed and the order stays as it was.
        If e.Button <> MouseButtons.Left Or FeatureSystem.isReordering = False Then
            Form1.Flow_NotesDisp.ResumeLayout()
            Exit Sub
        End If
        Dim S_List = Form1.Flow_NotesDisp.Controls.OfType(Of NoteBox).ToList
        ' Sorting on Top places the dropped box by its height on the panel: a box dropped at Top
        ' 130 lands between boxes at 100 and 160. The panel and then the XML are rebuilt in that
        ' order.
        S_List = (From box In S_List Order By box.Top).ToList

        Form1.Flow_NotesDisp.Controls.Clear()
        Form1.Flow_NotesDisp.Controls.AddRange(S_List.ToArray)

        NoteXml_Refresh(S_List)

        Form1.Flow_NotesDisp.ResumeLayout()
        FeatureSystem.Box_to_reorder = Nothing
        FeatureSystem.isReordering = False
    End Sub
    Private Shared Sub NoteXml_Refresh(xlist As List(Of NoteBox))
        ' RemoveAll also strips the notes element's attributes before the items are appended back
        ' in display order.
        NotesXml.RemoveAll()
        xlist.ForEach(Sub(x) NotesXml.AppendChild(x.BoxInfo.xmldoc))
    End Sub
End Class
Public Class XmlNotes
    Inherits Xmlinfo
    Sub New(xinfo As XmlElement)
        MyBase.New(xinfo)
        ' Seeds only childless elements, giving them a blank name, empty short and long children
        ' and origin set to Nothing. BoxName and Xml_Long throw if the name or long child is
        ' missing.
        If xinfo.ChildNodes.Count = 0 Then

            Dim xml_name = Form1.Current_Character.CharXml.CreateElement("name")
            Dim xml_short = Form1.Current_Character.CharXml.CreateElement("short")
            Dim xml_long = Form1.Current_Character.CharXml.CreateElement("long")


            xml_name.InnerText = ""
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
End Class
