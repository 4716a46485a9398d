' Lists lockbox sections stored in a VistaDB table and lets the user add or delete them. On load
' the form connects to the misc database, and LoadSections fills the list with global sections
' (ownerID 0) plus those owned by UserID. The New and Delete buttons act as a two-state machine
' through their Tag strings: "NEW"/"DELETE" while browsing and "SAVE"/"CANCEL" while a new name is
' being typed. IsAdmin decides whether global sections can be created or deleted. The table is
' opened and closed around each read or write rather than kept open.
Imports VistaDB

Public Class ManageLockboxSectionsForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

#End Region
    Private mbIsAdmin As Boolean
    ''' <summary>
    ''' UserID must be set before the form loads, because LoadSections builds its filter from it and
    ''' new personal sections are stored under it.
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

    ' database tables
    Private db As VistaDBDatabase
    Private table As VistaDBTable
    ''' <summary>
    ''' Stays False until Load finishes, so selection events raised while the list is first filled
    ''' are ignored.
    ''' </summary>
    Private isLoaded As Boolean = False
    Private Sub ManageLockboxSectionsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Paints the form and processes pending messages before the database connection runs on
        ' the UI thread.
        Refresh()
        Application.DoEvents()

        ' open the database
        db = New VistaDBDatabase(Application.StartupPath + "\data\misc.vdb")
        db.Cypher = CypherType.None
        db.Password = "YOUR_MISC_DB_PASSWORD"
        db.Connect()

        ' open the tables
        table = New VistaDBTable(db, "boxSections")

        ' load lockbox sections
        Call LoadSections()

        ' complete
        isLoaded = True
    End Sub
#Region " Section procedures "
    ''' <summary>
    ''' Rebuilds the list from the table and resets the entry controls, so every add or delete ends
    ''' with a fresh list and no selection.
    ''' </summary>
    Private Sub LoadSections()
        Dim x As System.Windows.Forms.ListViewItem

        ' clear the listview
        lvSections.Items.Clear()
        tSection.Text = ""
        chkGlobal.Enabled = False
        chkGlobal.Checked = False

        ' set table filter to display all sections mark global and matching user
        Call table.Open()
        ' For UserID 7 the filter reads "ownerID = 0 OR ownerID = 7", returning all global rows
        ' and that user's personal rows.
        Call table.SetFilter("ownerID = 0 OR ownerID = " & _
                mintUserID & "")
        While (table.EndOfSet = False)
            x = New System.Windows.Forms.ListViewItem
            x.Text = table.GetString("name")
            ' The "Global"/"Personal" text in the second column is what the selection and delete
            ' handlers later test, so these strings must stay in step.
            If (table.GetInt32("ownerID") = 0) Then
                x.SubItems.Add("Global")
            Else
                x.SubItems.Add("Personal")
            End If
            ' The row's secID rides in the item's Tag and is the key btnDelete_Click filters on.
            x.Tag = table.GetInt32("secID")

            ' add listview item
            lvSections.Items.Add(x)

            ' move to the next row
            table.Next()
        End While

        ' close the table
        Call table.Close()
    End Sub
#End Region

#Region " Commands "
    Private Sub lvSections_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvSections.SelectedIndexChanged
        ' FocusedItem is Nothing after LoadSections clears the list, so there is nothing to enable
        ' Delete for.
        If lvSections.FocusedItem Is Nothing Then
            Exit Sub

        Else
            ' Selection changes fired while the form is still loading, or while an entry is being
            ' edited, leave the buttons alone.
            If isLoaded = False OrElse CStr(btnDelete.Tag) = "CANCEL" Then
                Exit Sub
            End If

            ' choose what to activate delete for
            If (mbIsAdmin = True) Then
                btnDelete.Enabled = True
            Else
                If lvSections.FocusedItem.SubItems(1).Text = "Global" Then
                    btnDelete.Enabled = False
                Else
                    btnDelete.Enabled = True
                End If
            End If
        End If
    End Sub
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Select Case btnNew.Tag
            Case "NEW"
                ' Switches to the edit state; the next click on this button takes the "SAVE"
                ' branch.
                btnNew.Tag = "SAVE"
                btnNew.Text = "Save"
                btnDelete.Tag = "CANCEL"
                btnDelete.Text = "Cancel"
                ' Delete becomes Cancel and is enabled so the pending entry can be abandoned; the
                ' selection handler leaves it alone while its Tag is "CANCEL".
                btnDelete.Enabled = True

                ' Only admins get the Global checkbox, so non-admins can only create personal
                ' sections.
                If mbIsAdmin = True Then
                    chkGlobal.Enabled = True
                Else
                    chkGlobal.Enabled = False
                End If

                ' enable and focus on the text value
                tSection.Enabled = True
                tSection.Focus()

            Case "SAVE"
                ' add the database record
                Call table.Open()
                Call table.Insert()
                ' ownerID 0 is what makes a section global and visible to every user's filter.
                If chkGlobal.Checked = True Then
                    Call table.PutInt32("ownerID", 0)
                Else
                    Call table.PutInt32("ownerID", mintUserID)
                End If
                Call table.PutString("name", tSection.Text)
                Call table.Post()
                Call table.Close()

                ' open the table
                Call LoadSections()

                ' set control states back
                btnDelete.Tag = "DELETE"
                btnDelete.Text = "Delete"
                ' Left disabled because LoadSections has just cleared the list, leaving no row
                ' selected.
                btnDelete.Enabled = False
                btnNew.Tag = "NEW"
                btnNew.Text = "New"
                btnNew.Enabled = True

                ' notify user
                MessageBox.Show("New Lockbox section has been added.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Select
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim bProceed As Boolean

        ' take necessary steps
        Select Case btnDelete.Tag
            Case "DELETE"
                ' nothing selected to delete
                If lvSections.FocusedItem Is Nothing Then
                    Exit Sub
                End If

                ' alert the user if global section
                bProceed = False
                ' Only an admin deleting a Global row gets the all-users warning; both prompts
                ' default to No. FocusedItem was checked for Nothing just above, so reading its
                ' SubItems here is valid.
                If (mbIsAdmin = True And lvSections.FocusedItem.SubItems(1).Text = "Global") Then
                    If (MessageBox.Show("You have selected to delete a Global Lockbox section." & Chr(13) & Chr(10) & _
                            "This will affect Lockbox information for all users." & Chr(13) & Chr(10) & _
                            "Do you still want to delete this section?", "CalsaRel BOSS Professional", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes) Then
                        ' proceed with deletion
                        bProceed = True
                    End If
                Else
                    If (MessageBox.Show("You have selected to delete one of your Lockbox sections" & Chr(13) & Chr(10) & _
                            "This will delete any existing information in this section." & Chr(13) & Chr(10) & _
                            "Do you still want to delete this section?", "CalsaRel BOSS Professional", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes) Then
                        ' proceed with deletion
                        bProceed = True
                    End If
                End If

                ' check the proceed status
                If bProceed = True Then
                    ' open the table
                    Call table.Open()
                    ' Uses the secID held in the item's Tag, e.g. Tag 12 gives the filter "secID =
                    ' 12".
                    Call table.SetFilter("secID = " & lvSections.FocusedItem.Tag & "")
                    ' The guard skips the delete when the row no longer matches, for example if it
                    ' was removed elsewhere; the reload and message still run.
                    If table.RowCount > 0 Then
                        ' one record to delete
                        Call table.DeleteAllRows(True)
                    End If

                    ' close the table
                    Call table.Close()

                    ' open the table
                    Call LoadSections()

                    ' notify the user
                    MessageBox.Show("Selected section; and related information, has been deleted.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' Disabled whether or not the user confirmed, so Delete stays off until a row is
                ' selected again.
                btnDelete.Enabled = False

            ' Abandons the pending entry without touching the table and returns both buttons to
            ' the browse state.
            Case "CANCEL"
                ' clear all controls
                tSection.Text = ""
                tSection.Enabled = False
                chkGlobal.Checked = False
                chkGlobal.Enabled = False

                ' reset to default state
                btnNew.Tag = "NEW"
                btnNew.Text = "New"
                btnNew.Enabled = True
                btnDelete.Tag = "DELETE"
                btnDelete.Text = "Delete"
                btnDelete.Enabled = False
        End Select
    End Sub

#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
