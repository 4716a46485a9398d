Imports DevExpress.XtraBars

Public Class WhoIsForm
    Inherits BossMisc.PluginPageForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

#Region "Properties"

    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Domain WhoIs"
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

#End Region

#Region "Functions"

    Private Sub LoadHelp()

        'Load help information for this plugin.  Sourced from wikipedia.org.
        Dim helpText As String = "WHOIS is a TCP-based query/response protocol which is widely used for querying a database in order to determine the owner of a domain name, an IP address, or an autonomous system number on the Internet. WHOIS lookups were traditionally made using a command line interface, but a number of simplified web-based tools now exist for looking up domain ownership details from different databases. Web-based WHOIS clients still rely on the WHOIS protocol to connect to a WHOIS server an do lookups, and command-line WHOIS clients are still quite widely used by sysadmins." & vbNewLine & vbNewLine
        helpText &= "The WHOIS system originated as a method that system administrators could look up information to contact other IP address or domain name administrators (almost like a 'white pages'). The use of the data that is returned from query responses has evolved from those origins into a variety of both altruistic (such as a Certificate Authority validating the registration for ecommerce https) and nefarious uses (such as bulk unsolicited email campaigns)." & vbNewLine & vbNewLine
        helpText &= "** courtesy of Wikipedia - the free encyclopedia"
        mAbout.Text = helpText

    End Sub

    Private Function CheckIsIPAddress(ByVal IPaddress As String) As Boolean

        'Check whether the supplied string is a valid IPAddress structure.
        Try
            Dim regex As New System.Text.RegularExpressions.Regex("\b(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\b")
            Return regex.IsMatch(IPaddress)
        Catch ex As Exception
            ' A Nothing argument makes IsMatch throw, so it ends up here as False.
            Return False
        End Try

    End Function

    Private Sub btnLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLookup.Click
        Dim whoisResponse As String
        Dim networkstream As System.Net.Sockets.NetworkStream
        Dim streamread As System.IO.StreamReader
        Dim streamwrite As System.IO.StreamWriter
        Dim tcpclient As System.Net.Sockets.TcpClient
        Dim sError As Exception

        'Create required variables.
        'Default server : whois.opensrs.net

        'Clear existing information.
        meInfo.Text = ""
        ' Repaint now, because the blocking lookup below would otherwise delay the redraw until
        ' the handler returns.
        meInfo.Refresh()
        ' Both the success and the failure paths below turn the button back on.
        btnLookup.Enabled = False

        'Get current server details: the host program's setting WhoIsServer, else the default.
        Dim whoisserver As String = "whois.opensrs.net"
        Dim setting As System.Configuration.KeyValueConfigurationElement = System.Configuration.ConfigurationManager.OpenExeConfiguration(System.IO.Path.Combine(Application.StartupPath, "Bossman.exe")).AppSettings.Settings("WhoIsServer")
        If Not setting Is Nothing Then whoisserver = setting.Value

        'Display initial information.
        meInfo.Text = "Running CalsaRel BOSS Domain WhoIs" & vbNewLine
        meInfo.Text &= "Using the WhoIs server at: " & whoisserver & vbNewLine
        meInfo.Refresh()

        'Perform WhoIs lookup.
        Dim whoisdomain As String = teAddress.Text

        'Strip out www. - doesn't work with Verisign.  Only will toast the www if it appears right at the beginning.
        If whoisdomain.ToLower.StartsWith("www.") = True Then
            whoisdomain = whoisdomain.Substring(4)
        End If
        teAddress.Text = whoisdomain

        ' The lookup runs synchronously on the UI thread, so the form does not respond until the
        ' server replies or an exception ends it. Any failure in connecting, writing or reading
        ' lands in the Catch, and lines already shown are kept. Port 43 is the standard WHOIS
        ' port.
        Try
            'Contact required WhoIs server.
            tcpclient = New System.Net.Sockets.TcpClient(whoisserver, 43)
            networkstream = tcpclient.GetStream()
            streamwrite = New System.IO.StreamWriter(networkstream)
            ' A WHOIS query ends with CR LF (RFC 3912); the server waits for it before it answers.
            streamwrite.Write(teAddress.Text & vbCrLf)
            streamwrite.Flush()

            'Now read back all the information returned.
            streamread = New System.IO.StreamReader(networkstream)
            ' Read until the server closes the connection (RFC 3912), waiting for each part of the
            ' answer as it arrives. ReadLine drops each line break, so one is added back.
            Do While Not streamread.EndOfStream
                whoisResponse = streamread.ReadLine
                meInfo.Text &= whoisResponse & vbNewLine
            Loop

            'Display closing information.
            meInfo.Text &= vbNewLine & "Results courtesy of CalsaRel BOSS - Domain WhoIs"

            'Re-enable button.
            btnLookup.Enabled = True

        Catch sError
            meInfo.Text &= vbNewLine & "An error seems to have occurred while trying to retreive the requested WhoIs information."
            btnLookup.Enabled = True
        End Try
    End Sub

    Private Sub teAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles teAddress.TextChanged
        'Toggle whether the WhoIs button is enabled or disabled.
        If teAddress.Text = "" Then
            ' Only a truly empty box disables the button; whitespace alone still enables it.
            btnLookup.Enabled = False
        Else
            btnLookup.Enabled = True
        End If

    End Sub

    Private Sub WhoIsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Load help information for screen.
        LoadHelp()

    End Sub

    Private Sub tbText_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbText.ItemClick

        'Save WhoIs information to file - offer to preview file.
        Dim saveDialog As New SaveFileDialog

        'Provide save dialog customizations.
        saveDialog.DefaultExt = ".txt"
        saveDialog.Filter = "Text File (*.txt)|*.txt"
        saveDialog.RestoreDirectory = True
        saveDialog.Title = "CalsaRel BOSS - Save WhoIs Information"

        'Show save dialog.
        If saveDialog.ShowDialog(Me) = DialogResult.OK Then

            Dim saveFile As String = saveDialog.FileName
            Boss.BossFunctions.SaveTextToFile(meInfo.Text, saveFile)
            ' Button2 makes "No" the default, so pressing Enter does not open the file.
            If MessageBox.Show("WhoIs information has been saved to file." & vbNewLine & "Would you like to preview the saved information?", "CalsaRel BOSS Professional", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                'Preview the file in it's default program.
                Dim pProcess As New System.Diagnostics.Process
                ' A bare file path opens in whatever program is associated with .txt files.
                Boss.BossFunctions.OpenFile(saveFile)
            End If

        End If

    End Sub

    Private Sub tbClipboard_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbClipboard.ItemClick

        'Copy all information to clipboard.
        Clipboard.SetDataObject(meInfo.Text)
        MessageBox.Show("WhoIs information has been copied to the Windows clipboard.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

#End Region

End Class
