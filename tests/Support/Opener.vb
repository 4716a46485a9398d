Imports System.IO

''' <summary>
''' Sees which documents the program opens: it hands them to xdg-open (Boss.BossFunctions.OpenFile), so the
''' steps run with a recording xdg-open first on PATH.
''' </summary>
Public Module Opener
    ''' <summary>Runs the steps and returns the paths given to xdg-open, once at least expected have come.</summary>
    Public Function Opened(ByVal expected As Integer, ByVal steps As Action) As String()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "opener-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim log As String = Path.Combine(folder, "opened")
        File.WriteAllText(Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & log & """" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(folder, "xdg-open")).WaitForExit()
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", folder & ":" & searchPath)
        Try
            steps()
            WaitUntil(Function() expected = 0 OrElse File.Exists(log) AndAlso File.ReadAllLines(log).Length >= expected)
            Pump(500)
        Finally
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
        Return If(File.Exists(log), File.ReadAllLines(log), New String() {})
    End Function

    ''' <summary>
    ''' Clicks the page's export items, each named as one of the files without its extension, choosing that
    ''' file of the folder in the save dialog; checks that each is opened in turn and returns their paths.
    ''' </summary>
    Public Function Exported(ByVal page As Control, ByVal folder As String, ByVal ParamArray files() As String) As String()
        Dim paths() As String = files.Select(Function(f) Path.Combine(folder, f)).ToArray()
        Assert.Equal(paths, Opened(paths.Length, Sub()
                                                     For Each p As String In paths
                                                         Dialogs.ChooseFile(p)
                                                         Ui.ClickItem(page, Path.GetFileNameWithoutExtension(p))
                                                     Next
                                                 End Sub))
        Return paths
    End Function
End Module
