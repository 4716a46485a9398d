' A Windows form that keeps the list of file extensions stored in the deleteExtensions table of
' boss.vdb, in the application's data folder. On load it adds an "Extensions" table to its DataSet
' and fills the list box from the database. Adding and deleting each open their own database and
' table, change a row, close both, and then refill the list. Button states follow the text box and
' the list selection.
Imports VistaDB
Imports System.IO


Public Class addExtensions

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

    ''' <summary>
    ''' The DataSet and its Extensions table are created once per form and refilled in place by
    ''' LoadExtensions. The adapter is replaced on each reload.
    ''' </summary>
    Dim ds As New DataSet
    Dim extTable As DataTable
    Dim adapter As VistaDBDataAdapter

    Private Sub addExtensions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        extTable = New DataTable
        extTable.TableName = "Extensions"
        ds.Tables.Add(extTable)

        LoadExtensions()
    End Sub

    Private Sub LoadExtensions()
        lstExtensions.Items.Clear()
        adapter = New VistaDBDataAdapter("Select * From deleteExtensions", "DataSource=" & Application.StartupPath & "\data\boss.vdb")
        ' Fill adds rows to the existing table, so clearing it first keeps reloads from piling up
        ' duplicate rows.
        ds.Tables("Extensions").Clear()
        adapter.Fill(ds, "Extensions")
        lstExtensions.DataSource = ds.Tables("Extensions")
        lstExtensions.DisplayMember = "extension"
        lstExtensions.ValueMember = "extID"
        ' Binding the DataSource can raise SelectedIndexChanged and enable delete, so it is
        ' disabled again after binding.
        btnDeleteExt.Enabled = False
    End Sub


    Private Sub teExtension_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles teExtension.TextChanged
        If teExtension.Text = "" Then
            btnAddExt.Enabled = False
        Else
            btnAddExt.Enabled = True
        End If
    End Sub

    Private Sub btnAddExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExt.Click
        'insert the new extension
        Dim VDBDatabase As New VistaDBDatabase(Application.StartupPath & "\data\boss.vdb")
        Dim VDBTable As New VistaDBTable(VDBDatabase, "deleteExtensions")
        Dim newExt As String
        Try
            ' Normalises the input: ".txt" stays ".txt", "*.txt" becomes ".txt", and "txt" becomes
            ' ".txt".
            If teExtension.Text.StartsWith(".") Then
                newExt = teExtension.Text
            ElseIf teExtension.Text.StartsWith("*") Then
                newExt = teExtension.Text.Substring(1)
            Else
                newExt = "." & teExtension.Text
            End If
            VDBDatabase.Connect()
            VDBTable.Open()
            VDBTable.ActiveIndex = "extension"
            ' Single quotes are doubled so the value stays inside the filter literal, e.g. "a'b"
            ' becomes 'a''b'. Any matching row means the extension already exists.
            VDBTable.SetFilter("extension = '" & newExt.Replace("'", "''") & "'")
            If VDBTable.RowCount > 0 Then
                MessageBox.Show("The extension you are trying to add already exists." & vbCrLf & "Please check the extension you entered.", "CalsaRel BOSS - File Cleanup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                teExtension.Focus()
                ' The Finally block still runs after Exit Sub, so the table is closed, the list
                ' reloaded and the text box cleared.
                Exit Sub
            Else
                ' Cleared so the insert is not made against the duplicate-check filter.
                VDBTable.ClearFilter()
                VDBTable.Insert()
                VDBTable.PutString("extension", newExt)
                VDBTable.Post()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace.ToString)
        Finally
            VDBTable.Close()
            VDBDatabase.Close()

            'reload lst
            LoadExtensions()

            'clear teExtension
            teExtension.Text = ""
            btnAddExt.Enabled = False
            btnDeleteExt.Enabled = False
        End Try
    End Sub


    Private Sub btnDeleteExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteExt.Click
        Dim VDBDatabase As New VistaDBDatabase(Application.StartupPath & "\data\boss.vdb")
        Dim VDBTable As New VistaDBTable(VDBDatabase, "deleteExtensions")
        Try
            VDBDatabase.Connect()
            VDBTable.Open()
            VDBTable.ActiveIndex = "PRIMARY_KEY"
            ' Filters on the extID of the selected list item, taken from the ValueMember set in
            ' LoadExtensions.
            VDBTable.SetFilter("extID = " & lstExtensions.SelectedValue & "")
            If VDBTable.RowCount > 0 Then
                VDBTable.DeleteAllRows(True)
            End If
        Finally
            ' With no Catch here, an exception still propagates after the connections close and
            ' the list reloads.
            VDBTable.Close()
            VDBDatabase.Close()

            'reload lst
            LoadExtensions()

            btnAddExt.Enabled = False
            btnDeleteExt.Enabled = False
        End Try
    End Sub

    Private Sub lstExtensions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstExtensions.SelectedIndexChanged
        ' Any selection change enables delete. Reloading the list turns it off again.
        btnDeleteExt.Enabled = True
    End Sub

   
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    
End Class
