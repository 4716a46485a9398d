' Stand-in for the shell's system image list (SysIconList.Icons), which Linux does not have: an ImageList
' holding one icon for each file asked about, the icon Mono associates with it (Icon.ExtractAssociatedIcon)
' or a blank one where Mono gives none.
Imports System.Drawing
Imports System.Windows.Forms

Namespace SysIconList.Icons

    Public Enum SystemImageListSize
        LargeIcons = 0
        SmallIcons = 1
    End Enum

    Public Class SysIconList
        Friend ReadOnly Images As New ImageList
        Private ReadOnly indexes As New Dictionary(Of String, Integer)

        Public Sub New(ByVal size As SystemImageListSize)
            Images.ColorDepth = ColorDepth.Depth32Bit
            Images.ImageSize = If(size = SystemImageListSize.SmallIcons, New Size(16, 16), New Size(32, 32))
        End Sub

        ''' <summary>The index of the file's icon in the list, added on the first question.</summary>
        Public Function IconIndex(ByVal path As String) As Integer
            If Not indexes.ContainsKey(path) Then
                Dim icon As Icon = Nothing
                Try
                    icon = Icon.ExtractAssociatedIcon(path)
                Catch
                End Try
                If icon Is Nothing Then
                    Images.Images.Add(New Bitmap(Images.ImageSize.Width, Images.ImageSize.Height))
                Else
                    Images.Images.Add(icon)
                End If
                indexes(path) = Images.Images.Count - 1
            End If
            Return indexes(path)
        End Function
    End Class

    Public Class SystemImageListHelper
        ''' <summary>Gives the list view the icon list, as its state images or as its small images.</summary>
        Public Shared Sub SetListViewImageList(ByVal listView As ListView, ByVal list As SysIconList, ByVal forStateImages As Boolean)
            If forStateImages Then
                listView.StateImageList = list.Images
            Else
                listView.SmallImageList = list.Images
            End If
        End Sub
    End Class

End Namespace
