Imports System.Xml

''' <summary>
''' A settings object that can write itself into an XML document and be made again from one.
''' </summary>
Public Interface IXmlPersistable
    Function CreateFromXml(ByVal Element As XmlElement) As IXmlPersistable
    Function WriteToXml(ByVal Document As XmlDocument) As XmlElement
End Interface

Public Delegate Sub PropertyEventHandler(ByVal sender As Object, ByVal e As PropertyEventArgs)

Public Class PropertyEventArgs
    Inherits EventArgs

    Private mProperties As IProperties
    Private mKey As String
    Private mOldValue As Object
    Private mNewValue As Object

    Public Sub New(ByVal properties As IProperties, ByVal key As String, ByVal oldValue As Object, ByVal newValue As Object)
        mProperties = properties
        mKey = key
        mOldValue = oldValue
        mNewValue = newValue
    End Sub
End Class

''' <summary>
''' A tree of keyed settings. Each GetProperty returns the default it is given when the key is absent.
''' </summary>
Public Interface IProperties
    Inherits IXmlPersistable

    Event PropertyChanged As PropertyEventHandler
    Sub Clear()

    Function GetProperty(ByVal key As String, ByVal defaultValue As Boolean) As Boolean
    Function GetProperty(ByVal key As String, ByVal defaultValue As Byte) As Byte
    Function GetProperty(ByVal key As String, ByVal defaultValue As Integer) As Integer
    Function GetProperty(ByVal key As String, ByVal defaultValue As IXmlPersistable) As IXmlPersistable
    Function GetProperty(ByVal key As String, ByVal defaultValue As Long) As Long
    Function GetProperty(ByVal key As String, ByVal defaultValue As Short) As Short
    Function GetProperty(ByVal key As String, ByVal defaultValue As String) As String
    Function GetProperty(ByVal key As String, ByVal defaultValue As System.Enum) As System.Enum

    Sub SetProperty(ByVal key As String, ByVal value As Boolean)
    Sub SetProperty(ByVal key As String, ByVal value As Byte)
    Sub SetProperty(ByVal key As String, ByVal value As Integer)
    Sub SetProperty(ByVal key As String, ByVal value As IXmlPersistable)
    Sub SetProperty(ByVal key As String, ByVal value As Long)
    Sub SetProperty(ByVal key As String, ByVal value As Short)
    Sub SetProperty(ByVal key As String, ByVal value As String)
    Sub SetProperty(ByVal key As String, ByVal value As System.Enum)
End Interface

''' <summary>
''' A plugin page: a Control that the main window hosts under its section's heading.
''' </summary>
Public Interface IPropertyPage
    ReadOnly Property Heading() As String
    ReadOnly Property ID() As String
    ReadOnly Property Section() As String
    Sub LoadSettings(ByVal settings As IProperties)
    Sub SaveSettings(ByVal settings As IProperties)
End Interface
