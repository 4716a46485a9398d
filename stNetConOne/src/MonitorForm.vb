' Shows the current network share connections on this computer in a small, draggable window that
' can stay on top. It stores its settings and an optional connection log in a local VistaDB
' database. Load opens the database, runs the usage check, restores the saved settings, fills the
' list once and starts a timer. Each timer tick runs the WMI query again, rebuilds the list and,
' if logging is on, adds one log row per connection. Every settings change writes straight back to
' the single row of the settings table, and unloading saves the window position before closing the
' database.
Imports System.Management
Imports VistaDB
Imports System.Windows.Forms


Public Class MonitorForm

    ''' <summary>
    ''' The WMI scope is created once in Load, and every refresh builds a new searcher against it.
    ''' </summary>
    Dim info As ManagementScope
    Dim query As ManagementObjectSearcher
    Dim queryCollection As ManagementObjectCollection
    Dim objectQuery As ObjectQuery
    Dim viewLog As Boolean = False
    Public Event CloseMonitor()

    ''' <summary>
    ''' Declared WithEvents so that conTimer_Elapsed is wired up when Load assigns the timer.
    ''' </summary>
    Dim WithEvents conTimer As Timers.Timer
    ''' <summary>
    ''' Form heights in pixels: baseHeight shows only the connection list, and optionHeight also
    ''' shows the options area.
    ''' </summary>
    Public Const baseHeight As Integer = 130
    Public Const optionHeight As Integer = 200

    Dim Dragging As Boolean
    ''' <summary>
    ''' Where the mouse was pressed, relative to picTitle, so a drag keeps that point under the
    ''' cursor.
    ''' </summary>
    Dim pointClicked As Point

    Dim db As VistaDBDatabase
    ''' <summary>
    ''' The same table field is used first by CanRun for "misc" and then by Load for "settings".
    ''' </summary>
    Dim table, logTable As VistaDBTable
    ''' <summary>
    ''' Setting the controls in Load raises their change handlers, and this flag keeps those
    ''' handlers from writing back or touching conTimer before it exists.
    ''' </summary>
    Dim isLoaded As Boolean = False
    Dim isUnloading As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub MonitorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Height = baseHeight

        ToolTipController.SetToolTip(picTitle, "Use left mouse button (click, hold and move) to move" & ControlChars.CrLf & "Right click for menu options.")

        db = New VistaDBDatabase(Application.StartupPath & "\data\shrinfo.vdb")
        db.Connect()

        If CanRun() = False Then
            MessageBox.Show("You have reached the end of the demo period for CalsaRel BOSS Professional." & vbCrLf & "Please consider purchasing your license for the program.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Application.Exit()
        End If

        ' This must come after CanRun, because CanRun points table at "misc" and the next line
        ' points it back at settings.
        logTable = New VistaDBTable(db, "logging")
        table = New VistaDBTable(db, "settings")

        table.Open()
        table.First()

        ' Both values must be nonzero for the saved position to be used. With top 0 and left 300,
        ' the designer's position is kept.
        If Not (table.GetInt32("top") = 0) And Not (table.GetInt32("left") = 0) Then
            ' Manual, or the designer's CenterScreen would move the window after Load.
            Me.StartPosition = FormStartPosition.Manual
            Me.Top = table.GetInt32("top")
            Me.Left = table.GetInt32("left")
        End If

        chkOnTop.Checked = table.GetBoolean("onTop")
        mOnTop.Checked = chkOnTop.Checked
        Me.TopMost = chkOnTop.Checked
        chkLogging.Checked = table.GetBoolean("doLogging")
        seRefresh.EditValue = table.GetInt32("refresh")

        table.Close()

        Try

            info = New ManagementScope("\\localhost\root\cimv2", New ConnectionOptions)
            LoadConnections()

            conTimer = New Timers.Timer
            ' Makes Elapsed run on the form's thread, so LoadConnections can change lvCon safely.
            conTimer.SynchronizingObject = Me
            ' The spin editor holds seconds and the timer takes milliseconds, so 5 becomes 5000.
            conTimer.Interval = seRefresh.EditValue * 1000
            conTimer.Enabled = True

        Catch ex As Exception

            MessageBox.Show("It appears that a required Windows Management Instrumentation class is missing." & ControlChars.CrLf & "As a result BOSS Professional cannot successfully launch the Shares Monitor.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End Try

        isLoaded = True

    End Sub

    ''' <summary>
    ''' Returns False when the "testint" value in the first misc row is greater than 30. If reading
    ''' it throws, the function still returns False, because that is the default value of a Boolean
    ''' result.
    ''' </summary>
    Private Function CanRun() As Boolean
        Dim boy As Integer
        table = New VistaDBTable(db, "misc")
        table.Open()

        Try
            table.First()
            boy = table.GetInt32("testint")
            If boy > 30 Then
                CanRun = False
                Exit Function
            Else
                CanRun = True
                Exit Function
            End If
        Catch ex As Exception
            'do nuddin
        Finally
            table.Close()
        End Try
    End Function

    ''' <summary>
    ''' Errors from the query are not caught here, so they reach Load's Catch or the timer's Catch.
    ''' </summary>
    Private Sub LoadConnections()
        Dim lvItem As ListViewItem
        Dim queryObj As ManagementObject

        objectQuery = New ObjectQuery("SELECT * FROM Win32_ServerConnection")
        query = New ManagementObjectSearcher(info, objectQuery)
        Try
        queryCollection = query.Get()

        ' The list is cleared and refilled on every call, so rows for closed connections
        ' disappear.
        lvCon.Items.Clear()
        For Each queryObj In queryCollection

            lvItem = New ListViewItem
            lvItem.Text = queryObj("ComputerName")
            lvItem.SubItems.Add(queryObj("ShareName"))
            lvItem.SubItems.Add(queryObj("UserName"))
            lvCon.Items.Add(lvItem)

            ' optional logging
            If chkLogging.Checked Then
                ' Runs once per connection on every refresh, so a connection that stays open gets
                ' a new row on each tick.
                SaveToTable(queryObj("ComputerName"), queryObj("ShareName"), queryObj("UserName"))
            End If

        Next
        Finally
            ' Releases the WMI objects after each query, because a new searcher is made on every
            ' refresh.
            If queryCollection IsNot Nothing Then queryCollection.Dispose()
            query.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Opens and closes the log table for each row it inserts, and stamps the row with local time.
    ''' </summary>
    Private Sub SaveToTable(ByVal pComputer As String, ByVal pShare As String, ByVal pUser As String)
        logTable.Open()
        logTable.Insert()
        logTable.PutDateTime("recDate", Date.Now)
        logTable.PutString("ComputerName", pComputer)
        logTable.PutString("ShareName", pShare)
        logTable.PutString("UserName", pUser)
        logTable.Post()
        logTable.Close()

    End Sub

    Private Sub mUnloadMonitor_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mUnloadMonitor.ItemClick
        ' The flag is set before the timer is disposed, so a tick already waiting to run exits at
        ' once and does not turn the timer back on.
        isUnloading = True
        conTimer.Enabled = False
        conTimer.Dispose()

        table.Open()
        table.First()
        table.PutInt32("top", Me.Top)
        table.PutInt32("left", Me.Left)
        table.Post()
        table.Close()
        db.Close()
        db.Dispose()
        ' Lets the owner react after the database has been closed; this form does not close itself
        ' here.
        RaiseEvent CloseMonitor()

    End Sub

    Private Sub conTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles conTimer.Elapsed
        If isUnloading Then Exit Sub
        ' The timer is stopped while the query runs so that a slow query cannot overlap the next
        ' tick.
        conTimer.Enabled = False
        Try
            LoadConnections()
        Catch ex As Exception
            ' a failed query skips this refresh only; the next tick tries again
        Finally
            If Not isUnloading Then conTimer.Enabled = True
        End Try
    End Sub

    Private Sub picTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTitle.MouseDown
        If e.Button = MouseButtons.Left Then
            Dragging = True
            pointClicked = New Point(e.X, e.Y)
        Else
            Dragging = False
        End If
    End Sub

    Private Sub picTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTitle.MouseMove
        Dim pointMoveTo As Point
        If Dragging Then
            ' Converts the cursor point to screen coordinates and subtracts the offset saved at
            ' MouseDown, so the form follows the drag.
            pointMoveTo = Me.PointToScreen(New Point(e.X, e.Y))
            pointMoveTo.Offset(-pointClicked.X, -pointClicked.Y)
            Me.Location = pointMoveTo
        End If
    End Sub


    Private Sub picTitle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTitle.MouseUp
        Dragging = False
    End Sub

    Private Sub mOptions_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mOptions.ItemClick
        Me.Height = optionHeight
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Height = baseHeight
    End Sub

    Private Sub mOnTop_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mOnTop.CheckedChanged
        If isLoaded = False Then Exit Sub
        ' Passes the menu state to the checkbox, whose handler applies TopMost and saves the
        ' value.
        chkOnTop.Checked = mOnTop.Checked
    End Sub

    Private Sub chkOnTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOnTop.CheckedChanged
        If isLoaded = False Then Exit Sub
        mOnTop.Checked = chkOnTop.Checked
        Me.TopMost = chkOnTop.Checked
        table.Open()
        table.First()
        table.PutBoolean("onTop", chkOnTop.Checked)
        table.Post()
        table.Close()
    End Sub

    Private Sub chkLogging_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLogging.CheckedChanged
        If isLoaded = False Then Exit Sub
        table.Open()
        table.First()
        table.PutBoolean("doLogging", chkLogging.Checked)
        table.Post()
        table.Close()

    End Sub

    Private Sub seRefresh_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles seRefresh.EditValueChanged
        If isLoaded = False Then Exit Sub
        ' Takes effect at once, and the new value is saved for the next Load.
        conTimer.Interval = seRefresh.EditValue * 1000
        table.Open()
        table.First()
        table.PutInt32("refresh", seRefresh.EditValue)
        table.Post()
        table.Close()
    End Sub

    Private Sub mClearLog_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mClearLog.ItemClick
        ' MessageBoxDefaultButton.Button2 makes No the default choice, so pressing Enter keeps the
        ' records.
        If MessageBox.Show("You have selected to clear the logging database of all records." & ControlChars.CrLf & "Click yes to continue and delete then; or click No to cancel.", "CalsaRel BOSS Professional", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            logTable.Open()
            logTable.DeleteAllRows(False)
            logTable.Close()
            MessageBox.Show("All logging records have been deleted.", "CalsaRel BOSS Professional", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub mViewLog_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mViewLog.ItemClick
        Dim frm As New LoggingForm
        ' Shown as a modal dialog owned by this form, then disposed, because ShowDialog does not
        ' dispose the form.
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

End Class
