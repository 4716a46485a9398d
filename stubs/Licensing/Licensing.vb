' Stand-in for the commercial licensing library, which cannot be had here. It finds no licence, its install
' dialog refuses every key, and its evaluation monitor counts the real days since the first run. No key is
' made or accepted anywhere.
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms

Namespace Licensing

    ''' <summary>The licence provider named by a class's LicenseProvider attribute: it finds no licence.</summary>
    Public Class EncryptedLicenseProvider
        Inherits LicenseProvider

        Private Shared parameters As String

        Public Shared Sub SetParameters(ByVal licenseParameters As String)
            parameters = licenseParameters
        End Sub

        Public Overrides Function GetLicense(ByVal context As LicenseContext, ByVal type As Type, ByVal instance As Object, ByVal allowExceptions As Boolean) As License
            If allowExceptions Then Throw New LicenseException(type, instance, "No licence is installed.")
            Return Nothing
        End Function
    End Class

    Public MustInherit Class EncryptedLicense
        Inherits License

        Public MustOverride ReadOnly Property ProductInfo() As String
    End Class

    ''' <summary>Asks for a licence key and refuses it: ShowDialog always returns Nothing.</summary>
    Public Class LicenseInstallForm
        Inherits Form

        Private txtKey As New TextBox
        Private WithEvents btnInstall As New Button
        Private WithEvents btnCancel As New Button
        Private lPrompt As New Label
        Private product As String

        Public Sub New()
            Text = "Install Licence"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(380, 120)
            lPrompt.SetBounds(12, 12, 356, 36)
            txtKey.Name = "txtKey"
            txtKey.SetBounds(12, 52, 356, 22)
            btnInstall.Name = "btnInstall"
            btnInstall.Text = "Install"
            btnInstall.SetBounds(212, 84, 75, 26)
            btnCancel.Name = "btnCancel"
            btnCancel.Text = "Cancel"
            btnCancel.SetBounds(293, 84, 75, 26)
            btnCancel.DialogResult = DialogResult.Cancel
            Controls.AddRange(New Control() {lPrompt, txtKey, btnInstall, btnCancel})
            AcceptButton = btnInstall
            CancelButton = btnCancel
        End Sub

        Public Overloads Function ShowDialog(ByVal productName As String, ByVal url As String, ByVal licensedType As Type) As License
            product = productName
            lPrompt.Text = "Enter the licence key for " & productName & " (" & url & "):"
            MyBase.ShowDialog()
            Return Nothing
        End Function

        Private Sub btnInstall_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInstall.Click
            MessageBox.Show(Me, "The key """ & txtKey.Text & """ is not a valid licence key for " & product & ".", Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub
    End Class

    ''' <summary>
    ''' Counts the days since the first run under its key (the first day is day 1). The first and last days
    ''' seen are kept in a file of the user's own profile; a clock earlier than the last day seen makes it
    ''' Invalid.
    ''' </summary>
    Public Class EvaluationMonitor
        Private mDays As Integer
        Private mInvalid As Boolean

        Public Sub New(ByVal key As String)
            Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), ".evaluations")
            Dim file As String = Path.Combine(folder, key)
            Dim today As Date = Date.Today
            Dim first As Date = today
            Dim last As Date = today
            If IO.File.Exists(file) Then
                Dim parts() As String = IO.File.ReadAllText(file).Split(" "c)
                first = New Date(Long.Parse(parts(0)))
                last = New Date(Long.Parse(parts(1)))
            End If
            mInvalid = today < last OrElse today < first
            If today > last Then last = today
            Directory.CreateDirectory(folder)
            IO.File.WriteAllText(file, first.Ticks & " " & last.Ticks)
            mDays = CInt((today - first).TotalDays) + 1
        End Sub

        Public ReadOnly Property DaysInUse() As Integer
            Get
                Return mDays
            End Get
        End Property

        Public ReadOnly Property Invalid() As Boolean
            Get
                Return mInvalid
            End Get
        End Property
    End Class

End Namespace
