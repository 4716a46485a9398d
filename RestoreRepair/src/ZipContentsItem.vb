' Shows a zipped file's full name as a list view row's text and keeps that file object so the row
' can lead back to it.
Imports Xceed.Zip
Imports Xceed.FileSystem

Public Class ZipContentsItem
    Inherits System.Windows.Forms.ListViewItem

    Private m_file As Xceed.Zip.ZippedFile

    Public Sub New(ByVal File As Xceed.Zip.ZippedFile)
        ' A Nothing argument fails here, before m_file is set.
        MyBase.New(File.FullName)
        m_file = File
    End Sub

    Public ReadOnly Property File() As Xceed.Zip.ZippedFile
        Get
            Return m_file
        End Get
    End Property

End Class
