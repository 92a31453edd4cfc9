' Wraps elements of the current character's XML document in typed objects. It covers items with an
' optional armor entry, armor AC values and mod caps, effect and damage groups with their entries,
' and spells, plus a colour picker helper. Every property reads and writes its element's
' attributes and children directly, so the XML is the only store of values. New elements come from
' Form1.Current_Character.CharXml and stay detached until an Add method or setter appends them.
' Group classes build their wrapper lists lazily on first read, so edits should go through their
' Add and Remove methods to keep list and XML in step.
Imports System.Xml

Public Class XmlItem
    Inherits XmlBox
    Public Overrides Property BoxType As String = "ItemBox"
    '/special stuff for armor object, maybe all items can have armor, but only one actually is laid out? so need to define a single armor element
    Public PArmor As XmlArmor = Nothing
    Public Sub New(xinfo As Xml.XmlElement)
        MyBase.New(xinfo)

        ' SelectSingleNode means only the first parmor child is wrapped if several exist.
        If xinfo.SelectSingleNode("parmor") IsNot Nothing Then PArmor = New XmlArmor(xinfo.SelectSingleNode("parmor")) With {.ParentNode = Me}
    End Sub
    Public Sub Create_PArmor()
        ' The element is created from the character document so it can be appended to this item's
        ' node; an element from a different XmlDocument would make AppendChild throw.
        Dim newXml = Form1.Current_Character.CharXml.CreateElement("parmor")
        newXml.SetAttribute("type", "")
        newXml.SetAttribute("ac", "0")
        newXml.SetAttribute("equipped", "F")
        ' No existing parmor is checked for, so call Remove_PArmor first when one exists; on
        ' reload the constructor only wraps the first one.
        xmldoc.AppendChild(newXml)
        PArmor = New XmlArmor(newXml) With {.ParentNode = Me}
    End Sub
    Public Sub Remove_PArmor()
        PArmor = Nothing
        ' Only the first parmor child is removed; the wrapper is cleared even if no element was
        ' found.
        If xmldoc.SelectSingleNode("parmor") IsNot Nothing Then
            xmldoc.RemoveChild(xmldoc.SelectSingleNode("parmor"))
        End If
    End Sub
