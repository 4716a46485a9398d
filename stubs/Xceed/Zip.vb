' Stand-in for the Xceed Zip library's archive part, which cannot be had here. A ZipArchive is a zip file
' read and written with SharpZipLib (NuGet): files of a disk folder are added to it, with the traditional
' zip password when one is given, and its files are copied out to a disk folder, where a wrong or missing
' password is an InvalidDecryptionPasswordException told through ZipEvents.ItemException.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip
Imports Xceed.FileSystem

Namespace Xceed.Compression

    ''' <summary>The zip format's number of the method.</summary>
    Public Enum CompressionMethod
        Deflated = 8
    End Enum

    ''' <summary>Highest is the deflate level SharpZipLib writes an archive with (9).</summary>
    Public Enum CompressionLevel
        Highest = 9
    End Enum

End Namespace

Namespace Xceed.Zip

    Public Class InvalidDecryptionPasswordException
        Inherits Exception

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    ''' <summary>The events of a copy: each item's progression before it is copied, and its failure.</summary>
    Public Class ZipEvents
        Public Event ItemProgression(ByVal sender As Object, ByVal e As ItemProgressionEventArgs)
        Public Event ItemException(ByVal sender As Object, ByVal e As ItemExceptionEventArgs)

        ''' <summary>
        ''' Tells the item's progression, then copies it; a failure goes to ItemException, whose Action
        ''' ends the copy with it (Abort), skips the item (Ignore) or tries it again (Retry).
        ''' </summary>
        Friend Sub CopyItem(ByVal sender As Object, ByVal item As FileSystemItem, ByVal done As Integer, ByVal total As Integer, _
                            ByVal userData As Object, ByVal copy As Action)
            RaiseEvent ItemProgression(sender, New ItemProgressionEventArgs(item, New ItemsProgression(done, total), userData))
            Do
                Try
                    copy()
                    Return
                Catch ex As Exception
                    Dim e As New ItemExceptionEventArgs(item, ex)
                    RaiseEvent ItemException(sender, e)
                    If e.Action = ItemExceptionAction.Abort Then Throw
                    If e.Action = ItemExceptionAction.Ignore Then Return
                End Try
            Loop
        End Sub
    End Class

    ''' <summary>A file in an archive: its path there, sizes, attributes and whether it is encrypted.</summary>
    Public Class ZippedFile
        Inherits FileSystemItem

        Private ReadOnly mEntry As ZipEntry

        Friend Sub New(ByVal entry As ZipEntry)
            mEntry = entry
        End Sub

        Public Overrides ReadOnly Property FullName() As String
            Get
                Return mEntry.Name
            End Get
        End Property

        Public ReadOnly Property Size() As Long
            Get
                Return mEntry.Size
            End Get
        End Property

        Public ReadOnly Property CompressedSize() As Long
            Get
                Return mEntry.CompressedSize
            End Get
        End Property

        Public ReadOnly Property Attributes() As FileAttributes
            Get
                Return CType(mEntry.ExternalFileAttributes, FileAttributes)
            End Get
        End Property

        Public ReadOnly Property Encrypted() As Boolean
            Get
                Return mEntry.IsCrypted
            End Get
        End Property
    End Class

    ''' <summary>A zip archive in a disk file (an empty file is a new archive).</summary>
    Public Class ZipArchive

        Private ReadOnly mFile As DiskFile
        Public DefaultCompressionMethod As Xceed.Compression.CompressionMethod = Xceed.Compression.CompressionMethod.Deflated
        Public DefaultCompressionLevel As Xceed.Compression.CompressionLevel = Xceed.Compression.CompressionLevel.Highest
        Public DefaultEncryptionPassword As String = ""
        Public DefaultDecryptionPassword As String = ""
        ''' <summary>Kept: an archive is always one file here.</summary>
        Public AllowSpanning As Boolean

        Public Sub New(ByVal file As DiskFile)
            mFile = file
        End Sub

        Private Function Open() As ZipFile
            If New FileInfo(mFile.FullName).Length = 0 Then Return ZipFile.Create(mFile.FullName)
            Return New ZipFile(mFile.FullName)
        End Function

        ''' <summary>Adds the files of the folder under their paths in it (DiskFolder.CopyFilesTo).</summary>
        Friend Sub Add(ByVal events As ZipEvents, ByVal userData As Object, ByVal folder As String, ByVal files As List(Of String), _
                       ByVal replaceExistingFiles As Boolean)
            Using z As ZipFile = Open()
                If DefaultEncryptionPassword <> "" Then z.Password = DefaultEncryptionPassword
                z.BeginUpdate()
                For i As Integer = 0 To files.Count - 1
                    Dim source As String = files(i)
                    Dim name As String = source.Substring(folder.Length).TrimStart(Path.DirectorySeparatorChar).Replace(Path.DirectorySeparatorChar, "/"c)
                    events.CopyItem(Me, New DiskFile(source), i, files.Count, userData, _
                        Sub()
                            If Not replaceExistingFiles AndAlso z.FindEntry(name, True) >= 0 Then Return
                            Dim entry As New ZipEntry(name)
                            entry.DateTime = File.GetLastWriteTime(source)
                            entry.ExternalFileAttributes = CInt(File.GetAttributes(source))
                            entry.CompressionMethod = CType(DefaultCompressionMethod, ICSharpCode.SharpZipLib.Zip.CompressionMethod)
                            entry.IsCrypted = DefaultEncryptionPassword <> ""
                            z.Add(New FileData(File.ReadAllBytes(source)), entry)
                        End Sub)
                Next
                z.CommitUpdate()
            End Using
        End Sub

        ''' <summary>
        ''' Copies the archive's files whose names match one of the filters (those in its folders too when
        ''' recursive) into the folder, under their paths in the archive; an existing file is replaced
        ''' when replaceExistingFiles, else kept.
        ''' </summary>
        Public Sub CopyFilesTo(ByVal events As ZipEvents, ByVal userData As Object, ByVal destination As DiskFolder, _
                               ByVal recursive As Boolean, ByVal replaceExistingFiles As Boolean, ByVal ParamArray filters() As Object)
            Using z As ZipFile = Open()
                If DefaultDecryptionPassword <> "" Then z.Password = DefaultDecryptionPassword
                Dim entries As New List(Of ZipEntry)
                For Each entry As ZipEntry In z
                    If entry.IsFile AndAlso (recursive OrElse Not entry.Name.Contains("/")) AndAlso Matches(Path.GetFileName(entry.Name), filters) Then entries.Add(entry)
                Next
                For i As Integer = 0 To entries.Count - 1
                    Dim entry As ZipEntry = entries(i)
                    Dim target As String = Path.Combine(destination.FullName, entry.Name.Replace("/"c, Path.DirectorySeparatorChar))
                    events.CopyItem(Me, New ZippedFile(entry), i, entries.Count, userData, _
                        Sub()
                            If Not replaceExistingFiles AndAlso File.Exists(target) Then Return
                            Extract(z, entry, target)
                        End Sub)
                Next
            End Using
        End Sub

        ''' <summary>Writes the entry to the file; an encrypted one that cannot be read had a wrong password.</summary>
        Private Shared Sub Extract(ByVal z As ZipFile, ByVal entry As ZipEntry, ByVal target As String)
            Dim data As New MemoryStream
            Try
                Using input As Stream = z.GetInputStream(entry)
                    input.CopyTo(data)
                End Using
            Catch ex As Exception When entry.IsCrypted
                Throw New InvalidDecryptionPasswordException("The password is wrong or missing for " & entry.Name & ".", ex)
            End Try
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            File.WriteAllBytes(target, data.ToArray())
            File.SetLastWriteTime(target, entry.DateTime)
        End Sub

        Private Class FileData
            Implements IStaticDataSource

            Private ReadOnly mData() As Byte

            Public Sub New(ByVal data() As Byte)
                mData = data
            End Sub

            Public Function GetSource() As Stream Implements IStaticDataSource.GetSource
                Return New MemoryStream(mData)
            End Function
        End Class
    End Class

End Namespace
