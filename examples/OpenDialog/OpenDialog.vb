' An example: opens the dialog named on the command line as its caller would, or prints the CRC-32 of a
' file with BossCalcs' CRC32 class.
'   OpenDialog.exe <dialog>                      a dialog of BossMisc or of a plugin in Plugins/
'   OpenDialog.exe <Lockbox dialog> <UserID> <IsAdmin>
'   OpenDialog.exe moduleInformationForm <file>
'   OpenDialog.exe CRC32 <file>
Imports System.IO
Imports System.Reflection

Public Module Program

    Public Sub Main(ByVal args() As String)
        If args.Length = 0 Then
            Console.WriteLine("OpenDialog <dialog> [<UserID> <IsAdmin> | <file>]  or  OpenDialog CRC32 <file>")
        ElseIf args(0) = "CRC32" Then
            Console.WriteLine(Crc32(args(1)))
        Else
            Dialog(args).ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' The dialog args(0), set up as its caller would: a Lockbox dialog gets the user's ID and admin flag,
    ''' moduleInformationForm the version information of the file args(1).
    ''' </summary>
    Public Function Dialog(ByVal args() As String) As Form
        Dim f As Object = Activator.CreateInstance(Find(args(0)))
        Select Case args(0)
            Case "ManageLockboxSectionsForm", "ManageLockboxUsers"
                f.UserID = CInt(args(1))
                f.IsAdmin = CBool(args(2))
            Case "moduleInformationForm"
                f.Info = FileVersionInfo.GetVersionInfo(Path.GetFullPath(args(1)))
        End Select
        Return f
    End Function

    ''' <summary>The CRC-32 of the file, in hexadecimal.</summary>
    Public Function Crc32(ByVal file As String) As String
        Dim stream As Stream = IO.File.OpenRead(file)
        Try
            Return CInt(Activator.CreateInstance(Find("CRC32")).GetCrc32(stream)).ToString("X8")
        Finally
            stream.Close()
        End Try
    End Function

    ''' <summary>The class of that name in BossMisc or in a plugin of Plugins/ (its namespace is the plugin's name).</summary>
    Private Function Find(ByVal name As String) As Type
        Dim found As Type = GetType(BossMisc.TweakEditorForm).Assembly.GetType("BossMisc." & name)
        For Each dll As String In Directory.GetFiles(Path.Combine(Application.StartupPath, "Plugins"), "*.dll")
            If found Is Nothing Then found = [Assembly].LoadFrom(dll).GetType(Path.GetFileNameWithoutExtension(dll) & "." & name)
        Next
        If found Is Nothing Then Throw New ArgumentException("No dialog or class named " & name)
        Return found
    End Function
End Module
