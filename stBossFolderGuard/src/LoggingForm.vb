' Lists the rows of a VistaDB "log" table in a list view and lets the user delete the rows logged
' under their Windows user name. The database connection opens when the form loads and stays open
' until the form closes. The table itself is opened and closed around each use, so the clear
' handler must reopen it.
Imports VistaDB

Public Class LoggingForm

    Dim db As VistaDBDatabase
    Dim table As VistaDBTable

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub LoggingForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.db = New VistaDBDatabase(Application.StartupPath & "\data\fone.vdb")
        Me.db.Connect()

        Me.table = New VistaDBTable(Me.db, "log")
        Me.table.Open()

        ' Reading through the actionDate index gives the list in date order.
        Me.table.ActiveIndex = "actionDate"
        Me.table.First()

        Me.lvLog.Items.Clear()

        ' An empty table skips the loop and leaves the list empty.
        If Me.table.RowCount > 0 Then
            Do Until Me.table.EndOfSet()
                Dim lvi As New ListViewItem

                lvi.Text = Me.table.GetDateTime("actionDate").ToShortDateString
                lvi.SubItems.Add(Me.table.GetDateTime("actionDate").ToShortTimeString)
                lvi.SubItems.Add(Me.table.GetString("path"))
                lvi.SubItems.Add(Me.table.GetString("action"))

                Me.lvLog.Items.Add(lvi)

                Me.table.Next()
            Loop
        End If

        Me.table.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub LoggingForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Releases the connection made in LoggingForm_Load.
        Me.db.Close()
        Me.db.Dispose()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click


        ' Button2 makes No the default, so pressing Enter cancels the delete.
        If MessageBox.Show("You have selected to clear the logging database of all records." & Microsoft.VisualBasic.Chr(13) & Microsoft.VisualBasic.Chr(10) & "Click yes to continue and delete then; or click No to cancel.", "CalsaRel BOSS Professional", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then

            Me.table.Open()
            Me.table.ActiveIndex = "username"
            ' Doubling single quotes keeps a name such as O'Neil inside the filter literal as
            ' O''Neil.
            Me.table.SetFilter("username = '" & Environment.UserName.Replace("'", "''") & "'")

            If Me.table.RowCount > 0 Then
                Me.table.DeleteAllRows(False)
            End If

            Me.table.Close()

            Me.lvLog.Items.Clear()

            MessageBox.Show("The logging information has been deleted.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        End If
    End Sub

End Class
