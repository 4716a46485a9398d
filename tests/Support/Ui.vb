Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Runs each test's steps on one UI thread, the way the program's own thread runs its windows, and waits
''' for what timers and events do.
''' </summary>
Public Module Ui
    Private uiThread As Thread
    Private host As Form
    Private ready As New ManualResetEvent(False)
    Private lastDone As ManualResetEvent
    ''' <summary>Exceptions that escaped an event handler of the program (the program would show them).</summary>
    Public ReadOnly Errors As New List(Of Exception)

    Private Sub EnsureThread()
        If uiThread IsNot Nothing Then Return
        uiThread = New Thread(AddressOf RunLoop)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>A message loop that starts again after the program calls Application.Exit.</summary>
    Private Sub RunLoop()
        AddHandler Application.ThreadException, Sub(s, e) Errors.Add(e.Exception)
        Do
            host = New Form
            host.ShowInTaskbar = False
            Dim h As IntPtr = host.Handle
            Dialogs.Start()
            ready.Set()
            Application.Run()
            ready.Reset()
        Loop
    End Sub

    ''' <summary>Runs the steps on the UI thread and waits (at most two minutes) until they are done.</summary>
    Public Sub Run(ByVal steps As Action)
        EnsureThread()
        If Not ready.WaitOne(120000) Then Throw New TimeoutException("The UI thread did not come back within two minutes.")
        If lastDone IsNot Nothing AndAlso Not lastDone.WaitOne(0) Then Throw New InvalidOperationException("The UI thread is still busy with an earlier test's steps.")
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        lastDone = done
        host.BeginInvoke(New MethodInvoker(Sub()
                                                Try
                                                    steps()
                                                Catch ex As Exception
                                                    failure = ex
                                                Finally
                                                    done.Set()
                                                End Try
                                            End Sub))
        If Not done.WaitOne(120000) Then Throw New TimeoutException("The test's steps did not finish within two minutes.")
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Closes every window the test left open and forgets its dialogs.</summary>
    Public Sub CloseAll()
        Run(Sub()
                For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                    If f IsNot host Then f.Close()
                Next
                Dialogs.Reset()
            End Sub)
    End Sub

    ''' <summary>Lets the UI thread handle its messages and timers for a while.</summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Date.Now < until
    End Sub

    ''' <summary>Pumps until the condition holds; False when it has not within the time.</summary>
    Public Function WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal milliseconds As Integer = 10000) As Boolean
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do
            If condition() Then Return True
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Date.Now < until
        Return condition()
    End Function

    ''' <summary>
    ''' A member of a form, page or other object by name: a designer field (Friend WithEvents, so a
    ''' property) or a private field of the class or its bases.
    ''' </summary>
    Public Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Const flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly
        Dim type As Type = owner.GetType()
        While type IsNot Nothing
            Dim p As PropertyInfo = type.GetProperty(name, flags)
            If p IsNot Nothing AndAlso p.GetIndexParameters().Length = 0 Then Return CType(p.GetValue(owner, Nothing), T)
            Dim f As FieldInfo = If(type.GetField(name, flags), type.GetField("_" & name, flags))
            If f IsNot Nothing Then Return CType(f.GetValue(owner), T)
            type = type.BaseType
        End While
        Throw New MissingMemberException(owner.GetType().Name, name)
    End Function

    ''' <summary>Calls a method of an object, private or not.</summary>
    Public Function CallMember(ByVal owner As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Const flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Return owner.GetType().GetMethod(name, flags).Invoke(owner, args)
    End Function

    ''' <summary>Drags with the left mouse button on the control from one of its points to another.</summary>
    Public Sub Drag(ByVal c As Control, ByVal from As Point, ByVal [to] As Point)
        CallMember(c, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, from.X, from.Y, 0))
        CallMember(c, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, [to].X, [to].Y, 0))
        CallMember(c, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, [to].X, [to].Y, 0))
    End Sub

    ''' <summary>
    ''' Clicks the menu, tool or status bar item of that name (a bar item's Name) on the control, or a
    ''' context menu of one of its controls.
    ''' </summary>
    Public Sub ClickItem(ByVal root As Control, ByVal name As String)
        Dim item As ToolStripItem = FindItem(root, name)
        If item Is Nothing Then Throw New ArgumentException("No menu item " & name)
        item.PerformClick()
    End Sub

    Public Function FindItem(ByVal root As Control, ByVal name As String) As ToolStripItem
        Dim strips As New List(Of ToolStrip)
        CollectStrips(root, strips)
        For Each s As ToolStrip In strips
            Dim found As ToolStripItem = FindIn(s.Items, name)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Sub CollectStrips(ByVal c As Control, ByVal strips As List(Of ToolStrip))
        If TypeOf c Is ToolStrip Then strips.Add(DirectCast(c, ToolStrip))
        If c.ContextMenuStrip IsNot Nothing Then
            c.ContextMenuStrip.Show(c, Point.Empty)
            c.ContextMenuStrip.Close()
            strips.Add(c.ContextMenuStrip)
        End If
        For Each child As Control In c.Controls
            CollectStrips(child, strips)
        Next
    End Sub

    Private Function FindIn(ByVal items As ToolStripItemCollection, ByVal name As String) As ToolStripItem
        For Each i As ToolStripItem In items
            If i.Name = name Then Return i
            If TypeOf i Is ToolStripDropDownItem Then
                Dim found As ToolStripItem = FindIn(DirectCast(i, ToolStripDropDownItem).DropDownItems, name)
                If found IsNot Nothing Then Return found
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>Focuses and selects the list's row of that text, as a click does.</summary>
    Public Function Pick(ByVal list As ListView, ByVal text As String) As ListViewItem
        Dim item As ListViewItem = list.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = text)
        list.SelectedItems.Clear()
        item.Focused = True
        item.Selected = True
        Return item
    End Function

    ''' <summary>The list's rows, each as its text and its second column's.</summary>
    Public Function Rows(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) If(i.SubItems.Count > 1, i.Text & " " & i.SubItems(1).Text, i.Text)).ToArray()
    End Function
End Module
