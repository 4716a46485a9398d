' Stand-in for WMI (System.Management; see ManagementScope.vb): the WQL queries the code sends, read as
' "SELECT * | property, property... FROM class".
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ObjectQuery
        Private mQueryString As String

        Public Sub New(ByVal queryString As String)
            mQueryString = queryString
        End Sub

        ''' <summary>The class named after FROM and the properties listed after SELECT (Nothing for *).</summary>
        Friend Sub Read(ByRef className As String, ByRef properties() As String)
            Dim m As Match = Regex.Match(mQueryString, "^\s*SELECT\s+(.+?)\s+FROM\s+(\w+)\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New ManagementException("Invalid query")
            className = m.Groups(2).Value
            properties = Nothing
            If m.Groups(1).Value.Trim() = "*" Then Return
            properties = m.Groups(1).Value.Split(","c)
            For i As Integer = 0 To properties.Length - 1
                properties(i) = properties(i).Trim()
            Next
        End Sub
    End Class

    Public Class SelectQuery
        Inherits ObjectQuery

        Public Sub New(ByVal queryString As String)
            MyBase.New(queryString)
        End Sub
    End Class

End Namespace
