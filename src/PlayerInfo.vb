''' <summary>
''' Parses "label:value" lines of a character file into hit point, armour class and miscellaneous
''' stat fields. HPInfo seeds InfoReader's dictionary with its known labels and field defaults, lets
''' Read_fromFileString overwrite matching entries, then copies them back into its fields.
''' MiscStatInfo keeps every labelled line as text and derives the proficiency bonus from a prompted
''' level when the file lacks one.
''' </summary>
Public Class PlayerInfo
    Public Class HPInfo
        Inherits InfoReader

        Public now_hp As String = ""
        Public max_hp As String = ""
        Public temp_hp As Integer = 0
        Public base_ac As Integer = 0
        Public extra_ac As Integer = 0

        Public Sub New(arr_string As List(Of String))
            ' Keys are the labels that precede the colon in file lines; a label absent from the
            ' file leaves its field's default in place.
            dict_filetoinfo = New Dictionary(Of String, Object) From {{"AC_val", base_ac}, {"AC_extra", extra_ac}, {"Currhp", now_hp}, {"Maxhp", max_hp}, {"Temphp", temp_hp}}
            Read_fromFileString(arr_string)
            ' The dictionary holds copies of the fields, so the values read are copied back.
            base_ac = dict_filetoinfo("AC_val")
            extra_ac = dict_filetoinfo("AC_extra")
            now_hp = dict_filetoinfo("Currhp")
            max_hp = dict_filetoinfo("Maxhp")
            ' Read values arrive as strings, so the Integer fields are converted here and
            ' non-numeric AC or temp HP text throws, while now_hp and max_hp keep the raw text.
            temp_hp = dict_filetoinfo("Temphp")
        End Sub
    End Class
    Public Class CoinInfo
        Inherits InfoReader

        Public val_cp As Integer = 0
        Public val_sp As Integer = 0
        Public val_gp As Integer = 0
        Public val_pp As Integer = 0
    End Class

    Public Class MiscStatInfo
        ''' <summary>
        ''' Maps each line's label to the text between its first and second colon; the proficiency
        ''' bonus is stored here as text too.
        ''' </summary>
        Public dict_miscstat As New Dictionary(Of String, String)

        Public Sub New(arr_string As List(Of String))
            Dim arr_filestring As String()
            For Each S As String In arr_string
                arr_filestring = S.Split(":")
                ' Text after a second colon is dropped, a line without a colon (such as a blank
                ' line) is skipped, and a repeated key makes Add throw.
                If arr_filestring.Length > 1 Then dict_miscstat.Add(arr_filestring(0), arr_filestring(1))
            Next
        End Sub

        Public Property Proficiency As Integer
            Get
                If dict_miscstat.Keys.Contains("Prof. Bonus") Then
                    Return dict_miscstat.Item("Prof. Bonus")
                Else
                    Dim level As Integer
                    ' An empty or non-numeric answer, as on Cancel, counts as the prompt's level 1.
                    If Not Integer.TryParse(InputBox("What is the character's level", "Proficiency Calculator", 1), level) Then level = 1
                    Dim holder As Integer
                    ' Level 5 gives 5 / 4 = 1.25, ceiling 2, bonus 3; level 4 gives bonus 2.
                    holder = 1 + Math.Ceiling(level / 4)
                    ' Storing the result means later reads return it without prompting again.
                    dict_miscstat.Add("Prof. Bonus", holder)
                    Return dict_miscstat.Item("Prof. Bonus")
                End If
            End Get
            Set(value As Integer)
                If Not dict_miscstat.Keys.Contains("Prof. Bonus") Then
                    dict_miscstat.Add("Prof. Bonus", value)
                End If
                dict_miscstat.Item("Prof. Bonus") = value
            End Set
        End Property

    End Class

    Public Class InfoReader 'reads the information from the file lines
        ''' <summary>
        ''' A derived class must fill this with its labels before calling Read_fromFileString.
        ''' </summary>
        Public dict_filetoinfo As Dictionary(Of String, Object)
        Public Sub Read_fromFileString(arr_string As List(Of String))
            Dim arr_filestring As String()
            For Each S As String In arr_string
                arr_filestring = S.Split(":")
                ' Lines whose label isn't already a key are ignored, so only preset labels are
                ' read.
                If dict_filetoinfo.Keys.Contains(arr_filestring(0)) Then
                    dict_filetoinfo.Item(arr_filestring(0)) = arr_filestring(1)
                End If
            Next
        End Sub
    End Class

End Class
