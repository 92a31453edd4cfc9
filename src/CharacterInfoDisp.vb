''' <summary>
''' Shows and edits one character stored in an XML document. The constructor wraps the root element
''' in XmlCharInfo, loads the token image onto Form1, and wraps the combat, adventuring and
''' spellslots children in XmlResourceGroup objects. Read_Character copies the name, class,
''' background and level into the controls. Once isReady becomes True, the same Char_ properties
''' write the controls back into the XML instead. Three ResourceColorEdit controls are built over
''' the groups, and their ColorChanged events reset a Form1 system only when that system shows this
''' character's group. XmlResourceGroup and XmlResource read and write element attributes directly,
''' so every change lands in the shared document.
''' </summary>
Public Class CharacterInfoDisp


    ''' <summary>
    ''' Every wrapper below edits this document in place, and NewResource creates new res elements
    ''' through Form1.Current_Character.CharXml. AppendChild only accepts nodes created by the same
    ''' document, so that must be this one.
    ''' </summary>
    Public CharXml As Xml.XmlDocument
    Public CharInfo As XmlCharInfo
    ''' <summary>
    ''' Decides which way every Char_ property copies data. It becomes True only after
    ''' Read_Character and Create_ColorEdit have run.
    ''' </summary>
    Public isReady As Boolean = False
    ''' <summary>
    ''' Limits the level warning to one showing for each instance.
    ''' </summary>
    Dim firstChange As Boolean = True

    Public WithEvents CombatEdit As ResourceColorEdit
    Public WithEvents AdventureEdit As ResourceColorEdit
    Public WithEvents SpellSlotEdit As ResourceColorEdit

    Public ResCombatInfo As XmlResourceGroup
    Public ResAdventureInfo As XmlResourceGroup
    Public ResSpellSlotInfo As XmlResourceGroup

    Public Sub New(ByVal xinfo As Xml.XmlDocument)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CharXml = xinfo
        CharInfo = New XmlCharInfo(xinfo.DocumentElement)

        ' A missing image file or a missing token element raises an exception that is dropped
        ' here, so the token image is left as it was. The file is copied and closed, and the
        ' image it replaces is disposed.
        Try
            Using tokenfile = Bitmap.FromFile(CharInfo.Xml_CharImage)
                Dim replaced = Form1.PBox_CharToken.BackgroundImage
                Form1.PBox_CharToken.BackgroundImage = New Bitmap(tokenfile)
                replaced?.Dispose()
            End Using
        Catch ex As Exception

        End Try

        ' The groups are kept as fields so RecolorSys can compare them by reference with the group
        ' each Form1 system currently holds.
        ResCombatInfo = New XmlResourceGroup(CharXml.DocumentElement.SelectSingleNode("combat"))
        ResAdventureInfo = New XmlResourceGroup(CharXml.DocumentElement.SelectSingleNode("adventuring"))
        ResSpellSlotInfo = New XmlResourceGroup(CharXml.DocumentElement.SelectSingleNode("spellslots"))

        ' This order matters. Read_Character must run while isReady is still False; run later, its
        ' self-assignments would write the controls into the XML instead of loading them.
        Read_Character()
        Create_ColorEdit()
        isReady = True

    End Sub

    'XML READ
    Sub Read_Character()
        ' Each self-assignment copies one value: before isReady the getter reads the XML and the
        ' setter fills the control. After isReady the same line saves the control back to the XML;
        ' Form1.SaveAdv_Click calls this before saving.
        Char_Name = Char_Name
        Char_Class = Char_Class
        Char_Bkg = Char_Bkg
        Char_Level = Char_Level

        ' Only the first word of the name is shown, so "Ana Bell" becomes "Ana". Splitting an
        ' empty name still yields one element, so index 0 exists.
        Form1.Label_CharNameDets.Text = Char_Name.Split(" ")(0) &
            vbNewLine & "Level " & Char_Level &
            vbNewLine & Char_Class

    End Sub

    Sub Create_ColorEdit()

        ' These Text values are also the keys RecolorSys switches on, so renaming one means
        ' changing the matching Case too.
        CombatEdit = New ResourceColorEdit(ResCombatInfo) With {.Text = "Combat"}
        AdventureEdit = New ResourceColorEdit(ResAdventureInfo) With {.Text = "Adventure"}
        SpellSlotEdit = New ResourceColorEdit(ResSpellSlotInfo) With {.Text = "SpellSlot"}
        Flow_resDisp.Controls.Add(CombatEdit)
        Flow_resDisp.Controls.Add(AdventureEdit)
        Flow_resDisp.Controls.Add(SpellSlotEdit)
        AddHandler CombatEdit.ColorChanged, AddressOf RecolorSys
        AddHandler AdventureEdit.ColorChanged, AddressOf RecolorSys
        AddHandler SpellSlotEdit.ColorChanged, AddressOf RecolorSys

    End Sub

    ''' <summary>
    ''' The Is test compares object identity. A system is reset only while it displays this
    ''' character's group object, not an equal-looking group from another character.
    ''' </summary>
    Sub RecolorSys(ByVal sender As Object)
        Dim colorEdit = DirectCast(sender, ResourceColorEdit)

        Select Case colorEdit.Text
            Case "Combat"
                If Form1.ResCbtSys.SysInfo Is ResCombatInfo Then
                    Form1.ResCbtSys.SysReset()
                End If

            Case "Adventure"
                If Form1.ResAdvSys.SysInfo Is ResAdventureInfo Then
                    Form1.ResAdvSys.SysReset()
                End If

            Case "SpellSlot"
                If Form1.SpellCastSys.SysInfo Is ResSpellSlotInfo Then
                    Form1.SpellCastSys.SysReset()
                End If

        End Select

    End Sub

    Public Property Char_Name As String
        Get
            If Not isReady Then Return CharInfo.Xml_CharName
            Return Text_charName.Text
        End Get
        Set(value As String)
            If isReady Then
                CharInfo.Xml_CharName = value
            Else
                Text_charName.Text = value
            End If
        End Set
    End Property

    Public Property Char_Class As String
        Get
            If Not isReady Then Return CharInfo.Xml_CharClass
            Return Text_charClass.Text
        End Get
        Set(value As String)
            If isReady Then
                CharInfo.Xml_CharClass = value
            Else
                Text_charClass.Text = value
            End If
        End Set
    End Property

    Public Property Char_Bkg As String
        Get
            If Not isReady Then Return CharInfo.Xml_CharBkg
            Return Text_charBkg.Text
        End Get
        Set(value As String)
            If isReady Then
                CharInfo.Xml_CharBkg = value
            Else
                Text_charBkg.Text = value
            End If
        End Set
    End Property

    Public Property Char_Level As Integer
        Get
            Return If(isReady, Val_PlayerLevel.Value,
                    CharInfo.Xml_CharLevel)
        End Get
        Set(value As Integer)
            If isReady Then
                CharInfo.Xml_CharLevel = value
            Else
                Val_PlayerLevel.Value = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Level 1 gives Floor(0/4)+2 = 2, level 5 gives Floor(4/4)+2 = 3, and level 17 gives 6. With
    ''' no declared type it returns Object, holding the Double from Math.Floor.
    ''' </summary>
    Public ReadOnly Property Proficiency
        Get
            Return Math.Floor((Char_Level - 1) / 4) + 2
        End Get
    End Property

    Private Sub Val_PlayerLevel_ValueChanged(sender As Object, e As EventArgs) Handles Val_PlayerLevel.ValueChanged
        ' Read_Character sets the level while isReady is False, so loading raises no message.
        ' After that the message appears only the first time the user changes the level.
        If isReady AndAlso firstChange Then
            MessageBox.Show("Level changes will only reflect after a restart.")
            firstChange = False
        End If
    End Sub


