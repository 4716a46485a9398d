Imports System.IO
Imports System.Management

''' <summary>
''' The checks the main window's welcome panel shows.
''' </summary>
Public Module vbFunctions

    ''' <summary>True when the WMI service answers on root\cimv2.</summary>
    Public Function EnabledWMI() As Boolean
        Try
            Dim scope As New ManagementScope("\\.\root\cimv2")
            scope.Connect()
            Return scope.IsConnected
        Catch
            Return False
        End Try
    End Function

    ''' <summary>The number of plugin assemblies in the Plugins folder.</summary>
    Public Function PluginCount() As Integer
        Dim folder As String = Path.Combine(Application.StartupPath, "Plugins")
        If Not Directory.Exists(folder) Then Return 0
        Return Directory.GetFiles(folder, "*.dll").Length
    End Function
End Module
