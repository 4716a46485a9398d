''' <summary>
''' Keeps one shared registry of property-page controls keyed by "Section / Heading" and hands out
''' per-page settings stored under the application's global properties. GetPageProperties walks the
''' loaded "PropertyPageManager" table two levels deep, section then heading, creating empty tables
''' on first access. GetSections and GetSectionPages read the registry to build sorted lists.
''' </summary>
Public Class PropertyPageManager
    Private Shared instance As PropertyPageManager
    ''' <summary>
    ''' Maps "Section / Heading" text to the registered control, which also implements
    ''' IPropertyPage.
    ''' </summary>
    Private propertyPages As Hashtable
    Private pageProperties As Interfaces.IProperties

    Public Shared Function GetInstance() As PropertyPageManager
        If instance Is Nothing Then
            instance = New PropertyPageManager
        End If
        Return instance
    End Function

    Private Sub New()
        propertyPages = New Hashtable
        ' This PropertyService is replaced straight away by LoadProperties.
        pageProperties = New PropertyService

        LoadProperties()
    End Sub

    Private Sub LoadProperties()
        ' A fresh Properties as default means a first run stores an empty table under this key,
        ' and after a load the saved node is rebuilt through Properties.CreateFromXml.
        pageProperties = DirectCast(Globals.Properties.GetProperty("PropertyPageManager", New Properties), Interfaces.IProperties)
    End Sub

    Private Sub SaveProperties()
        Globals.WriteApplicationSettings()
    End Sub

    Public Sub RegisterPropertyPage(ByVal PropertyPage As System.Windows.Forms.Control)
        Dim section As String

        Try
            If TypeOf PropertyPage Is Interfaces.IPropertyPage Then
                Dim page As Interfaces.IPropertyPage = PropertyPage
                ' section starts as Nothing, so += yields just the joined text, e.g. Section
                ' "Editor" and Heading "Fonts" give "Editor / Fonts".
                section += page.Section & " / " & page.Heading
                ' Hashtable.Add throws on a duplicate key, so a second page with the same section
                ' and heading ends in the message box and the first page stays registered.
                propertyPages.Add(section, PropertyPage)
            Else
                Throw New ArgumentException("The PropertyPage indicated does not support the IPropertyPage interface")
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

    Public Sub UnRegisterPropertyPage(ByVal PropertyPage As System.Windows.Forms.Control)
        Dim section As String
        If TypeOf PropertyPage Is Interfaces.IPropertyPage Then
            Dim page As Interfaces.IPropertyPage = PropertyPage
            section += page.Section & " / " & page.Heading
            ' The key is built as in RegisterPropertyPage, and Remove does nothing if it is
            ' absent. A control that is not a page throws to the caller here.
            propertyPages.Remove(section)
        Else
            Throw New ArgumentException("The PropertyPage indicated does not support the IPropertyPage interface")
        End If
    End Sub

    Public Sub Clear()
        propertyPages.Clear()
    End Sub

    Public Function GetPageProperties(ByVal page As Interfaces.IPropertyPage) As Interfaces.IPropertyPage
        Dim ret As Interfaces.IPropertyPage
        Try
            ' Each level uses a new Properties as default, so an unknown section or heading is
            ' created and stored on first access.
            Dim sec As Properties = DirectCast(pageProperties.GetProperty(page.Section, New Properties), Properties)
            Dim hed As Properties = DirectCast(sec.GetProperty(page.Heading, New Properties), Properties)
            ret = hed
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace.ToString())
        End Try
        Return ret
    End Function

    Friend Function GetSections() As ArrayList
        Dim ret As New ArrayList
        Dim key As String
        For Each key In propertyPages.Keys
            Dim page As Interfaces.IPropertyPage = DirectCast(propertyPages(key), Interfaces.IPropertyPage)
            ' Several pages can share a section, so duplicates are skipped before the alphabetical
            ' sort.
            If Not ret.Contains(page.Section) Then
                ret.Add(page.Section)
            End If
        Next
        ret.Sort()
        Return ret
    End Function

    Friend Function GetSectionPages(ByVal Section As String) As ArrayList
        Dim names As New ArrayList

        Dim key As String
        For Each key In propertyPages.Keys
            Dim page As Interfaces.IPropertyPage = DirectCast(propertyPages(key), Interfaces.IPropertyPage)
            If page.Section = Section Then
                If Not names.Contains(page.Heading) Then names.Add(page.Heading)
            End If
        Next
        names.Sort()

        Dim Pages As New ArrayList
        ' Pages are looked up by the key built at registration, so the result follows heading
        ' order.
        For Each key In names
            Dim PageName As String = Section & " / " & key
            Dim page As Interfaces.IPropertyPage = DirectCast(propertyPages(PageName), Interfaces.IPropertyPage)
            Pages.Add(page)
        Next
        Return Pages
    End Function
End Class
