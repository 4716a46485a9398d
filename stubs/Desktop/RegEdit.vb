' Stand-in for Windows' regedit, which cannot be had here: "regedit [/s] file.reg" imports a regedit text
' export ("Windows Registry Editor Version 5.00", as BlackBytes' ToBinary writes it) into the registry
' through Microsoft.Win32: [key] sections, [-key] to delete a key, "name"= or @= with a "string",
' dword:, hex:, hex(2): (expandable), hex(7): (multi-string) or hex(b): (qword) value, and =- to delete one.
Imports System.IO
Imports System.Text
Imports Microsoft.Win32

Module RegEdit

    Function Main(ByVal args() As String) As Integer
        Dim file As String = Nothing
        For Each a As String In args
            ' The /s switch is dropped and the user is never asked to confirm. Windows regedit,
            ' given a file without /s, asks for confirmation before it imports.
            If Not a.Equals("/s", StringComparison.OrdinalIgnoreCase) Then file = a
        Next
        If file Is Nothing Then
            Console.Error.WriteLine("usage: regedit [/s] file.reg")
            Return 2
        End If
        Dim lines As New List(Of String)
        For Each line As String In System.IO.File.ReadAllLines(file)
            ' A hex value goes on over lines that end with a backslash.
            If lines.Count > 0 AndAlso lines(lines.Count - 1).EndsWith("\") Then
                lines(lines.Count - 1) = lines(lines.Count - 1).TrimEnd("\"c) & line.Trim()
            Else
                lines.Add(line)
            End If
        Next
        If lines.Count = 0 OrElse (lines(0).Trim() <> "Windows Registry Editor Version 5.00" AndAlso lines(0).Trim() <> "REGEDIT4") Then
            Console.Error.WriteLine(file & " is not a registry script.")
            Return 1
        End If
        Dim key As RegistryKey = Nothing
        For Each line As String In lines.Skip(1)
            line = line.Trim()
            If line = "" OrElse line.StartsWith(";") Then Continue For
            If line.StartsWith("[-") Then
                If key IsNot Nothing Then key.Close()
                key = Nothing
                Dim name As String = line.Substring(2, line.Length - 3)
                Dim at As Integer = name.IndexOf("\"c)
                If at > 0 Then Root(name.Substring(0, at)).DeleteSubKeyTree(name.Substring(at + 1), False)
            ElseIf line.StartsWith("[") Then
                If key IsNot Nothing Then key.Close()
                Dim name As String = line.Substring(1, line.Length - 2)
                Dim at As Integer = name.IndexOf("\"c)
                key = If(at < 0, Root(name), Root(name.Substring(0, at)).CreateSubKey(name.Substring(at + 1)))
            ElseIf key IsNot Nothing Then
                Dim rest As String = Nothing
                Dim name As String = If(line.StartsWith("@"), "", ReadQuoted(line, rest))
                If line.StartsWith("@") Then rest = line.Substring(1)
                SetValue(key, name, rest.Substring(rest.IndexOf("="c) + 1).Trim())
            End If
        Next
        If key IsNot Nothing Then key.Close()
        Return 0
    End Function

    Private Function Root(ByVal name As String) As RegistryKey
        Select Case name.ToUpperInvariant()
            Case "HKEY_CLASSES_ROOT" : Return Registry.ClassesRoot
            Case "HKEY_CURRENT_USER" : Return Registry.CurrentUser
            Case "HKEY_LOCAL_MACHINE" : Return Registry.LocalMachine
            Case "HKEY_USERS" : Return Registry.Users
            Case "HKEY_CURRENT_CONFIG" : Return Registry.CurrentConfig
        End Select
        Throw New ArgumentException("Unknown root key " & name)
    End Function

    ''' <summary>The "quoted" text at the start of s, its \\ and \" undone; rest is what follows it.</summary>
    Private Function ReadQuoted(ByVal s As String, ByRef rest As String) As String
        Dim text As New StringBuilder
        Dim i As Integer = 1
        While i < s.Length AndAlso s(i) <> """"c
            If s(i) = "\"c AndAlso i + 1 < s.Length Then i += 1
            text.Append(s(i))
            i += 1
        End While
        rest = s.Substring(Math.Min(i + 1, s.Length))
        Return text.ToString()
    End Function

    ''' <summary>
    ''' Data in any other form, such as hex(0): or hex(4):, is skipped without a message. Windows
    ''' regedit imports those value types as well.
    ''' </summary>
    Private Sub SetValue(ByVal key As RegistryKey, ByVal name As String, ByVal data As String)
        Dim lower As String = data.ToLowerInvariant()
        If data = "-" Then
            key.DeleteValue(name, False)
        ElseIf data.StartsWith("""") Then
            key.SetValue(name, ReadQuoted(data, Nothing), RegistryValueKind.String)
        ElseIf lower.StartsWith("dword:") Then
            key.SetValue(name, BitConverter.ToInt32(BitConverter.GetBytes(Convert.ToUInt32(data.Substring(6), 16)), 0), RegistryValueKind.DWord)
        ElseIf lower.StartsWith("hex(2):") Then
            key.SetValue(name, Encoding.Unicode.GetString(Bytes(data.Substring(7))).TrimEnd(ChrW(0)), RegistryValueKind.ExpandString)
        ElseIf lower.StartsWith("hex(7):") Then
            key.SetValue(name, Encoding.Unicode.GetString(Bytes(data.Substring(7))).Split(New Char() {ChrW(0)}, StringSplitOptions.RemoveEmptyEntries), RegistryValueKind.MultiString)
        ElseIf lower.StartsWith("hex(b):") Then
            key.SetValue(name, BitConverter.ToInt64(Bytes(data.Substring(7)), 0), RegistryValueKind.QWord)
        ElseIf lower.StartsWith("hex:") Then
            key.SetValue(name, Bytes(data.Substring(4)), RegistryValueKind.Binary)
        End If
    End Sub

    Private Function Bytes(ByVal hex As String) As Byte()
        Return hex.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(b) Convert.ToByte(b.Trim(), 16)).ToArray()
    End Function

End Module
