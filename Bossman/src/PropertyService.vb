' Persists the root settings table to an XML file and reads it back. WriteToFile wraps
' WriteToXml's output in a PropertyFile element carrying the current version. ReadFromFile loads
' the inner Properties element when the version matches, and otherwise passes the document to
' ConvertPropertyFile, which copies a fixed set of values from the older Setting layout through
' SetProperty.
Imports Interfaces
Imports System.IO
Imports System.Xml

Public Class PropertyService
    Inherits Properties
    Private Const propertyFileVersion As String = "1.0.0"
    Private Const propertyDocElement As String = "PropertyFile"
    Private Shared instance As PropertyService

    Public Shared Function GetInstance() As PropertyService
        If instance Is Nothing Then
            instance = New PropertyService
        End If
        Return instance
    End Function

    Public Sub WriteToFile(ByVal filename As String)
        Dim doc As New XmlDocument

        Try
            doc.LoadXml("<?xml version=" & Chr(34) & "1.0" & Chr(34) & "?><PropertyFile Version=" & Chr(34) & PropertyFileVersion & Chr(34) & " />")
            doc.DocumentElement.AppendChild(WriteToXml(doc))
            doc.Save(filename)
        Finally
            doc = Nothing
        End Try
    End Sub

    Private Sub ConvertPluginProperties(ByVal doc As XmlDocument, ByVal version As String)
        If version = "" Then
            Dim oldmsinc As XmlNode = doc.SelectSingleNode("//Setting[Key='PluginList']/SubKeys")
            If oldmsinc Is Nothing Then
                Return
            End If
        End If
    End Sub


    Private Sub ConvertPropertyFile(ByVal doc As XmlDocument, ByVal version As String)

        ' A file with no Version attribute leaves version empty and is converted. Any other
        ' non-matching version leaves the table unchanged.
        If version = "" Then
            Dim oldprop As XmlNode = doc.SelectSingleNode("//Setting[Key='ConnectionString']/Value")
            If Not oldprop Is Nothing Then
                ' Going through SetProperty raises PropertyChanged for each value found, unlike
                ' the matching-version path, which loads silently.
                SetProperty("ConnectionString", oldprop.InnerText)
            End If
            oldprop = doc.SelectSingleNode("//Setting[Key='ActiveCodeLanguage']/Value")
            If Not oldprop Is Nothing Then
                SetProperty("ActiveCodeLanguage", oldprop.InnerText)
            End If

            oldprop = doc.SelectSingleNode("//Setting[Key='LocalServerConnectionString']/Value")
            If Not oldprop Is Nothing Then
                SetProperty("LocalServerConnectionString", oldprop.InnerText)
            End If

            oldprop = doc.SelectSingleNode("//Setting[Key='CodeLibraryConnection']/Value")
            If Not oldprop Is Nothing Then
                SetProperty("CodeLibraryConnection", oldprop.InnerText)
            End If


            ConvertPluginProperties(doc, version)
        End If
    End Sub

    Public Sub ReadFromFile(ByVal filename As String)
        Dim doc As New XmlDocument
        Try
            ' A missing file is not an error: the table keeps whatever it already holds.
            If File.Exists(filename) Then
                doc.Load(filename)

                Dim version As String = ""
                If Not doc.DocumentElement.Attributes("Version") Is Nothing Then
                    version = doc.DocumentElement.Attributes("Version").InnerText
                End If

                If version = PropertyService.propertyFileVersion Then
                    ' Entries are merged into the existing table rather than replacing it, so keys
                    ' already set but absent from the file remain.
                    ReadXmlProperties(doc.DocumentElement("Properties"))
                Else
                    ConvertPropertyFile(doc, version)

                End If
            End If

        Finally
            doc = Nothing
        End Try
    End Sub
End Class
