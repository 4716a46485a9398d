' Stand-in for the Xceed Zip library's file system part, which cannot be had here: a file and a folder on
' disk, whose files are copied into a zip archive (Xceed.Zip.ZipArchive, written with SharpZipLib), and the
' arguments of the copy's events (Xceed.Zip.ZipEvents): the progression of each item and its failure,
' whose Action says whether the copy stops, skips the item or tries it again.
Imports System.IO

Namespace Xceed.FileSystem

    Public Enum ItemExceptionAction
        Abort
        Ignore
        Retry
    End Enum

    ''' <summary>A file the copy handles: a DiskFile or a Xceed.Zip.ZippedFile.</summary>
    Public MustInherit Class FileSystemItem
        Public MustOverride ReadOnly Property FullName() As String
    End Class

    ''' <summary>A file on disk. The code's backslash paths are taken as this system's paths.</summary>
    Public Class DiskFile
        Inherits FileSystemItem

        Private ReadOnly mPath As String

        Public Sub New(ByVal fullName As String)
            mPath = DiskPath(fullName)
        End Sub

        Public Overrides ReadOnly Property FullName() As String
            Get
                Return mPath
            End Get
        End Property

        Public ReadOnly Property Exists() As Boolean
            Get
                Return File.Exists(mPath)
            End Get
        End Property

        ''' <summary>Creates the file empty, and the folders it goes in.</summary>
        Public Sub Create()
            Directory.CreateDirectory(Path.GetDirectoryName(mPath))
            File.Create(mPath).Close()
        End Sub

        Public Sub Delete()
            File.Delete(mPath)
        End Sub
    End Class

    ''' <summary>A folder on disk.</summary>
    Public Class DiskFolder

        Private ReadOnly mPath As String

        Public Sub New(ByVal fullName As String)
            mPath = Path.GetFullPath(DiskPath(fullName))
        End Sub

        Public ReadOnly Property FullName() As String
            Get
                Return mPath
            End Get
        End Property

        ''' <summary>
        ''' Adds the folder's files whose names match one of the filters (as "*.txt" or a file's name; none
        ''' or "*.*" is every file), with those of its subfolders when recursive, to the archive under their
        ''' paths in the folder. An entry of the same name is replaced when replaceExistingFiles, else kept.
        ''' </summary>
        Public Sub CopyFilesTo(ByVal events As Xceed.Zip.ZipEvents, ByVal userData As Object, ByVal destination As Xceed.Zip.ZipArchive, _
                               ByVal recursive As Boolean, ByVal replaceExistingFiles As Boolean, ByVal ParamArray filters() As Object)
            Dim files As New List(Of String)
            Dim depth As SearchOption = If(recursive, SearchOption.AllDirectories, SearchOption.TopDirectoryOnly)
            For Each f As String In Directory.GetFiles(mPath, "*", depth)
                If Matches(Path.GetFileName(f), filters) Then files.Add(f)
            Next
            destination.Add(events, userData, mPath, files, replaceExistingFiles)
        End Sub
    End Class

    ''' <summary>How far a copy has come over all its items.</summary>
    Public Class ItemsProgression
        Private ReadOnly mDone As Long
        Private ReadOnly mTotal As Long

        Friend Sub New(ByVal done As Long, ByVal total As Long)
            mDone = done
            mTotal = total
        End Sub

        Public ReadOnly Property Total() As Long
            Get
                Return mTotal
            End Get
        End Property

        Public ReadOnly Property Percent() As Integer
            Get
                If mTotal = 0 Then Return 100
                Return CInt(mDone * 100 \ mTotal)
            End Get
        End Property
    End Class

    ''' <summary>An item is about to be copied: which, how far the copy is, and the caller's user data.</summary>
    Public Class ItemProgressionEventArgs
        Inherits EventArgs

        Private ReadOnly mItem As FileSystemItem
        Private ReadOnly mAll As ItemsProgression
        Private ReadOnly mUserData As Object

        Friend Sub New(ByVal item As FileSystemItem, ByVal all As ItemsProgression, ByVal userData As Object)
            mItem = item
            mAll = all
            mUserData = userData
        End Sub

        Public ReadOnly Property CurrentItem() As FileSystemItem
            Get
                Return mItem
            End Get
        End Property

        Public ReadOnly Property AllItems() As ItemsProgression
            Get
                Return mAll
            End Get
        End Property

        Public ReadOnly Property UserData() As Object
            Get
                Return mUserData
            End Get
        End Property
    End Class

    ''' <summary>Copying an item failed; the handler sets Action (Abort, the default, ends the copy with it).</summary>
    Public Class ItemExceptionEventArgs
        Inherits EventArgs

        Private ReadOnly mItem As FileSystemItem
        Private ReadOnly mException As Exception
        Public Action As ItemExceptionAction = ItemExceptionAction.Abort

        Friend Sub New(ByVal item As FileSystemItem, ByVal exception As Exception)
            mItem = item
            mException = exception
        End Sub

        Public ReadOnly Property CurrentItem() As FileSystemItem
            Get
                Return mItem
            End Get
        End Property

        Public ReadOnly Property Exception() As Exception
            Get
                Return mException
            End Get
        End Property
    End Class

    Friend Module Paths
        Friend Function DiskPath(ByVal fullName As String) As String
            Return fullName.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

        ''' <summary>
        ''' True when the file name matches one of the filters, whose * and ? are the only wildcards (none, or
        ''' "*.*", matches every name).
        ''' </summary>
        Friend Function Matches(ByVal name As String, ByVal filters() As Object) As Boolean
            If filters Is Nothing OrElse filters.Length = 0 Then Return True
            For Each f As Object In filters
                Dim mask As String = CStr(f).ToLowerInvariant().Replace("[", "[[]").Replace("#", "[#]")
                If mask = "*.*" OrElse name.ToLowerInvariant() Like mask Then Return True
            Next
            Return False
        End Function
    End Module

End Namespace
