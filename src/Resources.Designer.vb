'------------------------------------------------------------------------------
' The project's resources (Resources.resx): the Armor, Shield and Misc pictures
' and the spell name lists and libraries in Resources\*.txt. Reached as
' My.Resources.X and as My.Resources.Resources.X.
'------------------------------------------------------------------------------
Namespace My.Resources
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("DND_HP.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Armor() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Armor"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Misc() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Misc"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Shield() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Shield"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _1stspell_lib() As String
            Get
                Return ResourceManager.GetString("_1stspell_lib")
            End Get
        End Property

        Friend ReadOnly Property _1stspella() As String
            Get
                Return ResourceManager.GetString("_1stspella")
            End Get
        End Property

        Friend ReadOnly Property _1stspellh() As String
            Get
                Return ResourceManager.GetString("_1stspellh")
            End Get
        End Property

        Friend ReadOnly Property _2ndspell_lib() As String
            Get
                Return ResourceManager.GetString("_2ndspell_lib")
            End Get
        End Property

        Friend ReadOnly Property _2ndspella() As String
            Get
                Return ResourceManager.GetString("_2ndspella")
            End Get
        End Property

        Friend ReadOnly Property _2ndspellh() As String
            Get
                Return ResourceManager.GetString("_2ndspellh")
            End Get
        End Property

        Friend ReadOnly Property _3rdspell_lib() As String
            Get
                Return ResourceManager.GetString("_3rdspell_lib")
            End Get
        End Property

        Friend ReadOnly Property _3rdspella() As String
            Get
                Return ResourceManager.GetString("_3rdspella")
            End Get
        End Property

        Friend ReadOnly Property _3rdspellh() As String
            Get
                Return ResourceManager.GetString("_3rdspellh")
            End Get
        End Property

        Friend ReadOnly Property _4thspell_lib() As String
            Get
                Return ResourceManager.GetString("_4thspell_lib")
            End Get
        End Property

        Friend ReadOnly Property _4thspella() As String
            Get
                Return ResourceManager.GetString("_4thspella")
            End Get
        End Property

        Friend ReadOnly Property _5thspell_lib() As String
            Get
                Return ResourceManager.GetString("_5thspell_lib")
            End Get
        End Property

        Friend ReadOnly Property _5thspella() As String
            Get
                Return ResourceManager.GetString("_5thspella")
            End Get
        End Property

        Friend ReadOnly Property _5thspellh() As String
            Get
                Return ResourceManager.GetString("_5thspellh")
            End Get
        End Property

        Friend ReadOnly Property _6thspell_lib() As String
            Get
                Return ResourceManager.GetString("_6thspell_lib")
            End Get
        End Property

        Friend ReadOnly Property _6thspella() As String
            Get
                Return ResourceManager.GetString("_6thspella")
            End Get
        End Property

        Friend ReadOnly Property _7thspell_lib() As String
            Get
                Return ResourceManager.GetString("_7thspell_lib")
            End Get
        End Property

        Friend ReadOnly Property _7thspella() As String
            Get
                Return ResourceManager.GetString("_7thspella")
            End Get
        End Property

        Friend ReadOnly Property _8thspell_lib() As String
            Get
                Return ResourceManager.GetString("_8thspell_lib")
            End Get
        End Property

        Friend ReadOnly Property _8thspella() As String
            Get
                Return ResourceManager.GetString("_8thspella")
            End Get
        End Property

        Friend ReadOnly Property _9thspell_lib() As String
            Get
                Return ResourceManager.GetString("_9thspell_lib")
            End Get
        End Property

        Friend ReadOnly Property _9thspella() As String
            Get
                Return ResourceManager.GetString("_9thspella")
            End Get
        End Property

        Friend ReadOnly Property artificer_1st() As String
            Get
                Return ResourceManager.GetString("artificer_1st")
            End Get
        End Property

        Friend ReadOnly Property artificer_2nd() As String
            Get
                Return ResourceManager.GetString("artificer_2nd")
            End Get
        End Property

        Friend ReadOnly Property artificer_3rd() As String
            Get
                Return ResourceManager.GetString("artificer_3rd")
            End Get
        End Property

        Friend ReadOnly Property artificer_4th() As String
            Get
                Return ResourceManager.GetString("artificer_4th")
            End Get
        End Property

        Friend ReadOnly Property artificer_5th() As String
            Get
                Return ResourceManager.GetString("artificer_5th")
            End Get
        End Property

        Friend ReadOnly Property artificer_cantrip() As String
            Get
                Return ResourceManager.GetString("artificer_cantrip")
            End Get
        End Property

        Friend ReadOnly Property bard_1st() As String
            Get
                Return ResourceManager.GetString("bard_1st")
            End Get
        End Property

        Friend ReadOnly Property bard_2nd() As String
            Get
                Return ResourceManager.GetString("bard_2nd")
            End Get
        End Property

        Friend ReadOnly Property bard_3rd() As String
            Get
                Return ResourceManager.GetString("bard_3rd")
            End Get
        End Property

        Friend ReadOnly Property bard_4th() As String
            Get
                Return ResourceManager.GetString("bard_4th")
            End Get
        End Property

        Friend ReadOnly Property bard_5th() As String
            Get
                Return ResourceManager.GetString("bard_5th")
            End Get
        End Property

        Friend ReadOnly Property bard_6th() As String
            Get
                Return ResourceManager.GetString("bard_6th")
            End Get
        End Property

        Friend ReadOnly Property bard_7th() As String
            Get
                Return ResourceManager.GetString("bard_7th")
            End Get
        End Property

        Friend ReadOnly Property bard_8th() As String
            Get
                Return ResourceManager.GetString("bard_8th")
            End Get
        End Property

        Friend ReadOnly Property bard_9th() As String
            Get
                Return ResourceManager.GetString("bard_9th")
            End Get
        End Property

        Friend ReadOnly Property bard_cantrips() As String
            Get
                Return ResourceManager.GetString("bard_cantrips")
            End Get
        End Property

        Friend ReadOnly Property cantrips() As String
            Get
                Return ResourceManager.GetString("cantrips")
            End Get
        End Property

        Friend ReadOnly Property cantrips_lib() As String
            Get
                Return ResourceManager.GetString("cantrips_lib")
            End Get
        End Property

        Friend ReadOnly Property cleric_1st() As String
            Get
                Return ResourceManager.GetString("cleric_1st")
            End Get
        End Property

        Friend ReadOnly Property cleric_2nd() As String
            Get
                Return ResourceManager.GetString("cleric_2nd")
            End Get
        End Property

        Friend ReadOnly Property cleric_3rd() As String
            Get
                Return ResourceManager.GetString("cleric_3rd")
            End Get
        End Property

        Friend ReadOnly Property cleric_4th() As String
            Get
                Return ResourceManager.GetString("cleric_4th")
            End Get
        End Property

        Friend ReadOnly Property cleric_5th() As String
            Get
                Return ResourceManager.GetString("cleric_5th")
            End Get
        End Property

        Friend ReadOnly Property cleric_6th() As String
            Get
                Return ResourceManager.GetString("cleric_6th")
            End Get
        End Property

        Friend ReadOnly Property cleric_7th() As String
            Get
                Return ResourceManager.GetString("cleric_7th")
            End Get
        End Property

        Friend ReadOnly Property cleric_8th() As String
            Get
                Return ResourceManager.GetString("cleric_8th")
            End Get
        End Property

        Friend ReadOnly Property cleric_9th() As String
            Get
                Return ResourceManager.GetString("cleric_9th")
            End Get
        End Property

        Friend ReadOnly Property cleric_cantrip() As String
            Get
                Return ResourceManager.GetString("cleric_cantrip")
            End Get
        End Property

        Friend ReadOnly Property druid_1st() As String
            Get
                Return ResourceManager.GetString("druid_1st")
            End Get
        End Property

        Friend ReadOnly Property druid_2nd() As String
            Get
                Return ResourceManager.GetString("druid_2nd")
            End Get
        End Property

        Friend ReadOnly Property druid_3rd() As String
            Get
                Return ResourceManager.GetString("druid_3rd")
            End Get
        End Property

        Friend ReadOnly Property druid_4th() As String
            Get
                Return ResourceManager.GetString("druid_4th")
            End Get
        End Property

        Friend ReadOnly Property druid_5th() As String
            Get
                Return ResourceManager.GetString("druid_5th")
            End Get
        End Property

        Friend ReadOnly Property druid_6th() As String
            Get
                Return ResourceManager.GetString("druid_6th")
            End Get
        End Property

        Friend ReadOnly Property druid_7th() As String
            Get
                Return ResourceManager.GetString("druid_7th")
            End Get
        End Property

        Friend ReadOnly Property druid_8th() As String
            Get
                Return ResourceManager.GetString("druid_8th")
            End Get
        End Property

        Friend ReadOnly Property druid_9th() As String
            Get
                Return ResourceManager.GetString("druid_9th")
            End Get
        End Property

        Friend ReadOnly Property druid_cantrip() As String
            Get
                Return ResourceManager.GetString("druid_cantrip")
            End Get
        End Property

        Friend ReadOnly Property paladin_1st() As String
            Get
                Return ResourceManager.GetString("paladin_1st")
            End Get
        End Property

        Friend ReadOnly Property paladin_2nd() As String
            Get
                Return ResourceManager.GetString("paladin_2nd")
            End Get
        End Property

        Friend ReadOnly Property paladin_3rd() As String
            Get
                Return ResourceManager.GetString("paladin_3rd")
            End Get
        End Property

        Friend ReadOnly Property paladin_4th() As String
            Get
                Return ResourceManager.GetString("paladin_4th")
            End Get
        End Property

        Friend ReadOnly Property paladin_5th() As String
            Get
                Return ResourceManager.GetString("paladin_5th")
            End Get
        End Property

        Friend ReadOnly Property ranger_1st() As String
            Get
                Return ResourceManager.GetString("ranger_1st")
            End Get
        End Property

        Friend ReadOnly Property ranger_2nd() As String
            Get
                Return ResourceManager.GetString("ranger_2nd")
            End Get
        End Property

        Friend ReadOnly Property ranger_3rd() As String
            Get
                Return ResourceManager.GetString("ranger_3rd")
            End Get
        End Property

        Friend ReadOnly Property ranger_4th() As String
            Get
                Return ResourceManager.GetString("ranger_4th")
            End Get
        End Property

        Friend ReadOnly Property ranger_5th() As String
            Get
                Return ResourceManager.GetString("ranger_5th")
            End Get
        End Property

        Friend ReadOnly Property sorcerer_1st() As String
            Get
                Return ResourceManager.GetString("sorcerer_1st")
            End Get
        End Property

        Friend ReadOnly Property sorcerer_2nda() As String
            Get
                Return ResourceManager.GetString("sorcerer_2nda")
            End Get
        End Property

        Friend ReadOnly Property sorcerer_2ndb() As String
            Get
                Return ResourceManager.GetString("sorcerer_2ndb")
            End Get
        End Property

        Friend ReadOnly Property sorcerer_3rd() As String
            Get
                Return ResourceManager.GetString("sorcerer_3rd")
            End Get
        End Property

        Friend ReadOnly Property sorcerer_4th() As String
            Get
                Return ResourceManager.GetString("sorcerer_4th")
            End Get
        End Property

        Friend ReadOnly Property sorcerer_5th() As String
            Get
                Return ResourceManager.GetString("sorcerer_5th")
            End Get
        End Property

        Friend ReadOnly Property sorcerer_6th() As String
            Get
                Return ResourceManager.GetString("sorcerer_6th")
            End Get
        End Property

        Friend ReadOnly Property sorcerer_7th() As String
            Get
                Return ResourceManager.GetString("sorcerer_7th")
            End Get
        End Property

        Friend ReadOnly Property sorcerer_8th() As String
            Get
                Return ResourceManager.GetString("sorcerer_8th")
            End Get
        End Property

        Friend ReadOnly Property sorcerer_9th() As String
            Get
                Return ResourceManager.GetString("sorcerer_9th")
            End Get
        End Property

        Friend ReadOnly Property sorcerer_cantrip() As String
            Get
                Return ResourceManager.GetString("sorcerer_cantrip")
            End Get
        End Property

        Friend ReadOnly Property warlock_1st() As String
            Get
                Return ResourceManager.GetString("warlock_1st")
            End Get
        End Property

        Friend ReadOnly Property warlock_2nd() As String
            Get
                Return ResourceManager.GetString("warlock_2nd")
            End Get
        End Property

        Friend ReadOnly Property warlock_3rd() As String
            Get
                Return ResourceManager.GetString("warlock_3rd")
            End Get
        End Property

        Friend ReadOnly Property warlock_4th() As String
            Get
                Return ResourceManager.GetString("warlock_4th")
            End Get
        End Property

        Friend ReadOnly Property warlock_5th() As String
            Get
                Return ResourceManager.GetString("warlock_5th")
            End Get
        End Property

        Friend ReadOnly Property warlock_6th() As String
            Get
                Return ResourceManager.GetString("warlock_6th")
            End Get
        End Property

        Friend ReadOnly Property warlock_7th() As String
            Get
                Return ResourceManager.GetString("warlock_7th")
            End Get
        End Property

        Friend ReadOnly Property warlock_8th() As String
            Get
                Return ResourceManager.GetString("warlock_8th")
            End Get
        End Property

        Friend ReadOnly Property warlock_9th() As String
            Get
                Return ResourceManager.GetString("warlock_9th")
            End Get
        End Property

        Friend ReadOnly Property warlock_cantrip() As String
            Get
                Return ResourceManager.GetString("warlock_cantrip")
            End Get
        End Property

        Friend ReadOnly Property wizard_1st() As String
            Get
                Return ResourceManager.GetString("wizard_1st")
            End Get
        End Property

        Friend ReadOnly Property wizard_2nda() As String
            Get
                Return ResourceManager.GetString("wizard_2nda")
            End Get
        End Property

        Friend ReadOnly Property wizard_2ndb() As String
            Get
                Return ResourceManager.GetString("wizard_2ndb")
            End Get
        End Property

        Friend ReadOnly Property wizard_3rda() As String
            Get
                Return ResourceManager.GetString("wizard_3rda")
            End Get
        End Property

        Friend ReadOnly Property wizard_3rdb() As String
            Get
                Return ResourceManager.GetString("wizard_3rdb")
            End Get
        End Property

        Friend ReadOnly Property wizard_4th() As String
            Get
                Return ResourceManager.GetString("wizard_4th")
            End Get
        End Property

        Friend ReadOnly Property wizard_5th() As String
            Get
                Return ResourceManager.GetString("wizard_5th")
            End Get
        End Property

        Friend ReadOnly Property wizard_6th() As String
            Get
                Return ResourceManager.GetString("wizard_6th")
            End Get
        End Property

        Friend ReadOnly Property wizard_7th() As String
            Get
                Return ResourceManager.GetString("wizard_7th")
            End Get
        End Property

        Friend ReadOnly Property wizard_8th() As String
            Get
                Return ResourceManager.GetString("wizard_8th")
            End Get
        End Property

        Friend ReadOnly Property wizard_9th() As String
            Get
                Return ResourceManager.GetString("wizard_9th")
            End Get
        End Property

        Friend ReadOnly Property wizard_cantrip() As String
            Get
                Return ResourceManager.GetString("wizard_cantrip")
            End Get
        End Property

    End Module
End Namespace