End Class

#Region "Xml_Info_Classes"
Public Class XmlCharInfo
    Inherits Xmlinfo
    Public Sub New(xinfo As Xml.XmlElement)
        MyBase.New(xinfo)
    End Sub

    Public Property Xml_CharName As String
        Get
            Return xmldoc.GetAttribute("name")
        End Get
        Set(value As String)
            xmldoc.SetAttribute("name", value)
        End Set
    End Property

    Public Property Xml_CharClass As String
        Get
            Return xmldoc.GetAttribute("class")
        End Get
        Set(value As String)
            xmldoc.SetAttribute("class", value)
        End Set
    End Property

    Public Property Xml_CharBkg As String
        Get
            Return xmldoc.GetAttribute("bkg")
        End Get
        Set(value As String)
            xmldoc.SetAttribute("bkg", value)
        End Set
    End Property

    Public Property Xml_CharLevel As Integer
        Get
            Return StringToInteger_Test(xmldoc.GetAttribute("level"), 1)
        End Get
        Set(value As Integer)
            ' The Integer is converted implicitly to its decimal text, so level 5 is stored as
            ' "5".
            xmldoc.SetAttribute("level", value)
        End Set
    End Property

    Public Property Xml_CharImage As String
        Get
            ' DirectCast passes Nothing through when there is no token child, and the GetAttribute
            ' call then throws. The setter fails the same way.
            Return DirectCast(xmldoc.SelectSingleNode("token"), Xml.XmlElement).GetAttribute("link")
        End Get
        Set(value As String)
            DirectCast(xmldoc.SelectSingleNode("token"), Xml.XmlElement).SetAttribute("link", value)
        End Set
    End Property
