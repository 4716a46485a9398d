' Stand-in for WMI (System.Management; see ManagementScope.vb): the searcher and the objects it finds. Each
' WMI class of root\cimv2 is answered by a class of the same name in System.Management.Cimv2 (one file
' each, e.g. Win32_ComputerSystem.vb) that reads the machine when asked.
Imports System.Collections.ObjectModel
Imports System.IO

Namespace System.Management

    Public Class ManagementObjectSearcher
        Implements IDisposable

        Private mScope As ManagementScope
        Private mQuery As ObjectQuery

        Public Sub New(ByVal scope As ManagementScope, ByVal query As ObjectQuery)
            mScope = scope
            mQuery = query
        End Sub

        ''' <summary>Connects the scope if it is not yet, and asks the queried class for its instances.</summary>
        Public Function [Get]() As ManagementObjectCollection
            If Not mScope.IsConnected Then mScope.Connect()
            Dim className As String = Nothing
            Dim selected() As String = Nothing
            mQuery.Read(className, selected)
            Dim wmiClass As Type = GetType(Cimv2.WmiClass).Assembly.GetType("System.Management.Cimv2." & className, False, True)
            If wmiClass Is Nothing OrElse Not wmiClass.IsSubclassOf(GetType(Cimv2.WmiClass)) Then Throw New ManagementException("Invalid class")
            Dim found As New ManagementObjectCollection
            For Each values As Dictionary(Of String, Object) In DirectCast(Activator.CreateInstance(wmiClass, True), Cimv2.WmiClass).Instances()
                found.Add(New ManagementObject(values, selected))
            Next
            Return found
        End Function

        ''' <summary>The searcher holds no handle: nothing to release.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Inherits Collection(Of ManagementObject)
        Implements IDisposable

        Friend Sub New()
        End Sub

        ''' <summary>Drops the objects found.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Clear()
        End Sub
    End Class

    ''' <summary>One instance: the selected properties of its class (all for SELECT *).</summary>
    Public Class ManagementObject
        Private mProperties As New PropertyDataCollection

        Friend Sub New(ByVal values As Dictionary(Of String, Object), ByVal selected() As String)
            If selected Is Nothing Then
                selected = New List(Of String)(values.Keys).ToArray()
            End If
            For Each name As String In selected
                Dim known As String = Nothing
                For Each key As String In values.Keys
                    If String.Equals(key, name, StringComparison.OrdinalIgnoreCase) Then known = key
                Next
                If known Is Nothing Then Throw New ManagementException("Invalid query")
                mProperties.Add(New PropertyData(known, values(known)))
            Next
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                For Each p As PropertyData In mProperties
                    If String.Equals(p.Name, propertyName, StringComparison.OrdinalIgnoreCase) Then Return p.Value
                Next
                Throw New ManagementException("Not found")
            End Get
        End Property

        Public ReadOnly Property Properties() As PropertyDataCollection
            Get
                Return mProperties
            End Get
        End Property
    End Class

    Public Class PropertyDataCollection
        Inherits Collection(Of PropertyData)

        Friend Sub New()
        End Sub
    End Class

    Public Class PropertyData
        Private mName As String
        Private mValue As Object

        Friend Sub New(ByVal name As String, ByVal value As Object)
            mName = name
            mValue = value
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return mName
            End Get
        End Property

        Public ReadOnly Property Value() As Object
            Get
                Return mValue
            End Get
        End Property
    End Class

End Namespace

Namespace System.Management.Cimv2

    ''' <summary>A WMI class: its instances, each a set of property values (Nothing where the machine has none).</summary>
    Friend MustInherit Class WmiClass
        Friend MustOverride Function Instances() As List(Of Dictionary(Of String, Object))

        ''' <summary>The first line of a file, trimmed; Nothing when it cannot be read.</summary>
        Protected Shared Function FirstLine(ByVal path As String) As String
            Try
                Using r As New StreamReader(path)
                    Dim line As String = r.ReadLine()
                    If line IsNot Nothing Then Return line.Trim()
                End Using
            Catch ex As IOException
            Catch ex As UnauthorizedAccessException
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' The value of a "key: value" or "key = value" line of a file (/proc/meminfo, a settings file),
        ''' unquoted; Nothing when the file or the line is not there.
        ''' </summary>
        Protected Shared Function FileValue(ByVal path As String, ByVal key As String) As String
            If Not File.Exists(path) Then Return Nothing
            Try
                For Each line As String In File.ReadAllLines(path)
                    line = line.Trim()
                    If Not line.StartsWith(key, StringComparison.OrdinalIgnoreCase) Then Continue For
                    Dim rest As String = line.Substring(key.Length).TrimStart()
                    If rest.StartsWith(":") OrElse rest.StartsWith("=") Then Return rest.Substring(1).Trim().Trim(""""c)
                Next
            Catch ex As IOException
            Catch ex As UnauthorizedAccessException
            End Try
            Return Nothing
        End Function
    End Class

End Namespace
