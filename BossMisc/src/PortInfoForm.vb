Public Class PortInfoForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private db As VistaDB.VistaDBDatabase
    Private table As VistaDB.VistaDBTable
    Private isLoaded As Boolean = False

    Private Sub PortInfoForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Show()

        ' The database file is looked up under the data folder beside the executable.
        db = New VistaDB.VistaDBDatabase(Application.StartupPath & "\data\rports.vdb")
        db.Connect()
        table = New VistaDB.VistaDBTable(db, "general")

        LoadList("0")
        ' isLoaded is set only after the first LoadList, so handlers that test it ignore events
        ' raised while the form is set up.
        isLoaded = True

    End Sub

    Private Sub LoadList(ByVal pNum As String)

        'clear list and update port num
        lvNames.Items.Clear()
        pnlAddNew.Visible = False

        'check if port num exists
        table.Open()
        table.ActiveIndex = "portNum"

        Try

            ' portNum is stored with PutString, so the filter quotes the value and matches the
            ' exact text of sePort, such as '80'.
            table.SetFilter("portNum = '" & pNum & "'")

            If table.RowCount > 0 Then

                'fill list with records
                While Not table.EndOfSet

                    Dim i As New ListViewItem

                    i.Text = table.GetString("description")
                    i.SubItems.Add(table.GetString("protocol"))
                    ' The recID kept in Tag is what btnDelete_Click filters on, so each row
                    ' deletes only its own record.
                    i.Tag = table.GetInt32("recID")
                    lvNames.Items.Add(i)

                    table.Next()

                End While

            Else
                pnlAddNew.Visible = True

            End If

        Catch ex As Exception
        Finally
            ' Finally closes the table even when reading fails, since every handler opens it anew.
            table.Close()
        End Try

    End Sub

    Private Sub sePort_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles sePort.EditValueChanging

        'since we want the value changed to be done on the complete
        'event, but limit to positive numbers, we use this to occur while typing
        'so that the user cannot enter less than 0
        If Not isLoaded Then Exit Sub

        If sePort.EditValue < 0 Then
            sePort.EditValue = 0
        End If

    End Sub

    Private Sub sePort_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sePort.EditValueChanged

        'we have to track this here for the checkedit value changing
        If Not isLoaded Then Exit Sub

        LoadList(sePort.Text)

    End Sub

    ''' <summary>
    ''' The keyword is optional and plays no part in enabling New.
    ''' </summary>
    Private Sub EnableNewBtn()

        'this activates the new button if conditions are met
        '1 - port selected - always true
        '2 - user description not blank
        '3 - tcp or udp checked (one or both are checked)

        If Not tName.Text = "" Then
            'description not blank - see if udp or tcp checked
            If chkTcp.Checked Or chkUdp.Checked Then
                'enable the new button
                btnNew.Enabled = True
            Else
                btnNew.Enabled = False
            End If
        Else
            btnNew.Enabled = False
        End If

    End Sub

    Private Sub tName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tName.TextChanged

        EnableNewBtn()

    End Sub

    Private Sub lnkAddPort_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddPort.LinkClicked

        'adds a new entry for this particular port number
        'and sets the focus to the description box
        'but no protocol - no user description

        table.Open()
        ' This row has only portNum set. A later LoadList for this port finds it, so the add panel
        ' stays hidden and the row lists with blank description and protocol.
        table.Insert()
        table.PutString("portNum", sePort.Text)
        table.Post()
        table.Close()

        pnlAddNew.Visible = False

        MessageBox.Show("New port number added." & Chr(13) & Chr(10) & "You can now add the user description and info for it.", "WinExtra BOSS DB Editor", MessageBoxButtons.OK, MessageBoxIcon.Information)

        tName.Focus()

    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        If lvNames.FocusedItem Is Nothing Then Exit Sub

        If MessageBox.Show("Are you sure you want to delete this port information?", "WinExtra BOSS DB Editor", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            'yes, delete the record

            table.Open()
            table.ActiveIndex = "PRIMARY_KEY"
            ' The filter on the unique recID leaves at most one row, so DeleteAllRows removes just
            ' the focused entry.
            table.SetFilter("recID = " & lvNames.FocusedItem.Tag & "")

            If table.RowCount > 0 Then
                table.DeleteAllRows(True)
            End If

            table.Close()

            ' LoadList rebuilds the list with nothing selected, so Delete waits for a new
            ' selection.
            btnDelete.Enabled = False
            LoadList(sePort.Text)

            MessageBox.Show("Port description and information has been deleted.", "WinExtra BOSS DB Editor.", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

    Private Sub lvNames_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvNames.SelectedIndexChanged

        'we use this to track form load
        If Not isLoaded Then Exit Sub
        btnDelete.Enabled = True

    End Sub

    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click

        'save the values in the form for this port number

        'add new record
        table.Open()

        ' With both boxes checked, two rows are written, one per protocol, sharing the same
        ' description and keyword.
        If chkTcp.Checked Then
            'tcp checked, save
            table.Insert()
            table.PutString("portNum", sePort.Text)
            table.PutString("protocol", "tcp")
            table.PutString("keyword", tKeyword.Text)
            table.PutString("description", tName.Text)
            table.Post()
        End If

        If chkUdp.Checked Then
            'udp checked, save
            table.Insert()
            table.PutString("portNum", sePort.Text)
            table.PutString("protocol", "udp")
            table.PutString("keyword", tKeyword.Text)
            table.PutString("description", tName.Text)
            table.Post()
        End If

        table.Close()

        ' Clearing these fields raises their change events, and EnableNewBtn keeps New disabled
        ' while tName is blank.
        btnNew.Enabled = False
        tName.Text = ""
        chkTcp.Checked = False
        chkUdp.Checked = False
        tKeyword.Text = ""
        LoadList(sePort.Text)

        MessageBox.Show("New port user description and information added.", "WinExtra BOSS DB Editor", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub tKeyword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tKeyword.TextChanged

        EnableNewBtn()

    End Sub

    Private Sub chkTcp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTcp.CheckedChanged

        'check if we have loaded already
        If Not isLoaded Then Exit Sub

        EnableNewBtn()

    End Sub

    Private Sub chkUdp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUdp.CheckedChanged

        'check if we have loaded already
        If Not isLoaded Then Exit Sub

        EnableNewBtn()

    End Sub

End Class
