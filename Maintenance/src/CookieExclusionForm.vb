' Lets the current Windows user pick cookie files to exclude, saving each choice as a row in the
' cookieExclude table of a VistaDB database, keyed by user name. On load the form connects, fills
' lvExcludes with the user's saved exclusions, and then fills lvExisting with the .txt files in
' the cookies folder that are not already excluded. Add inserts a row and moves the item from
' lvExisting to lvExcludes. Delete removes the row by its recid and moves the item back. All
' handlers share one table object, which is reopened for each operation and closed together with
' the database when the form closes.
Imports System.IO
Imports VistaDB

Public Class CookieExclusionForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    '>>>>>>>>>>>  Form level variable declarations
    Dim db As VistaDBDatabase
    Dim table As VistaDBTable
    ''' <summary>
    ''' The cookies folder path is resolved once, when the form is constructed, and LoadCookies
    ''' enumerates it.
    ''' </summary>
    Dim cookies As String = Boss.BossFunctions.SpecialFolderPath(System.Environment.SpecialFolder.Cookies)
    ''' <summary>
    ''' Stays False until Load finishes, so selection events raised while the lists are first filled
    ''' do not touch btnDelete.
    ''' </summary>
    Dim isLoaded As Boolean = False

    Private Sub CookieExclusionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '>>>>> initialize db connection and table object
        db = New VistaDBDatabase(Application.StartupPath & "\data\boss.vdb")
        db.Connect()
        table = New VistaDBTable(db, "cookieExclude")
        ' LoadExcludes must run first, because LoadCookies filters through CheckAgainstList, which
        ' reads lvExcludes.
        LoadExcludes()
        LoadCookies()
        isLoaded = True
    End Sub

    Private Sub LoadExcludes()
        '>>>>>>> clear the listview
        lvExcludes.Items.Clear()
        table.Open()
        table.ActiveIndex = "username"
        ' Limits rows to the current user. Single quotes are doubled, so a name like O'Neil
        ' becomes 'O''Neil' inside the filter.
        table.SetFilter("username = '" & Environment.UserName.Replace("'", "''") & "'")

        If table.RowCount > 0 Then
            Do Until table.EndOfSet
                Dim li As New ListViewItem
                li.Text = table.GetString("cookie")
                ' The recid kept in Tag is what btnDelete later uses to find this row.
                li.Tag = table.GetInt32("recid")
                lvExcludes.Items.Add(li)
                table.Next()
            Loop
        End If

    End Sub

    ''' <summary>
    ''' Returns True when no lvExcludes item has exactly this text, so the name may be shown or
    ''' added. Returns False on a case-sensitive match, and returns True at once for an empty list.
    ''' </summary>
    Private Function CheckAgainstList(ByVal pCookie As String) As Boolean
        '>>>>>> check if listview has any items
        If lvExcludes.Items.Count = 0 Then
            Return True
        End If

        Dim i As Integer
        Dim outBool As Boolean = True

        ' The loop keeps going after a match, which does not change the result.
        For i = 0 To lvExcludes.Items.Count - 1
            If lvExcludes.Items(i).Text = pCookie Then
                outBool = False
            End If
        Next

        Return outBool

    End Function

    Private Sub LoadCookies()
        '>>>>>>> clear the listview
        lvExisting.Items.Clear()
        Dim di As New DirectoryInfo(cookies)
        Dim fi As FileInfo
        For Each fi In di.GetFiles
            ' ToLower lets ".TXT" and ".Txt" match as well, and every other extension is skipped.
            If fi.Extension.ToLower = ".txt" Then
                If CheckAgainstList(fi.Name.ToString) = True Then
                    Dim li As New ListViewItem
                    li.Text = fi.Name.ToString
                    lvExisting.Items.Add(li)
                End If
            End If
        Next


    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If lvExisting.FocusedItem Is Nothing Then
            Exit Sub
        End If

        '>>>>>> check to see if value is already there

        If CheckAgainstList(lvExisting.FocusedItem.Text) = True Then
            'add to excludes table and listview
            table.Open()
            table.Insert()
            table.PutString("username", Environment.UserName)
            table.PutString("cookie", lvExisting.FocusedItem.Text)
            table.Post()
            table.Close()

            '>>> remove selected item from existing listview
            lvExisting.Items.Remove(lvExisting.FocusedItem)
            '>>>> reload Excludes
            LoadExcludes()
        Else
            MessageBox.Show("This cookie already exists in your exclusion list.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub lvExcludes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvExcludes.SelectedIndexChanged
        'check if we are loaded yet and enable delete
        If isLoaded = False Then
            Exit Sub
        End If
        ' Delete is enabled only while something is selected.
        btnDelete.Enabled = (lvExcludes.SelectedItems.Count > 0)

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        'Delete cookie from excludes db and add back to existing listview
        Dim msg As New DialogResult
        msg = MessageBox.Show("You have picked to delete the selected cookie from your exclusion list." & vbCrLf & "Click the Yes to continue and delete; click no to cancel.", "CalsaRel BOSS Professional", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If msg = Windows.Forms.DialogResult.Yes Then
            table.Open()
            table.ActiveIndex = "PRIMARY_KEY"
            ' The Tag holds the recid set in LoadExcludes, and CInt turns it into the number used
            ' in the filter.
            table.SetFilter("recid = " & CInt(lvExcludes.FocusedItem.Tag) & "")

            ' The row is deleted only when exactly one row matches. With no match the table is
            ' left alone, but the lists below are still updated.
            If table.RowCount = 1 Then
                table.DeleteCurrentRow()
            End If

            table.Close()
            '>>>  update listviews
            Dim li As New ListViewItem
            ' The text is copied before the focused item is removed from lvExcludes.
            li.Text = lvExcludes.FocusedItem.Text
            lvExisting.Items.Add(li)
            lvExcludes.Items.Remove(lvExcludes.FocusedItem)
            btnDelete.Enabled = False
            MessageBox.Show("Selected cookie removed from your exclusion list.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub CookieExclusionForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Releases the table and the database connection opened in Load.
        table.Close()
        db.Close()
    End Sub
End Class
