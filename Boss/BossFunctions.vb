Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Small functions the plugin pages share: stamps for backup names, the user's folders, save dialogs,
''' grid exports, opening and saving files, and sizes in words.
''' </summary>
Public NotInheritable Class BossFunctions

    Private Sub New()
    End Sub

    ''' <summary>
    ''' The time and date as "hhmmss" + "ddMMMyy" (e.g. 154812 and 14Dec26 give "15481214Dec26"), safe in
    ''' folder and file names.
    ''' </summary>
    Public Shared Function FileDateStamp() As String
        Return Date.Now.ToString("HHmmssddMMMyy", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The path of a special folder. Where the framework has none (Mono answers "" for System, Favorites,
    ''' Cookies and Startup), it is taken from where Windows records it in the registry: SystemRoot plus
    ''' system32 for System, else the user's Explorer Shell Folders value of that name.
    ''' </summary>
    Public Shared Function SpecialFolderPath(ByVal folder As Environment.SpecialFolder) As String
        Dim path As String = Environment.GetFolderPath(folder)
        If path <> "" Then Return path
        If folder = Environment.SpecialFolder.System Then
            Dim root As Object = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "SystemRoot", Nothing)
            If root Is Nothing Then Return ""
            Return IO.Path.Combine(CStr(root), "system32")
        End If
        Dim recorded As Object = Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", folder.ToString(), Nothing)
        If recorded Is Nothing Then Return ""
        Return CStr(recorded)
    End Function

    ''' <summary>Asks where to save; the chosen path, or "" when cancelled.</summary>
    Public Shared Function ShowSaveFileDialog(ByVal title As String, ByVal filter As String) As String
        Using dlg As New SaveFileDialog
            dlg.Title = title
            dlg.Filter = filter
            If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
        End Using
        Return ""
    End Function

    ''' <summary>Writes the grid view's columns and rows to the provider's file (text, HTML, Excel or XML).</summary>
    Public Shared Sub ExportTo(ByVal view As DevExpress.XtraGrid.Views.Base.ColumnView, ByVal provider As DevExpress.XtraExport.ExportProvider)
        view.ExportTo(provider)
    End Sub

    ''' <summary>
    ''' Opens the file or web address with the program the desktop gives it. Where the runtime's shell
    ''' cannot open a document (Mono on Linux never reaches the desktop's opener), xdg-open is asked directly.
    ''' </summary>
    Public Shared Sub OpenFile(ByVal path As String)
        Try
            Process.Start(path)
        Catch ex As System.ComponentModel.Win32Exception
            Dim opener As New ProcessStartInfo("xdg-open", """" & path.Replace("\"c, IO.Path.DirectorySeparatorChar) & """")
            opener.UseShellExecute = False
            Process.Start(opener)
        End Try
    End Sub

    ''' <summary>
    ''' A size in bytes, KB, MB or GB (two decimals above bytes); withBytes adds the exact count, e.g.
    ''' "1.50 KB (1536 bytes)".
    ''' </summary>
    Public Shared Function ReturnFormattedSize(ByVal bytes As Long, ByVal withBytes As Boolean) As String
        Dim units() As String = {"bytes", "KB", "MB", "GB"}
        Dim size As Double = bytes
        Dim unit As Integer = 0
        While size >= 1024 AndAlso unit < units.Length - 1
            size /= 1024
            unit += 1
        End While
        Dim text As String = If(unit = 0, bytes & " bytes", size.ToString("0.00") & " " & units(unit))
        If withBytes AndAlso unit > 0 Then text &= " (" & bytes & " bytes)"
        Return text
    End Function

    ''' <summary>Writes the text to the file; False when it cannot be written.</summary>
    Public Shared Function SaveTextToFile(ByVal text As String, ByVal path As String) As Boolean
        Try
            File.WriteAllText(path, text)
            Return True
        Catch ex As IOException
            Return False
        Catch ex As UnauthorizedAccessException
            Return False
        End Try
    End Function
End Class
