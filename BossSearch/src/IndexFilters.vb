' Lets the user list, add, rename and delete the file extensions stored in the filterExtensions
' table of the VistaDB database in the application's data folder. The Load handler connects once
' and keeps the database and table in fields. Each later handler reopens the table, sets the
' extension index, does its work, closes the table and calls LoadList to rebuild the list view.
' The Add and Edit buttons form a small state machine through their Tag strings: NEW and EDIT
' start an entry, SAVE or UPDATE commit it, and CANCEL returns both buttons to NEW and EDIT.
Option Explicit On

Imports VistaDB

Partial Public Class IndexFilters
    Inherits System.Windows.Forms.Form

    'This call is required by the Windows Form Designer.
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Shared by every handler and created in Load, so the button handlers and LoadList depend on
    ''' Load having run first.
    ''' </summary>
    Private db As VistaDBDatabase
    Private table As VistaDBTable

    ''' <summary>
    ''' Set only after Load has filled the list, so selection events raised while the list is
    ''' filling do not enable Edit and Delete.
    ''' </summary>
    Private isLoaded As Boolean = False

    Private Sub IndexFilters_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        db = New VistaDBDatabase(Application.StartupPath & "\data\boss.vdb")
        table = New VistaDBTable(db, "filterExtensions")
        db.Connect()
        table.Open()
        ' Rows are read in the order of the extension index, so the list shows the extensions in
        ' that order.
        table.ActiveIndex = "extension"
        If table.RowCount > 0 Then
            Dim lvItem As ListViewItem
            Do While table.EndOfSet = False
                lvItem = New ListViewItem
                lvItem.Text = table.GetString("extension")
                lvExtensions.Items.Add(lvItem)
                table.Next()
            Loop
        End If
        ' The table is closed after reading while the database stays connected; the handlers
        ' reopen it when they need it.
        table.Close()
        isLoaded = True
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        Dim strExtension As String

        ' NEW opens the text box for input, SAVE inserts the typed extension, and UPDATE rewrites
        ' the row of the focused list item.
        Select Case btnAdd.Tag
            Case "NEW"
                teExtension.Enabled = True
                teExtension.Focus()
                btnAdd.Tag = "SAVE"
                btnAdd.Text = "Save"
                btnEdit.Tag = "CANCEL"
                btnEdit.Text = "Cancel"
                btnDelete.Enabled = False
            Case "SAVE"
                table.Open()
                table.ActiveIndex = "extension"
                ' The input is lowercased and given a leading dot, so "TXT" becomes ".txt",
                ' matching the form in which rows are written below.
                strExtension = teExtension.Text.ToLower
                If Not strExtension.StartsWith(".") Then
                    strExtension = "." & strExtension
                End If
                ' Single quotes are doubled so that input such as o'x still forms a valid filter
                ' literal. If any row matches, nothing is inserted, which keeps duplicate
                ' extensions out.
                table.SetFilter("extension = '" & strExtension.Replace("'", "''") & "'")
                If table.RowCount = 0 Then
                    table.ClearFilter()
                    table.Insert()
                    If Not teExtension.Text.StartsWith(".") Then
                        table.PutString("extension", "." & teExtension.Text.ToLower)
                    Else
                        table.PutString("extension", teExtension.Text.ToLower)
                    End If
                    table.Post()
                End If
                table.Close()
                ' The list is rebuilt from the table rather than patched. The controls go back to
                ' the NEW state with Edit and Delete off until a row is chosen again.
                LoadList()
                teExtension.Text = ""
                btnAdd.Tag = "NEW"
                btnAdd.Text = "New"
                btnEdit.Tag = "EDIT"
                btnEdit.Text = "Edit"
                btnEdit.Enabled = False
                btnDelete.Enabled = False
                teExtension.Enabled = False
            Case "UPDATE"
                table.Open()
                table.ActiveIndex = "extension"
                ' The old value comes from the focused list item, which Edit copied into the text
                ' box. A row is written only when exactly one row matches it.
                strExtension = lvExtensions.FocusedItem.Text
                table.SetFilter("extension = '" & strExtension.Replace("'", "''") & "'")
                If table.RowCount = 1 Then
                    If Not teExtension.Text.StartsWith(".") Then
                        table.PutString("extension", "." & teExtension.Text.ToLower)
                    Else
                        table.PutString("extension", teExtension.Text.ToLower)
                    End If
                    table.Post()
                End If
                table.Close()
                LoadList()
                teExtension.Text = ""
                btnAdd.Tag = "NEW"
                btnAdd.Text = "New"
                btnEdit.Tag = "EDIT"
                btnEdit.Text = "Edit"
                btnEdit.Enabled = False
                btnDelete.Enabled = False
                teExtension.Enabled = False
        End Select

    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Select Case btnEdit.Tag
            Case "EDIT"
                ' Without a focused row there is nothing to copy into the text box, so the state
                ' is left unchanged.
                If lvExtensions.FocusedItem Is Nothing Then Exit Sub
                teExtension.Text = lvExtensions.FocusedItem.Text
                teExtension.Enabled = True
                btnAdd.Tag = "UPDATE"
                btnAdd.Text = "Update"
                btnEdit.Tag = "CANCEL"
                btnEdit.Text = "Cancel"
            Case "CANCEL"
                teExtension.Text = ""
                btnAdd.Tag = "NEW"
                btnAdd.Text = "New"
                btnEdit.Tag = "EDIT"
                btnEdit.Text = "Edit"
                ' A row still selected keeps Edit and Delete, as clicking it again raises no selection change.
                Dim picked As Boolean = lvExtensions.SelectedItems.Count > 0 AndAlso lvExtensions.FocusedItem IsNot Nothing
                btnEdit.Enabled = picked
                btnDelete.Enabled = picked
                teExtension.Enabled = False
        End Select
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("To delete the selected filter extension click the Yes button." & vbNewLine & _
        "If you do not want to delete this item click No.", _
         "CalsaRel BOSS Professional", MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
         MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            ' Every row whose extension equals the focused item's text is removed.
            Dim strExtension As String = lvExtensions.FocusedItem.Text
            table.Open()
            table.ActiveIndex = "extension"
            table.SetFilter("extension = '" & strExtension.Replace("'", "''") & "'")
            If table.RowCount > 0 Then
                table.DeleteAllRows(True)
            End If
            table.Close()
            LoadList()
            ' The deleted row is gone from the list, so Edit and Delete stay off until the next
            ' selection.
            btnEdit.Enabled = False
            btnDelete.Enabled = False
        End If
    End Sub

    Private Sub teExtension_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles teExtension.TextChanged
        If isLoaded = False Then Exit Sub
    End Sub

    ''' <summary>
    ''' Ignores events raised before loading finishes or when no item has focus. This handler only
    ''' ever turns the buttons on.
    ''' </summary>
    Private Sub lvExtensions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvExtensions.SelectedIndexChanged
        If isLoaded = False Then Exit Sub
        If lvExtensions.FocusedItem Is Nothing Then Exit Sub
        btnEdit.Enabled = True
        btnDelete.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears the list view and refills it from the whole table in extension-index order. It is
    ''' called after every save, update and delete so the view matches the stored rows.
    ''' </summary>
    Private Sub LoadList()
        lvExtensions.Items.Clear()
        table.Open()
        table.ActiveIndex = "extension"
        If table.RowCount > 0 Then
            Dim lvItem As ListViewItem
            Do While table.EndOfSet = False
                lvItem = New ListViewItem
                lvItem.Text = table.GetString("extension")
                lvExtensions.Items.Add(lvItem)
                table.Next()
            Loop
        End If
        table.Close()
    End Sub

End Class
