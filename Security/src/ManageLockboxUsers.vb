''' <summary>
''' A form that lists, adds, edits and deletes accounts in the users table of a VistaDB database,
''' and lets a user change a password. The Tag strings on btnEdit (EDIT, UPDATE, SAVE) and BtnDelete
''' (CANCEL, DELETE) work as a small state machine. btnNew, lnkChange and the list selection set
''' these tags, and the two Click handlers branch on them. editTypeisNew chooses between a name edit
''' and a password-only change. Callers set IsAdmin and UserID before the form loads, and Load uses
''' them to show either every row or only the caller's row. Each database step opens the shared
''' table, filters it and then closes it again.
''' </summary>
Public Class ManageLockboxUsers

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Load reads this to show or hide the admin-only controls, and LoadUsers reads it to list
    ''' every row or only one.
    ''' </summary>
    Private mbIsAdmin As Boolean
    ''' <summary>
    ''' Used only when IsAdmin is False, as the userID filter in LoadUsers.
    ''' </summary>
    Private mintUserID As Integer

    Public Property UserID() As Integer
        Get
            Return mintUserID
        End Get
        Set(ByVal Value As Integer)
            mintUserID = Value
        End Set
    End Property

    Public Property IsAdmin() As Boolean
        Get
            Return mbIsAdmin
        End Get
        Set(ByVal Value As Boolean)
            mbIsAdmin = Value
        End Set
    End Property

    ''' <summary>
    ''' Connected once in Load. The table object is reopened and closed around each read or write
    ''' rather than being kept open.
    ''' </summary>
    Private db As VistaDB.VistaDBDatabase
    Private table As VistaDB.VistaDBTable
    ''' <summary>
    ''' Stays False until Load finishes, so lvUsers_SelectedIndexChanged ignores selection changes
    ''' raised before the list is first filled.
    ''' </summary>
    Private isLoaded As Boolean = False
    ''' <summary>
    ''' True while adding a user or editing a name, and False after lnkChange starts a password-only
    ''' change. The UPDATE case and EnableSave both branch on it.
    ''' </summary>
    Private editTypeisNew As Boolean = False
    Private Sub ManageLockboxUsers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Non-admins get no New button and no admin checkbox. BtnDelete is relabelled Cancel, so
        ' it can only back out of an edit.
        If Not mbIsAdmin Then
            btnNew.Visible = False
            BtnDelete.Tag = "CANCEL"
            BtnDelete.Text = "Cancel"
            BtnDelete.Enabled = False
            btnEdit.Enabled = False
            chkAdmin.Visible = False
        Else
            btnNew.Visible = True
            btnNew.Enabled = True
            BtnDelete.Tag = "DELETE"
            BtnDelete.Text = "Delete"
            ' CType of the string "False" gives False, so Delete stays disabled until a row is
            ' selected.
            BtnDelete.Enabled = CType("False", Boolean)
            chkAdmin.Visible = True
        End If

        ' Refresh and DoEvents paint the form before the database work, which runs on the UI
        ' thread.
        Me.Refresh()
        Application.DoEvents()

        ' Load has no exception handling, so a failure in these steps ends Load before isLoaded is
        ' set.
        db = New VistaDB.VistaDBDatabase(Application.StartupPath & "\data\misc.vdb")
        db.Cypher = VistaDB.CypherType.None
        db.Password = "YOUR_DB_PASSWORD"
        db.Connect()

        table = New VistaDB.VistaDBTable(db, "users")
        LoadUsers()

        isLoaded = True
    End Sub

    Private Sub LoadUsers()
        ' Clears the list and the edit boxes first, so every reload after a save, cancel or delete
        ' starts from an empty form.
        lvUsers.Items.Clear()
        tUserName.Text = ""
        tUserPass.Text = ""
        tVerify.Text = ""
        chkAdmin.Checked = False

        table.Open()
        Dim lvi As ListViewItem
        If IsAdmin = True Then
            ' Walks the rows until EndOfSet. The name becomes the item text and the userID goes in
            ' Tag, which later handlers read to filter on that row.
            Do Until table.EndOfSet
                lvi = New ListViewItem
                lvi.Text = table.GetString("name")
                lvi.Tag = table.GetInt32("userID")
                lvUsers.Items.Add(lvi)
                table.Next()
            Loop
        Else
            ' The filter leaves only the caller's row, so its fields are read once without
            ' looping.
            table.SetFilter("userID = " & mintUserID & "")
            lvi = New ListViewItem
            lvi.Text = table.GetString("name")
            lvi.Tag = table.GetInt32("userID")
            lvUsers.Items.Add(lvi)

        End If
        table.Close()
    End Sub

    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        btnNew.Enabled = False
        chkAdmin.Enabled = True
        chkAdmin.Checked = False
        btnEdit.Tag = "SAVE"
        btnEdit.Text = "Save"
        btnEdit.Enabled = False
        BtnDelete.Tag = "CANCEL"
        BtnDelete.Text = "Cancel"
        BtnDelete.Enabled = True
        tUserName.Enabled = True
        tUserName.Text = ""
        tUserPass.Enabled = True
        tUserPass.Text = ""
        tVerify.Enabled = True
        tVerify.Text = ""
        lnkChange.Enabled = False
        tUserName.Focus()
        editTypeisNew = True
    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        ' EDIT unlocks the fields, UPDATE writes an existing row, and SAVE inserts a new one.
        Select Case btnEdit.Tag
            Case "EDIT"
                btnEdit.Tag = "UPDATE"
                btnEdit.Text = "Update"
                BtnDelete.Tag = "CANCEL"
                BtnDelete.Text = "Cancel"
                BtnDelete.Enabled = True
                ' Marks this as a name edit, so UPDATE below takes its first branch.
                editTypeisNew = True
                tUserName.Enabled = True
                ' Only the row named exactly "admin" can have its password changed here. For other
                ' users the password boxes stay locked and UPDATE writes no password.
                If lvUsers.FocusedItem.Text = "admin" Then
                    tUserPass.Enabled = True
                    tVerify.Enabled = True
                Else
                    tUserPass.Enabled = False
                    tVerify.Enabled = False
                End If
                lnkChange.Enabled = False
                tUserName.Focus()

            Case "UPDATE" ' Update existing (Update User Information top part)
                If editTypeisNew = True Then
                    table.Open()
                    ' The userID filter taken from the focused item's Tag positions the table on
                    ' that row, so the Put calls overwrite it and Post stores it.
                    table.SetFilter("userID = " & lvUsers.FocusedItem.Tag & "")
                    table.PutString("name", tUserName.Text.Trim)
                    If lvUsers.FocusedItem.Text = "admin" Then
                        table.PutString("password", tUserPass.Text.Trim)
                    End If
                    table.PutBoolean("isAdmin", chkAdmin.Checked)
                    table.Post()
                    table.Close()

                    ' The list is reloaded so the edited name appears.
                    LoadUsers()
                    btnNew.Enabled = True
                    btnEdit.Tag = "EDIT"
                    btnEdit.Text = "Edit"
                    btnEdit.Enabled = False
                    BtnDelete.Tag = "DELETE"
                    BtnDelete.Text = "Delete"
                    BtnDelete.Enabled = False
                    MessageBox.Show("Selected user information has been updated.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Else ' Update existing (Change Password bottom part)
                    ' The passwords are compared after trimming. For example, "abc " and "abc"
                    ' match, and "abc" is the value stored.
                    If tUserPass.Text.Trim = tVerify.Text.Trim Then
                        table.Open()
                        table.SetFilter("userID = " & lvUsers.FocusedItem.Tag & "")
                        table.PutString("password", tUserPass.Text.Trim)
                        table.Post()
                        table.Close()

                        ' The list is not reloaded because the name did not change.
                        tVerify.Text = ""
                        btnNew.Enabled = True
                        btnEdit.Tag = "EDIT"
                        btnEdit.Text = "Edit"
                        btnEdit.Enabled = False
                        BtnDelete.Tag = "DELETE"
                        BtnDelete.Text = "Delete"
                        BtnDelete.Enabled = False
                        MessageBox.Show("User password has been changed.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Else
                        MessageBox.Show("Please double check your password change as there is a verify error.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        tUserPass.Focus()
                    End If
                End If

            Case "SAVE" ' New
                ' CanAddUser checks that the name is unused. The same query is repeated below just
                ' before the insert.
                If CanAddUser(tUserName.Text.Trim) Then
                    ' This compares the untrimmed text, unlike the UPDATE path. So "abc " against
                    ' "abc" counts as a mismatch here, even though the trimmed value is what gets
                    ' stored.
                    If tUserPass.Text <> tVerify.Text Then
                        MessageBox.Show("There is a password mismatch. Please try again.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        tVerify.Focus()
                        Exit Sub
                    Else
                        table.Open()
                        table.ActiveIndex = "name"
                        ' Single quotes are doubled so that a name such as O'Neil stays inside the
                        ' quoted filter literal.
                        table.SetFilter("name = '" & tUserName.Text.Trim.Replace("'", "''") & "'")
                        If table.RowCount > 0 Then
                            MessageBox.Show("There is already a LockBox user with this name." & vbCrLf & "Please select as new username.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            table.Close()
                            tUserName.Focus()
                            Exit Sub
                        End If

                        table.Insert()
                        table.PutString("name", tUserName.Text.Trim)
                        table.PutString("password", tUserPass.Text.Trim)
                        table.PutBoolean("isAdmin", chkAdmin.Checked)
                        table.Post()
                        table.Close()

                        LoadUsers()
                        btnNew.Enabled = True
                        chkAdmin.Enabled = False
                        btnEdit.Tag = "EDIT"
                        btnEdit.Text = "Edit"
                        btnEdit.Enabled = False
                        BtnDelete.Tag = "DELETE"
                        BtnDelete.Text = "Delete"
                        BtnDelete.Enabled = False
                        MessageBox.Show("New Lockbox user has been added.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    MessageBox.Show("This username is already in use.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tUserName.Focus()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Returns True when no row's name equals pUser. On any error it closes the table and rethrows
    ''' the same exception to the caller.
    ''' </summary>
    Private Function CanAddUser(ByVal pUser As String) As Boolean
        Try
            table.Open()
            table.ActiveIndex = "name"
            table.SetFilter("name = '" & pUser.Replace("'", "''") & "'")

            If table.RowCount = 0 Then
                'Name is available
                table.Close()
                Return True
            Else
                table.Close()
                Return False
            End If

        Catch ex As Exception
            table.Close()
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Starts a password-only change for the selected user. The name is locked, editTypeisNew
    ''' becomes False, and btnEdit goes straight to UPDATE so its second branch runs.
    ''' </summary>
    Private Sub lnkChange_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkChange.LinkClicked
        tUserName.Enabled = False
        tUserPass.Enabled = True
        tUserPass.Text = ""
        tVerify.Enabled = True
        btnEdit.Tag = "UPDATE"
        btnEdit.Text = "Update"
        btnEdit.Enabled = True
        BtnDelete.Tag = "CANCEL"
        BtnDelete.Text = "Cancel"
        tUserPass.Focus()
        lnkChange.Enabled = False
        editTypeisNew = False
    End Sub

    ''' <summary>
    ''' Runs after each keystroke in the three text boxes. During a password-only change Save is
    ''' always enabled. Otherwise, when all three boxes are filled, the trimmed passwords must
    ''' match; when any box is empty, a non-empty name is enough. For example, name "bob" with empty
    ''' passwords enables Save, while "bob" with "a" and "b" disables it.
    ''' </summary>
    Private Sub EnableSave()
        If editTypeisNew = True Then
            If tUserName.Text.Trim <> "" And tUserPass.Text.Trim <> "" And tVerify.Text.Trim <> "" Then
                If tUserPass.Text.Trim = tVerify.Text.Trim Then
                    btnEdit.Enabled = True
                Else
                    btnEdit.Enabled = False
                End If
            Else
                If tUserName.Text <> "" Then
                    btnEdit.Enabled = True
                Else
                    btnEdit.Enabled = False
                End If
            End If
        Else
            btnEdit.Enabled = True
        End If
    End Sub
    Private Sub tUserName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tUserName.TextChanged
        EnableSave()
    End Sub

    Private Sub tUserPass_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tUserPass.TextChanged
        EnableSave()
    End Sub

    Private Sub tVerify_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tVerify.TextChanged
        EnableSave()
    End Sub

    Private Sub lvUsers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvUsers.SelectedIndexChanged
        If isLoaded = False Then
            Exit Sub
        End If

        If lvUsers.FocusedItem Is Nothing Then
            Exit Sub
        End If

        ' Delete, or Cancel for a non-admin, is enabled only while the button is visible.
        If BtnDelete.Visible Then
            BtnDelete.Enabled = True
        End If

        ' Tag holds the userID that LoadUsers stored. It is converted to Integer for UserInfo.
        UserInfo(lvUsers.FocusedItem.Tag)
        btnEdit.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills the edit boxes from the row whose userID is pID. The admin flag is loaded only when
    ''' chkAdmin is visible, which happens only in the admin view.
    ''' </summary>
    Private Sub UserInfo(ByVal pID As Integer)
        table.Open()
        table.SetFilter("userID = " & pID & "")
        tUserName.Text = table.GetString("name")
        tUserPass.Text = table.GetString("password")
        If chkAdmin.Visible Then
            chkAdmin.Checked = table.GetBoolean("isAdmin")
            chkAdmin.Enabled = True
        End If
        table.Close()
        lnkChange.Enabled = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub tUserName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tUserName.KeyPress
        ' Space keystrokes are swallowed in all three boxes. Pasted text is not filtered here.
        If e.KeyChar = Chr(Keys.Space) Then
            e.Handled = True
        End If
    End Sub

    Private Sub tUserPass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tUserPass.KeyPress
        If e.KeyChar = Chr(Keys.Space) Then
            e.Handled = True
        End If
    End Sub

    Private Sub tVerify_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tVerify.KeyPress
        If e.KeyChar = Chr(Keys.Space) Then
            e.Handled = True
        End If
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        Select Case BtnDelete.Tag
            Case "CANCEL"
                ' Cancel puts both buttons back to their idle labels and reloads, which also
                ' discards any unsaved text.
                btnEdit.Tag = "EDIT"
                btnEdit.Text = "Edit"
                BtnDelete.Tag = "DELETE"
                BtnDelete.Text = "Delete"
                BtnDelete.Enabled = False
                btnEdit.Enabled = False
                btnNew.Enabled = True
                If chkAdmin.Visible Then
                    chkAdmin.Checked = False
                    chkAdmin.Enabled = False
                End If

                lnkChange.Enabled = False
                LoadUsers()

            Case "DELETE"
                ' No (Button2) is the default button, so pressing Enter does not delete.
                Select Case MessageBox.Show("You have selected to delete the displayed user information." & vbCrLf & _
                    "Click Yes to continue deleting information, or click No to cancel.", "CalsaRel BOSS Professional", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                    Case DialogResult.Yes
                        table.Open()
                        ' The userID filter positions the table on the focused user's row before
                        ' it is deleted.
                        table.SetFilter("userID = " & CInt(lvUsers.FocusedItem.Tag) & "")
                        table.DeleteCurrentRow()
                        table.Close()

                        btnNew.Enabled = True
                        btnEdit.Tag = "EDIT"
                        btnEdit.Text = "Edit"
                        btnEdit.Enabled = False
                        BtnDelete.Enabled = False
                        If chkAdmin.Visible Then
                            chkAdmin.Checked = False
                            chkAdmin.Enabled = False
                        End If
                        lnkChange.Enabled = False
                        MessageBox.Show("User information has been deleted.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        ' The table is reopened to count the remaining rows. If none remain, a
                        ' default admin account is inserted so the table is not left without an
                        ' administrator.
                        table.Open()
                        Dim remainingUsers As Integer = table.RowCount
                        table.Close()
                        If remainingUsers = 0 Then
                            'if there are no users in the table, add admin/admin (admin status)
                            MessageBox.Show("All user accounts have been deleted; and .. ummm this is not a good thing." & vbCrLf & _
                            "So, the default Admin account will be created.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            table.Open()
                            table.Insert()
                            table.PutString("name", "admin")
                            table.PutString("password", "admin")
                            table.PutBoolean("isAdmin", True)
                            table.Post()
                            table.Close()
                            MessageBox.Show("The default Administrator account has been created with the default info:" & vbCrLf & _
                            "Username: admin" & vbCrLf & _
                            "Password: admin" & vbCrLf & _
                            "You will need to edit this information with a real user information" & vbCrLf & _
                            "before you can use the Password Lockbox.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                        ' Reloads the list to show the deletion, or the recreated admin row.
                        LoadUsers()

                    Case DialogResult.No
                End Select

        End Select

    End Sub
End Class
