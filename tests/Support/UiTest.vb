''' <summary>
''' The base of every test class that opens windows: each test starts with no dialogs answered and ends
''' with its windows closed. All such classes run one after the other.
''' </summary>
<Collection("UI")> Public MustInherit Class UiTest
    Implements IDisposable

    Protected Sub New()
        Ui.CloseAll()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.CloseAll()
    End Sub
End Class
