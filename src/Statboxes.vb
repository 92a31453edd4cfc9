' Keeps stat entries in XML and shows each one as a small editable panel. XmlStatGroup holds a
' list of XmlStat wrappers, one per "stat" child element, and keeps that list and the XML children
' in step when stats are added or removed. Each XmlStat reads and writes its element's name
' attribute and text. StatBox binds one XmlStat to a label and a text box: it copies the values in
' on creation and pushes every text edit back to the XML.
Imports System.Xml

Public Class XmlStatGroup : Inherits Xmlinfo

    Public Sub New(xinfo As XmlElement)
        MyBase.New(xinfo)
    End Sub
    ''' <summary>
    ''' This field is filled on the first read of List_Stat and then reused. Stat elements added to
    ''' the XML directly after that point do not appear in the list.
    ''' </summary>
    Public _list_stat As List(Of XmlStat)
    Public ReadOnly Property List_Stat As List(Of XmlStat)
        Get
            If _list_stat IsNot Nothing Then
                Return _list_stat
            Else
                Dim ynewList As New List(Of XmlStat)
                ' The relative XPath matches only direct "stat" children. Each wrapper gets this
                ' group as ParentNode so that it can remove itself later.
                For Each x As XmlElement In xmldoc.SelectNodes("stat")
                    ynewList.Add(New XmlStat(x) With {.ParentNode = Me})
                Next
                _list_stat = ynewList
                Return _list_stat
            End If
        End Get
    End Property


    Function NewStat() As XmlStat
        ' The element is created by the current character's document but is not attached to it. It
        ' enters the XML only when passed to AddStat.
        Dim xnewelem As XmlElement = Form1.Current_Character.CharXml.CreateElement("stat")
        xnewelem.SetAttribute("name", "New Item")
        Return New XmlStat(xnewelem) With {.ParentNode = Me}
    End Function

    Sub AddStat(xstat As XmlStat)
        ' Reading List_Stat first builds the cached list, if needed, before the element is
        ' appended. Without this order, a list built afterwards would already contain the new
        ' stat, and it would then be added a second time.
        List_Stat.Add(xstat)
        Me.xmldoc.AppendChild(xstat.xmldoc)
    End Sub

    Sub RemoveStat(xstat As XmlStat)
        List_Stat.Remove(xstat)
        ' The element must be a direct child of this group's element, which holds for stats
        ' created by NewStat and added through AddStat.
        Me.xmldoc.RemoveChild(xstat.xmldoc)
    End Sub
End Class

Public Class XmlStat : Inherits Xmlinfo

    Public ParentNode As XmlStatGroup
    Public Sub New(xinfo As XmlElement)
        MyBase.New(xinfo)
    End Sub

    Public Property StatName As String
        Get
            Return xmldoc.GetAttribute("name")
        End Get
        Set(value As String)
            xmldoc.SetAttribute("name", value)
        End Set
    End Property
    Public Property StatInfo As String
        Get
            Return xmldoc.InnerText
        End Get
        Set(value As String)
            xmldoc.InnerText = value
        End Set
    End Property
End Class

Public Class StatBox : Inherits System.Windows.Forms.Panel
    Public BoxInfo As XmlStat
    Public BoxGrab As Label
    Public Label_StatName As Label
    Public Property StatName As String
        Get
            Return Label_StatName.Text
        End Get
        Set(value As String)
            Label_StatName.Text = value
        End Set
    End Property
    Public Text_StatInfo As System.Windows.Forms.TextBox
    Public Property StatInfo As String
        Get
            Return Text_StatInfo.Text
        End Get
        Set(value As String)
            Text_StatInfo.Text = value
        End Set
    End Property
    Public isReady As Boolean = False

    Public Sub New(xinfo As XmlStat)
        BoxInfo = xinfo

        ' Each box is 48% of the stat flow panel's width, so two fit side by side. The label takes
        ' 75% of the box and the text box the other 25%. For example, a 400-pixel panel gives a
        ' 192-pixel box with a 144-pixel label and a 48-pixel text box.
        Me.Width = Form1.Flow_CharStat.Width * 0.48
        Me.Height = 22
        Me.Padding = New Padding(0)
        Me.Margin = New Padding(0)
        Label_StatName = New Label With {.Name = "Label_StatName", _
            .Text = "Stat", _
            .Size = New Size(Me.Width * 0.75, Me.Height - 2), _
            .TextAlign = System.Drawing.ContentAlignment.MiddleRight, _
            .Location = New System.Drawing.Point(0, 0)
            }
        Text_StatInfo = New System.Windows.Forms.TextBox With {.Name = "Text_StatInfo",
            .Text = "",
            .Size = New Size(Me.Width * 0.25, Me.Height - 2),
            .TextAlign = System.Windows.Forms.HorizontalAlignment.Center,
            .Location = New System.Drawing.Point(Label_StatName.Right, 2)
            }

        BoxGrab = New Label With {.Text = "", .Size = New Size(4, 20), .BackColor = System.Drawing.Color.Gray}
        BoxGrab.Location = New Drawing.Point(2, 2)

        Me.Controls.Add(Label_StatName)
        Me.Controls.Add(Text_StatInfo)
        Me.Controls.Add(BoxGrab)
        ' The grip strip overlaps the name label, which also starts at the left edge, so it is
        ' brought to the front to stay visible.
        BoxGrab.BringToFront()

        AddHandler BoxGrab.MouseEnter, Sub() Flick_Move()
        AddHandler BoxGrab.MouseLeave, Sub() Flick_Cursor()
        ' This handler is attached before ReadInfo runs, so loading the text also writes it back
        ' to the XmlStat once.
        AddHandler Text_StatInfo.TextChanged, Sub() UpdateInfo()

        ReadInfo()
        isReady = True

    End Sub

    Sub ReadInfo()
        StatName = BoxInfo.StatName
        StatInfo = BoxInfo.StatInfo
    End Sub

    Sub UpdateInfo()
        BoxInfo.StatInfo = StatInfo
    End Sub

    Private Sub Flick_Move()
        BoxGrab.Cursor = Cursors.SizeAll
    End Sub
    Private Sub Flick_Cursor()
        BoxGrab.Cursor = Cursors.Default
    End Sub

    Sub Stat_Remove()
        ' The box must already sit in a container, because Parent is used here. The stat is
        ' removed from both the group list and the XML before the panel is disposed.
        Me.Parent.Controls.Remove(Me)
        BoxInfo.ParentNode.RemoveStat(BoxInfo)
        Me.Dispose()
    End Sub
End Class
