''' <summary>
''' Shows the records of the "logging" table in a list view, oldest first by recDate, and lets the
''' user close the form or wipe the table. On load the form connects to the database file under the
''' startup folder, reads every row into the list and closes the table, but keeps the database
''' connection open. The clear button reuses that connection and table object. The close button and
''' the closed/disposed handler both release the connection.
''' </summary>
Public Class LoggingForm

    Dim db As VistaDB.VistaDBDatabase
    Dim table As VistaDB.VistaDBTable

    Private Sub LoggingForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        db = New VistaDB.VistaDBDatabase(Application.StartupPath & "\data\shrinfo.vdb")
        db.Connect()
        table = New VistaDB.VistaDBTable(db, "logging")
        table.Open()


        ' Setting the active index before First makes the rows come back in recDate order.
        table.ActiveIndex = "recDate"
        table.First()

        lvLog.Items.Clear()

        If table.RowCount > 0 Then
            Do While Not table.EndOfSet
                Dim lvLli As New ListViewItem
                lvLli.Text = table.GetDateTime("recDate").ToShortDateString
                lvLli.SubItems.Add(table.GetDateTime("recDate").ToShortTimeString)
                lvLli.SubItems.Add(table.GetString("ComputerName"))
                lvLli.SubItems.Add(table.GetString("ShareName"))
                lvLli.SubItems.Add(table.GetString("UserName"))
                lvLog.Items.Add(lvLli)
                table.Next()
            Loop
        End If

        ' The table is closed but db stays connected, so btnClear must reopen the table.
        table.Close()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        db.Close()
        db.Dispose()
        ' Nulling db makes the FormClosed handler raised by Me.Close skip a second Close and
        ' Dispose.
        db = Nothing
        Me.Close()
    End Sub

    Private Sub LoggingForm_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed, MyBase.Disposed
        ' Both FormClosed and Disposed reach this handler, and btnClose may already have released
        ' db.
        If db IsNot Nothing Then
            db.Close()
            db.Dispose()
            db = Nothing
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Dim msg As String = "You have selected to clear the logging database of all records." + vbCrLf + "Click yes to continue and delete then; or click No to cancel."
        ' Button2 as default means Enter answers No.
        If MessageBox.Show(msg, "CalsaRel BOSS Professional", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
            Windows.Forms.DialogResult.Yes Then
            table.Open()
            table.DeleteAllRows(False)
            table.Close()
            lvLog.Items.Clear()
        End If
    End Sub
End Class
