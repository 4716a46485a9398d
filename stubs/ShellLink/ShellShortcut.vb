' Stand-in for the shell link sample's ShellShortcut (a wrapper of the shell's IShellLink), which Linux does
' not have: it reads a .lnk file in the shell link binary file format itself. The header gives the flags
' and the hotkey; the LinkTargetIDList is skipped; LinkInfo gives the target's local base path (and common
' path suffix); the string data gives, in order and where the flags say so, the description, the relative
' path, the working folder, the arguments and the icon location.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Namespace BossMisc.MSjogren.Samples.ShellLink.VB

    Public Class ShellShortcut
        Private mPath As String = ""
        Private mDescription As String = ""
        Private mWorkingDirectory As String = ""
        Private mArguments As String = ""
        Private mIconPath As String = ""
        Private mHotkey As Keys = Keys.None

        ''' <summary>Reads the shortcut file linkPath; a file that is no shell link raises InvalidDataException.</summary>
        Public Sub New(ByVal linkPath As String)
            Using r As New BinaryReader(File.OpenRead(linkPath))
                If r.ReadInt32() <> &H4C Then Throw New InvalidDataException("Not a shell link: " & linkPath)
                r.ReadBytes(16)
                Dim flags As Integer = r.ReadInt32()
                r.ReadBytes(4 + 8 + 8 + 8 + 4 + 4 + 4)
                Dim key As Integer = r.ReadByte(), modifiers As Integer = r.ReadByte()
                If key <> 0 Then
                    mHotkey = CType(key, Keys)
                    If (modifiers And 1) <> 0 Then mHotkey = mHotkey Or Keys.Shift
                    If (modifiers And 2) <> 0 Then mHotkey = mHotkey Or Keys.Control
                    If (modifiers And 4) <> 0 Then mHotkey = mHotkey Or Keys.Alt
                End If
                r.ReadBytes(10)
                If (flags And &H1) <> 0 Then r.ReadBytes(r.ReadUInt16())
                If (flags And &H2) <> 0 Then
                    Dim info() As Byte = r.ReadBytes(r.ReadInt32() - 4)
                    If (BitConverter.ToInt32(info, 4) And 1) <> 0 Then
                        mPath = AnsiString(info, BitConverter.ToInt32(info, 12) - 4) & AnsiString(info, BitConverter.ToInt32(info, 20) - 4)
                    End If
                End If
                Dim texts() As String = {"", "", "", "", ""}
                For i As Integer = 0 To 4
                    If (flags And (&H4 << i)) <> 0 Then
                        Dim count As Integer = r.ReadUInt16()
                        If (flags And &H80) <> 0 Then
                            texts(i) = Encoding.Unicode.GetString(r.ReadBytes(count * 2))
                        Else
                            texts(i) = Encoding.Default.GetString(r.ReadBytes(count))
                        End If
                    End If
                Next
                mDescription = texts(0)
                mWorkingDirectory = texts(2)
                mArguments = texts(3)
                mIconPath = texts(4)
            End Using
        End Sub

        ''' <summary>The NUL-terminated string at offset of the LinkInfo bytes (offsets count from its size field).</summary>
        Private Shared Function AnsiString(ByVal info() As Byte, ByVal offset As Integer) As String
            Dim ends As Integer = Array.IndexOf(info, CByte(0), offset)
            Return Encoding.Default.GetString(info, offset, ends - offset)
        End Function

        Public ReadOnly Property Path() As String
            Get
                Return mPath
            End Get
        End Property

        Public ReadOnly Property WorkingDirectory() As String
            Get
                Return mWorkingDirectory
            End Get
        End Property

        Public ReadOnly Property Arguments() As String
            Get
                Return mArguments
            End Get
        End Property

        Public ReadOnly Property Description() As String
            Get
                Return mDescription
            End Get
        End Property

        Public ReadOnly Property IconPath() As String
            Get
                Return mIconPath
            End Get
        End Property

        Public ReadOnly Property Hotkey() As Keys
            Get
                Return mHotkey
            End Get
        End Property
    End Class

End Namespace
