' Adds one new name to the VistaDB file in the application's data folder: either a section row in
' "tweakSection", or a page row in "pages" linked to SectionID. The caller must set IsSectionName,
' and for pages SectionID, before showing the dialog, because Load reads the flag once to choose
' the table and the length limit. Save rejects a name that a filter on the matching index already
' finds; otherwise it inserts and posts the row, closes the table and connection, and returns OK.
' Any other way of closing releases them in FormClosed.
Partial Public Class SectionPageForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Written as "pid" on new page rows and not used for sections; if the caller never sets it,
    ''' pages get 0.
    ''' </summary>
    Private mintSectionID As Integer = 0
    Private mbIsSectionName As Boolean
    Dim db As VistaDB.VistaDBDatabase
    Dim table As VistaDB.VistaDBTable


    ''' <summary>
    ''' Besides storing the flag, the setter relabels the prompt; changing it after Load does not
    ''' switch the already opened table.
    ''' </summary>
    Public Property IsSectionName() As Boolean
        Get
            Return mbIsSectionName
        End Get
        Set(ByVal Value As Boolean)
            mbIsSectionName = Value
            If Value = True Then
                lName.Text = "New Section Name:"
            Else
                lName.Text = "New Page Name:"
            End If
        End Set
    End Property
    Public Property SectionID() As Integer
        Get
            Return mintSectionID
        End Get
        Set(ByVal Value As Integer)
            mintSectionID = Value
        End Set
    End Property

    Private Sub SectionPageForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection and table stay open for the whole dialog and are released either by a
        ' save or by FormClosed.
        db = New VistaDB.VistaDBDatabase(Application.StartupPath + "\data\tweakInfo.vdb")
        db.Connect()

        If (mbIsSectionName = True) Then
            table = New VistaDB.VistaDBTable(db, "tweakSection")
            tName.Properties.MaxLength = 80
        Else
            table = New VistaDB.VistaDBTable(db, "pages")
            tName.Properties.MaxLength = 125
        End If

        table.Open()
    End Sub

    Private Sub tName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tName.TextChanged
        ' Any non-empty text, even spaces alone, enables Save.
        If (tName.Text <> "") Then
            btnSave.Enabled = True
        Else
            btnSave.Enabled = False
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If (mbIsSectionName = True) Then
            table.ActiveIndex = "section"

            ' Doubling single quotes keeps the name inside the filter literal, so it's becomes
            ' 'it''s'.
            table.SetFilter("section = '" + tName.Text.Replace("'", "''") + "'")

            ' Any filtered row means a duplicate; filter and index are reset so the next attempt
            ' starts clean, and the dialog stays open.
            If (table.RowCount > 0) Then
                MessageBox.Show("There already exists a section by that name." & vbCrLf & _
                                "Please enter a new name.", "WinExtra BOSS DB Editor", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                tName.Text = ""
                table.ClearFilter()
                table.ActiveIndex = ""
                tName.Focus()
                Return
            End If

            table.Insert()
            table.PutString("section", tName.Text)
            table.Post()

            MessageBox.Show("New section name added.", "WinExtra BOSS DB Editor", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Closing here, before DialogResult becomes OK, is why FormClosed skips its own
            ' cleanup on an OK result.
            table.Close()
            db.Close()

            Me.DialogResult = DialogResult.OK
            Me.Close()
        ElseIf (mbIsSectionName = False) Then
            table.ActiveIndex = "pageName"

            table.SetFilter("pageName = '" + tName.Text.Replace("'", "''") + "'")

            If (table.RowCount > 0) Then
                MessageBox.Show("There already exists a page by that name." & vbCrLf & _
                                 "Please enter a new name.", "WinExtra BOSS DB Editor", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Information)
                tName.Text = ""
                table.ClearFilter()
                table.ActiveIndex = ""
                tName.Focus()
                Return
            End If

            table.Insert()
            table.PutInt32("pid", mintSectionID)
            table.PutString("pageName", tName.Text)
            table.Post()

            MessageBox.Show("New page name added.", "WinExtra BOSS DB Editor", MessageBoxButtons.OK, MessageBoxIcon.Information)

            table.Close()
            db.Close()

            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub SectionPageForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The save paths release the table and connection themselves before closing with OK.
        If (Me.DialogResult <> DialogResult.OK) Then
            ' Reached after Cancel or the window's close box.
            If (table IsNot Nothing) Then table.Close()
            If (db IsNot Nothing) Then db.Close()
        End If
    End Sub
End Class
