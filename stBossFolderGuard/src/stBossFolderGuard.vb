' A tray-resident component that is also the program's entry point: Main builds it and runs a
' message loop with no main form. The designer code creates a tray icon with a four-item menu and
' a startup timer that fires once. On that tick it counts the current user's rows in the folders
' table, shows a popup summary, and opens the monitor form, showing the options dialog first when
' the count is zero. The mon field holds the current monitor form, which the menu handlers reuse,
' replace or close. Its CloseMeUp event leads to the same exit path as the Unload menu item.
Imports System.ComponentModel
Imports System.Threading

Public Class stBossFolderGuard
    Inherits System.ComponentModel.Component

    Public Sub New(ByVal Container As IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required for Windows.Forms Class Composition Designer support
    Private components As System.ComponentModel.IContainer

    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents tmrStartup As System.Windows.Forms.Timer
    Friend WithEvents mTrayMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents mShowMonitor As System.Windows.Forms.MenuItem
    Friend WithEvents mOptions As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mUnload As System.Windows.Forms.MenuItem
    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(stBossFolderGuard))
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tmrStartup = New System.Windows.Forms.Timer(Me.components)
        Me.mTrayMenu = New System.Windows.Forms.ContextMenu
        Me.mShowMonitor = New System.Windows.Forms.MenuItem
        Me.mOptions = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mUnload = New System.Windows.Forms.MenuItem
        '
        'NotifyIcon
        '
        Me.NotifyIcon.ContextMenu = Me.mTrayMenu
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "CalsaRel BOSS Professional - Folder Guard"
        Me.NotifyIcon.Visible = True
        '
        'tmrStartup
        '
        Me.tmrStartup.Enabled = True
        Me.tmrStartup.Interval = 250
        '
        'mTrayMenu
        '
        Me.mTrayMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mShowMonitor, Me.mOptions, Me.MenuItem3, Me.mUnload})
        '
        'mShowMonitor
        '
        Me.mShowMonitor.Index = 0
        Me.mShowMonitor.Text = "Show Monitor"
        '
        'mOptions
        '
        Me.mOptions.Index = 1
        Me.mOptions.Text = "Options"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'mUnload
        '
        Me.mUnload.Index = 3
        Me.mUnload.Text = "Unload Monitor"

    End Sub

    <STAThread()> _
    Shared Sub Main()

        Dim g As New stBossFolderGuard

        ' With no form passed, the loop runs until Application.Exit, which in this class is called
        ' only from mUnload_Click (directly or through mon_CloseMeUp).
        Application.Run()
    End Sub


    Dim notify As TestNotifyWindow.NotifyWindow

    Dim db As VistaDB.VistaDBDatabase
    Dim table As VistaDB.VistaDBTable

    Private Sub tmrStartup_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStartup.Tick
        ' Disabled first so the 250 ms timer acts only once; otherwise the database count and
        ' popup would repeat four times a second.
        tmrStartup.Enabled = False

        db = New VistaDB.VistaDBDatabase(Application.StartupPath & "\data\fone.vdb")
        db.Connect()

        Dim i As Integer
        ' The nested Finally blocks close the table and then the database even when the filter or
        ' the count throws.
        Try
            table = New VistaDB.VistaDBTable(db, "folders")
            table.Open()
            Try
                ' Single quotes in the user name are doubled so the filter stays a valid string
                ' literal, e.g. a'b becomes a''b.
                table.SetFilter("username = '" & Replace(Environment.UserName, "'", "''") & "'")

                i = CInt(table.RowCount())
            Finally
                table.Close()
            End Try
        Finally
            db.Close()
        End Try

        notify = New TestNotifyWindow.NotifyWindow()
        notify.ActualHeight = 165
        notify.ActualWidth = 240
        notify.TitleFont = New Font("Arial", 11, FontStyle.Bold)
        notify.Font = New Font("Arial", 10, FontStyle.Regular)
        notify.Title = "Folder Guard Filters"

        notify.BackgroundStyle = TestNotifyWindow.NotifyWindow.BackgroundStyles.GradientScrollDark


        If i > 0 Then
            If i = 1 Then
                notify.Text = "There is currently " & i & " folder guard watch in place. Showing monitor display."
            Else
                notify.Text = "There are currently " & i & " folder guard watches in place. Showing monitor display."
            End If
            notify.Notify()
        Else
            notify.Text = "There are no folder guard filters at this time."
            notify.Notify()
        End If


        ' With no watches, the modal options dialog comes before the monitor so the user can add
        ' some first.
        If i = 0 Then
            Dim opt As New OptionsForm
            opt.ShowDialog()
            mon = New FolderMonitorForm
            mon.Show()
        Else
            mon = New FolderMonitorForm
            mon.Show()
        End If


    End Sub

    Private Sub mUnload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mUnload.Click
        ' Hiding the icon before exiting stops a stale icon from staying in the tray.
        NotifyIcon.Visible = False
        Application.Exit()
    End Sub

    Private Sub mShowMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mShowMonitor.Click
        Try
            ' A closed form has no handle, and a Nothing mon throws into the Catch; either way a
            ' fresh monitor is opened.
            If mon.IsHandleCreated Then
                mon.BringToFront()
            Else
                mon = New FolderMonitorForm
                mon.Show()
            End If
        Catch ex As Exception
            mon = New FolderMonitorForm
            mon.Show()
        End Try
    End Sub

    Private Sub mOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mOptions.Click
        ' The old monitor is closed before the modal dialog and a new one is built after it, so
        ' only one monitor is open.
        If Not mon Is Nothing Then mon.Close()
        Dim opt As New OptionsForm
        opt.ShowDialog()

        mon = New FolderMonitorForm
        mon.Show()

    End Sub

    Private WithEvents mon As FolderMonitorForm
    Private Sub mon_CloseMeUp() Handles mon.CloseMeUp
        mUnload_Click(Me, EventArgs.Empty)

    End Sub

End Class
