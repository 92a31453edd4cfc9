' Wraps XmlElement nodes of a character document in typed objects. Xmlinfo only holds the element.
' XmlBox maps the element's name, long and prep children and its colcode attribute to properties.
' It also exposes the damages, marmor and effects children as lazily cached wrappers that point
' back to the box through ParentNode. New groups come from the factory methods, which build
' detached elements in Form1's current character document; assigning one to the matching property
' appends it to this box.
Imports System.Drawing
Imports System.Xml

Public Class Xmlinfo
    Public xmldoc As XmlElement
    Public Sub New(xinfo As XmlElement)
        xmldoc = xinfo
    End Sub

End Class

Public Class XmlBox
    Inherits Xmlinfo
    ''' <summary>
    ''' Caches for the child wrappers; Nothing means the child is not loaded yet or does not exist.
    ''' </summary>
    Private _armorinfo As XmlArmor = Nothing
    Private _effectinfo As XmlEffectGroup = Nothing
    Public _damageinfo As XmlDamageGroup = Nothing

    ''' <summary>
    ''' Overridable, so derived boxes can report their own type; the base value is "BaseBox".
    ''' </summary>
    Public Overridable Property BoxType As String = "BaseBox"
    Public Sub New(xinfo As XmlElement)
        MyBase.New(xinfo)
    End Sub

    Public Property BoxName As String
        Get
            ' The text properties read and write the first child element of that name and expect
            ' that child to exist, since SelectSingleNode returns Nothing otherwise.
            Return xmldoc.SelectSingleNode("name").InnerText
        End Get
        Set(newname As String)
            xmldoc.SelectSingleNode("name").InnerText = newname
        End Set
    End Property

    Public Property BoxCol As Color
        Get
            ' The colour lives as a signed ARGB integer in the colcode attribute, so opaque white
            ' is -1. Gray's ARGB is passed as the fallback argument for a missing attribute.
            Return Color.FromArgb(StringToInteger_Test(xmldoc.GetAttribute("colcode"), Color.Gray.ToArgb))
        End Get
        Set(xval As Color)
            ' ToArgb is written as its decimal text, which the getter parses back.
            xmldoc.SetAttribute("colcode", xval.ToArgb)
        End Set
    End Property
    Public Property Xml_Long As String
        Get
            Return xmldoc.SelectSingleNode("long").InnerText
        End Get
        Set(xlong As String)
            xmldoc.SelectSingleNode("long").InnerText = xlong
        End Set
    End Property

    Public Property prepAs As String
        Get
            Return xmldoc.SelectSingleNode("prep").InnerText
        End Get
        Set(xval As String)
            xmldoc.SelectSingleNode("prep").InnerText = xval
        End Set
    End Property

    Public Property DamageInfo As XmlDamageGroup
        Get
            ' The wrapper is built once from the damages child and then reused. A missing child
            ' returns Nothing without caching, so a child appended later is still found.
            If _damageinfo IsNot Nothing Then
                Return _damageinfo
            Else
                Dim xdinfo = xmldoc.SelectSingleNode("damages")
                If xdinfo Is Nothing Then
                    Return Nothing
                End If
                _damageinfo = NewDamageGroup(xdinfo)

                Return _damageinfo
            End If
        End Get
        Set(value As XmlDamageGroup)
            ' Reading DamageInfo here loads the cache from an existing child, so the second test
            ' also sees a group present only in the XML. A group is attached only when none
            ' exists, and assigning one while a group exists changes nothing.
            If DamageInfo Is Nothing And value IsNot Nothing Then
                ' The element must belong to the same document, which NewDamageGroup ensures by
                ' creating it in the character document.
                xmldoc.AppendChild(value.xmldoc)
                _damageinfo = NewDamageGroup(value.xmldoc)
            ElseIf value Is Nothing And _damageinfo IsNot Nothing Then
                xmldoc.RemoveChild(DamageInfo.xmldoc)
                _damageinfo = Nothing
            End If
        End Set
    End Property

    Public Property ArmorInfo As XmlArmor
        Get
            If _armorinfo IsNot Nothing Then
                Return _armorinfo
            Else
                Dim xdinfo = xmldoc.SelectSingleNode("marmor")
                If xdinfo Is Nothing Then
                    Return Nothing
                End If
                _armorinfo = New XmlArmor(xdinfo) With {.ParentNode = Me}

                Return _armorinfo
            End If
        End Get
        Set(value As XmlArmor)
            ' Beyond attach and detach, armor accepts assignment over an existing one by copying
            ' the four values onto the current wrapper. After an attach, the same copy runs onto
            ' the freshly wrapped element.
            If ArmorInfo Is Nothing And value IsNot Nothing Then
                xmldoc.AppendChild(value.xmldoc)
                _armorinfo = New XmlArmor(value.xmldoc) With {.ParentNode = Me}
            ElseIf value Is Nothing And _armorinfo IsNot Nothing Then
                xmldoc.RemoveChild(ArmorInfo.xmldoc)
                _armorinfo = Nothing
                Return
            ElseIf _armorinfo Is Nothing Then
                ' Assigning Nothing when no armor exists does nothing.
                Return
            End If
            ArmorInfo.BaseAC = value.BaseAC
            ArmorInfo.ACtype = value.ACtype
            ArmorInfo.isEquipped = value.isEquipped
            ArmorInfo.ACMod = value.ACMod
        End Set

    End Property
    ''' <summary>
    ''' Overridable, so subclasses can return their own group wrapper. Given no node, it creates a
    ''' detached damages element, which joins the box only when the result is assigned to
    ''' DamageInfo.
    ''' </summary>
    Public Overridable Function NewDamageGroup(Optional xnode As XmlElement = Nothing) As XmlDamageGroup
        If xnode Is Nothing Then
            xnode = Form1.Current_Character.CharXml.CreateElement("damages")
        End If
        Return New XmlDamageGroup(xnode) With {.ParentNode = Me}
    End Function
    Public Function NewArmor() As XmlArmor
        Dim xnode = Form1.Current_Character.CharXml.CreateElement("marmor")
        Return New XmlArmor(xnode) With {.ParentNode = Me}
    End Function

    Public Property EffectInfo As XmlEffectGroup
        Get
            If _effectinfo IsNot Nothing Then
                Return _effectinfo
            Else
                Dim xdinfo = xmldoc.SelectSingleNode("effects")
                If xdinfo Is Nothing Then
                    Return Nothing
                End If
                _effectinfo = New XmlEffectGroup(xdinfo) With {.ParentNode = Me}

                Return _effectinfo
            End If
        End Get
        Set(value As XmlEffectGroup)
            If EffectInfo Is Nothing And value IsNot Nothing Then
                xmldoc.AppendChild(value.xmldoc)
                _effectinfo = New XmlEffectGroup(value.xmldoc) With {.ParentNode = Me}
            ElseIf value Is Nothing And _effectinfo IsNot Nothing Then
                xmldoc.RemoveChild(EffectInfo.xmldoc)
                _effectinfo = Nothing
            End If
        End Set
    End Property

    ''' <summary>
    ''' Creates a detached effects element; assigning the result to EffectInfo attaches it.
    ''' </summary>
    Public Function NewEffectGroup() As XmlEffectGroup
        Dim xnode = Form1.Current_Character.CharXml.CreateElement("effects")
        Return New XmlEffectGroup(xnode) With {.ParentNode = Me}
    End Function

End Class
