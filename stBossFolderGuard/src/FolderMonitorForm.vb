' Shows a small draggable window that watches the folders listed for the current Windows user and
' adds each create, delete and rename as a new row at the top of lvActions, optionally also
' writing it to the log table. On load the form connects to one database, checks an integer in the
' misc table, then reads or creates this user's settings row and builds one FileSystemWatcher per
' folder row. Each table is opened just before it is used and closed afterwards, and most reads
' filter the username index on Environment.UserName. After the Options dialog closes, colours,
' logging and watchers are reloaded so its edits apply without a restart.
#Region " Imports "

Imports System.Drawing.Drawing2D
Imports VistaDB
Imports System.IO
Imports DevExpress.XtraEditors

#End Region

Public Class FolderMonitorForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Menu Options "
    ''' <summary>
    ''' A left press starts a drag and records the grab point inside picTitle; any other button
    ''' clears Dragging, so a right click never moves the form.
    ''' </summary>
    Private Sub picTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTitle.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dragging = True
            Me.pointClicked = New Point(e.X, e.Y)
        Else
            Dragging = False
        End If
    End Sub
    ''' <summary>
    ''' Keeps the grab point under the cursor: with a grab point of (10,5) and a cursor that maps to
    ''' screen (510,305), the form's Location becomes (500,300).
    ''' </summary>
    Private Sub picTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTitle.MouseMove
        If Dragging Then
            Dim pointMoveTo As Point
            pointMoveTo = Me.PointToScreen(New Point(e.X, e.Y))
            pointMoveTo.Offset(-pointClicked.X, -pointClicked.Y)
            Me.Location = pointMoveTo
        End If
    End Sub
    Private Sub picTitle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTitle.MouseUp
        Me.Dragging = False
    End Sub
    ''' <summary>
    ''' The form does not close itself here; it only raises CloseMeUp, and whatever handles that
    ''' event decides what to do.
    ''' </summary>
    Private Sub mUnloadMonitor_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mUnloadMonitor.ItemClick
        RaiseEvent CloseMeUp()
    End Sub
    ''' <summary>
    ''' The three reloads run only after the modal dialog has returned, and LoadWatchers stops and
    ''' rebuilds every watcher from the folders table.
    ''' </summary>
    Private Sub mShowOptions_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mShowOptions.ItemClick
        Dim item As New OptionsForm
        item.ShowDialog(Me)
        item.Dispose()

        LoadDisplay()
        LoadLogging()
        LoadWatchers()
    End Sub
#End Region

