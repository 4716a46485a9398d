' Hosts a network page that runs the system ping command against the address typed by the user and
' shows its output. A click starts the PING.EXE process and a one-second timer that polls its
' redirected output. An exit handler disposes the process and clears its field, and the timer then
' shuts itself down. SyncLock Me guards the process and timer fields, which the UI thread, the
' timer thread and the exit handler all share. Toolbar items save the output to a text file or
' copy it to the clipboard.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports Boss.BossFunctions
Imports System.Threading

Public Class PingThisForm
    Inherits BossMisc.PluginPageForm

    ''' <summary>
    ''' Created for each lookup and cleared only by its own Elapsed handler, so while it is not
    ''' Nothing a run counts as in progress.
    ''' </summary>
    Private pingTimer As System.Timers.Timer
    ''' <summary>
    ''' The running ping process, set to Nothing by proc_exited once the process ends.
    ''' </summary>
    Private proc As Process

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "PING This"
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

    ''' <summary>
    ''' Fills the about panel with static descriptive text; called once from the Load handler.
    ''' </summary>
    Private Sub LoadHelp()
        mAbout.Text = _
        "Ping is the name of a computer network tool used on TCP/IP networks " & _
        "(such as the Internet). It provides a basic test of whether a particular " & _
        "host is operating properly and is reachable on the network from the " & _
        "testing host. It also provides estimates of the round-trip time and " & _
        "packet loss rate between the hosts. It works by sending ICMP packets to " & _
        "the target host and listening for replies; its operation is analogous to " & _
        "active sonar in submarines, in which an operator issues a pulse of energy " & _
        "(a network packet) at the target, which then bounces from the target and " & _
        "is then received by the operator, hence the name." & ControlChars.CrLf & ControlChars.CrLf & _
        "The author of the tool, Mike Muuss, named it after the pulses of " & _
        "sound made by a sonar. (Later David L. Mills provided a backronym, " & _
        "'Packet Internet Grouper (Groper)'," & ControlChars.CrLf & ControlChars.CrLf & _
        "The usefulness of ping in assisting the diagnosis of Internet " & _
        "connectivity issues was impaired from late in 2003, when a number of " & _
        "Internet Service Providers filtered out ICMP Type 8 (echo request) " & _
        "messages at  their network boundaries. Internet worms such as Welchia " & _
        "flooded the Internet with ping requests as they sought to locate new " & _
        "hosts to infect, causing problems to routers across the Internet." & _
        ControlChars.CrLf & ControlChars.CrLf & "** courtesy of Wikipedia - the free encyclopedia"
    End Sub

    Private Sub teAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles teAddress.TextChanged
        ' Keeps the button disabled while the address box is empty, so no ping starts without a
        ' target.
        If teAddress.Text = "" Then
            btnLookup.Enabled = False
        Else
            btnLookup.Enabled = True
        End If
    End Sub

    Private Sub pingTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' System.Timers.Timer raises Elapsed on a thread-pool thread, so the lock keeps this
        ' handler from racing proc_exited and the click handler over the shared fields.
        SyncLock Me
            If Not proc Is Nothing Then
                ' ReadToEnd returns only when the output stream closes, which happens when ping
                ' finishes, so the output arrives as a single block; ticks after that, before proc
                ' is cleared, append an empty string.
                Dim str As String = proc.StandardOutput.ReadToEnd()
                ' Posts the append to the UI thread, because the memo cannot be updated from the
                ' timer thread.
                Me.BeginInvoke(New Action(Of String)(AddressOf AppendInfo), str)
            ElseIf Not pingTimer Is Nothing Then
                ' Runs on the first tick after the exit handler has cleared proc; setting
                ' pingTimer to Nothing lets a new lookup start.
                pingTimer.Stop()
                pingTimer.Dispose()
                pingTimer = Nothing
            End If
        End SyncLock
    End Sub

    Private Sub AppendInfo(ByVal str As String)
        meInfo.Text &= str
    End Sub

    Private Sub proc_exited(ByVal sender As Object, ByVal e As EventArgs)
        SyncLock Me
            ' Raised only because EnableRaisingEvents is set before Start.
            CType(sender, Process).Dispose()
            proc = Nothing
        End SyncLock
    End Sub

    Private Sub btnLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLookup.Click
        SyncLock Me
            ' Ignores the click while an earlier run's timer is still alive.
            If Not pingTimer Is Nothing Then Return
        End SyncLock
        meInfo.Text = "" : meInfo.Refresh()
        btnLookup.Enabled = False

        Try
            meInfo.Text = "Starting CalsaRel BOSS PING This for: " & teAddress.Text & vbCrLf & vbCrLf
            meInfo.Refresh()

            SyncLock Me
                proc = New Process()
                proc.StartInfo.FileName = "PING.EXE"
                ' The text box contents are passed unchanged as the whole argument string, so any
                ' switches typed after the address also reach ping.
                proc.StartInfo.Arguments = teAddress.Text
                proc.StartInfo.RedirectStandardOutput = True
                ' Output redirection requires UseShellExecute to be False.
                proc.StartInfo.UseShellExecute = False
                proc.StartInfo.CreateNoWindow = True

                proc.EnableRaisingEvents = True
                AddHandler proc.Exited, AddressOf proc_exited
                proc.Start()

                ' Polls once per second (1000 ms).
                pingTimer = New System.Timers.Timer(1000)
                AddHandler pingTimer.Elapsed, AddressOf pingTimer_Elapsed
                pingTimer.Enabled = True
                pingTimer.Start()
            End SyncLock

        Catch ex As Exception
            ' If Start throws, for example when the program cannot be launched, the message is
            ' appended and no timer is created.
            meInfo.Text &= ex.Message & vbCrLf
        Finally
            ' Re-enables the button right away; overlapping runs are blocked by the timer check at
            ' the top instead.
            btnLookup.Enabled = True
        End Try
    End Sub

    Private Sub PingThisForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LoadHelp()
    End Sub

    Private Sub tbText_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbText.ItemClick
        Dim sfd As New SaveFileDialog()
        sfd.DefaultExt = ".txt"
        sfd.Filter = "Text File (*.txt)|*.txt"
        sfd.RestoreDirectory = True
        sfd.Title = "CalsaRel BOSS - Save Ping Information"

        If sfd.ShowDialog(Me) = DialogResult.OK Then
            Dim fileToSave As String = sfd.FileName
            ' Writes the memo's current text, including any partial output, to the chosen file.
            SaveTextToFile(meInfo.Text, fileToSave)

            ' Defaults to No, so opening the saved file requires an explicit choice.
            If MessageBox.Show("Ping information has been saved to file." & vbCrLf & _
            "Would you like to preview the saved information?", "CalsaRel BOSS Professional", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) _
            = Windows.Forms.DialogResult.Yes Then
                Dim prcShowSavedFile As New Process
                OpenFile(fileToSave)
            End If
        End If
    End Sub

    Private Sub tbClipboard_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbClipboard.ItemClick
        ' Copies the memo text as it stands, even while a run is still in progress.
        Clipboard.SetDataObject(meInfo.Text)
        MessageBox.Show("Ping information has been copied to the Windows clipboard.", "CalsaRel BOSS Professional", _
        MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
