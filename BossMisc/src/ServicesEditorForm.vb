' A Windows Forms editor for the "services" table in a VistaDB file under the application's data
' folder. It lists service names, shows the selected row's name and info memo, and inserts,
' updates or deletes rows. The Tag strings on btnNew and btnEdit act as a small state machine:
' NEW/SAVE for inserting, EDIT/UPDATE/CANCEL for editing, with each click switching both buttons'
' Tag and caption together. Each list item's Tag holds its row's recID, which the load, update and
' delete paths use to filter the shared table down to one row. Each of these methods opens that
' table and closes it once its work is done.
Imports VistaDB

Public Class ServicesEditorForm
    Inherits System.Windows.Forms.Form


    Dim db As VistaDBDatabase
    Dim table As VistaDBTable
    ''' <summary>
    ''' Stays False until the first list fill finishes, so selection events raised while the form
    ''' loads do not trigger a row lookup.
    ''' </summary>
    Dim isLoaded As Boolean = False

    Private Sub ServicesEditorForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows the window before connecting and reading, so it appears while the data loads.
        Me.Show()
        db = New VistaDBDatabase(Application.StartupPath & "\data\services.vdb")
        db.Connect()

        table = New VistaDBTable(db, "services")

        LoadService()


        isLoaded = True
    End Sub


    Private Sub LoadService()
        lvNames.Items.Clear()
        meInfo.Text = ""
        tName.Text = ""

        table.Open()
        ' Rows are read in primary-key order, so the list shows them in recID order rather than by
        ' name.
        table.ActiveIndex = "PRIMARY_KEY"

        Dim lvItem As ListViewItem
        While Not table.EndOfSet
            lvItem = New ListViewItem
            lvItem.Text = table.GetString("name")
            ' The recID stored here is the only link from a list entry back to its database row.
            lvItem.Tag = table.GetInt32("recID")
            lvNames.Items.Add(lvItem)
            table.Next()
        End While

        table.Close()

        ' After a reload nothing is selected, so only New is offered and both fields stay
        ' read-only.
        tName.Enabled = False
        meInfo.Enabled = False
        btnNew.Enabled = True
        btnEdit.Enabled = False
        btnDelete.Enabled = False

    End Sub


    Private Sub LoadInfo(ByVal pID As Int32)

        Me.table.Open()
        Me.table.ActiveIndex = "PRIMARY_KEY"
        ' Narrows the open table to the one recID; RowCount then tells whether the row still
        ' exists before its fields are read.
        table.SetFilter("recID = " & pID)
        Try
            If Me.table.RowCount() > 0 Then
                tName.Text = table.GetString("name")
                meInfo.Text = table.GetMemo("info")
                btnNew.Enabled = True
                btnEdit.Enabled = True
                btnDelete.Enabled = True
            End If

        Catch ex As Exception
        Finally
            Me.table.Close()
        End Try
    End Sub


    Private Sub lvNames_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvNames.SelectedIndexChanged
        If isLoaded = False Then Exit Sub
        If lvNames.FocusedItem Is Nothing Then Exit Sub
        ' While a new record is being typed (SAVE mode), a selection change must not overwrite the
        ' text the user has entered.
        If btnNew.Tag = "SAVE" Then Exit Sub
        LoadInfo(lvNames.FocusedItem.Tag)
    End Sub


    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Select Case btnEdit.Tag
            Case "EDIT"

                tName.Enabled = True
                meInfo.Enabled = True

                btnEdit.Tag = "CANCEL"
                btnEdit.Text = "Cancel"

                btnNew.Tag = "UPDATE"
                btnNew.Text = "Update"
                btnNew.Enabled = True

                btnDelete.Enabled = False

            ' Cancel serves both the edit and the new-record paths, since btnNew_Click also sets
            ' this Tag to CANCEL.
            Case "CANCEL"
                tName.Enabled = False
                meInfo.Enabled = False

                btnNew.Tag = "NEW"
                btnNew.Text = "New"

                btnEdit.Tag = "EDIT"
                btnEdit.Text = "Edit"
                btnDelete.Enabled = True

                ' With no focused item there is no row to restore, so the whole list is rebuilt;
                ' otherwise that row's stored values replace any unsaved edits.
                If lvNames.FocusedItem Is Nothing Then
                    LoadService()
                Else
                    LoadInfo(lvNames.FocusedItem.Tag)
                End If


        End Select
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click

        Select Case btnNew.Tag
            Case "NEW"

                tName.Text = ""
                meInfo.Text = ""

                tName.Enabled = True
                meInfo.Enabled = True

                btnNew.Tag = "SAVE"
                btnNew.Text = "Save"

                btnEdit.Tag = "CANCEL"
                btnEdit.Enabled = True
                btnEdit.Text = "Cancel"

                btnDelete.Enabled = False

                tName.Focus()

            Case "SAVE"
                ' Both fields must be non-empty; for example, a name with a blank info memo is
                ' rejected and focus returns to the name box.
                If tName.Text = "" Or meInfo.Text = "" Then
                    MessageBox.Show("Tsk, tsk ... You need to have both name and information to save :)", "CalsaRel BOSS DB Editor", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tName.Focus()
                    Exit Sub
                End If

                table.Open()
                ' Insert, the two Put calls and Post form one sequence; the list is rebuilt
                ' afterwards so the new row appears with its recID in the item's Tag.
                table.Insert()
                table.PutString("name", tName.Text)
                table.PutMemo("info", meInfo.Text)
                table.Post()
                table.Close()

                btnNew.Tag = "NEW"
                btnNew.Text = "New"

                btnEdit.Tag = "EDIT"
                btnEdit.Text = "Edit"
                btnDelete.Enabled = False

                tName.Text = ""
                meInfo.Text = ""

                LoadService()

                MessageBox.Show("New service information added to database.", "CalsaRel BOSS DB Editor", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Case "UPDATE"
                If tName.Text = "" Or meInfo.Text = "" Then
                    MessageBox.Show("Tsk, tsk ... You need to have both name and information to save :)", "CalsaRel BOSS DB Editor", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tName.Focus()
                    Exit Sub
                End If

                ' The update targets whichever list item has focus, using the recID from its Tag.
                Dim id As Int32 = lvNames.FocusedItem.Tag
                Me.table.Open()
                Me.table.ActiveIndex = "PRIMARY_KEY"
                table.SetFilter("recID = " & id & "")

                Try
                    If Me.table.RowCount() > 0 Then
                        table.PutString("name", tName.Text)
                        table.PutMemo("info", meInfo.Text)
                        table.Post()
                    End If
                Catch ex As Exception
                    MessageBox.Show("Service information could not be updated: " & ex.Message, "CalsaRel BOSS DB Editor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Exit Sub runs after Finally closes the table and leaves the form in
                    ' Update/Cancel mode with the fields editable, so the user can retry.
                    Exit Sub
                Finally
                    Me.table.Close()
                End Try


                btnNew.Tag = "NEW"
                btnNew.Text = "New"

                btnEdit.Tag = "EDIT"
                btnEdit.Text = "Edit"
                btnDelete.Enabled = False

                ' Renames the list entry in place instead of reloading the list, which keeps the
                ' current selection.
                lvNames.FocusedItem.Text = tName.Text
                tName.Enabled = False
                meInfo.Enabled = False

                MessageBox.Show("Service information has been updated.", "CalsaRel BOSS DB Editor", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Select
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Button2 makes No the default, so pressing Enter does not delete.
        If MessageBox.Show("Are you sure you want to delete this service information?", "CalsaRel BOSS DB Editor", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            table.Open()
            table.ActiveIndex = "PRIMARY_KEY"
            table.SetFilter("recID = " & lvNames.FocusedItem.Tag & "")
            If table.RowCount > 0 Then
                ' The filter has already narrowed the table to the focused item's recID, so
                ' DeleteAllRows is applied to that filtered set.
                table.DeleteAllRows(True)
            End If
            table.Close()
            ' LoadService rebuilds the list and disables Edit and Delete until a new selection.
            LoadService()
            MessageBox.Show("Service information has been deleted.", "CalsaRel BOSS DB Editor", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Class
