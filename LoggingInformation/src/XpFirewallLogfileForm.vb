' Implements a plugin page that reads the Windows Firewall text log and shows it in a grid. The
' form's Load handler and its Refresh button both call LoadLog, which creates a fresh
' XpFirewallLogClass and binds its table to the grid. FillDatasource must run before FirewallLog
' is read. It finds the log, copies it to the TEMP folder, parses every data line into a new
' DataTable and deletes the copy.
Imports BossMisc
Imports System.ComponentModel
Imports System.IO
Imports System.Management
Imports System.ServiceProcess
Imports Microsoft.Win32

Public Class XpFirewallLogfileForm
    Inherits BossMisc.PluginPageForm

    Private dg As Boss.LoadingDialogFormcs
    Private isLoaded As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Windows Firewall Log Information"
        End Get
    End Property
    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property
    Public Overrides ReadOnly Property Section() As String
        Get
            Return "LoggingInformation"
        End Get
    End Property

    Private Sub LoadHelp()
    End Sub
    ''' <summary>
    ''' Shows a busy caption and wait cursor, fills a new log object, binds its table to the grid,
    ''' then clears the status.
    ''' </summary>
    Private Sub LoadLog()
        statusInfo.ImageIndex = 2
        statusInfo.Caption = "Loading Windows Firewall logging information."
        Me.Cursor = Cursors.WaitCursor
        ' Lets the status caption and cursor repaint before the blocking file read starts.
        Application.DoEvents()
        ' A new instance per call gives a fresh table, so refreshing replaces rows rather than
        ' appending.
        Dim log As New XpFirewallLogClass()
        log.FillDatasource()
        dgFirewall.DataSource = log.FirewallLog
        statusInfo.Caption = ""
        statusInfo.ImageIndex = -1
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Loads the log when the page opens; LoadHelp currently does nothing.
    ''' </summary>
    Private Sub XpFirewallLogfileForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLog()
        LoadHelp()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        LoadLog()
    End Sub

End Class


Public Class XpFirewallLogClass
    Private tbl As DataTable = Nothing
    Private LogFile As String = String.Empty
    Private winDir As DirectoryInfo

    ''' <summary>
    ''' Stays Nothing until FillDatasource has run; after that it holds the table even if no file
    ''' was read.
    ''' </summary>
    Public ReadOnly Property FirewallLog() As DataTable
        Get
            Return tbl
        End Get
    End Property


    ''' <summary>
    ''' Builds a new ten-column table; FillDatasource fills the columns by index, so this column
    ''' order is the order of the first ten fields on each log line.
    ''' </summary>
    Private Sub CreateTable()
        Dim colDate, colTime, colAction, colProtocol, colSize, colFlags, colSrcPort, colDestPort, colSrcIP, colDestIP As DataColumn

        colDate = New DataColumn("Date", GetType(DateTime))
        colTime = New DataColumn("Time", GetType(DateTime))
        colAction = New DataColumn("Action", GetType(String))
        colProtocol = New DataColumn("Protocol", GetType(String))
        colSrcIP = New DataColumn("Source-IP", GetType(String))
        colDestIP = New DataColumn("Destination-IP", GetType(String))
        colSrcPort = New DataColumn("Source-Port", GetType(String))
        colDestPort = New DataColumn("Destination-Port", GetType(String))
        colSize = New DataColumn("Size", GetType(String))
        colFlags = New DataColumn("Flags", GetType(String))

        tbl = New DataTable("FireLog")
        tbl.Columns.AddRange(New DataColumn() {colDate, colTime, colAction, colProtocol, colSrcIP, colDestIP, colSrcPort, colDestPort, colSize, colFlags})

    End Sub
    Public Sub FillDatasource()
        ' The log is expected in the parent of the System folder, e.g. a System folder of
        ' C:\Windows\system32 gives C:\Windows\pfirewall.log.
        Dim strWinDir As DirectoryInfo = New DirectoryInfo(Boss.BossFunctions.SpecialFolderPath(Environment.SpecialFolder.System))
        winDir = strWinDir.Parent
        LogFile = winDir.FullName.ToString() & "\pfirewall.log"
        CreateTable()
        Dim retVal As Boolean = False
        ' If the file is missing, the user is told and may pick a .log file; cancelling leaves
        ' retVal False and the table empty.
        If Not File.Exists(LogFile) Then
            MessageBox.Show("CalsaRel BOSS Professional as unable to find the XP Firewall logfile" + Microsoft.VisualBasic.ChrW(13) + Microsoft.VisualBasic.ChrW(10) + "in the expected place. This could mean that either the firewall logging" + Microsoft.VisualBasic.ChrW(13) + Microsoft.VisualBasic.ChrW(10) + "isn't turned on, you are running Windows 2000; or the logfile" + Microsoft.VisualBasic.ChrW(13) + Microsoft.VisualBasic.ChrW(10) + "is set for a different folder. BOSS Professional will first let you see if you can find it by providing" + Microsoft.VisualBasic.ChrW(13) + Microsoft.VisualBasic.ChrW(10) + "a browser for file dialogbox.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim dlg As New OpenFileDialog()
            dlg.InitialDirectory = winDir.FullName
            dlg.Filter = "*.log|*.log"
            dlg.Title = "Select Logfile"
            If (dlg.ShowDialog() = DialogResult.OK) Then
                LogFile = dlg.FileName
                retVal = True
            Else
                retVal = False
            End If
        Else
            retVal = True
        End If
        If (retVal = True) Then
            Dim tempDir As Object = Environment.GetEnvironmentVariable("TEMP")
            ' Overwrites any earlier copy; the parsing below reads this TEMP copy, never the
            ' original.
            File.Copy(LogFile, tempDir & "\Logfile.txt", True)
            LogFile = tempDir & "\Logfile.txt"

            Dim fs As StreamReader = Nothing
            Try
                fs = New StreamReader(LogFile, True)
                Dim str As String = String.Empty
                Dim line As String = String.Empty
                Dim i As Integer = 0
                Dim dr As DataRow
                Dim d() As String
                ' Reads until Peek reports end of stream.
                Do While (fs.Peek() <> -1)
                    str = fs.ReadLine()
                    ' Lines starting with # are header lines and are gathered into line instead of
                    ' becoming rows; blank lines are skipped.
                    If (str.StartsWith("#")) Then
                        line = line & str & Microsoft.VisualBasic.ChrW(13) + Microsoft.VisualBasic.ChrW(10)
                    ElseIf str.Trim().Length > 0 Then

                        d = str.Split(New Char() {" "c})
                        dr = tbl.NewRow()
                        ' A line with fewer than ten fields throws here; the empty Catch stops
                        ' reading, and the rows added so far remain.
                        For i = 0 To 9
                            dr(i) = d(i)
                        Next i
                        tbl.Rows.Add(dr)
                    End If
                Loop
                fs.Close()
                File.Delete(LogFile)
            Catch e As Exception
            Finally
                If fs IsNot Nothing Then
                    fs.Close()
                End If
                ' Removes the temporary copy whether parsing finished or stopped on an exception.
                If (File.Exists(LogFile)) Then
                    File.Delete(LogFile)
                End If
            End Try

        Else
            ' Reached only when no log file was found or chosen.
            MessageBox.Show("By all appearances you could either not have found the logfile;" + Microsoft.VisualBasic.ChrW(13) + Microsoft.VisualBasic.ChrW(10) + "or the logging feature needs to be enabled. Until there is a log file" + Microsoft.VisualBasic.ChrW(13) + Microsoft.VisualBasic.ChrW(10) + "CalsaRel BOSS Professional cannot display any information for this page.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub
End Class
