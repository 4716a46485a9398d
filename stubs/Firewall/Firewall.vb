' Stand-in for the Windows Firewall's COM objects, which Linux does not have: classes with their ProgIds
' (Mono's CreateObject finds a class by its ProgIdAttribute). The programs the firewall lets through (its
' authorized applications) are kept in a file in the user's profile, one a line: name, path and whether
' it is enabled, separated by tabs.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace HNetCfg

    <ProgId("HNetCfg.FwMgr")> Public Class FwMgr
        Public ReadOnly LocalPolicy As New FwPolicy
    End Class

    Public Class FwPolicy
        Public ReadOnly CurrentProfile As New FwProfile
    End Class

    Public Class FwProfile
        Public ReadOnly AuthorizedApplications As New FwAuthorizedApplications
    End Class

    <ProgId("HNetCfg.FwAuthorizedApplication")> Public Class FwAuthorizedApplication
        Public Name As String = ""
        Public ProcessImageFileName As String = ""
        Public Enabled As Boolean = True
    End Class

    ''' <summary>The authorized applications, one for each program path.</summary>
    Public Class FwAuthorizedApplications
        Implements IEnumerable

        Private Shared ReadOnly ListFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "WindowsFirewall", "AuthorizedApplications.txt")

        ''' <summary>Lets the program through; an entry for the same path is replaced.</summary>
        Public Sub Add(ByVal app As FwAuthorizedApplication)
            Dim apps As List(Of FwAuthorizedApplication) = Read()
            apps.RemoveAll(Function(a) Same(a, app.ProcessImageFileName))
            apps.Add(app)
            Write(apps)
        End Sub

        Public Sub Remove(ByVal imageFileName As String)
            Dim apps As List(Of FwAuthorizedApplication) = Read()
            apps.RemoveAll(Function(a) Same(a, imageFileName))
            Write(apps)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Read().GetEnumerator()
        End Function

        Private Shared Function Same(ByVal app As FwAuthorizedApplication, ByVal imageFileName As String) As Boolean
            Return String.Equals(app.ProcessImageFileName, imageFileName, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Shared Function Read() As List(Of FwAuthorizedApplication)
            Dim apps As New List(Of FwAuthorizedApplication)
            If Not File.Exists(ListFile) Then Return apps
            For Each line As String In File.ReadAllLines(ListFile)
                Dim fields() As String = line.Split(ControlChars.Tab)
                If fields.Length < 3 Then Continue For
                apps.Add(New FwAuthorizedApplication With {.Name = fields(0), .ProcessImageFileName = fields(1), .Enabled = Boolean.Parse(fields(2))})
            Next
            Return apps
        End Function

        Private Shared Sub Write(ByVal apps As List(Of FwAuthorizedApplication))
            Directory.CreateDirectory(Path.GetDirectoryName(ListFile))
            Dim lines As New List(Of String)
            For Each a As FwAuthorizedApplication In apps
                lines.Add(a.Name & ControlChars.Tab & a.ProcessImageFileName & ControlChars.Tab & a.Enabled.ToString())
            Next
            File.WriteAllLines(ListFile, lines)
        End Sub
    End Class

End Namespace
