' Edits entries, each a title and a description memo, kept in the VistaDB table "ipInfo" and
' grouped by an index value chosen in the cboIndex combo. Load connects the database, creates the
' shared table object and lists the entries for "A". After that, each handler opens the table,
' filters it, reads or writes, and closes it again. The Edit and Delete buttons change role
' through their Tag strings: New makes them Save and Cancel, Edit makes them Update and Cancel,
' and saving, updating or cancelling returns them to Edit and Delete. The connection is closed
' when the form closes.
Option Explicit On 

Imports DevExpress.XtraEditors
Imports VistaDB

Public Class IpNetworkInfoEditorForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    '==================================================================================================
    '   Implementation Specific Member Variables
    '==================================================================================================
    Private db As VistaDBDatabase
    ''' <summary>
    ''' Shared by every handler. It is created once in Load and opened and closed around each use,
    ''' so no handler leaves it open.
    ''' </summary>
    Private table As VistaDBTable
    ''' <summary>
    ''' Becomes True only after the first LoadItems call. It keeps the combo and list events from
    ''' using the table before Load has created it.
    ''' </summary>
    Private isLoaded As Boolean = False

    Private Sub IpNetworkInfoEditorForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        db = New VistaDBDatabase(Application.StartupPath & "\data\ipnetinfo.vdb")
        db.Connect()
        table = New VistaDBTable(db, "ipInfo")

        ' The starting list shows the entries filed under index "A".
        Call LoadItems("A")
        isLoaded = True
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the rows whose index field equals pIndex. The combo's "Number" choice
    ''' is stored as "1", so choosing it filters on index = '1'. Each list item's Tag holds the
    ''' row's recid, which the update, delete and selection handlers use to find that row again
    ''' through PRIMARY_KEY.
    ''' </summary>
    Private Sub LoadItems(ByVal pIndex As String)
        Dim vItem As ListViewItem
        Dim sIndex As String

        lvItems.Items.Clear()
        If pIndex = "Number" Then
            sIndex = "1"
        Else
            sIndex = pIndex
        End If

        table.Open()
        table.ActiveIndex = "index"
        table.SetFilter("index = '" & sIndex & "'")
        ' An empty filter result skips the loop, which leaves the list empty.
        If table.RowCount > 0 Then
            Do While Not table.EndOfSet
                vItem = New ListViewItem
                vItem.Text = table.GetString("item")
                vItem.Tag = table.GetInt32("recid")
                lvItems.Items.Add(vItem)
                ' Moving to the next row is what lets EndOfSet become True and end the loop.
                table.Next()
            Loop
        End If
        table.Close()
    End Sub

    ''' <summary>
    ''' Enters add mode. Edit now means Save and Delete now means Cancel, and the fields are cleared
    ''' for a new entry.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        btnNew.Enabled = False
        btnEdit.Tag = "SAVE"
        btnEdit.Text = "Save"
        btnEdit.Enabled = True
        btnDelete.Tag = "CANCEL"
        btnDelete.Text = "Cancel"
        btnDelete.Enabled = True
        tItemTitle.Text = ""
        tItemTitle.Enabled = True
        meInfo.Text = ""
        meInfo.Enabled = True
        tItemTitle.Focus()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim sIndex As String

        ' The Tag, not the caption, decides which action runs.
        Select Case btnEdit.Tag
            Case "EDIT"
                btnNew.Enabled = True
                btnEdit.Tag = "UPDATE"
                btnEdit.Text = "Update"
                btnDelete.Tag = "CANCEL"
                btnDelete.Text = "Cancel"
                btnDelete.Enabled = True

                tItemTitle.Enabled = True
                meInfo.Enabled = True
                tItemTitle.Focus()

            ' Stores the index with the same "Number" to "1" mapping as LoadItems, so the new row
            ' shows up in the list for the current combo choice. recid is not written here.
            Case "SAVE"
                table.Open()
                table.Insert()
                If cboIndex.Text = "Number" Then
                    sIndex = "1"
                Else
                    sIndex = cboIndex.Text
                End If
                table.PutString("index", sIndex)
                table.PutString("item", tItemTitle.Text)
                table.PutMemo("description", meInfo.Text)
                table.Post()
                table.Close()

                btnEdit.Tag = "EDIT"
                btnEdit.Text = "Edit"
                btnEdit.Enabled = False
                btnDelete.Tag = "DELETE"
                btnDelete.Text = "Delete"
                btnDelete.Enabled = False
                btnNew.Enabled = True

                tItemTitle.Text = ""
                tItemTitle.Enabled = False
                meInfo.Text = ""
                meInfo.Enabled = False

                ' Reloading the list picks up the new row together with its recid for later edits.
                Call LoadItems(cboIndex.Text)
                MessageBox.Show("Your new glossary item has been saved.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Finds the focused item's row by recid and writes only when exactly one row matches.
            ' The list text is changed in place instead of reloading the list.
            Case "UPDATE"
                If lvItems.FocusedItem Is Nothing Then Exit Sub
                table.Open()
                table.ActiveIndex = "PRIMARY_KEY"
                table.SetFilter("recid = " & CType(lvItems.FocusedItem.Tag, Int32) & "")
                If table.RowCount = 1 Then
                    table.PutString("item", tItemTitle.Text)
                    table.PutMemo("description", meInfo.Text)
                    table.Post()
                    lvItems.FocusedItem.Text = tItemTitle.Text
                End If
                table.Close()

                btnNew.Enabled = True
                btnEdit.Tag = "EDIT"
                btnEdit.Text = "Edit"
                btnEdit.Enabled = False
                btnDelete.Tag = "DELETE"
                btnDelete.Text = "Delete"
                btnDelete.Enabled = False
                tItemTitle.Enabled = False
                meInfo.Enabled = False

                MessageBox.Show("The selected glossary term has been updated.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    ''' <summary>
    ''' This button means Delete when idle and Cancel while adding or editing.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim ans As DialogResult

        Select Case btnDelete.Tag
            Case "DELETE"
                If lvItems.FocusedItem Is Nothing Then Exit Sub
                ' Button2 makes No the default, so pressing Enter does not delete.
                ans = MessageBox.Show("You picked an existing gloassary item to delete from the database." & vbCrLf & "Click the Yes button to continue and dlete; or click no to cancel.", "CalsaRel BOSS Professional", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If ans = DialogResult.Yes Then
                    table.Open()
                    table.ActiveIndex = "PRIMARY_KEY"
                    table.SetFilter("recid = " & CType(lvItems.FocusedItem.Tag, Int32) & "")
                    If table.RowCount = 1 Then
                        table.DeleteCurrentRow()
                    End If
                    table.Close()
                    btnDelete.Enabled = False
                    btnEdit.Enabled = False
                    tItemTitle.Text = ""
                    meInfo.Text = ""
                    ' Reloading drops the deleted entry from the list.
                    Call LoadItems(cboIndex.Text)

                    MessageBox.Show("The selected glossary items has been deleted.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ' Returns the buttons and fields to idle and leaves the list and the table untouched.
            Case "CANCEL"
                tItemTitle.Text = ""
                tItemTitle.Enabled = False
                meInfo.Text = ""
                meInfo.Enabled = False
                btnNew.Enabled = True

                btnEdit.Tag = "EDIT"
                btnEdit.Text = "Edit"
                btnEdit.Enabled = False
                btnDelete.Tag = "DELETE"
                btnDelete.Text = "Delete"
                btnDelete.Enabled = False
        End Select
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The database is closed when the form goes away.
        Me.Close()
    End Sub

    Private Sub IpNetworkInfoEditorForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' db is still Nothing if Load failed before assigning it.
        If Not db Is Nothing Then db.Close()
    End Sub

    Private Sub cboIndex_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIndex.EditValueChanged
        If Not isLoaded Then Exit Sub

        Call LoadItems(cboIndex.Text)
    End Sub

    Private Sub lvItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvItems.SelectedIndexChanged
        If Not isLoaded Then Exit Sub
        If lvItems.FocusedItem Is Nothing Then Exit Sub
        ' While a new entry is being typed in Save mode, clicking a list item must not overwrite
        ' the fields.
        If btnEdit.Tag = "SAVE" Then Exit Sub

        table.Open()
        table.ActiveIndex = "PRIMARY_KEY"
        ' The recid kept in the item's Tag finds the one matching row. If there is no match, the
        ' fields keep their old text.
        table.SetFilter("recid = " & CType(lvItems.FocusedItem.Tag, Int32) & "")
        If table.RowCount = 1 Then
            tItemTitle.Text = table.GetString("item")
            meInfo.Text = table.GetMemo("description")
        End If
        table.Close()

        ' Edit and Delete become usable only once an entry has been selected.
        btnEdit.Enabled = True
        btnDelete.Enabled = True
    End Sub

End Class
