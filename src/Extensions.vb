' Scans the Extensions folder under the startup directory for XML instruction files. For each file
' whose instruction type is "Equipment Extension", it loads the named assembly by reflection,
' creates the named type and invokes the named method with the main form's DataPage, SaveAdv and
' Statfile. XMLNode_checker reads each instruction field and turns a missing child into an empty
' string, so one check can test whether an instruction is complete.
Imports System.Reflection
Imports System.Xml

Public Class Extensions
    Public Shared Sub Extension_load()
        If System.IO.Directory.Exists(Application.StartupPath & "\Extensions") Then
            ' Only *.xml files directly in the folder are read. A file without an instruction
            ' element stops the loop, so no file after it is loaded.
            For Each xfile In System.IO.Directory.GetFiles(Application.StartupPath & "\Extensions", "*.xml")

                Dim xDoc = New XmlDocument
                Dim xstring As String = System.IO.File.ReadAllText(xfile)
                xDoc.LoadXml(xstring)
                Dim xroot As XmlNode = xDoc.DocumentElement
                Dim xinstruction As XmlNode = Nothing
                Try
                    xinstruction = xroot.SelectSingleNode("instruction")
                Catch ex As Exception
                    MessageBox.Show("No instruction level found in xml file " & xfile & ", ensure correct formatting")
                    Exit For
                End Try
                If xinstruction Is Nothing Then
                    MessageBox.Show("No instruction level found in xml file " & xfile & ", ensure correct formatting")
                    Exit For
                End If
                ' Files with any other type, or with no type element, are skipped without a
                ' message.
                If Not xinstruction.SelectSingleNode("type") Is Nothing AndAlso xinstruction.SelectSingleNode("type").InnerText = "Equipment Extension" Then
                    Dim xdllPath As String = XMLNode_checker(xinstruction, "dllpath")
                    Dim xNamespace As String = XMLNode_checker(xinstruction, "namespace")
                    Dim xmethod As String = XMLNode_checker(xinstruction, "method")

                    ' If dllpath, namespace or method is empty or missing, the whole load ends, so
                    ' no later file is processed.
                    If xdllPath = "" Or xmethod = "" Or xNamespace = "" Then
                        MessageBox.Show("Instruction incomplete in xml file " & xfile & ", ensure correct formatting")
                        Exit Sub
                    End If
                    ' dllpath is appended to the startup path with no separator, so it must start
                    ' with a backslash, e.g. "\Extensions\Gear.dll". namespace must be the full
                    ' type name, and the type needs a public parameterless constructor.
                    Dim xtype As Type = System.Reflection.Assembly.LoadFrom(Application.StartupPath & xdllPath).GetType(xNamespace)
                    Dim xinstance As Object = Activator.CreateInstance(xtype)
                    Dim xmethodInfo As MethodInfo = xtype.GetMethod(xmethod)
                    ' The named method must accept these three arguments in this order, and its
                    ' return value is discarded.
                    xmethodInfo.Invoke(xinstance, New Object() {Form1.DataPage, Form1.SaveAdv, Form1.Statfile})

                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' A missing child and an empty child both yield "", so callers cannot tell them apart.
    ''' </summary>
    Public Shared Function XMLNode_checker(xparent_node As XmlNode, xnode As String)
        Dim x As XmlNode = xparent_node.SelectSingleNode(xnode)
        If Not x Is Nothing Then
            Return x.InnerText
        Else
            Return ""
        End If
    End Function
End Class
