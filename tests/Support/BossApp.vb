Imports System.IO

''' <summary>Starts and drives the main program's window as a user does.</summary>
Public Module BossApp
    Public Const MadeUpKey As String = "ABCD-1234-EFGH-5678"

    ''' <summary>
    ''' Opens the main window: the licence dialog comes up, a made-up key is typed and refused, the dialog
    ''' is closed, and the trial message is answered. Returns the window once shown.
    ''' </summary>
    Public Function Start() As Bossman.BossmanForm
        Dialogs.Handle(AddressOf TypeKey)
        Dim f As New Bossman.BossmanForm
        f.Show()
        WaitUntil(Function() f.Visible)
        Return f
    End Function

    Private Function TypeKey(ByVal f As Form) As Boolean
        If f.GetType().Name <> "LicenseInstallForm" Then Return False
        f.Controls.Find("txtKey", True)(0).Text = MadeUpKey
        Dim install As Button = DirectCast(f.Controls.Find("btnInstall", True)(0), Button)
        f.BeginInvoke(New MethodInvoker(AddressOf install.PerformClick))
        Dialogs.Handle(Function(g As Form)
                           If g IsNot f OrElse Not Dialogs.Saw(MadeUpKey) Then Return False
                           f.DialogResult = DialogResult.Cancel
                           Return True
                       End Function)
        Return True
    End Function

    ''' <summary>
    ''' Clicks the window's menu item and returns the process it starts (one whose command line names
    ''' program) once that has run for three seconds and still runs; the caller ends it.
    ''' </summary>
    Public Function StartedBy(ByVal f As Form, ByVal item As String, ByVal program As String) As Process
        Dim before As Integer() = Process.GetProcesses().Select(Function(p) p.Id).ToArray()
        ClickItem(f, item)
        Dim started As Process = Nothing
        Assert.True(WaitUntil(Function()
                                  started = Process.GetProcesses().FirstOrDefault(Function(p) Not before.Contains(p.Id) AndAlso CommandLine(p.Id).Contains(program))
                                  Return started IsNot Nothing
                              End Function))
        Pump(3000)
        Assert.False(started.HasExited)
        Return started
    End Function

    Private Function CommandLine(ByVal pid As Integer) As String
        Try
            Return IO.File.ReadAllText("/proc/" & pid & "/cmdline").Replace(ChrW(0), " "c)
        Catch ex As IO.IOException
            Return ""
        End Try
    End Function

    ''' <summary>The section tree's node at the path of node texts under the root.</summary>
    Public Function Node(ByVal f As Form, ByVal ParamArray path() As String) As TreeNode
        Dim nodes As TreeNodeCollection = Member(Of TreeView)(f, "tvMainSections").Nodes(0).Nodes
        Dim found As TreeNode = Nothing
        For Each text As String In path
            found = Nothing
            For Each n As TreeNode In nodes
                If n.Text = text Then found = n
            Next
            If found Is Nothing Then Throw New ArgumentException("No section node " & text)
            found.Expand()
            nodes = found.Nodes
        Next
        Return found
    End Function

    ''' <summary>Expands the headings on the path and selects its page; returns the page the window hosts.</summary>
    Public Function OpenPage(ByVal f As Form, ByVal ParamArray path() As String) As Control
        Dim page As TreeNode = Node(f, path)
        Member(Of TreeView)(f, "tvMainSections").SelectedNode = page
        Dim panel As Panel = Member(Of Panel)(f, "pnlBase")
        WaitUntil(Function() panel.Controls.Count > 0)
        Return panel.Controls(0)
    End Function

End Module
