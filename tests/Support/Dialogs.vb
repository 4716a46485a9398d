Imports System.Reflection

''' <summary>
''' Answers the program's modal windows as a user would. Every message box's text is kept in Messages and
''' it is answered as told by Answer (else with its first button: OK or Yes). Other modal windows go to the
''' handlers given to Handle (a handler that clicks something opening another modal window does so through
''' BeginInvoke); one that nothing handles is cancelled after a few seconds and noted in
''' Messages as "Unexpected window: title", so a test never hangs on it.
''' </summary>
Public Module Dialogs
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New List(Of KeyValuePair(Of String, DialogResult))
    Private ReadOnly handlers As New List(Of Func(Of Form, Boolean))
    Private ReadOnly firstSeen As New Dictionary(Of Form, Date)
    Private ReadOnly shown As New List(Of Form)
    Private WithEvents timer As Timer
    Private busy As Boolean

    Friend Sub Start()
        timer = New Timer
        timer.Interval = 100
        timer.Start()
    End Sub

    ''' <summary>
    ''' Forgets earlier messages, answers and handlers, and disposes the modal windows seen since the last
    ''' reset (a closed modal window stays undisposed, and Mono fails on an owned one finalized at exit).
    ''' </summary>
    Public Sub Reset()
        For Each f As Form In shown
            If Not f.Visible Then f.Dispose()
        Next
        shown.Clear()
        firstSeen.Clear()
        Messages.Clear()
        answers.Clear()
        handlers.Clear()
    End Sub

    ''' <summary>The next message box whose text holds textPart is answered with result.</summary>
    Public Sub Answer(ByVal textPart As String, ByVal result As DialogResult)
        answers.Add(New KeyValuePair(Of String, DialogResult)(textPart, result))
    End Sub

    ''' <summary>Offers each modal window that is not a message box to handler, until it returns True.</summary>
    Public Sub Handle(ByVal handler As Func(Of Form, Boolean))
        handlers.Add(handler)
    End Sub

    ''' <summary>True when a message box holding textPart has been shown.</summary>
    Public Function Saw(ByVal textPart As String) As Boolean
        For Each m As String In Messages
            If m.Contains(textPart) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Handles the next file dialog (open or save) by typing path as its file name and accepting it, or
    ''' cancelling it when path is Nothing.
    ''' </summary>
    Public Sub ChooseFile(ByVal path As String)
        Handle(Function(f As Form)
                   Dim dlg As FileDialog = TryCast(OwnerDialog(f), FileDialog)
                   If dlg Is Nothing Then Return False
                   If path Is Nothing Then
                       f.DialogResult = DialogResult.Cancel
                   Else
                       PrivateField(Of ComboBox)(dlg, "fileNameComboBox").Text = path
                       Dim accept As Button = PrivateField(Of Button)(dlg, "openSaveButton")
                       f.BeginInvoke(New MethodInvoker(AddressOf accept.PerformClick))
                   End If
                   Return True
               End Function)
    End Sub

    ''' <summary>Handles the next folder dialog by choosing path (or cancelling it when path is Nothing).</summary>
    Public Sub ChooseFolder(ByVal path As String)
        Handle(Function(f As Form)
                   Dim dlg As FolderBrowserDialog = TryCast(OwnerDialog(f), FolderBrowserDialog)
                   If dlg Is Nothing Then Return False
                   If path Is Nothing Then
                       f.DialogResult = DialogResult.Cancel
                   Else
                       GetType(FolderBrowserDialog).GetField("selectedPath", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(dlg, path)
                       f.DialogResult = DialogResult.OK
                   End If
                   Return True
               End Function)
    End Sub

    ''' <summary>The common dialog (file, folder, colour...) that a window shown by Mono belongs to.</summary>
    Public Function OwnerDialog(ByVal f As Form) As CommonDialog
        Dim owner As FieldInfo = f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic)
        If owner Is Nothing Then Return Nothing
        Return TryCast(owner.GetValue(f), CommonDialog)
    End Function

    Private Function PrivateField(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim type As Type = owner.GetType()
        While type IsNot Nothing
            Dim f As FieldInfo = type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic)
            If f IsNot Nothing Then Return CType(f.GetValue(owner), T)
            type = type.BaseType
        End While
        Throw New MissingFieldException(owner.GetType().Name, name)
    End Function

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        If busy Then Return
        busy = True
        Try
            AnswerWindows()
        Finally
            busy = False
        End Try
    End Sub

    Private Sub AnswerWindows()
        Dim open As New List(Of Form)
        For Each f As Form In Application.OpenForms
            open.Add(f)
        Next
        For Each f As Form In open
            If f.IsDisposed OrElse Not f.Visible OrElse Not f.Modal Then Continue For
            If Not shown.Contains(f) Then shown.Add(f)
            If f.GetType().Name = "MessageBoxForm" Then
                AnswerMessage(f)
                Continue For
            End If
            Dim handled As Boolean = False
            For Each h As Func(Of Form, Boolean) In New List(Of Func(Of Form, Boolean))(handlers)
                If h(f) Then
                    handlers.Remove(h)
                    handled = True
                    Exit For
                End If
            Next
            If handled Then Continue For
            If Not firstSeen.ContainsKey(f) Then firstSeen(f) = Date.Now
            If Date.Now - firstSeen(f) > TimeSpan.FromSeconds(5) Then
                Messages.Add("Unexpected window: " & f.Text)
                firstSeen.Remove(f)
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    Private Sub AnswerMessage(ByVal box As Form)
        Dim text As String = CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
        Messages.Add(text)
        Dim result As DialogResult = DialogResult.None
        For Each a As KeyValuePair(Of String, DialogResult) In answers
            If text.Contains(a.Key) Then
                result = a.Value
                answers.Remove(a)
                Exit For
            End If
        Next
        If result = DialogResult.None Then
            Dim buttons() As Button = CType(box.GetType().GetField("buttons", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box), Button())
            buttons(0).PerformClick()
        Else
            box.DialogResult = result
        End If
    End Sub
End Module
