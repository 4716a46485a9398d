''' <summary>The log windows of the monitor programs: a list lvLog, a Clear Log button btnClear and a Close button btnClose.</summary>
Public Module LogWindow
    ''' <summary>
    ''' Opens the log window by open and returns its rows (each its columns' texts from column first on,
    ''' joined by spaces); then clicks Clear Log (its question answered as Dialogs.Answer says, else Yes),
    ''' gives in left how many rows the list still shows, and closes it.
    ''' </summary>
    Public Function ListedThenCleared(ByVal open As Action, ByVal first As Integer, ByRef left As Integer) As String()
        Dim listed As New List(Of String)
        Dim remaining As Integer = -1
        Dialogs.Handle(Function(f As Form)
                           If f.GetType().Name <> "LoggingForm" Then Return False
                           Dim lv As ListView = Member(Of ListView)(f, "lvLog")
                           For Each i As ListViewItem In lv.Items
                               listed.Add(String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(first).Select(Function(s) s.Text)))
                           Next
                           f.BeginInvoke(New MethodInvoker(Sub()
                                                               Member(Of Button)(f, "btnClear").PerformClick()
                                                               remaining = lv.Items.Count
                                                               Member(Of Button)(f, "btnClose").PerformClick()
                                                           End Sub))
                           Return True
                       End Function)
        open()
        Assert.True(WaitUntil(Function() remaining >= 0))
        left = remaining
        Return listed.ToArray()
    End Function
End Module