#Region " Display "
    ''' <summary>
    ''' Shared by several methods: CanRun points it at the misc table, and the Load handler then
    ''' points it at the settings table for the rest of the form's life.
    ''' </summary>
    Private table As VistaDBTable
    Private logTable As VistaDBTable
    Private filterTable As VistaDBTable
    Private db As VistaDBDatabase
    ''' <summary>
    ''' Read by all three watcher handlers on each event to decide whether to write log rows.
    ''' </summary>
    Private doLogging As New Boolean
    ''' <summary>
    ''' Set only at the end of the Load handler, so mAlwayOnTop_CheckedChanged ignores the Checked
    ''' change that loading causes.
    ''' </summary>
    Private isLoaded As New Boolean
    ''' <summary>
    ''' Holds only the most recently created watcher; the list below keeps every watcher so
    ''' LoadWatchers can dispose them all.
    ''' </summary>
    Private watcher As FileSystemWatcher
    Private watchers As New List(Of FileSystemWatcher)

    Private Dragging As Boolean
    Private pointClicked As Point
    ''' <summary>
    ''' These defaults stay in effect until a settings row is read; colours are stored as ARGB
    ''' integers and rebuilt with Color.FromArgb.
    ''' </summary>
    Private listColor As Color = Color.FromKnownColor(KnownColor.Control)
    Private timeColor As Color = Color.FromKnownColor(KnownColor.ControlText)
    Private timeBold As Boolean = False
    Private pathColor As Color = Color.FromKnownColor(KnownColor.ControlText)
    Private pathBold As Boolean = False
    Private actionColor As Color = Color.FromKnownColor(KnownColor.ControlText)
    Private actionBold As Boolean = False

#End Region

#Region " Class Procedures "
    Private Sub LoadDisplay()
        table.Open()
        table.ActiveIndex = "username"
        table.SetFilter("username = '" & Environment.UserName & "'")
        ' The test is true whenever at least one row matches the user filter; with no row, the
        ' current field values are kept.
        If table.RowCount <> 0 Or table.RowCount > 1 Then
            table.First()
            Me.listColor = Color.FromArgb(table.GetInt32("listColor"))
            Me.timeColor = Color.FromArgb(table.GetInt32("timeColor"))
            Me.timeBold = table.GetBoolean("timeBold")
            Me.pathColor = Color.FromArgb(table.GetInt32("pathColor"))
            Me.pathBold = table.GetBoolean("pathBold")
            Me.actionColor = Color.FromArgb(table.GetInt32("actionColor"))
            Me.actionBold = table.GetBoolean("actionBold")
        End If
        ' The back colour is applied even when no row matched, so the field default is used then.
        table.Close()
        Me.lvActions.BackColor = Me.listColor
    End Sub
    Private Sub LoadLogging()
        table.Open()
        table.ActiveIndex = "username"
        table.SetFilter("username = '" & Environment.UserName & "'")
        If table.RowCount <> 0 Or table.RowCount > 1 Then
            Me.doLogging = table.GetBoolean("doLogging")
        End If
        table.Close()
    End Sub
    ''' <summary>
    ''' Order matters: the database must be connected before CanRun and the table objects are
    ''' created, and the settings table is assigned after CanRun because CanRun reuses the table
    ''' field.
    ''' </summary>
    Private Sub FolderMonitorForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If 1 < 2 Then
            ToolTipController.SetToolTip(Me.picTitle, "Use left mouse button (click, hold and move) to move" & vbNewLine & "Right click for menu options.")
        End If

        db = New VistaDBDatabase(Application.StartupPath & "\data\fone.vdb")
        db.Connect()

        ' CanRun returns False when the stored integer is above 30, or when reading it throws.
        If CanRun() = False Then
            MessageBox.Show("You have reached the end of the demo period for CalsaRel BOSS Professional." & ControlChars.NewLine & "Please consider purchasing your license for the program.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Application.Exit()
        End If

        logTable = New VistaDBTable(db, "log")
        filterTable = New VistaDBTable(db, "folders")
        table = New VistaDBTable(Me.db, "settings")

        table.Open()
        table.ActiveIndex = "username"
        table.SetFilter("username = '" & Environment.UserName & "'")
        ' Any exception while reading the row is swallowed, so fields not yet assigned keep their
        ' declared defaults and the watchers are still loaded below.
        Try
            ' new user
            If table.RowCount = 0 Then
                ' Closed here because AddUser opens the same table itself.
                table.Close()
                AddUser()
                Me.lvActions.BackColor = Me.listColor

            Else
                ' returning user
                Me.Left = table.GetInt32("left")
                Me.Top = table.GetInt32("top")
                Me.doLogging = table.GetBoolean("doLogging")
                Me.TopMost = table.GetBoolean("onTop")
                ' Setting Checked raises CheckedChanged, but isLoaded is still False here, so no
                ' write happens.
                Me.mAlwayOnTop.Checked = Me.TopMost
                Me.lvActions.BackColor = Color.FromArgb(table.GetInt32("listColor"))
                Me.timeColor = Color.FromArgb(table.GetInt32("timeColor"))
                Me.timeBold = table.GetBoolean("timeBold")
                Me.pathColor = Color.FromArgb(table.GetInt32("pathColor"))
                Me.pathBold = table.GetBoolean("pathBold")
                Me.actionColor = Color.FromArgb(table.GetInt32("actionColor"))
                Me.actionBold = table.GetBoolean("actionBold")
                table.Close()
            End If

        Catch ex2 As Exception
        End Try

        LoadWatchers()

        isLoaded = True

    End Sub
    ''' <summary>
    ''' Reads the first row of the misc table: a stored value of 31 returns False, 30 returns True.
    ''' If the read throws, the Catch discards it and the function ends without a Return, so it
    ''' yields the Boolean default False.
    ''' </summary>
    Private Function CanRun() As Boolean
        table = New VistaDBTable(Me.db, "misc")
        table.Open()
        Try
            table.First()
            Dim startDate As Integer = table.GetInt32("testint")
            If startDate > 30 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
        Finally
            table.Close()
        End Try
    End Function
    ''' <summary>
    ''' Inserts one settings row for the current user holding the current window position, the
    ''' logging answer, and the same default colours and weights the fields start with. The colours
    ''' are written as ToArgb values so LoadDisplay and the Load handler can rebuild them with
    ''' Color.FromArgb.
    ''' </summary>
    Private Sub AddUser()
        table.Open()

        table.Insert()
        table.PutString("username", Environment.UserName)
        table.PutInt32("top", Me.Top)
        table.PutInt32("left", Me.Left)

        ' The default button is No, so pressing Enter turns logging off.
        If MessageBox.Show("Would you like the monitor to maintain a log of events?", "CalsaRel BOSS Professional", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            table.PutBoolean("doLogging", True)
            Me.doLogging = True
        Else
            table.PutBoolean("doLogging", False)
            Me.doLogging = False
        End If

        Me.TopMost = False
        Me.mAlwayOnTop.Checked = Me.TopMost

        table.PutInt32("listColor", Color.FromKnownColor(KnownColor.Control).ToArgb)
        table.PutInt32("timeColor", Color.FromKnownColor(KnownColor.ControlText).ToArgb)
        table.PutBoolean("timeBold", False)
        table.PutInt32("pathColor", Color.FromKnownColor(KnownColor.ControlText).ToArgb)
        table.PutBoolean("pathBold", False)
        table.PutInt32("actionColor", Color.FromKnownColor(KnownColor.ControlText).ToArgb)
        table.PutBoolean("actionBold", False)

        table.Post()
        table.Close()
    End Sub
    ''' <summary>
    ''' This creates one FileSystemWatcher per folder row for this user, after stopping and
    ''' disposing the ones the previous call made.
    ''' </summary>
    Private Sub LoadWatchers()
        ' Events are disabled before disposal so no handler runs for a watcher that is being
        ' thrown away.
        For Each w As FileSystemWatcher In watchers
            w.EnableRaisingEvents = False
            w.Dispose()
        Next
        watchers.Clear()
        filterTable.Open()
        filterTable.ActiveIndex = "username"
        filterTable.SetFilter("username = '" & Environment.UserName & "'")

        ' With no folder rows, the user is told how to add folders and no watcher is created.
        If filterTable.RowCount > 0 Then

            Do While filterTable.EndOfSet = False
                Try
                    ' The watcher is added to the list before its Path is set, so one whose path
                    ' fails is still disposed on the next call.
                    watcher = New FileSystemWatcher
                    watchers.Add(watcher)
                    ' Events come to the form's thread one at a time (Mono raises them on several threads at once).
                    watcher.SynchronizingObject = Me
                    ' Handlers are attached before EnableRaisingEvents is turned on, so no early
                    ' event is missed.
                    AddHandler watcher.Created, AddressOf watcher_created
                    AddHandler watcher.Deleted, AddressOf watcher_deleted
                    AddHandler watcher.Renamed, AddressOf watcher_rename

                    ' Setting Path to a folder that does not exist throws, which lands in the
                    ' Catch below.
                    watcher.Path = filterTable.GetString("path")
                    watcher.Filter = "*.*"
                    watcher.IncludeSubdirectories = filterTable.GetBoolean("includeSubfolders")
                    watcher.EnableRaisingEvents = True

                    ' Next is called in both the success and the Catch path so that a bad row
                    ' cannot stall the loop.
                    filterTable.Next()
                Catch ex As Exception
                    MsgBox(ex.Message & ControlChars.NewLine & ex.StackTrace.ToLower())
                    filterTable.Next()
                End Try
            Loop
        Else
            MessageBox.Show("There are no folders listed with the Folder Guard to watch." & _
            ControlChars.NewLine & "To use this monitor you will need to add folders to watch." & _
            ControlChars.NewLine & "You can do this in the Options section of this montor.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        filterTable.Close()
    End Sub
    ''' <summary>
    ''' Builds a three-column row (time, full path, action) whose columns take their colour and
    ''' weight separately, which only works because UseItemStyleForSubItems is False. Inserting at
    ''' index 0 keeps the newest event at the top of the list.
    ''' </summary>
    Private Sub watcher_created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs)
        Dim item As New ListViewItem

        item.UseItemStyleForSubItems = False
        item.Text = Now.ToShortTimeString
        item.ForeColor = Me.timeColor
        If Me.timeBold Then
            item.Font = New Font("Arial", 10, FontStyle.Bold)
        Else
            item.Font = New Font("Arial", 10, FontStyle.Regular)
        End If

        item.SubItems.Add(e.FullPath)
        item.SubItems(1).ForeColor = Me.pathColor
        If Me.pathBold Then
            item.SubItems(1).Font = New Font("Arial", 10, FontStyle.Bold)
        Else
            item.SubItems(1).Font = New Font("Arial", 10, FontStyle.Regular)
        End If

        item.SubItems.Add("Created")
        item.SubItems(2).ForeColor = Me.actionColor
        If Me.actionBold Then
            item.SubItems(2).Font = New Font("Arial", 10, FontStyle.Bold)
        Else
            item.SubItems(2).Font = New Font("Arial", 10, FontStyle.Regular)
        End If

        lvActions.Items.Insert(0, item)

        If Me.doLogging Then
            logTable.Open()

            logTable.Insert()
            logTable.PutString("username", Environment.UserName)
            ' The stored path is cut to 256 characters: a 300-character path is logged as its
            ' first 256.
            If e.FullPath.Length > 256 Then
                logTable.PutString("path", e.FullPath.Substring(0, 256))
            Else
                logTable.PutString("path", e.FullPath)
            End If
            logTable.PutString("action", "Created")
            logTable.PutDateTime("actionDate", Date.Now)
            logTable.Post()

            logTable.Close()
        End If
    End Sub
    ''' <summary>
    ''' Works the same way as watcher_created but labels the row and the log record "Deleted".
    ''' </summary>
    Private Sub watcher_deleted(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs)
        Dim item As New ListViewItem

        item.UseItemStyleForSubItems = False
        item.Text = Now.ToShortTimeString
        item.ForeColor = Me.timeColor
        If Me.timeBold Then
            item.Font = New Font("Arial", 10, FontStyle.Bold)
        Else
            item.Font = New Font("Arial", 10, FontStyle.Regular)
        End If

        item.SubItems.Add(e.FullPath)
        item.SubItems(1).ForeColor = Me.pathColor
        If Me.pathBold Then
            item.SubItems(1).Font = New Font("Arial", 10, FontStyle.Bold)
        Else
            item.SubItems(1).Font = New Font("Arial", 10, FontStyle.Regular)
        End If

        item.SubItems.Add("Deleted")
        item.SubItems(2).ForeColor = Me.actionColor
        If Me.actionBold Then
            item.SubItems(2).Font = New Font("Arial", 10, FontStyle.Bold)
        Else
            item.SubItems(2).Font = New Font("Arial", 10, FontStyle.Regular)
        End If

        lvActions.Items.Insert(0, item)

        If Me.doLogging Then
            logTable.Open()

            logTable.Insert()
            logTable.PutString("username", Environment.UserName)
            If e.FullPath.Length > 256 Then
                logTable.PutString("path", e.FullPath.Substring(0, 256))
            Else
                logTable.PutString("path", e.FullPath)
            End If
            logTable.PutString("action", "Deleted")
            logTable.PutDateTime("actionDate", Date.Now)
            logTable.Post()

            logTable.Close()
        End If
    End Sub
    ''' <summary>
    ''' A rename produces two display rows and two log records, one for the old path and one for the
    ''' new. Because each row is inserted at index 0, the "Renamed - New" row ends up directly above
    ''' the "Renamed - Old" row.
    ''' </summary>
    Private Sub watcher_rename(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs)
        Dim item As New ListViewItem

        item.UseItemStyleForSubItems = False
        item.Text = Now.ToShortTimeString
        item.ForeColor = Me.timeColor
        If Me.timeBold Then
            item.Font = New Font("Arial", 10, FontStyle.Bold)
        Else
            item.Font = New Font("Arial", 10, FontStyle.Regular)
        End If

        item.SubItems.Add(e.OldFullPath)
        item.SubItems(1).ForeColor = Me.pathColor
        If Me.pathBold Then
            item.SubItems(1).Font = New Font("Arial", 10, FontStyle.Bold)
        Else
            item.SubItems(1).Font = New Font("Arial", 10, FontStyle.Regular)
        End If

        item.SubItems.Add("Renamed - Old")
        item.SubItems(2).ForeColor = Me.actionColor
        If Me.actionBold Then
            item.SubItems(2).Font = New Font("Arial", 10, FontStyle.Bold)
        Else
            item.SubItems(2).Font = New Font("Arial", 10, FontStyle.Regular)
        End If

        lvActions.Items.Insert(0, item)

        item = New ListViewItem
        item.UseItemStyleForSubItems = False
        item.Text = Now.ToShortTimeString
        item.ForeColor = Me.timeColor
        If Me.timeBold Then
            item.Font = New Font("Arial", 10, FontStyle.Bold)
        Else
            item.Font = New Font("Arial", 10, FontStyle.Regular)
        End If

        item.SubItems.Add(e.FullPath)
        item.SubItems(1).ForeColor = Me.pathColor
        If Me.pathBold Then
            item.SubItems(1).Font = New Font("Arial", 10, FontStyle.Bold)
        Else
            item.SubItems(1).Font = New Font("Arial", 10, FontStyle.Regular)
        End If

        item.SubItems.Add("Renamed - New")
        item.SubItems(2).ForeColor = Me.actionColor
        If Me.actionBold Then
            item.SubItems(2).Font = New Font("Arial", 10, FontStyle.Bold)
        Else
            item.SubItems(2).Font = New Font("Arial", 10, FontStyle.Regular)
        End If

        lvActions.Items.Insert(0, item)

        ' Both records are posted within one Open/Close of the log table, each with its own
        ' timestamp taken from Date.Now.
        If Me.doLogging Then
            logTable.Open()

            logTable.Insert()
            logTable.PutString("username", Environment.UserName)
            ' The same 256-character limit applies separately to the old and the new path.
            If e.OldFullPath.Length > 256 Then
                logTable.PutString("path", e.OldFullPath.Substring(0, 256))
            Else
                logTable.PutString("path", e.OldFullPath)
            End If
            logTable.PutString("action", "Renamed - Old")
            logTable.PutDateTime("actionDate", Date.Now)
            logTable.Post()

            logTable.Insert()
            logTable.PutString("username", Environment.UserName)
            If e.FullPath.Length > 256 Then
                logTable.PutString("path", e.FullPath.Substring(0, 256))

            Else
                logTable.PutString("path", e.FullPath)
            End If
            logTable.PutString("action", "Renamed - New")
            logTable.PutDateTime("actionDate", Date.Now)
            logTable.Post()

            logTable.Close()
        End If
    End Sub

