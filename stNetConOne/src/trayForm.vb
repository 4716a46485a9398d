''' <summary>
''' Runs as a tray-only program: Main builds this component, whose visible NotifyIcon and enabled
''' startup timer exist before the message loop starts, then runs that loop with no main form until
''' Application.Exit. The first timer tick counts the current Win32_ServerConnection instances
''' through WMI, pops a notify window with that count, and opens the MonitorForm. If WMI setup or
''' the query throws, it explains the problem and exits. The tray menu reopens or raises the
''' monitor, or unloads. A CloseMonitor event from the monitor is routed to the same unload path.
''' </summary>
Public Class trayForm
    Inherits System.ComponentModel.Component

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Runs the parameterless constructor first, then adds this component to the container so the
    ''' container's disposal also disposes it.
    ''' </summary>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        Container.Add(Me)
    End Sub

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container owns the NotifyIcon and the timer, so disposing it removes the
        ' tray icon.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents tmrStartup As System.Windows.Forms.Timer
    Friend WithEvents trayMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents mShowMonitor As System.Windows.Forms.MenuItem
    Friend WithEvents mUnload As System.Windows.Forms.MenuItem
    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer. Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(trayForm))
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tmrStartup = New System.Windows.Forms.Timer(Me.components)
        Me.trayMenu = New System.Windows.Forms.ContextMenu
        Me.mShowMonitor = New System.Windows.Forms.MenuItem
        Me.mUnload = New System.Windows.Forms.MenuItem
        '
        'NotifyIcon
        '
        Me.NotifyIcon.ContextMenu = Me.trayMenu
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "CalsaRel BOSS Professional - Network Connections"
        Me.NotifyIcon.Visible = True
        '
        'tmrStartup
        '
        Me.tmrStartup.Enabled = True
        Me.tmrStartup.Interval = 250
        '
        'trayMenu
        '
        Me.trayMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mShowMonitor, Me.mUnload})
        '
        'mShowMonitor
        '
        Me.mShowMonitor.Index = 0
        Me.mShowMonitor.Text = "Show Monitor"
        '
        'mUnload
        '
        Me.mUnload.Index = 1
        Me.mUnload.Text = "Unload Connection Monitor"

    End Sub

#End Region

    Private WithEvents mon As MonitorForm

    Private info As System.Management.ManagementScope
    Private query As System.Management.ManagementObjectSearcher
    Private queryCollection As System.Management.ManagementObjectCollection
    Private objectQuery As System.Management.ObjectQuery
    Private notify As TestNotifyWindow.NotifyWindow
    Dim conCount As Integer

    <STAThread()> Shared Sub Main()
        Dim tf As New trayForm
        System.Windows.Forms.Application.Run()
    End Sub

    Private Sub tmrStartup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStartup.Tick
        ' Disabling and disposing the timer first makes this startup work run only once, 250 ms
        ' after the loop starts.
        tmrStartup.Enabled = False      'Disable the timer
        tmrStartup.Dispose()            'Dispose of the timer

        Try
            ' The WMI scope is the local machine's root\cimv2 namespace, using default connection
            ' options.
            Me.info = New System.Management.ManagementScope("\\localhost\root\cimv2", New System.Management.ConnectionOptions())
            Me.notify = New TestNotifyWindow.NotifyWindow()

            With Me.notify
                .ActualHeight = 165
                .ActualWidth = 240
                .TitleFont = New System.Drawing.Font("Arial", 11, System.Drawing.FontStyle.Bold)
                .Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)
                .Title = "Share Connections Notice"
                .BackgroundStyle = TestNotifyWindow.NotifyWindow.BackgroundStyles.Style1
            End With

            objectQuery = New System.Management.ObjectQuery("SELECT * FROM Win32_ServerConnection")
            query = New System.Management.ManagementObjectSearcher(Me.info, Me.objectQuery)
            queryCollection = query.Get()

            ' A zero count gives the no-connections text, and the monitor still opens below.
            conCount = queryCollection.Count

            If conCount > 0 Then
                ' Chooses the grammar, so a count of 1 reads "There is currently 1 share
                ' connection" and a count of 3 reads "There are currently 3 share connections".
                If conCount = 1 Then
                    Me.notify.Text = "There is currently " & conCount & " share connection to your computer. Showing monitor display."
                Else
                    Me.notify.Text = "There are currently " & conCount & " share connections to your computer. Showing monitor display."
                End If
                Me.notify.Notify()
            Else
                Me.notify.Text = "There are no share connections to your computer at this time."
                Me.notify.Notify()
            End If

            mon = New MonitorForm
            mon.Show()
        Catch ex As Exception
            MessageBox.Show("It appears that a required Windows Management Instrumentation class is missing." + ControlChars.NewLine + _
            "As a result BOSS Professional cannot successfully launch the Shares Monitor.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, _
            MessageBoxIcon.Information)
            ' The icon is hidden before exiting so it does not stay in the tray.
            NotifyIcon.Visible = False
            Application.Exit()
        Finally
            ' The null checks cover an exception thrown before the searcher or collection was
            ' assigned.
            If queryCollection IsNot Nothing Then queryCollection.Dispose()
            If query IsNot Nothing Then query.Dispose()
        End Try
    End Sub

    Private Sub mUnload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mUnload.Click
        NotifyIcon.Visible = False
        Application.Exit()
    End Sub

    Private Sub mShowMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mShowMonitor.Click
        Try
            ' A disposed form reports no handle, so it is replaced. If mon is still Nothing
            ' because startup failed, the exception goes to the Catch, which creates a new form.
            If mon.IsHandleCreated Then
                mon.BringToFront()
            Else
                mon = New MonitorForm
                mon.Show()
            End If
        Catch ex As Exception
            mon = New MonitorForm
            mon.Show()
        End Try
    End Sub

    Private Sub mon_CloseMonitor() Handles mon.CloseMonitor
        ' Closing the monitor unloads the whole program, not just the window.
        mUnload_Click(Me, EventArgs.Empty)
    End Sub
End Class
