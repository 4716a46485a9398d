' Stand-in for the BlackBytes registry library, which cannot be had here. It works on the registry through
' Microsoft.Win32 (Mono keeps each hive in files: HKEY_CURRENT_USER under ~/.mono/registry, the others
' under MONO_REGISTRY_PATH). Value names are matched without regard to case, as the registry does.
' ToBinary writes a key and its subkeys as a regedit text export (.reg, "Windows Registry Editor Version
' 5.00"), which regedit (stubs/Desktop) imports.
Imports System.IO
Imports System.Text
Imports Microsoft.Win32

Namespace BlackBytes.Registry

    ''' <summary>The root keys, under each name the code uses (the values are the Windows handles).</summary>
    Public Enum RegistryRootKey As Integer
        HKEY_CLASSES_ROOT = &H80000000
        HKEY_CURRENT_USER = &H80000001
        HKEY_LOCAL_MACHINE = &H80000002
        HKEY_USERS = &H80000003
        HKEY_CURRENT_CONFIG = &H80000005
        ClassesRoot = HKEY_CLASSES_ROOT
        RootClassesRoot = HKEY_CLASSES_ROOT
        CurrentUser = HKEY_CURRENT_USER
        CURRENT_USER = HKEY_CURRENT_USER
        RootCurrentUser = HKEY_CURRENT_USER
        LocalMachine = HKEY_LOCAL_MACHINE
        RootMachine = HKEY_LOCAL_MACHINE
        Users = HKEY_USERS
        RootUsers = HKEY_USERS
        RootCurrentConfig = HKEY_CURRENT_CONFIG
    End Enum

    ''' <summary>The value types, under each name the code uses (DWord and Dword are one name in VB).</summary>
    Public Enum RegistryValueType
        REG_SZ = 1
        ReqSz = REG_SZ
        [String] = REG_SZ
        ExpandString = 2
        Binary = 3
        REG_DWORD = 4
        ReqDword = REG_DWORD
        DWord = REG_DWORD
    End Enum

    Public NotInheritable Class RegistryDatabase
        Private Sub New()
        End Sub

        Public Shared Function OpenBaseKey(ByVal root As RegistryRootKey) As RegistryKey
            Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(CType(root, RegistryHive), RegistryView.Default)
            Return New RegistryKey(key, "", key)
        End Function
    End Class

    ''' <summary>An open key: its root and its path under that root.</summary>
    Public Class RegistryKey
        Private key As Microsoft.Win32.RegistryKey
        Private root As Microsoft.Win32.RegistryKey
        Private path As String

        Friend Sub New(ByVal key As Microsoft.Win32.RegistryKey, ByVal path As String, ByVal root As Microsoft.Win32.RegistryKey)
            Me.key = key
            Me.path = path
            Me.root = root
        End Sub

        ''' <summary>The key's path under its root, e.g. CLSID\{...} (empty for a root).</summary>
        Public ReadOnly Property ShortName() As String
            Get
                Return path
            End Get
        End Property

        Public Function OpenSubKey(ByVal name As String, Optional ByVal writable As Boolean = False) As RegistryKey
            Dim k As Microsoft.Win32.RegistryKey = key.OpenSubKey(name, writable)
            If k Is Nothing Then Return Nothing
            Return New RegistryKey(k, SubPath(name), root)
        End Function

        Public Function CreateSubKey(ByVal name As String) As RegistryKey
            Return New RegistryKey(key.CreateSubKey(name), SubPath(name), root)
        End Function

        Public Function QueryOnValueExist(ByVal name As String) As Boolean
            Return Existing(name) IsNot Nothing
        End Function

        Public Function QueryDwordValue(ByVal name As String) As Integer
            Return CInt(Read(name, RegistryValueKind.DWord))
        End Function

        Public Function QueryStringValue(ByVal name As String) As String
            Return CStr(Read(name, RegistryValueKind.String))
        End Function

        ''' <summary>A REG_EXPAND_SZ value as stored (its %variables% are left in).</summary>
        Public Function QueryExpandedStringValue(ByVal name As String) As String
            Return CStr(Read(name, RegistryValueKind.ExpandString))
        End Function

        Public Function QueryBinaryValue(ByVal name As String) As Byte()
            Return CType(Read(name, RegistryValueKind.Binary), Byte())
        End Function

        ''' <summary>Writes a String as REG_SZ, an Integer as REG_DWORD.</summary>
        Public Sub SetValue(ByVal name As String, ByVal value As Object)
            key.SetValue(If(Existing(name), name), value)
        End Sub

        ''' <summary>Writes the value as the type: a DWORD from any number up to 4294967295, a BINARY from bytes, an SZ or EXPAND_SZ as text.</summary>
        Public Sub SetValue(ByVal name As String, ByVal value As Object, ByVal type As RegistryValueType)
            If type = RegistryValueType.REG_DWORD Then
                Dim n As Long = Convert.ToInt64(value)
                key.SetValue(If(Existing(name), name), CInt(If(n > Integer.MaxValue, n - 4294967296L, n)), RegistryValueKind.DWord)
            Else
                key.SetValue(If(Existing(name), name), If(type = RegistryValueType.Binary, value, CStr(value)), CType(type, RegistryValueKind))
            End If
        End Sub

        Public Sub DeleteValue(ByVal name As String)
            key.DeleteValue(If(Existing(name), name), False)
        End Sub

        Public Sub DeleteSubKey(ByVal name As String)
            key.DeleteSubKey(name, False)
        End Sub

        Public Sub DeleteSubKeyTree(ByVal name As String)
            key.DeleteSubKeyTree(name)
        End Sub

        ''' <summary>Gives the key another name under the same parent, with its values and subkeys.</summary>
        Public Sub RenameKey(ByVal newName As String)
            Dim at As Integer = path.LastIndexOf("\"c)
            Dim parentPath As String = If(at < 0, "", path.Substring(0, at))
            Dim parent As Microsoft.Win32.RegistryKey = If(parentPath = "", root, root.OpenSubKey(parentPath, True))
            Dim renamed As Microsoft.Win32.RegistryKey = parent.CreateSubKey(newName)
            CopyTree(key, renamed)
            key.Close()
            ' The parent is left open: Mono's registry takes two writable handles on one key as one, so
            ' closing it would close a handle the caller may hold on it.
            parent.DeleteSubKeyTree(path.Substring(at + 1))
            key = renamed
            path = If(parentPath = "", newName, parentPath & "\" & newName)
        End Sub

        ''' <summary>Writes the key and its subkeys to the file as a regedit export.</summary>
        Public Sub ToBinary(ByVal fileName As String)
            Dim text As New StringBuilder("Windows Registry Editor Version 5.00" & vbCrLf & vbCrLf)
            Export(key, If(path = "", root.Name, root.Name & "\" & path), text)
            File.WriteAllText(fileName.Replace("\"c, IO.Path.DirectorySeparatorChar), text.ToString(), Encoding.Unicode)
        End Sub

        Public Sub Close()
            key.Close()
        End Sub

        Private Function SubPath(ByVal name As String) As String
            If path = "" Then Return name
            Return path & "\" & name
        End Function

        ''' <summary>The value's name as stored, for a name in any case; Nothing when there is none.</summary>
        Private Function Existing(ByVal name As String) As String
            For Each n As String In key.GetValueNames()
                If String.Equals(n, name, StringComparison.OrdinalIgnoreCase) Then Return n
            Next
            Return Nothing
        End Function

        Private Function Read(ByVal name As String, ByVal kind As RegistryValueKind) As Object
            Dim n As String = Existing(name)
            If n Is Nothing Then Throw New IOException("No value " & name & " in " & key.Name)
            If key.GetValueKind(n) <> kind Then Throw New InvalidCastException("The value " & name & " is not of type " & kind.ToString())
            Return key.GetValue(n, Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames)
        End Function

        Private Shared Sub CopyTree(ByVal source As Microsoft.Win32.RegistryKey, ByVal target As Microsoft.Win32.RegistryKey)
            For Each n As String In source.GetValueNames()
                target.SetValue(n, source.GetValue(n, Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames), source.GetValueKind(n))
            Next
            For Each n As String In source.GetSubKeyNames()
                Using s As Microsoft.Win32.RegistryKey = source.OpenSubKey(n), t As Microsoft.Win32.RegistryKey = target.CreateSubKey(n)
                    CopyTree(s, t)
                End Using
            Next
        End Sub

        ''' <summary>One [key] section with its values, then a section for each subkey.</summary>
        Private Shared Sub Export(ByVal k As Microsoft.Win32.RegistryKey, ByVal fullName As String, ByVal text As StringBuilder)
            text.Append("[" & fullName & "]" & vbCrLf)
            For Each n As String In k.GetValueNames()
                text.Append(If(n = "", "@", Quote(n)) & "=" & ExportValue(k.GetValue(n, Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames), k.GetValueKind(n)) & vbCrLf)
            Next
            text.Append(vbCrLf)
            For Each n As String In k.GetSubKeyNames()
                Using s As Microsoft.Win32.RegistryKey = k.OpenSubKey(n)
                    Export(s, fullName & "\" & n, text)
                End Using
            Next
        End Sub

        Private Shared Function ExportValue(ByVal value As Object, ByVal kind As RegistryValueKind) As String
            Select Case kind
                Case RegistryValueKind.DWord
                    Return "dword:" & CInt(value).ToString("x8")
                Case RegistryValueKind.QWord
                    Return "hex(b):" & HexBytes(BitConverter.GetBytes(CLng(value)))
                Case RegistryValueKind.ExpandString
                    Return "hex(2):" & HexBytes(Encoding.Unicode.GetBytes(CStr(value) & vbNullChar))
                Case RegistryValueKind.MultiString
                    Return "hex(7):" & HexBytes(Encoding.Unicode.GetBytes(String.Join(vbNullChar, CType(value, String())) & vbNullChar & vbNullChar))
                Case RegistryValueKind.Binary
                    Return "hex:" & HexBytes(CType(value, Byte()))
                Case Else
                    Return Quote(CStr(value))
            End Select
        End Function

        Private Shared Function Quote(ByVal s As String) As String
            Return """" & s.Replace("\", "\\").Replace("""", "\""") & """"
        End Function

        Private Shared Function HexBytes(ByVal bytes() As Byte) As String
            Return BitConverter.ToString(bytes).Replace("-", ",").ToLowerInvariant()
        End Function
    End Class

End Namespace
