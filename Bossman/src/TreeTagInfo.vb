Imports Interfaces

''' <summary>
''' The tag of a node of the section tree: the root, a heading (whose page header names both its plugin
''' file and its section) or a page.
''' </summary>
Public Class TreeTagInfo
    Public Enum TagType
        Root
        Heading
        Page
    End Enum

    Public TreeTagType As TagType
    Public tagPageHeader As String
    Public tagLoadPages As Boolean
    Public tagPage As IPropertyPage

    Public Sub New(ByVal type As TagType, ByVal loadPages As Boolean)
        TreeTagType = type
        tagLoadPages = loadPages
    End Sub

    Public Sub New(ByVal type As TagType, ByVal pageHeader As String, ByVal loadPages As Boolean)
        Me.New(type, loadPages)
        tagPageHeader = pageHeader
    End Sub

    Public Sub New(ByVal type As TagType, ByVal pageHeader As String, ByVal loadPages As Boolean, ByVal page As IPropertyPage)
        Me.New(type, pageHeader, loadPages)
        tagPage = page
    End Sub
End Class
