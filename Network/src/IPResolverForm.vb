Imports BossMisc
Imports System.ComponentModel
Imports System.Text.RegularExpressions

''' <summary>
''' Plugin page that resolves a typed IPv4 address to host names, or a host name to its IPv4/IPv6
''' addresses, and shows the results in meInfo.
''' </summary>
Public Class IPResolverForm
    Inherits BossMisc.PluginPageForm

#Region "Component Controls, Declarations & Constructors"
    Public Sub New()
        
        '
        'This call is required by the Windows Form Designer
        '
        InitializeComponent()
        
        '
        'Add additional initialization code here
        '
    End Sub

    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "IP Resolver"
        End Get
    End Property

    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property

    Public Overrides ReadOnly Property Section() As String
        Get
            Return "Network"
        End Get
    End Property

    Private Sub LoadHelp()

    End Sub

#End Region

#Region "Private Methods"

    Private Sub btnLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLookup.Click
        meInfo.Text = ""
        ' The lookup runs on the UI thread and blocks, so the button stays off until it returns.
        ' Both lookup methods catch their own errors, so it is always re-enabled.
        btnLookup.Enabled = False
        ' Text that matches the dotted IPv4 pattern gets a reverse lookup. Any other text is
        ' treated as a host name.
        If (Me.CheckIsIPAddress(teAddress.Text)) Then
            ReturnHostName(teAddress.Text)
        Else
            ReturnDNSInfo(teAddress.Text)
        End If
        btnLookup.Enabled = True
    End Sub

    Private Function CheckIsIPAddress(ByVal IPaddress As String) As Boolean

        Dim valid As Boolean
        Try

            ' create an IP address Regular Expression
            Dim IP4Address As String = "^(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)$"

            ' use Regex object to check for match of ip address string
            Dim RE As New Regex(IP4Address)
            valid = RE.IsMatch(IPaddress)

        Catch ex As Exception
            valid = False
        End Try

        Return valid

    End Function

    Private Sub AddToText(ByVal msg As String)
        meInfo.Text += msg & vbCrLf
    End Sub

    Private Sub ReturnHostName(ByVal IPAddress As String)


        '1. set the main text for the first line of the display
        meInfo.Text = "IP Resolver IP Address: " & teAddress.Text & vbCrLf & vbCrLf

        'refresh the display for the user
        meInfo.Refresh()

        Try
            'here we list the aliases that this IP address provides
            'if there are none, we print the host name instead
            Dim info As System.Net.IPHostEntry = System.Net.Dns.GetHostByAddress(System.Net.IPAddress.Parse(IPAddress))
            ' If the entry has no aliases, the host name is printed instead, so the output never
            ' has an empty result section.
            If (Not (info.Aliases) Is Nothing AndAlso info.Aliases.Length > 0) Then
                For Each [alias] As String In info.Aliases
                    AddToText("IP Alias: " & [alias])
                Next
            Else
                AddToText(info.HostName)
            End If

            ' Leading line breaks put blank lines between the results and the footer. The footer
            ' is only added when the lookup did not throw.
            AddToText(vbCrLf & vbCrLf & "Results courtesy of CalsaRel BOSS - IP Resolver")

        Catch ex As Exception
            'if we get here then we likely received an invalid IP address, so we indicate the info
            'as best we can to the user
            AddToText("An error was encounter while retrieving IP host names.")
        End Try
    End Sub

    Private Sub ReturnDNSInfo(ByVal host As String)

        'this is our part of the code that attempts to get the DNS information for a 
        'specified host name
        '1. set the main text for the first line of the display
        meInfo.Text = "IP Resolver HostName: " & teAddress.Text & vbCrLf & vbCrLf

        'refresh the display for the user
        meInfo.Refresh()

        Try
            'if we have multiple IP addresses then indicate them here
            Dim info As System.Net.IPHostEntry = System.Net.Dns.GetHostByName(teAddress.Text)
            ' An empty address list prints the failure note, but the footer is still added.
            If (Not (info.AddressList) Is Nothing And info.AddressList.Length > 0) Then
                For Each address As System.Net.IPAddress In info.AddressList
                    AddToText("IP Address: " & address.ToString)
                Next
            Else
                'this message is if the lookup returns no IP addresses
                AddToText("Darn ... for some reason the DNS lookup has failed for this address.")
            End If

            AddToText(vbCrLf & vbCrLf & "Results courtesy of CalsaRel BOSS - IP Resolver")
        Catch ex As Exception
            'here we merely indicate in our text information that a DNS lookup error happened
            AddToText("An error was encountered while trying to perform the DNS lookup.")
        End Try
    End Sub

    Private Sub teAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles teAddress.TextChanged
        ' Lookup stays disabled while the box is empty, as it is at start-up.
        If (teAddress.Text = "") Then
            btnLookup.Enabled = False
        Else
            btnLookup.Enabled = True
        End If
    End Sub

    Private Sub IPResolverForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadHelp()
    End Sub

    Private Sub tbText_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbText.ItemClick

        Dim dlgSave As New SaveFileDialog
        dlgSave.DefaultExt = ".txt"
        dlgSave.Filter = "Text File (*.txt)|*.txt"
        dlgSave.RestoreDirectory = True
        dlgSave.Title = "CalsaRel BOSS - Save IP Resolver Information"
        If (dlgSave.ShowDialog(Me) = DialogResult.OK) Then
            Dim fileSpec As String = dlgSave.FileName
            Boss.BossFunctions.SaveTextToFile(meInfo.Text, fileSpec)
            ' No is the default button, so pressing Enter does not open the file.
            If (MessageBox.Show("IP Resolver information has been saved to file." & vbCrLf & "Would you like to preview the saved information?", "CalsaRel BOSS Professional", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes) Then
                Dim oProcess As New Process()
                ' Opens the saved file with the desktop's default program for its extension.
                Boss.BossFunctions.OpenFile(fileSpec)
            End If
        End If

    End Sub

    Private Sub tbClipboard_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbClipboard.ItemClick
        Clipboard.SetDataObject(meInfo.Text)
        MessageBox.Show("IP Resolver information has been copied to the Windows clipboard.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region

End Class