End Class

Public Class XmlResourceGroup
    Inherits Xmlinfo
    ''' <summary>
    ''' A lazily built cache of wrappers for the res children. After it is built, res elements added
    ''' to the XML by any means other than AddResource will not appear in it.
    ''' </summary>
    Public _list_resource As List(Of XmlResource)

    Public Sub New(xinfo As Xml.XmlElement)
        MyBase.New(xinfo)
    End Sub

    Default Public Property ResColor(ByVal key As String) As Color
        Get
            Return StringToColor_Test(xmldoc.GetAttribute(key), Color.Black)
        End Get

        Set(value As Color)
            ' The colour is stored as its signed ARGB integer text, so opaque red is saved as
            ' -65536. The getter reads the same attribute back, with black as the fallback.
            xmldoc.SetAttribute(key, value.ToArgb)
        End Set
    End Property

    Public ReadOnly Property List_Resource As List(Of XmlResource)
        Get
            ' The list is built only once. Later calls return the same instance, so changes made
            ' through AddResource and RemoveResource stay visible.
            If _list_resource IsNot Nothing Then Return _list_resource
            Dim newls As New List(Of XmlResource)
            For Each x As Xml.XmlElement In xmldoc.SelectNodes("res")
                ' Each wrapper gets a back-reference to this group.
                newls.Add(New XmlResource(x) With {.ParentNode = Me})
            Next
            _list_resource = newls
            Return _list_resource
        End Get
    End Property

    Public Function NewResource() As XmlResource
        ' The element is created but not attached, and it stays outside the tree until AddResource
        ' appends it. All six attributes start out present, with only the name non-empty.
        Dim newElem = Form1.Current_Character.CharXml.CreateElement("res")
        newElem.SetAttribute("name", "New Item")
        newElem.SetAttribute("info", "")
        newElem.SetAttribute("count", "")
        newElem.SetAttribute("used", "")
        newElem.SetAttribute("extra", "")
        newElem.SetAttribute("extraused", "")
        Return New XmlResource(newElem) With {.ParentNode = Me}
    End Function

    Public Sub AddResource(xres As XmlResource)
        ' The list and the XML are updated together, so the cached list keeps matching the res
        ' children.
        List_Resource.Add(xres)
        xmldoc.AppendChild(xres.xmldoc)
    End Sub

    Public Sub RemoveResource(xres As XmlResource)
        ' List.Remove just returns False when the item is absent, but RemoveChild throws
        ' ArgumentException when the element is not a child of this group.
        List_Resource.Remove(xres)
        xmldoc.RemoveChild(xres.xmldoc)
    End Sub
End Class

Public Class XmlResource
    Inherits Xmlinfo
    ''' <summary>
    ''' Set by XmlResourceGroup when it builds or creates the wrapper. It stays Nothing for wrappers
    ''' constructed any other way.
    ''' </summary>
    Public ParentNode As XmlResourceGroup

    Public Sub New(xinfo As Xml.XmlElement)
        MyBase.New(xinfo)
    End Sub

    Public Property ResourceName As String
        Get
            Return xmldoc.GetAttribute("name")
        End Get
        Set(value As String)
            xmldoc.SetAttribute("name", value)
        End Set
    End Property

    Public Property ResourceInfo As String
        Get
            Return xmldoc.GetAttribute("info")
        End Get
        Set(value As String)
            xmldoc.SetAttribute("info", value)
        End Set
    End Property

    Public Property Count As Integer
        Get
            ' The four counters are stored as decimal text attributes. Each getter converts its
            ' attribute through StringToInteger_Test with 0 as the second argument.
            Return StringToInteger_Test(xmldoc.GetAttribute("count"), 0)
        End Get
        Set(value As Integer)
            xmldoc.SetAttribute("count", value.ToString)
        End Set
    End Property

    Public Property Used As Integer
        Get
            Return StringToInteger_Test(xmldoc.GetAttribute("used"), 0)
        End Get
        Set(value As Integer)
            xmldoc.SetAttribute("used", value.ToString)
        End Set
    End Property

    Public Property Extra As Integer
        Get
            Return StringToInteger_Test(xmldoc.GetAttribute("extra"), 0)
        End Get
        Set(value As Integer)
            xmldoc.SetAttribute("extra", value.ToString)
        End Set
    End Property

    Public Property ExtraUsed As Integer
        Get
            Return StringToInteger_Test(xmldoc.GetAttribute("extraused"), 0)
        End Get
        Set(value As Integer)
            xmldoc.SetAttribute("extraused", value.ToString)
        End Set
    End Property
End Class
#End Region
