Imports Xceed.Zip
Imports Xceed.FileSystem

''' <summary>
''' A custom control representing items inside of a restore package or
''' backup to be restored.
''' </summary>

Public Class restoreContentItem
    Inherits System.Windows.Forms.ListViewItem

    Private mFile As Xceed.Zip.ZippedFile
    Public ReadOnly Property File() As Xceed.Zip.ZippedFile
        Get
            Return mFile
        End Get
    End Property

    ''' <summary>
    ''' Constructor.  Creates a new instance of restoreContentItem.
    ''' </summary>
    ''' <param name="file">The file to be added to the backup from disk.</param>
    ''' <remarks>
    ''' Inherits From: System.Windows.Forms.ListViewItem
    ''' </remarks>

    Public Sub New(ByVal file As Xceed.Zip.ZippedFile)
        MyBase.New(file.FullName)
        ' The sub-items are added in column order: size, compressed size, ratio, then attributes.
        Me.SubItems.Add(file.Size.ToString)
        Me.SubItems.Add(file.CompressedSize.ToString)

        ' This guard avoids dividing by zero, so an empty file shows 0%.
        If file.Size <> 0 Then
            ' Worked example: Size 200 and CompressedSize 50 give 100 - 25 = 75%. If the
            ' compressed copy is larger than the file, the result is negative.
            Me.SubItems.Add(Math.Round(100 - (file.CompressedSize / file.Size) * 100).ToString & "%")
        Else
            Me.SubItems.Add("0%")
        End If

        Me.SubItems.Add(file.Attributes.ToString)

        ' Only encrypted files are shown in red. All other items keep the list's default colour.
        If file.Encrypted Then
            Me.ForeColor = System.Drawing.Color.Red
        End If

        mFile = file

    End Sub

End Class
