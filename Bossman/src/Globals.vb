''' <summary>
''' The program's settings: a PropertyService read from data\BossSettings.xml beside the databases.
''' </summary>
Public Class Globals
    ''' <summary>
    ''' Nothing until Properties is first read, then holds the shared settings object.
    ''' </summary>
    Private Shared mProperties As PropertyService

    Private Shared ReadOnly Property SettingsFile() As String
        Get
            Return IO.Path.Combine(Application.StartupPath, "data", "BossSettings.xml")
        End Get
    End Property

    Public Shared ReadOnly Property Properties() As PropertyService
        Get
            ' On the first read, the instance is fetched and filled from the settings file. Later
            ' reads return the same object without reading the file again.
            If mProperties Is Nothing Then
                mProperties = PropertyService.GetInstance()
                mProperties.ReadFromFile(SettingsFile)
            End If
            Return mProperties
        End Get
    End Property

    Public Shared Sub WriteApplicationSettings()
        ' Going through Properties means a save before any read first loads the file, then writes
        ' it back to the same path.
        Properties.WriteToFile(SettingsFile)
    End Sub
End Class
