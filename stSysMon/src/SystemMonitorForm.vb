' Shows a small movable window with four gradient bars, for free physical memory, free virtual
' memory, page file usage and processor load, and reads each figure from WMI on the local machine.
' Load opens the VistaDB database and runs the demo-period check. It then restores the position,
' topmost flag and bar colors from the first row of the sysMon table, takes a first WMI reading
' for each bar and starts three timers, each of whose Elapsed handlers re-queries one bar. The
' title bar and picture boxes drag the window, and an options panel, revealed by widening the
' form, edits the colors of the selected bar and writes each change straight back to the same row.
' Closing through the menu stops the timers, saves the position and raises CloseMonitor.
Option Strict On

Imports VistaDB
Imports System.Management
Imports System.Timers

''' <summary>
''' The form is both display and settings store: every settings change opens the shared table, moves
''' to its first row, writes, posts and closes it again, so the table is left closed between calls.
''' </summary>
Public Class SystemMonitorForm : Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raised from the Close menu item after the position has been saved and the database closed,
    ''' and before the form itself closes, so a listener hears it first.
    ''' </summary>
    Public Event CloseMonitor() 'fire close event
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach automatically to whichever Timer
    ''' instance Load assigns here.
    ''' </summary>
    Private WithEvents memTimer As Timers.Timer
    Private WithEvents pageTimer As Timers.Timer
    Private WithEvents cpuTimer As Timers.Timer
    ''' <summary>
    ''' Scope for the local root\cimv2 namespace, created once in Load and reused by every later
    ''' query, so the refresh methods depend on Load having reached that step.
    ''' </summary>
    Dim info As ManagementScope 'info for machine search
    ''' <summary>
    ''' The searcher, query and result collection are shared fields overwritten by each refresh; the
    ''' timers raise Elapsed on the UI thread, so the refreshes run one at a time and none replaces
    ''' a searcher another is still iterating.
    ''' </summary>
    Dim query As ManagementObjectSearcher
    Dim queryCollection As ManagementObjectCollection
    Dim objectQuery As ObjectQuery
    Dim memQuery As SelectQuery
    ''' <summary>
    ''' Dragging and pointClicked are shared by all four draggable picture boxes; MouseDown on any
    ''' of them sets the state and MouseUp on any of them clears it.
    ''' </summary>
    Private Dragging As Boolean 'dragging or not
    Private pointClicked As Point 'point where mouseDown occured
    Private db As VistaDBDatabase 'database
    ''' <summary>
    ''' Opened on the misc table by CanRun and then reassigned to sysMon in Load; every later
    ''' handler assumes it still points at sysMon.
    ''' </summary>
    Private table As VistaDBTable 'table
    ''' <summary>
    ''' Stays False until Load has applied the stored settings, so the CheckedChanged handlers that
    ''' fire while Load and the designer set initial values do not write back to the table.
    ''' </summary>
    Private isLoaded As Boolean = False 'are we loaded?
    ''' <summary>
    ''' Set to False while the options editors are being filled from a bar's current colors, so the
    ''' EditValueChanged handlers ignore those programmatic changes and persist only edits made by
    ''' the user.
    ''' </summary>
    Private colorChange As Boolean 'is a color being changed?
    ''' <summary>
    ''' Switching Width between these two values hides or reveals the options panel; nothing else
    ''' toggles its visibility.
    ''' </summary>
    Public Const baseWidth As Integer = 224 'width when options are not shown
    Public Const optionWidth As Integer = 576 'width when options are showing

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub SystemMonitorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' The database file sits in a data folder beside the executable; a missing file or a
            ' failed connect throws and lands in the catch at the end of Load.
            db = New VistaDBDatabase(Application.StartupPath & "\data\boss.vdb") 'connection to database
            db.Connect()

            'see if we can run this program
            If CanRun() = False Then
                ' A stored count above the limit that CanRun checks shows this notice and asks the
                ' application to exit.
                MessageBox.Show("You have reached the end of the demo period for CalsaRel BOSS Professional." _
                                & ControlChars.NewLine _
                                & "Please consider purchasing your license for the program.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Application.Exit()
            End If

            table = New VistaDBTable(db, "sysMon")
            table.Open()

            ' Every setting lives in the first row of sysMon; there is no keyed lookup.
            table.First()

            ' Because And evaluates both sides, the saved position is used only when both
            ' coordinates are nonzero; for example a saved left of 0 and top of 150 leaves the
            ' designer's start position in effect.
            If Not (table.GetInt32("monLeft") = 0) And Not (table.GetInt32("monTop") = 0) Then
                ' Manual, or the designer's CenterScreen would move the window after Load.
                Me.StartPosition = FormStartPosition.Manual
                Me.Left = table.GetInt32("monLeft")
                Me.Top = table.GetInt32("monTop")
            End If

            ' This assignment to mTop.Checked happens before isLoaded is True, so
            ' mTop_CheckedChanged returns early and does not write the same value back.
            Me.TopMost = table.GetBoolean("onTop")
            mTop.Checked = table.GetBoolean("onTop")
            'load colors
            pbPhysicalMem.Properties.StartColor = Color.FromArgb(CInt(table.GetInt64("memOneStart")))
            pbPhysicalMem.Properties.EndColor = Color.FromArgb(CInt(table.GetInt64("memOneEnd")))
            pbPhysicalMem.ForeColor = Color.FromArgb(CInt(table.GetInt64("memOneForeground")))
            pbPhysicalMem.BackColor = Color.FromArgb(CInt(table.GetInt64("memOneBackground")))
            lPhysical.ForeColor = Color.FromArgb(CInt(table.GetInt64("memOneText")))

            ' A stored start color of 0 is treated as "never set", and the designer's colors for
            ' this bar are kept; a start color that really is transparent black (ARGB 0) therefore
            ' cannot be restored.
            If table.GetInt64("memTwoStart") <> 0 Then
                pbVirtualMem.Properties.StartColor = Color.FromArgb(CInt(table.GetInt64("memTwoStart")))
                pbVirtualMem.Properties.EndColor = Color.FromArgb(table.GetInt32("memTwoEnd"))
                pbVirtualMem.ForeColor = Color.FromArgb(table.GetInt32("memTwoForeground"))
                pbVirtualMem.BackColor = Color.FromArgb(table.GetInt32("memTwoBackground"))
                lVirtual.ForeColor = Color.FromArgb(CInt(table.GetInt64("memTwoText")))
            End If

            If table.GetInt64("pageStart") <> 0 Then
                pbPageFile.Properties.StartColor = Color.FromArgb(CInt(table.GetInt64("pageStart")))
                pbPageFile.Properties.EndColor = Color.FromArgb(CInt(table.GetInt64("pageEnd")))
                pbPageFile.ForeColor = Color.FromArgb(CInt(table.GetInt64("pageForeground")))
                pbPageFile.BackColor = Color.FromArgb(CInt(table.GetInt64("pageBackground")))
                lPage.ForeColor = Color.FromArgb(CInt(table.GetInt64("pageText")))
            End If

            If table.GetInt64("cpuStart") <> 0 Then
                pbCpu.Properties.StartColor = Color.FromArgb(CInt(table.GetInt64("cpuStart")))
                pbCpu.Properties.EndColor = Color.FromArgb(CInt(table.GetInt64("cpuEnd")))
                pbCpu.ForeColor = Color.FromArgb(CInt(table.GetInt64("cpuForeground")))
                pbCpu.BackColor = Color.FromArgb(CInt(table.GetInt64("cpuBackground")))
                lCpu.ForeColor = Color.FromArgb(CInt(table.GetInt64("cpuText")))
            End If

            ' The table is closed here; later handlers reopen it themselves.
            table.Close()
            ' Starts in the narrow layout with the options panel hidden.
            Me.Width = baseWidth 'setup base size
            ' Only from here on do the CheckedChanged handlers react.
            isLoaded = True
            ' Default ConnectionOptions connect as the current user; the scope is bound when the
            ' first Get runs.
            info = New ManagementScope("\\localhost\root\cimv2", New ConnectionOptions())

            'set physical
            'get max value
            Dim maxPhysical As Integer
            Dim freePhysical As Integer
            Dim maxVirtual As Integer
            Dim freeVirtual As Integer
            Dim obj As ManagementObject
            Dim data As PropertyData
            ' A single query fetches all four memory figures; Win32_OperatingSystem normally
            ' returns one instance, and if several came back the last one's values would win.
            memQuery = New SelectQuery("Select TotalVisibleMemorySize, FreePhysicalMemory, TotalVirtualMemorySize, FreeVirtualMemory from Win32_OperatingSystem")
            maxPhysical = 0
            freePhysical = 0
            maxVirtual = 0
            freeVirtual = 0
            query = New ManagementObjectSearcher(info, memQuery)
            ' Each property is matched by name; Convert.ToInt32 turns a null value into 0 and
            ' throws OverflowException for a value above Int32.MaxValue, which aborts the rest of
            ' Load through the catch.
            For Each obj In query.Get()
                For Each data In obj.Properties
                    If data.Name = "TotalVisibleMemorySize" Then
                        maxPhysical = Convert.ToInt32(data.Value)
                    ElseIf data.Name = "FreePhysicalMemory" Then
                        freePhysical = Convert.ToInt32(data.Value)
                    ElseIf data.Name = "TotalVirtualMemorySize" Then
                        maxVirtual = Convert.ToInt32(data.Value)
                    ElseIf data.Name = "FreeVirtualMemory" Then
                        freeVirtual = Convert.ToInt32(data.Value)
                    End If
                Next
            Next
            'set max value
            If maxPhysical > 0 Then
                pbPhysicalMem.Properties.Maximum = maxPhysical
                pbPhysicalMem.EditValue = freePhysical
            Else
                pbPhysicalMem.Properties.Maximum = 100
                pbPhysicalMem.EditValue = 0
            End If

            If maxVirtual > 0 Then
                pbVirtualMem.Properties.Maximum = maxVirtual
                pbVirtualMem.EditValue = freeVirtual
            Else
                pbVirtualMem.Properties.Maximum = 100
                pbVirtualMem.EditValue = 0
            End If
            ' The first tooltip text is built from the values just read; SetPhysicalBar later
            ' rebuilds it using the stored Maximum as the total.
            pbPhysicalMem.ToolTip = "Free Physical Memory for: " + Environment.MachineName + ControlChars.NewLine _
                                    + "Total Physical Memory: " + maxPhysical.ToString + ControlChars.NewLine _
                                    + "Free Physical Memory: " + freePhysical.ToString
            ToolTipController.SetToolTip(Me.picTitleBar, "Use left mouse button (click, hold and move) to move" + ControlChars.NewLine + "Right click for menu options.")

            pbVirtualMem.ToolTip = "Free Virtual Memory for: " + Environment.MachineName + ControlChars.NewLine _
                                    + "Total Virtual Memory: " + maxVirtual.ToString + ControlChars.NewLine _
                                    + "Free Virtual Memory: " + freeVirtual.ToString
            ToolTipController.SetToolTip(Me.picVirtualMem, "Use left mouse button (click, hold and move) to move" + ControlChars.NewLine + "Right click for menu options.")
            'setup timer
            memTimer = New Timers.Timer()
            ' SynchronizingObject is the form, so Elapsed is raised on the UI thread and the
            ' Set methods run there.
            memTimer.SynchronizingObject = Me
            memTimer.Interval = 15500
            memTimer.Start() ' timer will fire every 15.5 seconds

            'set paging file
            'get values
            Dim maxDisk As Integer = 0
            Dim currentDisk As Integer = 0
            Dim peakDisk As Integer
            ' Win32_PageFileUsage returns one instance per page file; the loop keeps overwriting,
            ' so with two page files only the last instance's figures are shown.
            memQuery = New SelectQuery("Select AllocatedBaseSize, CurrentUsage, PeakUsage from Win32_PageFileUsage")
            peakDisk = 0
            query = New ManagementObjectSearcher(info, memQuery)
            Dim pageObj As ManagementObject
            Dim cData As PropertyData
            For Each pageObj In query.Get()
                For Each cData In pageObj.Properties
                    If cData.Name = "AllocatedBaseSize" Then
                        maxDisk = Convert.ToInt32(cData.Value)
                    ElseIf cData.Name = "CurrentUsage" Then
                        currentDisk = Convert.ToInt32(cData.Value)
                    ElseIf cData.Name = "PeakUsage" Then
                        peakDisk = Convert.ToInt32(cData.Value)
                    End If
                Next
            Next
            'set maxValue
            If maxDisk > 0 Then
                pbPageFile.Properties.Maximum = maxDisk
                pbPageFile.EditValue = currentDisk
            Else
                pbPageFile.Properties.Maximum = 100
                pbPageFile.EditValue = 0
            End If
            ' The three sizes are shown exactly as WMI reports them, with no unit conversion.
            pbPageFile.ToolTip = "Page File Usage for: " + Environment.MachineName + ControlChars.NewLine + _
                                    "Allowed Page File Size: " + CStr(maxDisk) + ControlChars.NewLine + _
                                    "Current Page File Size: " + CStr(currentDisk) + ControlChars.NewLine + _
                                    "Peak Page File Size: " + CStr(peakDisk)
            ToolTipController.SetToolTip(Me.picPageFile, "Use left mouse button (click, hold and move) to move" + ControlChars.NewLine + "Right click for menu options.")
            'set up timer
            pageTimer = New Timers.Timer()
            pageTimer.SynchronizingObject = Me
            pageTimer.Interval = 32000
            pageTimer.Start() ' timer will fire every 32 seconds

            'set cpu load
            memQuery = New SelectQuery("Select LoadPercentage from Win32_Processor")
            Dim cpuLoad As Integer = 0
            query = New ManagementObjectSearcher(info, memQuery)
            Dim cpuObj As ManagementObject
            Dim cpuData As PropertyData
            For Each cpuObj In query.Get()
                For Each cpuData In cpuObj.Properties
                    If cpuData.Name = "LoadPercentage" Then cpuLoad = Convert.ToInt32(cpuData.Value)
                Next
            Next
            ' LoadPercentage is already a percentage, so the maximum is fixed at 100 and needs no
            ' fallback.
            pbCpu.Properties.Maximum = 100
            pbCpu.EditValue = cpuLoad
            pbCpu.ToolTip = "CPU Usage for: " + Environment.MachineName + ControlChars.NewLine + _
                                    "Usage: " + CStr(cpuLoad)
            ToolTipController.SetToolTip(Me.picCpu, "Use left mouse button (click, hold and move) to move" + ControlChars.NewLine + "Right click for menu options.")
            'setup timer
            cpuTimer = New Timers.Timer()
            cpuTimer.SynchronizingObject = Me
            cpuTimer.Interval = 5000
            cpuTimer.Start() ' timer will fire every 5 seconds
        Catch ex As Exception
            MsgBox(ex.Message + ControlChars.NewLine + ex.StackTrace.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Reads the testint counter from the first row of the misc table: 30 or less allows the
    ''' program to run and 31 or more does not. If reading throws, the empty catch swallows it and
    ''' the function ends with its default value, False.
    ''' </summary>
    Private Function CanRun() As Boolean 'are we able to run?
        table = New VistaDBTable(db, "misc")
        table.Open()
        ' The Finally closes the table on every path, including after the Return statements.
        Try
            table.First()
            Dim intCheck As Integer = table.GetInt32("testint")
            If intCheck > 30 Then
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
    ''' Runs from memTimer; re-queries only the two free-memory figures and keeps the maximums set
    ''' in Load, so a change in installed or committed memory is not picked up until the form is
    ''' reloaded.
    ''' </summary>
    Private Sub SetPhysicalBar() 'set physical bar if timer fires
        memQuery = New SelectQuery("Select FreePhysicalMemory, FreeVirtualMemory from Win32_OperatingSystem")
        Dim freePhysical As Integer = 0
        Dim freeVirtual As Integer = 0
        query = New ManagementObjectSearcher(info, memQuery)
        Dim mObj As ManagementObject
        Dim mData As PropertyData
        ' The collection and searcher are disposed after every run, because a new pair is created
        ' on each tick.
        queryCollection = query.Get()
        For Each mObj In queryCollection
            For Each mData In mObj.Properties
                If mData.Name = "FreePhysicalMemory" Then
                    freePhysical = Convert.ToInt32(mData.Value)
                ElseIf mData.Name = "FreeVirtualMemory" Then
                    freeVirtual = Convert.ToInt32(mData.Value)
                End If
            Next
        Next
        queryCollection.Dispose()
        query.Dispose()
        pbPhysicalMem.EditValue = freePhysical
        ' The total shown is the bar's Maximum, which is 100 when Load had to use the fallback.
        pbPhysicalMem.ToolTip = "Free Physical Memory for: " + Environment.MachineName + ControlChars.NewLine _
            + "Total Physical Memory: " + pbPhysicalMem.Properties.Maximum.ToString + ControlChars.NewLine _
            + "Free Memory: " + freePhysical.ToString

        pbVirtualMem.EditValue = freeVirtual
        pbVirtualMem.ToolTip = "Free Virtual Memory for: " + Environment.MachineName + ControlChars.NewLine _
                    + "Total Virtual Memory: " + pbVirtualMem.Properties.Maximum.ToString + ControlChars.NewLine _
                    + "Free Virtual Memory: " + freeVirtual.ToString

    End Sub
    ''' <summary>
    ''' Runs from pageTimer; only current and peak usage are re-read, and the allocated size keeps
    ''' coming from the Maximum set in Load. With several page files, the last instance wins as in
    ''' Load.
    ''' </summary>
    Private Sub SetPageFile() 'set page file if timer fires
        memQuery = New SelectQuery("Select CurrentUsage, PeakUsage from Win32_PageFileUsage")
        Dim currentPage As Integer = 0
        Dim maxPage As Integer = 0
        query = New ManagementObjectSearcher(info, memQuery)
        Dim mObj As ManagementObject
        Dim mData As PropertyData
        queryCollection = query.Get()
        For Each mObj In queryCollection
            For Each mData In mObj.Properties
                If mData.Name = "CurrentUsage" Then
                    currentPage = Convert.ToInt32(mData.Value)
                ElseIf mData.Name = "PeakUsage" Then
                    maxPage = Convert.ToInt32(mData.Value)
                End If
            Next
        Next
        queryCollection.Dispose()
        query.Dispose()
        pbPageFile.EditValue = currentPage
        pbPageFile.ToolTip = "Page File Usage for: " + Environment.MachineName + ControlChars.NewLine + _
                                    "Allowed Page File Size: " + pbPageFile.Properties.Maximum.ToString + ControlChars.NewLine + _
                                    "Current Page File Size: " + CStr(currentPage) + ControlChars.NewLine + _
                                    "Peak Page File Size: " + CStr(maxPage)

        ToolTipController.SetToolTip(Me.picPageFile, "Use left mouse button (click, hold and move) to move" + ControlChars.NewLine + "Right click for menu options.")
    End Sub

    ''' <summary>
    ''' Runs from cpuTimer every 5 seconds; like Load, a null LoadPercentage shows as 0 and only the
    ''' last processor instance counts.
    ''' </summary>
    Private Sub SetCpu() 'set CPU load if timer fires
        memQuery = New SelectQuery("Select LoadPercentage from Win32_Processor")
        Dim cpuLoad As Integer = 0
        query = New ManagementObjectSearcher(info, memQuery)
        Dim mObj As ManagementObject
        Dim mData As PropertyData
        queryCollection = query.Get()
        For Each mObj In queryCollection
            For Each mData In mObj.Properties
                If mData.Name = "LoadPercentage" Then
                    cpuLoad = Convert.ToInt32(mData.Value)
                End If
            Next
        Next
        queryCollection.Dispose()
        query.Dispose()
        pbCpu.EditValue = cpuLoad
        pbCpu.ToolTip = "CPU Usage for: " + Environment.MachineName + ControlChars.NewLine + _
         "Usage: " + CStr(cpuLoad)
        ToolTipController.SetToolTip(Me.picCpu, "Use left mouse button (click, hold and move) to move" + ControlChars.NewLine + "Right click for menu options.")
    End Sub
    ''' <summary>
    ''' The three Elapsed handlers each delegate to one refresh method; because SynchronizingObject
    ''' is the form, they run on the UI thread and may touch the controls directly.
    ''' </summary>
    Private Sub memTimer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles memTimer.Elapsed
        SetPhysicalBar() 'set physical bar
    End Sub

    Private Sub pageTimer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles pageTimer.Elapsed
        SetPageFile() 'set page file
    End Sub

    Private Sub cpuTimer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles cpuTimer.Elapsed
        SetCpu() 'set CPU load
    End Sub

    ''' <summary>
    ''' Re-reads every bar's colors from the first row of whatever table the shared field holds and
    ''' expects that table to be closed on entry. Unlike Load, it applies all four sets without a
    ''' zero check, so an unset value becomes transparent black.
    ''' </summary>
    Private Sub ReloadColors() 'sets colors if theme is changed
        table.Open()

        table.First()
        'load colors
        pbPhysicalMem.Properties.StartColor = Color.FromArgb(CInt(table.GetInt64("memOneStart")))
        pbPhysicalMem.Properties.EndColor = Color.FromArgb(CInt(table.GetInt64("memOneEnd")))
        pbPhysicalMem.ForeColor = Color.FromArgb(CInt(table.GetInt64("memOneForeground")))
        pbPhysicalMem.BackColor = Color.FromArgb(CInt(table.GetInt64("memOneBackground")))
        lPhysical.ForeColor = Color.FromArgb(CInt(table.GetInt64("memOneText")))

        pbVirtualMem.Properties.StartColor = Color.FromArgb(CInt(table.GetInt64("memTwoStart")))
        pbVirtualMem.Properties.EndColor = Color.FromArgb(table.GetInt32("memTwoEnd"))
        pbVirtualMem.ForeColor = Color.FromArgb(table.GetInt32("memTwoForeground"))
        pbVirtualMem.BackColor = Color.FromArgb(table.GetInt32("memTwoBackground"))
        lVirtual.ForeColor = Color.FromArgb(CInt(table.GetInt64("memTwoText")))

        pbPageFile.Properties.StartColor = Color.FromArgb(CInt(table.GetInt64("pageStart")))
        pbPageFile.Properties.EndColor = Color.FromArgb(CInt(table.GetInt64("pageEnd")))
        pbPageFile.ForeColor = Color.FromArgb(CInt(table.GetInt64("pageForeground")))
        pbPageFile.BackColor = Color.FromArgb(CInt(table.GetInt64("pageBackground")))
        lPage.ForeColor = Color.FromArgb(CInt(table.GetInt64("pageText")))

        pbCpu.Properties.StartColor = Color.FromArgb(CInt(table.GetInt64("cpuStart")))
        pbCpu.Properties.EndColor = Color.FromArgb(CInt(table.GetInt64("cpuEnd")))
        pbCpu.ForeColor = Color.FromArgb(CInt(table.GetInt64("cpuForeground")))
        pbCpu.BackColor = Color.FromArgb(CInt(table.GetInt64("cpuBackground")))
        lCpu.ForeColor = Color.FromArgb(CInt(table.GetInt64("cpuText")))

        table.Close()
        ' Forces an immediate repaint so the new colors appear at once.
        Me.Refresh()
    End Sub

    'methods for moving
    Private Sub picTitleBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTitleBar.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dragging = True
            ' Records where inside the picture box the button went down, so the window keeps that
            ' same grab point under the cursor while moving.
            pointClicked = New Point(e.X, e.Y)
        Else
            Dragging = False
        End If
    End Sub

    ''' <summary>
    ''' Converts the cursor position to screen coordinates through the form and subtracts the grab
    ''' point, which moves the window by however far the mouse has travelled; for example a grab at
    ''' (10,5) and a move to (14,8) shifts it by (4,3). Because the picture box moves with the
    ''' window, the next event is measured from the new position.
    ''' </summary>
    Private Sub picTitleBar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTitleBar.MouseMove
        If Dragging Then
            Dim pointMoveTo As Point
            pointMoveTo = Me.PointToScreen(New Point(e.X, e.Y))
            pointMoveTo.Offset(-pointClicked.X, -pointClicked.Y)
            Me.Location = pointMoveTo
        End If
    End Sub

    Private Sub picTitleBar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTitleBar.MouseUp
        Dragging = False
    End Sub

    ''' <summary>
    ''' Same drag logic as the title bar, applied to the virtual memory picture box.
    ''' </summary>
    Private Sub picVirtualMem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVirtualMem.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dragging = True
            pointClicked = New Point(e.X, e.Y)
        Else
            Dragging = False
        End If
    End Sub

    Private Sub picVirtualMem_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVirtualMem.MouseMove
        If Dragging Then
            Dim pointMoveTo As Point
            pointMoveTo = Me.PointToScreen(New Point(e.X, e.Y))
            pointMoveTo.Offset(-pointClicked.X, -pointClicked.Y)
            Me.Location = pointMoveTo
        End If
    End Sub

    Private Sub picVirtualMem_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVirtualMem.MouseUp
        Dragging = False
    End Sub

    ''' <summary>
    ''' Same drag logic, applied to the page file picture box.
    ''' </summary>
    Private Sub picPageFile_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPageFile.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dragging = True
            pointClicked = New Point(e.X, e.Y)
        Else
            Dragging = False
        End If
    End Sub

    Private Sub picPageFile_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPageFile.MouseMove
        If Dragging Then
            Dim pointMoveTo As Point
            pointMoveTo = Me.PointToScreen(New Point(e.X, e.Y))
            pointMoveTo.Offset(-pointClicked.X, -pointClicked.Y)
            Me.Location = pointMoveTo
        End If
    End Sub

    Private Sub picPageFile_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPageFile.MouseUp
        Dragging = False
    End Sub

    ''' <summary>
    ''' Same drag logic, applied to the processor picture box.
    ''' </summary>
    Private Sub picCpu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCpu.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dragging = True
            pointClicked = New Point(e.X, e.Y)
        Else
            Dragging = False
        End If
    End Sub

    Private Sub picCpu_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCpu.MouseMove
        If Dragging Then
            Dim pointMoveTo As Point
            pointMoveTo = Me.PointToScreen(New Point(e.X, e.Y))
            pointMoveTo.Offset(-pointClicked.X, -pointClicked.Y)
            Me.Location = pointMoveTo
        End If
    End Sub

    Private Sub picCpu_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCpu.MouseUp
        Dragging = False
    End Sub

    ''' <summary>
    ''' The timers are disposed first so no refresh can fire while the form is closing. The position
    ''' is then written to the first sysMon row and posted before the database connection is closed,
    ''' because Post needs the open table.
    ''' </summary>
    Private Sub mClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mClose.ItemClick
        If memTimer IsNot Nothing Then memTimer.Dispose()
        If pageTimer IsNot Nothing Then pageTimer.Dispose()
        If cpuTimer IsNot Nothing Then cpuTimer.Dispose()
        'save left and top to database
        table.Open()
        table.First()
        table.PutInt32("monLeft", Me.Left)
        table.PutInt32("monTop", Me.Top)
        table.Post()
        table.Close()
        db.Close()
        RaiseEvent CloseMonitor()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the new topmost state straight to the table, but only after Load has finished; during
    ''' Load the checked state is only mirrored from the table.
    ''' </summary>
    Private Sub mTop_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mTop.CheckedChanged
        If isLoaded = False Then
            Exit Sub
        End If
        Me.TopMost = mTop.Checked
        table.Open()
        table.First()
        table.PutBoolean("onTop", mTop.Checked)
        table.Post()
        table.Close()
    End Sub

    ''' <summary>
    ''' Always opens the panel with the physical memory bar selected and its current colors in the
    ''' editors; colorChange is lowered around the fills so the editors' change events do not write
    ''' those same values back.
    ''' </summary>
    Private Sub mOptions_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mOptions.ItemClick
        rbPhysical.Checked = True
        colorChange = False
        ceStartColor.EditValue = pbPhysicalMem.Properties.StartColor
        ceEndColor.EditValue = pbPhysicalMem.Properties.EndColor
        ceBackColor.EditValue = pbPhysicalMem.BackColor
        cePercentText.EditValue = pbPhysicalMem.ForeColor
        ceLabelColor.EditValue = lPhysical.ForeColor
        colorChange = True
        ' Widening to optionWidth reveals the options panel; btnClose restores baseWidth.
        Me.Width = optionWidth
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Width = baseWidth
    End Sub

    ''' <summary>
    ''' Each radio button handler refills the five editors from its own bar when it becomes checked.
    ''' Unchecking is ignored, so only one refill runs per selection change.
    ''' </summary>
    Private Sub rbPhysical_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPhysical.CheckedChanged
        If isLoaded = False Then
            Exit Sub
        End If
        If rbPhysical.Checked = True Then
            colorChange = False
            ceStartColor.EditValue = pbPhysicalMem.Properties.StartColor
            ceEndColor.EditValue = pbPhysicalMem.Properties.EndColor
            ceBackColor.EditValue = pbPhysicalMem.BackColor
            cePercentText.EditValue = pbPhysicalMem.ForeColor
            ceLabelColor.EditValue = lPhysical.ForeColor
            colorChange = True
        End If
    End Sub

    ''' <summary>
    ''' Same refill as for the physical bar, using the virtual memory bar and its label.
    ''' </summary>
    Private Sub rbVirtual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVirtual.CheckedChanged
        If isLoaded = False Then
            Exit Sub
        End If
        If rbVirtual.Checked = True Then
            colorChange = False
            ceStartColor.EditValue = pbVirtualMem.Properties.StartColor
            ceEndColor.EditValue = pbVirtualMem.Properties.EndColor
            ceBackColor.EditValue = pbVirtualMem.BackColor
            cePercentText.EditValue = pbVirtualMem.ForeColor
            ceLabelColor.EditValue = lVirtual.ForeColor
            colorChange = True
        End If
    End Sub

    ''' <summary>
    ''' Same refill, using the page file bar and its label.
    ''' </summary>
    Private Sub rbPage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPage.CheckedChanged
        If isLoaded = False Then
            Exit Sub
        End If
        If rbPage.Checked = True Then
            colorChange = False
            ceStartColor.EditValue = pbPageFile.Properties.StartColor
            ceEndColor.EditValue = pbPageFile.Properties.EndColor
            ceBackColor.EditValue = pbPageFile.BackColor
            cePercentText.EditValue = pbPageFile.ForeColor
            ceLabelColor.EditValue = lPage.ForeColor
            colorChange = True
        End If
    End Sub

    ''' <summary>
    ''' Same refill, using the processor bar and its label.
    ''' </summary>
    Private Sub rbCpu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCpu.CheckedChanged
        If isLoaded = False Then
            Exit Sub
        End If
        If rbCpu.Checked = True Then
            colorChange = False
            ceStartColor.EditValue = pbCpu.Properties.StartColor
            ceEndColor.EditValue = pbCpu.Properties.EndColor
            ceBackColor.EditValue = pbCpu.BackColor
            cePercentText.EditValue = pbCpu.ForeColor
            ceLabelColor.EditValue = lCpu.ForeColor
            colorChange = True
        End If
    End Sub

    ''' <summary>
    ''' The selected radio button decides which bar and which column the new start color goes to.
    ''' The color is applied to the bar, then stored as the 64-bit form of its ARGB value in the
    ''' first sysMon row, with the same encoding Load reads back. Failures are shown in a message
    ''' box rather than thrown.
    ''' </summary>
    Private Sub ceStartColor_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceStartColor.EditValueChanged
        If rbPhysical.Checked = True Then
            If colorChange = False Then Exit Sub
            Try

                ' The edit value is cast to Color; under Option Strict this cast throws if the
                ' editor holds anything else, and the catch below reports it.
                pbPhysicalMem.Properties.StartColor = CType(ceStartColor.EditValue, Color)
                Dim temp As Color = CType(ceStartColor.EditValue, Color)
                table.Open()
                table.First()
                table.PutInt64("memOneStart", CLng(temp.ToArgb))
                table.Post()
                table.Close()

            Catch ex As Exception
                MsgBox(ex.Message + ControlChars.NewLine + ex.StackTrace.ToString())
            End Try
        ElseIf rbVirtual.Checked = True Then
            If colorChange = False Then Exit Sub
            Try

                ' Writing a nonzero value to memTwoStart also makes Load apply the rest of this
                ' bar's stored colors at the next start, since Load checks only the start column.
                pbVirtualMem.Properties.StartColor = CType(ceStartColor.EditValue, Color)
                Dim temp As Color = CType(ceStartColor.EditValue, Color)
                table.Open()
                table.First()
                table.PutInt64("memTwoStart", CLng(temp.ToArgb))
                table.Post()
                table.Close()

            Catch ex As Exception
                MsgBox(ex.Message + ControlChars.NewLine + ex.StackTrace.ToString())
            End Try
        ElseIf rbPage.Checked = True Then
            If colorChange = False Then Exit Sub
            Try

                ' Same gate applies: a nonzero pageStart makes Load restore the page file bar's
                ' colors.
                pbPageFile.Properties.StartColor = CType(ceStartColor.EditValue, Color)
                Dim temp As Color = CType(ceStartColor.EditValue, Color)
                table.Open()
                table.First()
                table.PutInt64("pageStart", CLng(temp.ToArgb))
                table.Post()
                table.Close()

            Catch ex As Exception
                MsgBox(ex.Message + ControlChars.NewLine + ex.StackTrace.ToString())
            End Try
        ElseIf rbCpu.Checked = True Then
            If colorChange = False Then Exit Sub
            Try

                ' Same gate: a nonzero cpuStart makes Load restore the processor bar's colors.
                pbCpu.Properties.StartColor = CType(ceStartColor.EditValue, Color)
                Dim temp As Color = CType(ceStartColor.EditValue, Color)
                table.Open()
                table.First()
                table.PutInt64("cpuStart", CLng(temp.ToArgb))
                table.Post()
                table.Close()

            Catch ex As Exception
                MsgBox(ex.Message + ControlChars.NewLine + ex.StackTrace.ToString())
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same routing by radio button as the start color, for the gradient's end color; this handler
    ''' has no try block, so a failed cast or table error is not caught here.
    ''' </summary>
    Private Sub ceEndColor_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceEndColor.EditValueChanged
        If rbPhysical.Checked = True Then
            If colorChange = False Then Exit Sub
            pbPhysicalMem.Properties.EndColor = CType(ceEndColor.EditValue, Color)
            Dim temp As Color = CType(ceEndColor.EditValue, Color)
            table.Open()
            table.First()
            table.PutInt64("memOneEnd", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        ElseIf rbVirtual.Checked = True Then
            If colorChange = False Then Exit Sub
            pbVirtualMem.Properties.EndColor = CType(ceEndColor.EditValue, Color)
            Dim temp As Color = CType(ceEndColor.EditValue, Color)
            table.Open()
            table.First()
            ' Load restores this column only when memTwoStart is nonzero, so an end color saved
            ' while the start color is still unset is not applied at the next start.
            table.PutInt64("memTwoEnd", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        ElseIf rbPage.Checked = True Then
            If colorChange = False Then Exit Sub
            pbPageFile.Properties.EndColor = CType(ceEndColor.EditValue, Color)
            Dim temp As Color = CType(ceEndColor.EditValue, Color)
            table.Open()
            table.First()
            table.PutInt64("pageEnd", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        ElseIf rbCpu.Checked = True Then
            If colorChange = False Then Exit Sub
            pbCpu.Properties.EndColor = CType(ceEndColor.EditValue, Color)
            Dim temp As Color = CType(ceEndColor.EditValue, Color)
            table.Open()
            table.First()
            table.PutInt64("cpuEnd", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        End If
    End Sub

    ''' <summary>
    ''' Routes the new background color to the selected bar and its Background column, with the same
    ''' open, first row, write, post and close sequence.
    ''' </summary>
    Private Sub ceBackColor_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceBackColor.EditValueChanged
        If rbPhysical.Checked = True Then
            If colorChange = False Then Exit Sub
            pbPhysicalMem.BackColor = CType(ceBackColor.EditValue, Color)
            Dim temp As Color = CType(ceBackColor.EditValue, Color)
            table.Open()
            table.First()
            table.PutInt64("memOneBackground", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        ElseIf rbVirtual.Checked = True Then
            If colorChange = False Then Exit Sub
            pbVirtualMem.BackColor = CType(ceBackColor.EditValue, Color)
            Dim temp As Color = CType(ceBackColor.EditValue, Color)
            table.Open()
            table.First()
            table.PutInt64("memTwoBackground", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        ElseIf rbPage.Checked = True Then
            If colorChange = False Then Exit Sub
            pbPageFile.BackColor = CType(ceBackColor.EditValue, Color)
            Dim temp As Color = CType(ceBackColor.EditValue, Color)
            table.Open()
            table.First()
            table.PutInt64("pageBackground", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        ElseIf rbCpu.Checked = True Then
            If colorChange = False Then Exit Sub
            pbCpu.BackColor = CType(ceBackColor.EditValue, Color)
            Dim temp As Color = CType(ceBackColor.EditValue, Color)
            table.Open()
            table.First()
            table.PutInt64("cpuBackground", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        End If
    End Sub

    ''' <summary>
    ''' The "percent text" editor sets the bar's ForeColor, the color of the value drawn on the bar,
    ''' and stores it in the Foreground column.
    ''' </summary>
    Private Sub cePercentText_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cePercentText.EditValueChanged
        If rbPhysical.Checked = True Then
            If colorChange = False Then Exit Sub
            pbPhysicalMem.ForeColor = CType(cePercentText.EditValue, Color)
            Dim temp As Color = CType(cePercentText.EditValue, Color)
            table.Open()
            table.First()
            table.PutInt64("memOneForeground", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        ElseIf rbVirtual.Checked = True Then
            If colorChange = False Then Exit Sub
            pbVirtualMem.ForeColor = CType(cePercentText.EditValue, Color)
            Dim temp As Color = CType(cePercentText.EditValue, Color)
            table.Open()
            table.First()
            table.PutInt64("memTwoForeground", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        ElseIf rbPage.Checked = True Then
            If colorChange = False Then Exit Sub
            pbPageFile.ForeColor = CType(cePercentText.EditValue, Color)
            Dim temp As Color = CType(cePercentText.EditValue, Color)
            table.Open()
            table.First()
            table.PutInt64("pageForeground", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        ElseIf rbCpu.Checked = True Then
            If colorChange = False Then Exit Sub
            pbCpu.ForeColor = CType(cePercentText.EditValue, Color)
            Dim temp As Color = CType(cePercentText.EditValue, Color)
            table.Open()
            table.First()
            table.PutInt64("cpuForeground", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        End If
    End Sub

    ''' <summary>
    ''' The label editor colors the caption label beside the selected bar, not the bar itself, and
    ''' stores it in the Text column.
    ''' </summary>
    Private Sub ceLabelColor_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceLabelColor.EditValueChanged
        If rbPhysical.Checked = True Then
            If colorChange = False Then Exit Sub
            lPhysical.ForeColor = CType(ceLabelColor.EditValue, Color)
            Dim temp As Color = CType(ceLabelColor.EditValue, Color)
            table.Open()
            table.First()
            table.PutInt64("memOneText", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        ElseIf rbVirtual.Checked = True Then
            If colorChange = False Then Exit Sub
            lVirtual.ForeColor = CType(ceLabelColor.EditValue, Color)
            Dim temp As Color = CType(ceLabelColor.EditValue, Color)
            table.Open()
            table.First()
            table.PutInt64("memTwoText", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        ElseIf rbPage.Checked = True Then
            If colorChange = False Then Exit Sub
            lPage.ForeColor = CType(ceLabelColor.EditValue, Color)
            Dim temp As Color = CType(ceLabelColor.EditValue, Color)
            table.Open()
            table.First()
            table.PutInt64("pageText", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        ElseIf rbCpu.Checked = True Then
            ' With no radio button checked, none of the branches runs and the change is neither
            ' applied nor stored.
            If colorChange = False Then Exit Sub
            lCpu.ForeColor = CType(ceLabelColor.EditValue, Color)
            Dim temp As Color = CType(ceLabelColor.EditValue, Color)
            table.Open()
            table.First()
            table.PutInt64("cpuText", CLng(temp.ToArgb))
            table.Post()
            table.Close()
        End If
    End Sub
End Class
