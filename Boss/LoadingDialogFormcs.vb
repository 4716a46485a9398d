''' <summary>
''' The small "Loading ..." window the main program shows while a page is being hosted.
''' </summary>
Public Class LoadingDialogFormcs
    Inherits Form

    Private lMsg As Label

    Public Sub New()
        lMsg = New Label
        lMsg.Dock = DockStyle.Fill
        lMsg.TextAlign = ContentAlignment.MiddleCenter
        lMsg.Font = New Font("Arial", 9.75!, FontStyle.Bold)
        Controls.Add(lMsg)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ControlBox = False
        ShowInTaskbar = False
        Size = New Size(260, 80)
        Text = "Please wait"
    End Sub

    Public WriteOnly Property Msg() As String
        Set(ByVal value As String)
            lMsg.Text = value
        End Set
    End Property
End Class
