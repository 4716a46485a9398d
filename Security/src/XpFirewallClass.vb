Imports System.IO

Namespace XpFirewall

    ''' <summary>
    ''' The programs the Windows Firewall lets through (its authorized applications), reached through the
    ''' firewall's own objects (HNetCfg.FwMgr), late bound.
    ''' </summary>
    Public Class XpFirewallClass

        Public Structure structActiveApp
            Public AppName As String
            Public AppLocation As String
        End Structure

        Private apps As Object

        ''' <summary>Throws when no Windows Firewall answers on this computer.</summary>
        Public Sub New()
            apps = CreateObject("HNetCfg.FwMgr").LocalPolicy.CurrentProfile.AuthorizedApplications
        End Sub

        Public Function GetAllowedPrograms() As ArrayList
            Dim list As New ArrayList
            Dim théApp As structActiveApp
            For Each app As Object In apps
                théApp.AppName = app.Name
                théApp.AppLocation = app.ProcessImageFileName
                list.Add(théApp)
            Next
            Return list
        End Function

        Public Function AddApplication(ByVal program As FileInfo) As Boolean
            Try
                Dim app As Object = CreateObject("HNetCfg.FwAuthorizedApplication")
                app.Name = Path.GetFileNameWithoutExtension(program.Name)
                app.ProcessImageFileName = program.FullName
                app.Enabled = True
                apps.Add(app)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Takes the program of the list item (Text its name, Tag its path) off the list.</summary>
        Public Function RemoveApplication(ByVal item As ListViewItem) As Boolean
            Try
                apps.Remove(CStr(item.Tag))
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

    End Class

End Namespace
