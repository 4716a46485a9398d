' Edits a VistaDB table that pairs port numbers with trojan names and memo information. On load it
' connects to data\tports.vdb under the startup folder and lists the names for port 0. Changing
' the port spinner reloads the list, selecting a name loads its memo, and the buttons add, delete
' or save rows. Every database step opens the shared table, sets an index and filter, works on the
' matching rows and closes it again, so no handler leaves the table open for the next. The Tag of
' each list item holds its recID, which later lookups, deletes and saves filter on.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports VistaDB

Partial Public Class TorjanPortEditor
    'VistaDB engine
    Dim db As VistaDBDatabase
    Dim table As VistaDBTable
    ''' <summary>
    ''' Stays False until the first list load finishes, so change handlers fired while controls are
    ''' set up or first filled do nothing.
    ''' </summary>
    Dim isLoaded As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub TorjanPortEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Show()

        'get VDB datebase
        db = New VistaDBDatabase(Application.StartupPath & "\data\tports.vdb")
        db.Connect()
        'connect to table
        table = New VistaDBTable(db, "trojTable")

        'load the data
        LoadTrojanNames("0")

        isLoaded = True
    End Sub
    'loads trojan names based on port #
    Private Sub LoadTrojanNames(ByVal pnum As String)
        ' Resets the list, the add-port panel and the info box before querying, so a port with no
        ' rows ends with an empty list and the panel shown.
        lvNames.Items.Clear()
        pnlAddNew.Visible = False
        meInfo.Text = ""

        table.Open()
        table.ActiveIndex = "portNum"
        ' Filters on portNum as text: for port 80 the filter reads portNum = '80', and each
        ' matching row becomes one list item.
        table.SetFilter("portNum = '" & pnum & "'")
        Try
            If table.RowCount > 0 Then
                While Not table.EndOfSet
                    Dim lvi As New ListViewItem
                    lvi.Text = table.GetString("trojName")
                    lvi.SubItems.Add(CStr(table.GetInt32("recID")))
                    ' The recID is kept both as a visible subitem and as the Tag, which
                    ' LoadTorjanInfo, btnDelete_Click and btnSave_Click read back.
                    lvi.Tag = table.GetInt32("recID")
                    lvNames.Items.Add(lvi)
                    table.Next()
                End While
            Else
                'means no results, user can create this port #
                pnlAddNew.Visible = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace.ToString)
        Finally
            table.Close()
        End Try
    End Sub

    Private Sub lvNames_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvNames.SelectedIndexChanged
        If Not isLoaded Then Exit Sub
        ' FocusedItem can be Nothing after the list is cleared, and LoadTorjanInfo reads its Tag
        ' without a check of its own.
        If lvNames.FocusedItem Is Nothing Then Exit Sub

        LoadTorjanInfo()
        btnDelete.Enabled = True
    End Sub
    'load info for specific trojan name selected
    Private Sub LoadTorjanInfo()
        meInfo.Text = ""
        table.Open()
        table.ActiveIndex = "PRIMARY_KEY"
        Dim recId As Integer = CInt(lvNames.FocusedItem.Tag)
        ' Filters the table to the row whose primary key matches the selected item's recID; if
        ' none matches, the info box stays empty.
        table.SetFilter("recID = " & recId & "")
        Try
            If table.RowCount > 0 Then
                meInfo.Text = table.GetMemo("info")
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace.ToString)
        Finally
            table.Close()
        End Try
    End Sub

    Private Sub sePort_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles sePort.EditValueChanging
        If Not isLoaded Then Exit Sub

        ' Negative values entered in the spinner are set back to 0.
        If sePort.EditValue < 0 Then
            sePort.EditValue = 0
        End If
    End Sub

    Private Sub sePort_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sePort.EditValueChanged
        If Not isLoaded Then Exit Sub

        ' The spinner's text, not its numeric value, is the filter key, matching the text stored
        ' by the insert paths.
        LoadTrojanNames(sePort.Text)
    End Sub

    Private Sub lnkAddPort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddPort.LinkClicked
        'add new port #
        table.Open()
        ' Inserts a row holding only the port number; btnNew_Click later fills in its trojName
        ' while the list for this port is still empty.
        table.Insert()
        table.PutString("portNum", sePort.Text)
        table.Post()
        table.Close()

        pnlAddNew.Visible = False

        MessageBox.Show("New trojan port number added." & vbCrLf & "You can now add a trojan name and info for it.", "CalsaRel BOSS DB Editor", MessageBoxButtons.OK, MessageBoxIcon.Information)

        tName.Focus()
    End Sub
    'gets the trojan record id #
    Private Function GetRecId(ByVal pNum As String) As Integer
        ' Returns the recID of the one row stored for a port; with zero or several rows, or on an
        ' exception, no Return runs and the function yields the Integer default 0.
        table.Open()
        table.ActiveIndex = "PRIMARY_KEY"
        Try
            table.SetFilter("portNum = '" & pNum & "'")
            If table.RowCount = 1 Then
                Return table.GetInt32("recID")
            End If
        Catch ex As Exception

        Finally
            table.Close()
        End Try
    End Function

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' With no names listed, the port has either a name-less row from lnkAddPort_LinkClicked or
        ' no row at all, so the name is written into that existing row instead of inserting a new
        ' one.
        If lvNames.Items.Count = 0 Then
            Dim recId As Integer = GetRecId(Me.sePort.Text)
            table.Open()
            table.ActiveIndex = "portNum"
            table.SetFilter("recID = " & recId & "")

            If table.RowCount > 0 Then
                table.PutString("trojName", tName.Text)
                table.Post()
            Else
                ' No single row of this port was found, so nothing was added.
                table.Close()
                MessageBox.Show("This port number has no entry to add a trojan name to." & vbCrLf & "Please add the port number first.", "CalsaRel BOSS DB Editor", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            table.Close()
            LoadTrojanNames(Me.sePort.Text)
            tName.Text = ""
        Else
            'add new trojan name
            table.Open()
            ' Clears any filter left from earlier calls so the insert goes into the whole table,
            ' storing the port as text alongside the new name.
            table.ClearFilter()
            table.First()
            table.Insert()
            table.PutString("portNum", Me.sePort.Text)
            table.PutString("trojName", tName.Text)
            table.Post()
            table.Close()
            LoadTrojanNames(Me.sePort.Text)
            tName.Text = ""
        End If
        ' Reloading the list drops the focused item, so delete stays disabled until a name is
        ' picked again.
        btnDelete.Enabled = False
        MessageBox.Show("New trojan name added to selected port number." & vbCrLf & "You can now add any information for this trojan.", "CalsaRel BOSS DB Editor", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lvNames.FocusedItem Is Nothing Then Exit Sub
        If MessageBox.Show("Are you sure you want to delete this trojan name?", "CalsaRel BOSS DB Editor", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            table.Open()
            table.ActiveIndex = "PRIMARY_KEY"
            ' Tag is the recID set in LoadTrojanNames, so DeleteAllRows removes only the row for
            ' the selected name, taking its info memo with it.
            table.SetFilter("recID = " & lvNames.FocusedItem.Tag & "")
            If Table.RowCount > 0 Then
                table.DeleteAllRows(True)
            End If
            table.Close()
            btnDelete.Enabled = False
            meInfo.Text = ""
            LoadTrojanNames(Me.sePort.Text)
            MessageBox.Show("Trojan name and information has been deleted.", "CalsaRel BOSS DB Editor.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If lvNames.FocusedItem Is Nothing Then Exit Sub
        ' Whitespace-only info is refused before the table is opened.
        If meInfo.Text.Trim = "" Then
            MessageBox.Show("Tsk Tsk ... trying to save no information :) ", "CalsaRel BOSS DB Editor", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        table.Open()
        table.ActiveIndex = "PRIMARY_KEY"
        table.SetFilter("recID = " & lvNames.FocusedItem.Tag & "")
        If table.RowCount > 0 Then
            ' The memo is written to the row with the selected recID; the confirmation below is
            ' shown whether or not a row matched.
            table.PutMemo("info", meInfo.Text)
            table.Post()
        End If
        table.Close()
        MessageBox.Show("Trojan name information has been saved.", "CalsaRel BOSS DB Editor", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub meInfo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles meInfo.TextChanged
        If Not isLoaded Then Exit Sub
        If lvNames.FocusedItem Is Nothing Then Exit Sub

        ' Save is enabled only while a name is selected and the box holds text; emptying the box
        ' disables it again.
        If meInfo.Text <> "" Then
            btnSave.Enabled = True
        Else
            btnSave.Enabled = False
        End If
    End Sub


End Class
