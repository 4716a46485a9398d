' Manages one Windows user's Folder Guard preferences kept in a local VistaDB database: the
' guarded folders, the colors and bold flags for displayed events, the logging switch and the
' stored log rows. Load connects one database for the form's lifetime, binds three table objects
' to it, fills the folder list and display controls and sets the log buttons. Each later handler
' opens its table, filters it to the current user name or a row id, reads or writes, and closes it
' again. The folder editor is a small state machine kept in the Tag of the two action buttons, and
' the isLoaded flag keeps change handlers quiet while Load fills the controls.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.IO
Imports VistaDB
Imports VistaDB.Provider
Imports System.Text
Imports System.Data
Imports ExpTreeLib

Public Class OptionsForm

    ''' <summary>
    ''' The single connection shared by the three table objects; it is closed by btnClose_Click or
    ''' FormClosed, whichever runs first, and the null check in FormClosed prevents a second Close.
    ''' </summary>
    Private db As VistaDBDatabase
    ''' <summary>
    ''' Folder rows (username, path, includeSubfolders, id); handlers open it, narrow it with a
    ''' filter and close it again before returning.
    ''' </summary>
    Private table As VistaDBTable
    Private displayTable As VistaDBTable
    Private logTable As VistaDBTable

    ''' <summary>
    ''' Stays False until Load has filled every control, so the TextChanged, EditValueChanged and
    ''' CheckedChanged handlers ignore the values Load writes and do not enable the save buttons.
    ''' </summary>
    Private isLoaded As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub OptionsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The database file sits in a data folder below the executable. The connection stays open
        ' while the form is shown; it is closed when the form closes.
        db = New VistaDBDatabase(Application.StartupPath & "\data\fone.vdb")
        db.Connect()

        table = New VistaDBTable(db, "folders")
        displayTable = New VistaDBTable(db, "settings")
        logTable = New VistaDBTable(db, "log")

        ' The three loaders run after the table objects exist and before isLoaded is set, so their
        ' control assignments count as unchanged values.
        LoadFolders()
        LoadDisplay()

        CheckLog()

        isLoaded = True

    End Sub

    Private Sub mFolders_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mFolders.ItemClick
        ' The three menu handlers keep exactly one of the three panels visible; the check skips
        ' the work when the chosen panel is already showing.
        If pnlFolders.Visible = False Then
            pnlDisplay.Visible = False
            pnlLog.Visible = False
            pnlFolders.Visible = True
        End If
    End Sub

    Private Sub mDisplay_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mDisplay.ItemClick
        If pnlDisplay.Visible = False Then
            pnlDisplay.Visible = True
            pnlFolders.Visible = False
            pnlLog.Visible = False
        End If
    End Sub

    Private Sub mClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close path, including mClose and the window's own close box.
    ''' </summary>
    Private Sub OptionsForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If db IsNot Nothing Then
            db.Close()
            db = Nothing
        End If
    End Sub

    Private Sub btnLog_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLog.ItemClick
        If pnlLog.Visible = False Then
            pnlDisplay.Visible = False
            pnlFolders.Visible = False
            pnlLog.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch for the current user. Each item shows the path and Yes/No for
    ''' subfolders, and its Tag holds the row id that the select, update and delete handlers use to
    ''' find the row again. Both exits leave the editor controls disabled, so after any reload a row
    ''' must be selected before editing or deleting.
    ''' </summary>
    Private Sub LoadFolders()
        lvFolders.Items.Clear()
        Try
            table.Open()
            table.ActiveIndex = "username"
            ' Doubling single quotes keeps the name inside the quoted literal: a user named O'Neil
            ' gives the filter username = 'O''Neil'.
            table.SetFilter("username = '" & Environment.UserName.Replace("'", "''") & "'")
            ' With no rows the table is closed and the controls disabled here, because the Return
            ' skips the shared close below.
            If table.RowCount = 0 Then
                table.Close()
                btnEdit.Enabled = False
                BtnDelete.Enabled = False
                beFolder.Enabled = False
                chkSubfolder.Enabled = False
                Return
            Else
                Dim item As ListViewItem
                While (table.EndOfSet = False)
                    item = New ListViewItem
                    item.Text = table.GetString("path")
                    item.SubItems.Add(IIf(table.GetBoolean("includeSubfolders"), "Yes", "No"))
                    ' Stored as Integer; later handlers convert it back with CInt and build
                    ' filters such as "id = 7".
                    item.Tag = table.GetInt32("id")
                    lvFolders.Items.Add(item)
                    table.Next()
                End While
            End If

            table.Close()

            btnEdit.Enabled = False
            BtnDelete.Enabled = False
            beFolder.Enabled = False
            chkSubfolder.Enabled = False
        Catch ex As Exception
            ' A failure while reading leaves whatever items were already added in the list.
            MessageBox.Show("The folder list could not be loaded completely." & vbNewLine & ex.Message, "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Only fills the text box; the change then flows through beFolder_TextChanged, which enables
    ''' Save or Update.
    ''' </summary>
    Private Sub beFolder_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles beFolder.ButtonClick
        Dim fd As New FolderBrowserDialog
        fd.Description = "Browse for folder to add to Folder Guard list."
        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
            beFolder.Text = fd.SelectedPath
        End If
    End Sub

    Private Sub beFolder_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles beFolder.TextChanged
        If isLoaded = False Then
            Return
        End If
        ' The Save/Update button follows whether the box has text, so an empty path cannot be
        ' posted. Selecting a list row also lands here, because the select handler writes the
        ' stored path into the box.
        If beFolder.Text = "" Then
            btnEdit.Enabled = False
        Else
            btnEdit.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Enters add mode: the list is locked so the focused item cannot change, the edit button
    ''' becomes Save (disabled until a path is typed), and the delete button becomes Cancel.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        lvFolders.Enabled = False

        btnEdit.Tag = "SAVE"
        btnEdit.Text = "Save"
        btnEdit.Enabled = False

        BtnDelete.Tag = "CANCEL"
        BtnDelete.Text = "Cancel"
        BtnDelete.Enabled = True

        beFolder.Text = ""
        beFolder.Enabled = True
        chkSubfolder.Enabled = True

        btnNew.Enabled = False

        beFolder.Focus()
    End Sub

    ''' <summary>
    ''' btnEdit.Tag drives three modes: EDIT unlocks the selected row and turns the button into
    ''' UPDATE; SAVE inserts a new row from add mode; UPDATE writes the changed row. SAVE and UPDATE
    ''' both end by returning the buttons to EDIT/DELETE and reloading the list.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click

        Dim action As Object = btnEdit.Tag
        Select Case action

            Case "EDIT"

                lvFolders.Enabled = False

                beFolder.Enabled = True
                chkSubfolder.Enabled = True

                btnEdit.Tag = "UPDATE"
                btnEdit.Text = "Update"

                BtnDelete.Tag = "CANCEL"
                BtnDelete.Text = "Cancel"
                BtnDelete.Enabled = True

                beFolder.Focus()

            Case "SAVE"
                table.Open()
                table.Insert()
                ' The row is keyed to the Windows user name, which every per-user filter in this
                ' form matches against; the id is not written here.
                table.PutString("username", Environment.UserName)
                table.PutString("path", beFolder.Text)
                table.PutBoolean("includeSubfolders", chkSubfolder.Checked)
                table.Post()
                table.Close()

                btnEdit.Tag = "EDIT"
                btnEdit.Text = "Edit"

                beFolder.Text = ""
                BtnDelete.Tag = "DELETE"
                BtnDelete.Text = "Delete"
                BtnDelete.Enabled = False
                beFolder.Enabled = False
                chkSubfolder.Checked = False
                chkSubfolder.Enabled = False

                lvFolders.Enabled = True
                btnNew.Enabled = True

                ' Reload runs after the controls are reset, and it disables Edit, Delete and the
                ' editor again until a row is selected.
                LoadFolders()
                MessageBox.Show("New folder added to Folder Guard listing", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)

                btnNew.Focus()
            Case "UPDATE"

                table.Open()
                table.ActiveIndex = "PRIMARY_KEY"
                ' The list is disabled while editing, so FocusedItem is still the row that was
                ' selected before Edit was pressed.
                table.SetFilter("id = " & CInt(lvFolders.FocusedItem.Tag) & "")
                ' Writes only when the id matches exactly one row; otherwise nothing is posted and
                ' the form resets as usual.
                If table.RowCount = 1 Then
                    table.PutString("path", beFolder.Text)
                    table.PutBoolean("includeSubfolders", chkSubfolder.Checked)
                    table.Post()
                End If
                table.Close()

                btnEdit.Tag = "EDIT"
                btnEdit.Text = "Edit"

                beFolder.Text = ""
                BtnDelete.Tag = "DELETE"
                BtnDelete.Text = "Delete"
                BtnDelete.Enabled = False
                beFolder.Enabled = False
                chkSubfolder.Checked = False
                chkSubfolder.Enabled = False

                lvFolders.Enabled = True
                btnNew.Enabled = True

                LoadFolders()
                MessageBox.Show("Selected folder information has been updated.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)

                btnNew.Focus()

        End Select

    End Sub

    ''' <summary>
    ''' BtnDelete.Tag selects between leaving add or edit mode (CANCEL), which restores the buttons
    ''' without touching the database, and removing the selected row (DELETE) after a Yes/No prompt
    ''' whose default is No.
    ''' </summary>
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click

        Dim action As Object = BtnDelete.Tag
        Select Case action

            Case "CANCEL"

                lvFolders.Enabled = True
                btnEdit.Tag = "EDIT"
                btnEdit.Text = "Edit"

                BtnDelete.Tag = "DELETE"
                BtnDelete.Text = "Delete"
                BtnDelete.Enabled = False

                beFolder.Text = ""
                beFolder.Enabled = False
                chkSubfolder.Checked = False
                chkSubfolder.Enabled = False
                btnNew.Enabled = True
            Case "DELETE"
                If MessageBox.Show("You have selected to delete the active folder information." & vbNewLine & "Click the Yes button to continue and delete it; or click the No button to cancel.", "CalsaRel BOSS Professional", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    table.Open()
                    table.ActiveIndex = "PRIMARY_KEY"
                    ' The id filter narrows the set to the focused row before DeleteAllRows runs
                    ' on it.
                    table.SetFilter("id = " & CInt(lvFolders.FocusedItem.Tag) & "")
                    If table.RowCount > 0 Then
                        table.DeleteAllRows(True)
                    End If

                    table.Close()
                    ' Reloading removes the deleted item and disables Edit and Delete, since no
                    ' row is selected any more.
                    LoadFolders()

                    MessageBox.Show("Folder information has been deleted.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Shared by the close buttons on all three panels. The connection is closed and cleared before
    ''' Me.Close, so FormClosed finds db Nothing and skips its own close.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click, btnClose2.Click, btnClose3.Click
        db.Close()
        db = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the path and subfolder flag from the database by the focused item's id rather than
    ''' from the list text. Writing beFolder.Text here makes beFolder_TextChanged enable Edit when
    ''' the path is not empty.
    ''' </summary>
    Private Sub lvFolders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvFolders.SelectedIndexChanged
        If isLoaded = False Then
            Return
        End If
        If lvFolders.FocusedItem Is Nothing Then
            Return
        End If

        table.Open()
        table.ActiveIndex = "PRIMARY_KEY"
        table.SetFilter("id = " & CInt(lvFolders.FocusedItem.Tag) & "")
        If table.RowCount > 0 Then
            beFolder.Text = table.GetString("path")
            chkSubfolder.Checked = table.GetBoolean("includeSubfolders")
        End If
        table.Close()

        ' Delete becomes available once any row has been selected.
        If BtnDelete.Enabled = False Then BtnDelete.Enabled = True
    End Sub

    ''' <summary>
    ''' Default look: list background in the system Control color, time, path and action text in
    ''' ControlText, none of them bold; chkLogging is left as it is.
    ''' </summary>
    Private Sub SetDefaults()

        'List Color
        ceList.EditValue = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)

        'Time Color
        ceTime.EditValue = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
        chkTime.Checked = False

        'Path Color
        cePath.EditValue = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
        chkPath.Checked = False

        'Action Color
        ceAction.EditValue = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
        chkAction.Checked = False

    End Sub


    ''' <summary>
    ''' Before Load finishes this only sets the controls; afterwards it also enables Save, so the
    ''' defaults are not stored until the user saves.
    ''' </summary>
    Private Sub btnDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaults.Click
        SetDefaults()
        If isLoaded Then btnSaveColor.Enabled = True
    End Sub


    ''' <summary>
    ''' Colors are stored as 32-bit ARGB integers and rebuilt with FromArgb; for example a stored -1
    ''' becomes opaque white. With no settings row for the user, the controls get the SetDefaults
    ''' values instead.
    ''' </summary>
    Private Sub LoadDisplay()
        displayTable.Open()
        displayTable.ActiveIndex = "username"
        displayTable.SetFilter("username = '" & Environment.UserName.Replace("'", "''") & "'")
        If displayTable.RowCount <> 0 Then

            ' Reads come from the first row that passes the user filter.
            displayTable.First()

            'List Color
            ceList.EditValue = Drawing.Color.FromArgb(displayTable.GetInt32("listColor"))

            'Time Color
            ceTime.EditValue = Drawing.Color.FromArgb(displayTable.GetInt32("timeColor"))
            chkTime.Checked = displayTable.GetBoolean("timeBold")

            'Path Color
            cePath.EditValue = Drawing.Color.FromArgb(displayTable.GetInt32("pathColor"))
            chkPath.Checked = displayTable.GetBoolean("pathBold")

            'Action Color
            ceAction.EditValue = Drawing.Color.FromArgb(displayTable.GetInt32("actionColor"))
            chkAction.Checked = displayTable.GetBoolean("actionBold")

            ' The logging flag lives in the same settings row but is saved separately by
            ' btnSaveLog_Click.
            chkLogging.Checked = displayTable.GetBoolean("doLogging")

            displayTable.Close()
        Else

            displayTable.Close()
            SetDefaults()

        End If
    End Sub

    ''' <summary>
    ''' One handler for all four color editors, and below one for the three bold check boxes: any
    ''' change after load enables the display Save button.
    ''' </summary>
    Private Sub ceAction_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ceAction.EditValueChanged, ceTime.EditValueChanged, _
                                                                                                       cePath.EditValueChanged, ceList.EditValueChanged
        If isLoaded = False Then
            Return
        End If
        If btnSaveColor.Enabled = False Then btnSaveColor.Enabled = True

    End Sub

    Private Sub chkAction_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAction.CheckedChanged, chkPath.CheckedChanged, chkTime.CheckedChanged
        If isLoaded = False Then
            Return
        End If
        If btnSaveColor.Enabled = False Then btnSaveColor.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes colors and bold flags into the user's settings row, creating the row first when none
    ''' exists; a new row also takes the current logging check box so every column is filled.
    ''' </summary>
    Private Sub btnSaveColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveColor.Click
        displayTable.Open()
        displayTable.ActiveIndex = "username"
        displayTable.SetFilter("username = '" & Environment.UserName.Replace("'", "''") & "'")
        ' VB applies Not before Or but after =, so this is (RowCount <> 0) Or (RowCount > 1),
        ' which is true whenever the user has a settings row; with none, a new row is inserted
        ' first and written here.
        Dim isNew As Boolean = (displayTable.RowCount = 0)
        If isNew Then
            displayTable.Insert()
            displayTable.PutString("username", Environment.UserName)
            displayTable.PutBoolean("doLogging", chkLogging.Checked)
        End If
        If isNew Or Not displayTable.RowCount = 0 Or displayTable.RowCount > 1 Then

            'List Color
            displayTable.PutInt32("listColor", CType(ceList.EditValue, System.Drawing.Color).ToArgb)

            'Time Color
            displayTable.PutInt32("timeColor", CType(ceTime.EditValue, System.Drawing.Color).ToArgb)
            displayTable.PutBoolean("timeBold", chkTime.Checked)

            'Path Color
            displayTable.PutInt32("pathColor", CType(cePath.EditValue, System.Drawing.Color).ToArgb)
            displayTable.PutBoolean("pathBold", chkPath.Checked)

            'Action Color
            displayTable.PutInt32("actionColor", CType(ceAction.EditValue, System.Drawing.Color).ToArgb)
            displayTable.PutBoolean("actionBold", chkAction.Checked)

            displayTable.Post()
        End If
        displayTable.Close()

        MessageBox.Show("Your display preferences have been updated.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Stays disabled until the next color or bold change.
        btnSaveColor.Enabled = False

    End Sub

    ''' <summary>
    ''' Runs only during Load; the clear handler later disables the two buttons itself instead of
    ''' calling this again.
    ''' </summary>
    Private Sub CheckLog()
        logTable.Open()
        logTable.ActiveIndex = "username"
        logTable.SetFilter("username = '" & Environment.UserName.Replace("'", "''") & "'")
        If logTable.RowCount > 0 Then
            btnViewLog.Enabled = True
            btnClearLog.Enabled = True
        Else
            btnViewLog.Enabled = False
            btnClearLog.Enabled = False
        End If
        logTable.Close()
    End Sub

    ''' <summary>
    ''' Enables the logging Save button only for changes made after Load has set the check box.
    ''' </summary>
    Private Sub chkLogging_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLogging.CheckedChanged
        If isLoaded = False Then
            Return
        End If
        If btnSaveLog.Enabled = False Then btnSaveLog.Enabled = True
    End Sub

    ''' <summary>
    ''' Saves the logging flag. If the user has no settings row yet, it inserts one and fills the
    ''' display columns from the current controls so that LoadDisplay can read every column back
    ''' later; otherwise it moves to the existing row and overwrites only doLogging.
    ''' </summary>
    Private Sub btnSaveLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveLog.Click
        displayTable.Open()
        displayTable.ActiveIndex = "username"
        displayTable.SetFilter("username = '" & Environment.UserName.Replace("'", "''") & "'")
        If displayTable.RowCount = 0 Then
            displayTable.Insert()
            displayTable.PutString("username", Environment.UserName)
            displayTable.PutInt32("listColor", CType(ceList.EditValue, System.Drawing.Color).ToArgb)
            displayTable.PutInt32("timeColor", CType(ceTime.EditValue, System.Drawing.Color).ToArgb)
            displayTable.PutBoolean("timeBold", chkTime.Checked)
            displayTable.PutInt32("pathColor", CType(cePath.EditValue, System.Drawing.Color).ToArgb)
            displayTable.PutBoolean("pathBold", chkPath.Checked)
            displayTable.PutInt32("actionColor", CType(ceAction.EditValue, System.Drawing.Color).ToArgb)
            displayTable.PutBoolean("actionBold", chkAction.Checked)
        Else
            displayTable.First()
        End If
        displayTable.PutBoolean("doLogging", chkLogging.Checked)
        displayTable.Post()
        displayTable.Close()

        MessageBox.Show("Your updated logging preference has saved.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Removes the current user's log rows after a Yes/No prompt that defaults to No; rows of other
    ''' users fall outside the filter.
    ''' </summary>
    Private Sub btnClearLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearLog.Click
        If MessageBox.Show("You have selected to clear the logging data for your profile." & vbNewLine & "Click the Yes button to conitue and delete; or click No to cancel.", "CalsaRel BOSS Professional", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            logTable.Open()
            logTable.ActiveIndex = "username"
            logTable.SetFilter("username = '" & Environment.UserName.Replace("'", "''") & "'")
            If logTable.RowCount > 0 Then
                logTable.DeleteAllRows(True)
            End If
            logTable.Close()
            ' Disabled directly, since no rows are left to view or clear.
            btnViewLog.Enabled = False
            btnClearLog.Enabled = False

            MessageBox.Show("The logging information has been deleted.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Opens the log viewer modally; Dispose is called because a form shown with ShowDialog is not
    ''' disposed when it closes.
    ''' </summary>
    Private Sub btnViewLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewLog.Click
        Dim lf As New LoggingForm
        lf.ShowDialog(Me)
        lf.Dispose()
    End Sub


End Class
