' Provides an editor for tweak records stored in a VistaDB file, organised as section, then page,
' then titled items. Choosing a section fills the page list, choosing a page fills the list view,
' and Edit or New loads the text fields. Save then writes through an update or an insert, chosen
' by the tag on the Save button. Every method reuses the shared table field, opening it and
' closing it before returning, over the one connection opened when the form loads.
Imports VistaDB

Public Class TweakEditorForm

    Private db As VistaDBDatabase
    Private table As VistaDBTable
    ''' <summary>
    ''' Stays False until the first section list is built, so selection events raised while the
    ''' combos are filled do not trigger dependent reloads.
    ''' </summary>
    Private isLoaded As Boolean = False
    ''' <summary>The tweakID of the item Edit opened, which Save updates.</summary>
    Private editTweakID As Integer

    Private Sub TweakEditorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles MyBase.Load

        ' The database file is resolved relative to the executable's folder, and the connection
        ' stays open for the life of the form.
        db = New VistaDBDatabase(Application.StartupPath & "\data\tweakInfo.vdb")
        db.Connect()

        LoadSectionsList()
        isLoaded = True
    End Sub

    Private Sub LoadSectionsList()
        cboSectionName.Properties.Items.Clear()
        cboSectionName.Text = ""

        table = New VistaDBTable(db, "tweakSection")

        table.Open()

        ' Walks every row of tweakSection in the table's default order, adding each section name
        ' to the combo.
        Do Until table.EndOfSet = True
            cboSectionName.Properties.Items.Add(table.GetString("section"))
            table.Next()
        Loop

        table.Close()
    End Sub

    ''' <summary>
    ''' Looks up a section's sid by its name, giving 0 when no single row matches.
    ''' </summary>
    Private Function SectionID(ByVal pName As String) As Integer

        table = New VistaDBTable(db, "tweakSection")
        table.Open()
        table.ActiveIndex = "section"

        Try
            ' Single quotes are doubled so names like Bob's become section = 'Bob''s' and do not
            ' end the literal early.
            table.SetFilter("section = '" & pName.Replace("'", "''") & "'")

            If table.RowCount = 1 Then
                Return table.GetInt32("sid")
            Else
                'No section exists
                Return 0
            End If

        Catch ex As Exception
            'No section exists
        Finally
            table.Close()
        End Try

    End Function

    Private Sub cboSectionName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles cboSectionName.SelectedIndexChanged
        If isLoaded = False Then Exit Sub
        LoadPagesList()
    End Sub

    Private Sub LoadPagesList()
        ' An unknown or empty section name gives 0 here, so the filter below only matches pages
        ' whose pid is 0.
        Dim nSectionID As Integer = SectionID(cboSectionName.Text)

        cboPageName.Properties.Items.Clear()
        cboPageName.Text = ""

        table = New VistaDBTable(db, "pages")
        table.Open()
        table.ActiveIndex = "pid"
        table.SetFilter("pid = " & nSectionID & "")

        If table.RowCount > 0 Then
            Do Until table.EndOfSet
                cboPageName.Properties.Items.Add(table.GetString("pageName"))
                table.Next()
            Loop
        End If
        table.Close()
    End Sub

    Private Sub cboPageName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles cboPageName.SelectedIndexChanged
        If isLoaded = False Then Exit Sub
        LoadListview()
    End Sub

    Private Sub LoadListview()
        lvTitle.Items.Clear()

        table = New VistaDBTable(db, "tweakInfo")
        table.Open()
        ' Matches rows on the section and page names as text, trimmed and with quotes doubled, not
        ' on ids.
        table.SetFilter("tweakSection = '" & cboSectionName.Text.Trim.Replace("'", "''") & "' and tweakPage = '" & cboPageName.Text.Trim.Replace("'", "''") & "'")

        Dim item As ListViewItem

        If table.RowCount > 0 Then
            Do Until table.EndOfSet
                item = New ListViewItem
                ' The first column holds the tweakID, which Edit later parses back from the
                ' focused item.
                item.Text = table.GetInt32("tweakID").ToString
                item.SubItems.Add(table.GetString("title"))
                lvTitle.Items.Add(item)
                table.Next()
            Loop
        End If
        table.Close()
    End Sub

    Private Sub clearAndDisable()
        teTitle.Text = ""
        teTitle.Enabled = False
        meInfo.Text = ""
        meInfo.Enabled = False
    End Sub

    Private Sub lvTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles lvTitle.SelectedIndexChanged
        ' Edit is enabled only while an item is selected.
        If lvTitle.SelectedItems.Count = 0 Then
            btnEditItem.Enabled = False
        ElseIf btnEditItem.Enabled = False Then
            btnEditItem.Enabled = True
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnEditItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnEditItem.Click
        table = New VistaDBTable(db, "tweakInfo")
        table.Open()
        table.ActiveIndex = "PRIMARY_KEY"
        ' Uses the focused item, not the selected one, and keeps its id so a later Save updates
        ' this row.
        editTweakID = Convert.ToInt32(lvTitle.FocusedItem.Text)
        table.SetFilter("tweakID = " & editTweakID)
        ' Only an exact single match fills the fields, yet the fields are enabled and the save
        ' mode is set to EDIT either way.
        If table.RowCount = 1 Then
            teTitle.Text = table.GetString("title")
            meInfo.Text = table.GetMemo("tweak")
        End If
        table.Close()

        teTitle.Enabled = True
        meInfo.Enabled = True
        ' The Tag string is what btnSaveItem_Click switches on to choose update or insert.
        btnSaveItem.Enabled = True : btnSaveItem.Tag = "EDIT"
        btnNew.Enabled = True
        btnEditItem.Enabled = False
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnNew.Click
        teTitle.Text = ""
        meInfo.Text = ""
        teTitle.Enabled = True
        meInfo.Enabled = True
        btnSaveItem.Enabled = True : btnSaveItem.Tag = "NEW"
        btnEditItem.Enabled = False
    End Sub

    Private Sub SaveEditTweak()
        table = New VistaDBTable(db, "tweakInfo")
        table.Open()
        table.ActiveIndex = "PRIMARY_KEY"
        ' The row opened by Edit is saved, whichever item the list has focused since.
        table.SetFilter("tweakID = " & editTweakID)
        If table.RowCount = 1 Then
            ' Section and page are taken from the combos at save time, so changing them after Edit
            ' moves the item to the newly selected section and page.
            table.PutString("tweakSection", cboSectionName.Text)
            table.PutString("tweakPage", cboPageName.Text)
            table.PutString("title", teTitle.Text)
            table.PutMemo("tweak", meInfo.Text)
            table.Post()
        End If

        table.Close()

        ' The tag goes back to NEW, so Save cannot repeat an update without another Edit.
        btnSaveItem.Enabled = False : btnSaveItem.Tag = "NEW"
        btnEditItem.Enabled = False
        btnNew.Enabled = True
        clearAndDisable()
        LoadListview()
    End Sub

    Private Sub SaveNewTweak()
        table = New VistaDBTable(db, "tweakInfo")
        table.Open()
        ' Insert starts a new row that Post commits, and tweakID is never written here.
        table.Insert()
        table.PutString("tweakSection", cboSectionName.Text)
        table.PutString("tweakPage", cboPageName.Text)
        table.PutString("title", teTitle.Text)
        table.PutMemo("tweak", meInfo.Text)
        table.Post()
        table.Close()

        btnSaveItem.Enabled = False
        btnEditItem.Enabled = False
        btnNew.Enabled = True
        clearAndDisable()
        LoadListview()
    End Sub

    Private Sub btnSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnSaveItem.Click
        ' A Tag that is neither NEW nor EDIT does nothing.
        Select Case btnSaveItem.Tag
            Case "NEW"
                SaveNewTweak()

            Case "EDIT"
                SaveEditTweak()
        End Select
    End Sub

    Private Sub mNewPage_ItemClick(ByVal sender As System.Object, _
                   ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mNewPage.ItemClick

        Dim f As New SectionPageForm

        ' Passes the sid of the current section name, or 0 when that name is not found.
        Dim nSectionID As Integer = SectionID(cboSectionName.Text)

        f.IsSectionName = False
        f.SectionID = nSectionID

        Select Case f.ShowDialog(Me)
            Case DialogResult.OK
                clearAndDisable()
                ' Reloads only the pages, since the section list is unchanged.
                LoadPagesList()
        End Select
        f.Dispose()

    End Sub
 
    Private Sub mNewSection_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
            Handles mNewSection.ItemClick
        Dim f As New SectionPageForm

        f.IsSectionName = True

        Select Case f.ShowDialog(Me)
            Case DialogResult.OK
                clearAndDisable()
                ' The page combo is emptied because its entries belonged to the section that was
                ' selected before.
                cboPageName.Properties.Items.Clear()
                cboPageName.Text = ""
                LoadSectionsList()
        End Select
        f.Dispose()
    End Sub

End Class
