' Lets the current Windows user keep a list of folders, stored as rows in the tSearchDriveFilter
' table and tagged with the user name. Load connects to the database once and keeps the connection
' until the form closes. Each operation opens the shared table object, then filters, reads,
' inserts or deletes, and closes it again. LoadListing shows each folder with its row id in the
' item's Tag. Delete finds the row by that id, and Add inserts only after CanAdd finds no
' duplicate folder for this user.
Imports DevExpress.XtraEditors.Controls
Imports VistaDB
Public Class DriveFilterForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Used by every method below. It is connected in Load and closed in FormClosed.
    ''' </summary>
    Dim db As VistaDBDatabase
    ''' <summary>
    ''' Shared by all methods. Each one opens it for a single operation and closes it before
    ''' returning.
    ''' </summary>
    Dim table As VistaDBTable
    Sub DriveFilterForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        db = New VistaDBDatabase(Application.StartupPath & "\data\boss.vdb")
        db.Connect()
        table = New VistaDBTable(db, "tSearchDriveFilter")
        LoadListing()
        ' Set only after the first fill, so selection events raised while loading cannot enable
        ' Delete.
        isLoaded = True
    End Sub
    Dim isLoaded As Boolean = False

    Private Sub DriveFilterForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If db IsNot Nothing Then
            db.Close()
            db = Nothing
        End If
    End Sub

#Region " Private methods "
    Private Sub LoadListing()
        lvFilters.Items.Clear()

        table.Open()
        ' An empty table skips the filter entirely. The second check asks whether the current user
        ' has any rows.
        If table.RowCount > 0 Then
            ' Doubling quotes keeps a user name such as O'Neil inside one literal: user =
            ' 'O''Neil'.
            table.SetFilter("user = '" & Environment.UserName.Replace("'", "''") & "'")
            If table.RowCount > 0 Then
                Dim item As ListViewItem
                While Not table.EndOfSet
                    item = New ListViewItem
                    item.Text = table.GetString("folder")
                    ' The row id kept here is what btnDelete_Click uses to find the row again.
                    item.Tag = table.GetInt32("id")
                    lvFilters.Items.Add(item)
                    table.Next()
                End While
            End If
        End If
        table.Close()
    End Sub

    Private Function CanAdd() As Boolean
        Try
            table.Open()
            table.SetFilter("user = '" & Environment.UserName.Replace("'", "''") & "'")
            While Not table.EndOfSet
                ' Plain string equality, so C:\Data and C:\Data\ count as different folders.
                If table.GetString("folder") = beBrowse.Text Then
                    Return False
                End If
                table.Next()
            End While

            ' If reading fails, the error is passed on to the caller.
            Return True
        Catch ex As Exception
            Throw
        Finally
            ' Runs on both returns and on a rethrown error, so the table never stays open after
            ' this call.
            table.Close()
        End Try
    End Function
#End Region

#Region " Private event handlers "
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim ok As Boolean
        Try
            ok = CanAdd()
        Catch ex As Exception
            MessageBox.Show("The drive filters could not be read." & Chr(13) & Chr(10) & ex.Message, "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        If ok Then
            table.Open()
            table.Insert()
            table.PutString("user", Environment.UserName)
            table.PutString("folder", beBrowse.Text)
            table.Post()
            table.Close()
            ' Clearing the text disables Add through beBrowse_TextChanged.
            beBrowse.Text = ""
            ' Reloading gives the new row's id to its list item.
            LoadListing()
            ' The rebuilt list has no selection, so there is nothing to delete.
            btnDelete.Enabled = False
            MessageBox.Show("New drive filter has been added.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("You already have a drive filter for the selected folder." & Chr(13) & Chr(10) & "Please select a new path.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
            beBrowse.Focus()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim id As Integer = CType(lvFilters.FocusedItem.Tag, Integer)
        table.Open()
        ' With id 7 this builds the filter text id = 7.
        table.SetFilter("id = " & id & "")
        ' If no row matches, the list item stays and no message is shown.
        If table.RowCount > 0 Then
            table.DeleteCurrentRow()
            lvFilters.FocusedItem.Remove()
            MessageBox.Show("Selected folder filter has been removed.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        table.Close()
        btnDelete.Enabled = False
    End Sub

    Private Sub lvFilters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvFilters.SelectedIndexChanged
        If Not isLoaded Then Return
        ' Delete reads FocusedItem, so both a selection and a focused item are required.
        btnDelete.Enabled = lvFilters.SelectedItems.Count > 0 AndAlso lvFilters.FocusedItem IsNot Nothing
    End Sub

    Private Sub beBrowse_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles beBrowse.TextChanged
        If beBrowse.Text <> "" Then
            btnAdd.Enabled = True
        Else
            btnAdd.Enabled = False
        End If
    End Sub

    Private Sub beBrowse_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles beBrowse.ButtonClick
        Dim cDialog As New FolderBrowserDialog
        cDialog.Description = "Browse for Drive Filter folders."
        cDialog.ShowNewFolderButton = True
        If cDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            beBrowse.Text = cDialog.SelectedPath
        End If
    End Sub
#End Region

End Class