End Class
Public Class XmlArmor
    Inherits Xmlinfo
    Public ParentNode As XmlBox = Nothing
    Public Sub New(xinfo As XmlElement)
        MyBase.New(xinfo)
    End Sub

    Public Property BaseAC As Integer
        Get
            ' Passes 0 as the fallback argument for a missing or empty ac attribute.
            Return StringToInteger_Test(xmldoc.GetAttribute("ac"), 0)
        End Get
        Set(value As Integer)
            xmldoc.SetAttribute("ac", value)
        End Set
    End Property

    Public Property ACtype As String
        Get
            Return xmldoc.GetAttribute("type")
        End Get
        Set(value As String)
            xmldoc.SetAttribute("type", value)
        End Set
    End Property

    Public Property isEquipped As Boolean
        Get
            ' Only the exact string "T" reads as equipped; "F", empty or any other text reads as
            ' False.
            Select Case xmldoc.GetAttribute("equipped")
                Case Is = "T"
                    Return True
                Case Else
                    Return False
            End Select
        End Get
        Set(value As Boolean)
            If xmldoc.GetAttribute("equipped") IsNot Nothing Then xmldoc.SetAttribute("equipped", If(value, "T", "F"))
        End Set
    End Property

    Public Property ACMod As Dictionary(Of String, Integer)
        Get
            ' A fresh dictionary is built on every read, so changing the returned dictionary does
            ' not touch the XML; assign it back through the setter. Each mod element gives key =
            ' its text and value = its max attribute, with 99 as fallback, so <mod
            ' max="2">dex</mod> gives dex→2 and max="" gives dex→99. Two mod elements with the
            ' same text make Dictionary.Add throw.
            Dim _TK_ACMod As New Dictionary(Of String, Integer)
            For Each inode As XmlElement In xmldoc.SelectNodes("mod")
                _TK_ACMod.Add(inode.InnerText, StringToInteger_Test(inode.GetAttribute("max"), 99))
            Next
            Return _TK_ACMod
        End Get
        Set(value As Dictionary(Of String, Integer))
            UpdateXml_ACMod(value)
        End Set
    End Property
    ''' <summary>
    ''' Makes the mod children match the dictionary: names already present get their max updated,
    ''' names not in the dictionary lose their element, and names left over are appended. The
    ''' caller's dictionary is emptied of matched keys as a side effect. Example: XML holds dex and
    ''' str, dictionary is {dex:2, wis:0} → dex gets max="2", str is removed, wis is appended with
    ''' max="".
    ''' </summary>
    Public Sub UpdateXml_ACMod(dict_modMax As Dictionary(Of String, Integer))
        For Each inode As XmlElement In xmldoc.SelectNodes("mod")
            If dict_modMax.Keys.Contains(inode.InnerText) Then
                Dim modMax = dict_modMax(inode.InnerText)
                ' A cap of 0 is stored as an empty string, which the ACMod getter reads back as
                ' 99.
                inode.SetAttribute("max", If(modMax = 0, "", modMax.ToString))
                ' Removing the matched key leaves only the names that still need new elements for
                ' the second loop.
                dict_modMax.Remove(inode.InnerText)
            Else
                xmldoc.RemoveChild(inode)
            End If
        Next
        ' /include the other thing just add new nodes
        For Each Node In dict_modMax
            Dim newMod As XmlElement = Form1.Current_Character.CharXml.CreateElement("mod")
            newMod.InnerText = Node.Key
            newMod.SetAttribute("max", If(Node.Value = 0, "", Node.Value.ToString))
            xmldoc.AppendChild(newMod)
        Next
    End Sub

    Public ReadOnly Property ACString As String
        Get
            ' The base AC goes first, converted to text. Example: BaseAC 11 with mods dex→99 and
            ' wis→2 gives "11+DEX+WIS (Max2)"; a 99 cap prints no Max suffix.
            Dim acmod_loc As New List(Of String) From {BaseAC}
            For Each amod In ACMod
                acmod_loc.Add(String.Format("{0}{1}", amod.Key.ToUpper, If(amod.Value = 99, "", String.Format(" (Max{0})", amod.Value))))
            Next
            Return String.Join("+", acmod_loc)
        End Get
    End Property
    Public ReadOnly Property DynamicAC As Func(Of Integer)
        Get
            ' With no mods, BaseAC is re-read from the XML on each call of the returned function.
            If ACMod.Count = 0 Then Return Function() BaseAC

            Dim TK_Dynamic As New List(Of Func(Of Integer))
            For Each amod In ACMod
                ' VB gives each For Each iteration its own amod, so every lambda keeps its own
                ' name and cap. The mods and caps are fixed when the property is read, while
                ' GetMod and BaseAC are read again on each invoke.
                Dim TK_AC = Function() Math.Min(Form1.GetMod(amod.Key), amod.Value)
                TK_Dynamic.Add(TK_AC)
            Next
            ' Example: BaseAC 12 with dex capped at 2 and GetMod("dex") returning 4 gives 12 +
            ' min(4, 2) = 14.
            Return Function() BaseAC + TK_Dynamic.Sum(Function(x) x.Invoke)
        End Get
    End Property

    Public ReadOnly Property CurrentAC As Integer
        Get
            ' Same sum as DynamicAC, but worked out once now. Example: BaseAC 10 and dex with cap
            ' 99, GetMod returning 3, gives 13.
            If ACMod.Count = 0 Then Return BaseAC

            Dim TK_mod As Integer = 0
            For Each amod In ACMod
                Dim modname = amod.Key
                Dim modmax = amod.Value
                TK_mod += Math.Min(Form1.GetMod(modname), modmax)
            Next
            Return BaseAC + TK_mod
        End Get
    End Property
End Class
Public Class XmlEffectGroup
    Inherits Xmlinfo
    Public ParentNode As XmlBox = Nothing
    Private _list_effect As List(Of XmlEffect) = Nothing
    Public Sub New(xinfo As XmlElement)
        MyBase.New(xinfo)
    End Sub
    Public ReadOnly Property List_effect As List(Of XmlEffect)
        Get
            ' The list is built once from the effect children. Later XML changes made outside
            ' AddEffect and RemoveEffect are not reflected in it.
            If _list_effect IsNot Nothing Then Return _list_effect
            Dim TK_list As New List(Of XmlEffect)
            For Each x As XmlElement In xmldoc.SelectNodes("effect")
                TK_list.Add(New XmlEffect(x) With {.ParentNode = Me})
            Next
            _list_effect = TK_list
            Return _list_effect
        End Get
    End Property

    Public Function NewEffect() As XmlEffect
        Dim NewEff As XmlElement = Form1.Current_Character.CharXml.CreateElement("effect")
        ' The number is the group element's current child count, so a group with two effects names
        ' the next one "New Effect 2". The element is returned detached; pass the result to
        ' AddEffect to store it.
        NewEff.SetAttribute("title", String.Format("New Effect {0}", xmldoc.ChildNodes.Count))
        NewEff.InnerText = "Effect Description"
        Return New XmlEffect(NewEff) With {.ParentNode = Me}
    End Function

    Public Sub AddEffect(xeffect As XmlEffect)
        ' Reading List_effect first forces the cache to load from the XML before the append.
        ' Appending first would make a fresh cache contain the new effect, and the Add would then
        ' list it twice.
        List_effect.Add(xeffect)
        xmldoc.AppendChild(xeffect.xmldoc)
    End Sub

    Public Sub RemoveEffect(xeffect As XmlEffect)
        List_effect.Remove(xeffect)
        ' The effect's element must be a direct child of this group, or RemoveChild throws.
        xmldoc.RemoveChild(xeffect.xmldoc)
    End Sub
End Class
Public Class XmlEffect
    Inherits Xmlinfo
    Public ParentNode As XmlEffectGroup = Nothing
    Public Sub New(xinfo As XmlElement)
        MyBase.New(xinfo)
    End Sub
    Public Property Xml_Title As String
        Get
            Return xmldoc.GetAttribute("title")
        End Get
        Set(value As String)
            xmldoc.SetAttribute("title", value)
        End Set
    End Property
    Public Property Xml_EffectText As String
        Get
            Return xmldoc.InnerText
        End Get
        Set(value As String)
            xmldoc.InnerText = value
        End Set
    End Property
End Class
Public Class XmlDamageGroup
    Inherits Xmlinfo
    Public ParentNode As XmlBox = Nothing
    ''' <summary>
    ''' Filled by Create_NewList on first read of List_damage; calling Create_NewList again discards
    ''' the old wrappers.
    ''' </summary>
    Public _list_damage As List(Of XmlDamage) = Nothing
    Public Sub New(xinfo As XmlElement)
        MyBase.New(xinfo)
    End Sub
    Public ReadOnly Property List_damage As List(Of XmlDamage)
        Get
            If _list_damage IsNot Nothing Then Return _list_damage
            Create_NewList()
            Return _list_damage
        End Get
    End Property

    ''' <summary>
    ''' Subclasses override this factory so Create_NewList and NewDamage yield their own damage
    ''' type, such as XmlSpellDamage.
    ''' </summary>
    Protected Overridable Function CreateDamageInstance(xml As XmlElement) As XmlDamage
        Return New XmlDamage(xml) With {.ParentNode = Me}
    End Function

    Public Overridable Sub Create_NewList()
        Dim TK_list As New List(Of XmlDamage)
        For Each x As XmlElement In xmldoc.SelectNodes("damage")
            TK_list.Add(CreateDamageInstance(x))
        Next
        _list_damage = TK_list
    End Sub

    Public Overridable Function NewDamage() As XmlDamage
        ' Creates the tohit, basedice and extradmg children that the XmlDamage properties look up
        ' with SelectSingleNode. The element is returned detached until AddDamage is called.
        Dim newelem = Form1.Current_Character.CharXml.CreateElement("damage")
        newelem.SetAttribute("description", "")
        newelem.SetAttribute("type", "")
        Dim tohit = Form1.Current_Character.CharXml.CreateElement("tohit")
        newelem.AppendChild(tohit)
        tohit.SetAttribute("type", "Spell Attack")
        tohit.SetAttribute("mod", "")

        Dim basedice = Form1.Current_Character.CharXml.CreateElement("basedice")
        newelem.AppendChild(basedice)

        Dim extra = Form1.Current_Character.CharXml.CreateElement("extradmg")
        newelem.AppendChild(extra)
        extra.SetAttribute("mod", "")
        Return CreateDamageInstance(newelem)
    End Function

    Public Sub AddDamage(xdamage As XmlDamage)
        ' Touches the cached list before appending, for the same reason as AddEffect: so a first
        ' load cannot pick up the new element and then add it again.
        List_damage.Add(xdamage)
        xmldoc.AppendChild(xdamage.xmldoc)
    End Sub

    Public Sub RemoveDamage(xdamage As XmlDamage)
        List_damage.Remove(xdamage)
        xmldoc.RemoveChild(xdamage.xmldoc)
    End Sub

End Class
Public Class XmlSpellDamageGroup
    Inherits XmlDamageGroup
    Public Sub New(xinfo As XmlElement)
        MyBase.New(xinfo)
    End Sub

    Public ReadOnly Property isCantrip As Boolean
        Get
            ' Requires ParentNode to be an XmlSpell; compares its level text with "0".
            Return CType(ParentNode, XmlSpell).Xml_level = "0"
        End Get
    End Property

    Protected Overrides Function CreateDamageInstance(xml As XmlElement) As XmlDamage
        Return New XmlSpellDamage(xml) With {.ParentNode = Me}
    End Function

    ''' <summary>
    ''' Beyond the base layout, adds prof on tohit, type and savehalf on basedice and a scaling
    ''' child, which the spell damage properties and Xml_scaling read.
    ''' </summary>
    Public Overrides Function NewDamage() As XmlDamage
        Dim newelem = Form1.Current_Character.CharXml.CreateElement("damage")
        newelem.SetAttribute("description", "New Damage")
        Dim tohit = Form1.Current_Character.CharXml.CreateElement("tohit")
        newelem.AppendChild(tohit)
        tohit.SetAttribute("type", "Spell Attack")
        tohit.SetAttribute("mod", "")
        tohit.SetAttribute("prof", "")

        Dim basedice = Form1.Current_Character.CharXml.CreateElement("basedice")
        basedice.SetAttribute("type", "")
        basedice.SetAttribute("savehalf", "")
        newelem.AppendChild(basedice)

        Dim extra = Form1.Current_Character.CharXml.CreateElement("extradmg")
        newelem.AppendChild(extra)
        extra.SetAttribute("mod", "")

        Dim scaling = Form1.Current_Character.CharXml.CreateElement("scaling")
        newelem.AppendChild(scaling)
        Return CreateDamageInstance(newelem)
    End Function
End Class
Public Class XmlDamage
    Inherits Xmlinfo
    Public ParentNode As XmlDamageGroup = Nothing
    Public Sub New(xinfo As XmlElement)
        MyBase.New(xinfo)
    End Sub

    Public Property Xml_tohitflat As String
        Get
            ' Throws when there is no tohit child. The text is read with 0 as fallback, and the
            ' number is converted back to a String for the property.
            Return StringToInteger_Test(xmldoc.SelectSingleNode("tohit").InnerText, 0)
        End Get
        Set(value As String)
            xmldoc.SelectSingleNode("tohit").InnerText = value
        End Set
    End Property
    Public Property Xml_tohittype As String
        Get
            Return CType(xmldoc.SelectSingleNode("tohit"), XmlElement).GetAttribute("type")
        End Get
        Set(value As String)
            CType(xmldoc.SelectSingleNode("tohit"), XmlElement).SetAttribute("type", value)
        End Set
    End Property
    Public Property Xml_tohitmod As String
        Get
            Return CType(xmldoc.SelectSingleNode("tohit"), XmlElement).GetAttribute("mod")
        End Get
        Set(value As String)
            CType(xmldoc.SelectSingleNode("tohit"), XmlElement).SetAttribute("mod", value)
        End Set
    End Property
    Public Property Xml_tohitProf As Boolean
        Get
            ' Only "T" counts as proficient; the setter always writes "T" or "F".
            Return CType(xmldoc.SelectSingleNode("tohit"), XmlElement).GetAttribute("prof") = "T"
        End Get
        Set(value As Boolean)
            CType(xmldoc.SelectSingleNode("tohit"), XmlElement).SetAttribute("prof", If(value, "T", "F"))
        End Set
    End Property
    Public Property Xml_basedice As String
        Get
            ' Unlike the other accessors, this one works without its child element: a read returns
            ' an empty string and a write is ignored.
            Dim basedice As XmlNode = xmldoc.SelectSingleNode("basedice")
            If basedice IsNot Nothing Then Return basedice.InnerText
            Return ""
        End Get
        Set(value As String)
            Dim basedice As XmlNode = xmldoc.SelectSingleNode("basedice")
            If basedice IsNot Nothing Then
                basedice.InnerText = value
            End If
        End Set
    End Property
    Public Property Xml_extraflatdmg As String
        Get
            ' Reads the text of extradmg with 0 as fallback; a missing extradmg child throws.
            Return StringToInteger_Test(xmldoc.SelectSingleNode("extradmg").InnerText, 0)
        End Get
        Set(value As String)
            xmldoc.SelectSingleNode("extradmg").InnerText = value
        End Set
    End Property
    Public Property Xml_extramoddmg As String
        Get
            Return CType(xmldoc.SelectSingleNode("extradmg"), XmlElement).GetAttribute("mod")
        End Get
        Set(value As String)
            CType(xmldoc.SelectSingleNode("extradmg"), XmlElement).SetAttribute("mod", value)
        End Set
    End Property
    Public Property Xml_damageType As String
        Get
            Return CType(xmldoc.SelectSingleNode("basedice"), XmlElement).GetAttribute("type")
        End Get
        Set(value As String)
            CType(xmldoc.SelectSingleNode("basedice"), XmlElement).SetAttribute("type", value)
        End Set
    End Property
    Public Property Xml_damageSaveHalf As Boolean
        Get
            ' Only "T" counts; the flag lives on basedice next to the damage type.
            Return CType(xmldoc.SelectSingleNode("basedice"), XmlElement).GetAttribute("savehalf") = "T"
        End Get
        Set(value As Boolean)
            CType(xmldoc.SelectSingleNode("basedice"), XmlElement).SetAttribute("savehalf", If(value, "T", "F"))
        End Set
    End Property
    'additional datas that i need for display and crit charts
    Public Property Xml_diceDescription As String
        Get
            Return xmldoc.GetAttribute("description")
        End Get
        Set(value As String)
            xmldoc.SetAttribute("description", value)
        End Set
    End Property
End Class
Public Class XmlSpellDamage
    Inherits XmlDamage
    Public Sub New(xinfo As XmlElement)
        MyBase.New(xinfo)
    End Sub

    Public Property Xml_scaling As String
        Get
            ' Requires the scaling child, which only XmlSpellDamageGroup.NewDamage creates.
            Return xmldoc.SelectSingleNode("scaling").InnerText
        End Get
        Set(value As String)
            xmldoc.SelectSingleNode("scaling").InnerText = value
        End Set
    End Property
End Class
Public Class XmlSpell
    Inherits XmlBox
#Region "properties"
    Public Overrides Property BoxType As String = "SpellBox"
    ''' <summary>
    ''' Hides the base DamageInfo and caches the wrapper in _damageinfo. It returns Nothing when the
    ''' spell has no damages child.
    ''' </summary>
    Public Shadows Property DamageInfo As XmlSpellDamageGroup
        Get
            If _damageinfo IsNot Nothing Then Return CType(_damageinfo, XmlSpellDamageGroup)
            Dim xnode = xmldoc.SelectSingleNode("damages")
            If xnode Is Nothing Then Return Nothing
            _damageinfo = New XmlSpellDamageGroup(xnode) With {.ParentNode = Me}
            Return CType(_damageinfo, XmlSpellDamageGroup)
        End Get
        Set(value As XmlSpellDamageGroup)
            ' The assigned object is only a signal: a non-Nothing value when none exists appends a
            ' new empty damages element and discards the value. Nothing removes the existing one.
            ' If both are present, nothing changes.
            If DamageInfo Is Nothing And value Is Nothing Then Return
            If DamageInfo Is Nothing Then
                Dim newchild = Form1.Current_Character.CharXml.CreateElement("damages")
                xmldoc.AppendChild(newchild)
                _damageinfo = New XmlSpellDamageGroup(newchild) With {.ParentNode = Me}
            ElseIf value Is Nothing Then
                xmldoc.RemoveChild(DamageInfo.xmldoc)
                _damageinfo = Nothing
            End If
        End Set
    End Property
    Public Property Xml_Component As String
        Get
            Return Attribute_Checker(xmldoc.SelectSingleNode("cast"), "component")
        End Get
        Set(value As String)
            ' The setters need an existing cast child and throw without one.
            CType(xmldoc.SelectSingleNode("cast"), XmlElement).SetAttribute("component", value)
        End Set
    End Property
    Public Property Xml_Duration As String
        Get
            Return Attribute_Checker(xmldoc.SelectSingleNode("cast"), "duration")
        End Get
        Set(value As String)
            CType(xmldoc.SelectSingleNode("cast"), XmlElement).SetAttribute("duration", value)
        End Set
    End Property
    Public Property Xml_Concentration As Boolean
        Get
            Return Attribute_Checker(xmldoc.SelectSingleNode("cast"), "concentration") = "T"
        End Get
        Set(value As Boolean)
            CType(xmldoc.SelectSingleNode("cast"), XmlElement).SetAttribute("concentration", If(value, "T", "F"))
        End Set
    End Property
    Public Property Xml_CastInfo As String
        Get
            Return xmldoc.SelectSingleNode("cast").InnerText
        End Get
        Set(value As String)
            xmldoc.SelectSingleNode("cast").InnerText = value
        End Set
    End Property
#End Region
    Public Sub New(xinfo As XmlElement)
        MyBase.New(xinfo)
    End Sub
    Public Overrides Function NewDamageGroup(Optional xnode As XmlElement = Nothing) As XmlDamageGroup
        ' Unlike the DamageInfo setter, this only creates the element; it is not appended to the
        ' spell.
        If xnode Is Nothing Then xnode = Form1.Current_Character.CharXml.CreateElement("damages")
        Return New XmlSpellDamageGroup(xnode) With {.ParentNode = Me}
    End Function
    Public Property Xml_level As String
        Get
            ' Passes 1 as the fallback, so a spell with no level attribute is not treated as a
            ' cantrip. The number is converted back to text, which is why isCantrip compares with
            ' "0".
            Return StringToInteger_Test(xmldoc.GetAttribute("level"), 1)
        End Get
        Set(value As String)
            xmldoc.SetAttribute("level", value)
        End Set
    End Property
    Public Property Xml_CastTime As String
        Get
            Return xmldoc.GetAttribute("casttime")
        End Get
        Set(value As String)
            xmldoc.SetAttribute("casttime", value)
        End Set
    End Property
    Public ReadOnly Property isCantrip As Boolean
        Get
            Return Xml_level = "0"
        End Get
    End Property
End Class
Public Class MyColorDialogue
    ''' <summary>
    ''' Colours held in Win32 integer form. The list object comes from the caller, and the one added
    ''' colour goes into it, until a confirmed dialog replaces this field with a new list.
    ''' </summary>
    Private SheetCols As List(Of Integer)
    Public Sub New(xlist As List(Of Integer))
        SheetCols = xlist
    End Sub
    Public Function AskInput(Optional xcol As Color? = Nothing) As Color
        ' 16777215 is the Win32 value of white, matching the Color.White default below.
        Dim targetCol As Integer = 16777215
        If xcol.HasValue Then
            targetCol = ColorTranslator.ToWin32(xcol.Value)
        Else
            xcol = Color.White
        End If

        ' Before the dialog opens, the current colour is added to the caller's list so it appears
        ' as a custom colour. The dialog holds 16 custom colours, so it gets the first 16.
        If SheetCols.Contains(targetCol) = False Then SheetCols.Add(targetCol)
        Dim colorDialog As New ColorDialog With {.CustomColors = SheetCols.Take(16).ToArray, .Color = xcol.Value}
        If colorDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' White entries are dropped, so unused white slots don't pile up in the list. Only
            ' this object's field gets the new list; the caller's list keeps its old contents.
            SheetCols = colorDialog.CustomColors.Where(Function(value) value <> 16777215).ToList
            Return colorDialog.Color
        Else
            ' On cancel the starting colour is returned, which is white when none was given.
            Return xcol.Value
        End If
    End Function
End Class
