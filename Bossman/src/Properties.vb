' Holds a keyed table of setting values and moves it to and from XML. Every typed getter goes
' through lGetProperty, which stores and returns the default when a key is missing, then parses
' the stored value's text into the requested type. Every setter goes through lSetProperty, which
' raises PropertyChanged only on a real change. Values loaded from XML stay as text or raw nodes
' until a getter with an IXmlPersistable default rebuilds the node and caches the object.
Imports System.Xml
Imports Interfaces

Public Class Properties
    Implements Interfaces.IProperties
    ''' <summary>
    ''' Values may be boxed primitives, strings, enums, IXmlPersistable objects, or XML nodes that
    ''' have not yet had a typed read.
    ''' </summary>
    Private propertyTable As New Hashtable
    Public Event PropertyChanged As Interfaces.PropertyEventHandler Implements Interfaces.IProperties.PropertyChanged

    Public Sub Clear() Implements Interfaces.IProperties.Clear
        propertyTable.Clear()
    End Sub

    Private Sub OnPropertyChanged(ByVal Key As String, ByVal OldValue As Object, ByVal newValue As Object)
        RaiseEvent PropertyChanged(Me, New Interfaces.PropertyEventArgs(DirectCast(Me, Interfaces.IProperties), Key, oldValue, newValue))
    End Sub

    ''' <summary>
    ''' A missing or Nothing entry with a non-Nothing default is filled through SetProperty, so the
    ''' first read both persists the default and raises PropertyChanged.
    ''' </summary>
    Private Function lGetProperty(ByVal Key As String, ByVal defaultValue As Object) As Object
        If Not propertyTable.ContainsKey(Key) OrElse propertyTable(Key) Is Nothing Then
            If (defaultValue IsNot Nothing) Then
                SetProperty(Key, defaultValue)
            End If
            Return defaultValue
        Else
            Dim val As Object = propertyTable(Key)
            'see if it is an element
            If TypeOf val Is XmlElement AndAlso TypeOf defaultValue Is Interfaces.IXmlPersistable Then
                val = DirectCast(defaultValue, IXmlPersistable).CreateFromXml(val)
                propertyTable(key) = val
            End If
            Return val
        End If
    End Function

    Public Overloads Function GetProperty(ByVal key As String, ByVal defaultValue As Boolean) As Boolean Implements Interfaces.IProperties.GetProperty
        ' Loaded values are strings, so the getters round-trip through ToString and Parse: a
        ' stored "True" or a boxed True both give True, and text that doesn't parse throws.
        Return Boolean.Parse(lGetProperty(key, defaultValue).ToString())
    End Function

    Public Overloads Function GetProperty(ByVal key As String, ByVal defaultValue As Byte) As Byte Implements Interfaces.IProperties.GetProperty
        Return Byte.Parse(lGetProperty(key, defaultValue).ToString())
    End Function

    Public Overloads Function GetProperty(ByVal key As String, ByVal defaultValue As Integer) As Integer Implements Interfaces.IProperties.GetProperty
        Return Integer.Parse(lGetProperty(key, defaultValue).ToString())
    End Function

    Public Overloads Function GetProperty(ByVal Key As String, ByVal defaultValue As Interfaces.IXmlPersistable) As Interfaces.IXmlPersistable Implements Interfaces.IProperties.GetProperty
        Return CType(lGetProperty(Key, defaultValue), Interfaces.IXmlPersistable)
    End Function

    Public Overloads Function GetProperty(ByVal key As String, ByVal defaultValue As Long) As Long Implements Interfaces.IProperties.GetProperty
        Return Long.Parse(lGetProperty(key, defaultValue).ToString())
    End Function

    Public Overloads Function GetProperty(ByVal key As String, ByVal defaultValue As Short) As Short Implements Interfaces.IProperties.GetProperty
        Return Short.Parse(lGetProperty(key, defaultValue).ToString())
    End Function

    Public Overloads Function GetProperty(ByVal key As String, ByVal defaultValue As String) As String Implements Interfaces.IProperties.GetProperty
        ' The default must not be Nothing when the key may be absent, because ToString is called
        ' on the result.
        Return lGetProperty(key, defaultValue).ToString()
    End Function

    Public Overloads Function GetProperty(ByVal Key As String, ByVal defaultValue As System.Enum) As System.Enum Implements Interfaces.IProperties.GetProperty
        ' The enum type comes from the default, and the stored text is parsed as a member name or
        ' number.
        Return DirectCast(System.Enum.Parse(defaultValue.GetType(), lGetProperty(Key, defaultValue).ToString()), System.Enum)
    End Function

    ''' <summary>
    ''' Nothing to a value fires the event, Nothing to Nothing does not, and otherwise Equals
    ''' decides. A string "5" loaded from XML does not equal a boxed 5, so setting 5 after a load
    ''' still fires.
    ''' </summary>
    Private Sub lSetProperty(ByVal Key As String, ByVal value As Object)
        Dim oldvalue As Object = propertyTable(key)
        If oldvalue Is Nothing Then
            If Not value Is Nothing Then OnPropertyChanged(key, oldvalue, value)
        Else
            If Not oldvalue.Equals(value) Then OnPropertyChanged(key, oldvalue, value)
        End If
        ' The value is stored after the event, so handlers still see the old value in the table.
        propertyTable(key) = value
    End Sub

    Public Overloads Sub SetProperty(ByVal key As String, ByVal defaultValue As Boolean) Implements Interfaces.IProperties.SetProperty
        lSetProperty(key, defaultValue)
    End Sub

    Public Overloads Sub SetProperty(ByVal key As String, ByVal defaultValue As Byte) Implements Interfaces.IProperties.SetProperty
        lSetProperty(key, defaultValue)
    End Sub

    Public Overloads Sub SetProperty(ByVal key As String, ByVal defaultValue As Integer) Implements Interfaces.IProperties.SetProperty
        lSetProperty(key, defaultValue)
    End Sub

    Public Overloads Sub SetProperty(ByVal Key As String, ByVal defaultValue As Interfaces.IXmlPersistable) Implements Interfaces.IProperties.SetProperty
        lSetProperty(Key, defaultValue)
    End Sub

    Public Overloads Sub SetProperty(ByVal key As String, ByVal defaultValue As Long) Implements Interfaces.IProperties.SetProperty
        lSetProperty(key, defaultValue)
    End Sub

    Public Overloads Sub SetProperty(ByVal key As String, ByVal defaultValue As Short) Implements Interfaces.IProperties.SetProperty
        lSetProperty(key, defaultValue)
    End Sub

    Public Overloads Sub SetProperty(ByVal key As String, ByVal defaultValue As String) Implements Interfaces.IProperties.SetProperty
        lSetProperty(key, defaultValue)
    End Sub

    Public Overloads Sub SetProperty(ByVal Key As String, ByVal defaultValue As System.Enum) Implements Interfaces.IProperties.SetProperty
        lSetProperty(Key, defaultValue)
    End Sub

    ''' <summary>
    ''' Loads straight into the table without clearing it, bypassing lSetProperty so no events fire.
    ''' Simple values keep the Value child's text, and complex ones keep the child node for
    ''' lGetProperty to rebuild.
    ''' </summary>
    Protected Sub ReadXmlProperties(ByVal Element As XmlElement)
        Dim e As XmlElement
        For Each e In Element.ChildNodes
            If e.Name <> "Property" Then
            End If

            Dim key As String = e.Attributes("Key").InnerText
            ' A missing IsComplex attribute, or text other than True/False, throws here.
            If Boolean.Parse(e.Attributes("IsComplex").InnerText) = False Then
                Dim node As XmlNode = e.SelectSingleNode("Value")
                propertyTable(key) = node.InnerText
            Else
                propertyTable(key) = e.FirstChild
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds a new Properties rather than filling Me, which is how a Properties default in
    ''' lGetProperty rebuilds a saved sub-table.
    ''' </summary>
    Public Overridable Function CreateFromXml(ByVal Element As System.Xml.XmlElement) As Interfaces.IXmlPersistable Implements Interfaces.IXmlPersistable.CreateFromXml
        Dim prop As New Properties
        prop.ReadXmlProperties(Element)
        Return prop
    End Function


    ''' <summary>
    ''' Each entry becomes a Property element with Key and IsComplex attributes, the shape
    ''' ReadXmlProperties reads. Hashtable order is not defined, so element order can vary between
    ''' saves.
    ''' </summary>
    Public Overridable Function WriteToXml(ByVal Document As System.Xml.XmlDocument) As System.Xml.XmlElement Implements Interfaces.IXmlPersistable.WriteToXml
        Dim ret As XmlElement = Document.CreateElement("Properties")

        'loop through the hashtable

        For Each de As DictionaryEntry In Me.propertyTable
            ' Nothing entries are skipped, so after a reload those keys read back as their
            ' defaults.
            If de.Value Is Nothing Then Continue For
            'de is a new element named "Property" with an attribute of "Key"
            'isComplex is always written and is False for a plain value
            Dim isComplex As Boolean = False

            Dim eNew As System.Xml.XmlElement = Document.CreateElement("Property")
            Dim aKey As System.Xml.XmlAttribute = Document.CreateAttribute("Key")
            aKey.InnerText = de.Key.ToString()
            eNew.Attributes.Append(aKey)

            Dim Val As XmlElement = Nothing
            If TypeOf de.Value Is XmlElement Then
                isComplex = True

                eNew.AppendChild(Document.ImportNode(DirectCast(de.Value, XmlElement), True))
            End If

            ' Objects serialise themselves. Other plain values become ToString text in a Value
            ' element, e.g. True as "True" and an enum as its member name.
            If TypeOf de.Value Is Interfaces.IXmlPersistable Then
                isComplex = True
                val = DirectCast(de.Value, Interfaces.IXmlPersistable).WriteToXml(Document)
            ElseIf Not TypeOf de.Value Is XmlElement Then
                'treat it like a value/string/button
                Val = Document.CreateElement("Value")
                val.InnerText = de.Value.ToString()
            End If

            ' Val is Nothing for a raw node, which was already appended above, or if WriteToXml
            ' returned Nothing.
            If Not val Is Nothing Then
                eNew.AppendChild(Val)
            End If
            Dim aComplex As System.Xml.XmlAttribute = Document.CreateAttribute("IsComplex")
            aComplex.InnerText = isComplex.ToString()
            eNew.Attributes.Append(aComplex)
            ret.AppendChild(eNew)
        Next
        Return ret
    End Function


End Class