#End Region

#Region " Monitor Menu Options "
    ''' <summary>
    ''' The default button is No, so nothing is deleted unless Yes is chosen explicitly.
    ''' </summary>
    Private Sub mClearLog_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mClearLog.ItemClick
        Dim result As DialogResult = _
        MessageBox.Show("You have selected to clear the logging database of all records." & _
                        ControlChars.NewLine & "Click yes to continue and delete then; or click No to cancel.", "CalsaRel BOSS Professional", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If result = Windows.Forms.DialogResult.Yes Then
            logTable.Open()
            logTable.ActiveIndex = "username"
            ' The table is filtered to the current user before DeleteAllRows is called, and the
            ' call is skipped when no row matches.
            logTable.SetFilter("username = '" & Environment.UserName & "'")
            If logTable.RowCount > 0 Then
                logTable.DeleteAllRows(False)
            End If
            logTable.Close()
            MessageBox.Show("The logging information has been deleted.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub
    Private Sub mViewLog_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mViewLog.ItemClick
        Dim item As New LoggingForm
        item.ShowDialog(Me)
        item.Dispose()
    End Sub
    ''' <summary>
    ''' Applies the new TopMost state at once and then stores it in the onTop column of the first
    ''' row of the settings table.
    ''' </summary>
    Private Sub mAlwayOnTop_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mAlwayOnTop.CheckedChanged
        If Me.isLoaded = False Then Exit Sub
        Me.TopMost = Me.mAlwayOnTop.Checked
        table.Open()
        table.First()
        table.PutBoolean("onTop", Me.mAlwayOnTop.Checked)
        table.Post()
        table.Close()
    End Sub

    ''' <summary>
    ''' Raised only from the Unload menu item; the form expects its subscriber to handle shutting
    ''' down.
    ''' </summary>
    Public Event CloseMeUp()


#End Region

End Class
