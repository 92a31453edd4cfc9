''' <summary>
''' Shared helpers that turn text into integers or colours, falling back to a default and warning
''' the user in a message box on bad input. A further helper reads an XML attribute and adds the
''' attribute empty when it is missing.
''' </summary>
Public Class Management
    Public Shared Sub Tally_GoldHPExtraAC()
        For i = 0 To Form1.PlayerStat(4).Count - 1
            Dim xname As String = Form1.PlayerStat(4).Keys(i)


        Next

    End Sub
    Public Shared Function StringToInteger_Test(ByVal xstring As String, ByVal xdefault As Integer) As Integer
        ' Nothing or empty text returns the default silently. Only unparsable text shows a
        ' warning.
        If xstring Is Nothing Or String.IsNullOrEmpty(xstring) Then
            Return xdefault
        Else
            Dim outval As Integer
            ' For example, "12" gives 12, while "abc" shows the warning and returns xdefault.
            If Not Integer.TryParse(xstring, outval) Then
                MessageBox.Show($"Error in Integer Input. Please Check: {xstring}")
                outval = xdefault
            End If

            Return outval
        End If
    End Function


    Public Shared Function StringToColor_Test(ByVal xstring As String, ByVal xdefault As Color) As Color
        If xstring Is Nothing Or String.IsNullOrEmpty(xstring) Then
            Return xdefault
        Else

            Try
                ' The text must be a whole ARGB integer. For example, "-16777216" is 0xFF000000,
                ' which is opaque black.
                xdefault = Color.FromArgb(CInt(xstring))
            Catch ex As Exception
                MessageBox.Show($"Error in Integer Input. Please Check: {xstring}")

            End Try
            Return xdefault
        End If
    End Function


    Public Shared Function Attribute_Checker(xnode As Xml.XmlElement, xattrib As String) As String
        If xnode.HasAttribute(xattrib) Then
            Return xnode.GetAttribute(xattrib)
        Else
            ' Missing attributes are added to the element with an empty value, so the node itself
            ' changes and later reads find the attribute.
            xnode.SetAttribute(xattrib, "")
            Return ""
        End If
    End Function



End Class
