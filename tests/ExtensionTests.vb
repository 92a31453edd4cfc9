Imports System.CodeDom.Compiler
Imports System.IO

''' <summary>
''' An equipment extension as a user installs one: an XML file and its DLL in Extensions beside the
''' program. The program loads extensions once, when its sheet has loaded, so Sheet.Start installs
''' this one before it starts the program and removes it once the window is shown.
''' </summary>
Public Module TestExtension
    Private Const Source As String = "
namespace DNDHPTestExtension {
    public class Probe {
        public void Attach(System.Windows.Forms.TabPage page, System.Windows.Forms.Button save, string sheet) {
            page.Controls.Add(new System.Windows.Forms.Label { Name = ""ExtensionProbe"", Text = sheet, Tag = save, Visible = false });
        }
    }
}"
    Private ReadOnly Name As String = "DNDHPTestExtension" & Process.GetCurrentProcess.Id
    ''' <summary>
    ''' Beside the program, as Extensions.Extension_load looks for it.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Application.StartupPath, "Extensions")
    Private createdFolder As Boolean

    Public Sub Install()
        createdFolder = Not Directory.Exists(Folder)
        Directory.CreateDirectory(Folder)
        Dim options As New CompilerParameters({"System.dll", "System.Windows.Forms.dll"}, Path.Combine(Folder, Name & ".dll"))
        Using compiler = CodeDomProvider.CreateProvider("CSharp")
            Dim result = compiler.CompileAssemblyFromSource(options, Source)
            If result.Errors.HasErrors Then Throw New InvalidOperationException(String.Join(Environment.NewLine, result.Errors.Cast(Of CompilerError)))
        End Using
        File.WriteAllText(Path.Combine(Folder, Name & ".xml"),
            $"<extension><instruction><type>Equipment Extension</type><dllpath>\Extensions\{Name}.dll</dllpath>" &
            "<namespace>DNDHPTestExtension.Probe</namespace><method>Attach</method></instruction></extension>")
    End Sub

    Public Sub Remove()
        For Each file In {Name & ".xml", Name & ".dll"}
            Try
                IO.File.Delete(Path.Combine(Folder, file))
            Catch ex As IOException
            Catch ex As UnauthorizedAccessException
                ' A loaded DLL stays locked on Windows until the test host ends.
            End Try
        Next
        If createdFolder AndAlso Not Directory.EnumerateFileSystemEntries(Folder).Any Then Directory.Delete(Folder)
    End Sub
End Module

Public Class ExtensionTests
    <Fact>
    Public Sub TheExtensionBesideTheProgramGetsTheLoadedSheet()
        OnUi(Sub()
                 Dim probe = Form1.DataPage.Controls("ExtensionProbe")
                 Assert.NotNull(probe)
                 Assert.Equal(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dnd_stat.xml"), Form1.Statfile)
                 Assert.Equal(Form1.Statfile, probe.Text)
                 Assert.Same(Form1.SaveAdv, probe.Tag)
             End Sub)
    End Sub
End Class
