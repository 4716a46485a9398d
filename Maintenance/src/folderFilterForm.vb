' Lets the current Windows user keep a list of folder paths in the "drives" table of a database
' under the application's data folder. The load handler connects once and keeps the connection and
' table object for the form's lifetime, and the close handler releases the connection. Each
' operation opens the table, filters it by the user name as owner, reads or writes, then closes it
' again. After every save or delete the list is rebuilt from the table, and each item's Tag holds
' the row's fID so a delete can find its row.
Imports VistaDB
Imports VistaDB.Provider
Public Class folderFilterForm
    Inherits System.Windows.Forms.Form

    Dim db As VistaDBDatabase
    Dim table As VistaDBTable
    ''' <summary>
    ''' Set only after the first list load, so selection events raised while the form is filling the
    ''' list are ignored.
    ''' </summary>
    Dim isLoaded As Boolean = False

    Private Sub folderFilterForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        db = New VistaDBDatabase(Application.StartupPath & "\data\boss.vdb")
        db.Connect()
        table = New VistaDB.VistaDBTable(db, "drives")
        LoadFolders()
        isLoaded = True
    End Sub

    Private Sub folderFilterForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' db stays Nothing if the load failed before connecting, and clearing it makes a repeated
        ' close do nothing.
        If db IsNot Nothing Then
            db.Close()
            db = Nothing
        End If
    End Sub

#Region "Helper Methods"
    Private Sub LoadFolders()
        lvFolders.Items.Clear()
        ' Clearing the path and disabling both buttons means that after each save or delete the
        ' user must pick a new path or a new selection.
        beBrowse.Text = ""
        Me.btnSave.Enabled = False
        Me.btnDelete.Enabled = False

        table.Open()
        table.ActiveIndex = "owner"
        ' Single quotes in the user name are doubled so the name stays inside the quoted filter
        ' literal.
        table.SetFilter("owner = '" & Environment.UserName.Replace("'", "''") & "'")
        If table.RowCount > 0 Then
            While table.EndOfSet = False
                Dim lvi As New ListViewItem
                lvi.Text = table.GetString("drive")
                ' The fID kept here is what the delete handler filters on.
                lvi.Tag = table.GetInt32("fID")
                lvFolders.Items.Add(lvi)
                table.Next()
            End While
        End If
        table.Close()
    End Sub
#End Region


#Region "Close Button"
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

#Region "Folder List OnSelect"
    Private Sub lvFolders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvFolders.SelectedIndexChanged
        If isLoaded = False Then
            Exit Sub
        End If
        ' Delete stays enabled only while at least one item is selected.
        Me.btnDelete.Enabled = (lvFolders.SelectedItems.Count > 0)
    End Sub
#End Region

#Region "Edit Value Changed to Toggle Button State"
    Private Sub beBrowse_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles beBrowse.EditValueChanged
        If beBrowse.Text <> "" Then
            Me.btnSave.Enabled = True
        Else
            Me.btnSave.Enabled = False
        End If
    End Sub
#End Region

#Region "Browse Button Click"
    Private Sub beBrowse_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles beBrowse.ButtonClick
        Dim fb As New FolderBrowserDialog
        fb.ShowNewFolderButton = True
        fb.Description = "Browse for new folder."
        If fb.ShowDialog = DialogResult.OK Then
            beBrowse.Text = fb.SelectedPath
        End If
    End Sub
#End Region

#Region "Add Folder Button Click"
    ''' <summary>
    ''' Returns False when this user already has a row with exactly this path text. For example, two
    ''' users may each store C:\Data, but the same user adding C:\Data twice is refused. Any error
    ''' is shown and also counts as "cannot add", and the Finally block closes the table on every
    ''' return path.
    ''' </summary>
    Private Function CanAddFolder(ByVal pPath As String) As Boolean
        Try
            table.Open()
            table.ActiveIndex = "owner"
            table.SetFilter("owner = '" & Environment.UserName.Replace("'", "''") & "'")
            ' A user with no rows at all skips the second, narrower filter.
            If table.RowCount > 0 Then
                table.SetFilter("owner = '" & Environment.UserName.Replace("'", "''") & "' AND drive = '" & pPath.Replace("'", "''") & "'")
                If table.RowCount > 0 Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            table.Close()
        End Try
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' On False nothing is added and no message is shown.
        If CanAddFolder(beBrowse.Text) = True Then
            table.Open()
            table.Insert()
            ' The raw name is stored here because it is a field value, not part of a filter
            ' string, so no quote doubling is needed.
            table.PutString("owner", Environment.UserName)
            table.PutString("drive", beBrowse.Text)
            table.Post()
            table.Close()
            LoadFolders()
        Else
            'already there
        End If
    End Sub
#End Region

#Region "Delete Folder Button Click"
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim ynResponse As DialogResult
        ' Button2 makes No the default, so pressing Enter cancels the delete.
        ynResponse = MessageBox.Show("You have selected to delete an existing folder filter." & vbCrLf & "Click the Yes button to continue, or click the No button to cancel.", "CalsaRel BOSS Professional", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If ynResponse = Windows.Forms.DialogResult.Yes Then
            table.Open()
            table.ActiveIndex = "PRIMARY_KEY"
            ' The row to delete comes from the focused item's Tag, and DeleteAllRows removes every
            ' row the filter leaves.
            table.SetFilter("fID = " & lvFolders.FocusedItem.Tag & "")
            If table.RowCount > 0 Then
                table.DeleteAllRows(True)
            End If
            table.Close()
            LoadFolders()
            MessageBox.Show("Filter information has been deleted.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region

End Class
