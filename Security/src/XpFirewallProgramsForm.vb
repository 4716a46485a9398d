' Lists the programs the Windows Firewall allows, shows file details for the focused one, and lets
' the user add an executable or remove checked entries. On load the form creates an
' XpFirewallClass and fills lvExclude through LoadPrograms. Only then does it set isLoaded, which
' the selection and check handlers test before using the firewall object. Each list item keeps the
' program's path in its Tag, which the detail view reads and which goes with the item to
' RemoveApplication. A successful add and every removal reload the whole list from the firewall
' rather than editing it in place.
Imports System.IO
Imports System.Diagnostics.FileVersionInfo
Imports SysIconList.Icons
Imports Boss
Imports DevExpress.XtraEditors
Imports Security.XpFirewall

Partial Public Class XpFirewallProgramsForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " BossMisc.PluginForm Members"

    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Windows Firewall Program List"
        End Get
    End Property

    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property

    Public Overrides ReadOnly Property Section() As String
        Get
            Return "Security"
        End Get
    End Property

#End Region

#Region " Member Data "

    Dim isLoaded As Boolean = False
    Dim lFirewall As XpFirewallClass = Nothing
    Private imgListDocs As SysIconList.Icons.SysIconList

#End Region

#Region " Form Load  "

    Private Sub LoadHelp()
    End Sub

    Private Sub XpFirewallProgramsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Refresh()
        LoadHelp()

        imgListDocs = New SysIconList.Icons.SysIconList(SysIconList.Icons.SystemImageListSize.SmallIcons)

        ' The image list must be attached before LoadPrograms runs, since the ImageIndex values it
        ' assigns are indices into this list.
        SystemImageListHelper.SetListViewImageList(lvExclude, imgListDocs, False)

        ' Create the Windows Firewall Object
        Try
            ' Create the Windows Firewall Object
            lFirewall = New XpFirewallClass

            LoadPrograms()

            ' LoadPrograms catches its own exceptions, so a partly loaded list still reaches this
            ' line and enables the handlers.
            Me.isLoaded = True
        Catch ex As System.Exception
            MessageBox.Show("The Windows Firewall does not appear to be supported on this computer.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
            btnAdd.Enabled = False
            btnDelete.Enabled = False
            lvExclude.Enabled = False
            lvInfo.Enabled = False
        End Try
    End Sub

#End Region

#Region " Member Functions "

    ''' <summary>
    ''' Rebuilds both lists from the firewall's current allowed programs. Only entries with a
    ''' non-empty name are added and counted. For example, five returned entries with one unnamed
    ''' gives "Number of programs: 4".
    ''' </summary>
    Private Sub LoadPrograms()
        lvInfo.Items.Clear()
        Try
            Dim théApp As XpFirewallClass.structActiveApp
            Dim théItem As ListViewItem
            Dim i As Integer
            lvExclude.Items.Clear()

            ' A Nothing result is treated as an empty list. The detail list was already cleared
            ' above, so no stale details remain.
            Dim theList As ArrayList = lFirewall.GetAllowedPrograms()
            If theList Is Nothing Then
                lNumber.Text = "Number of programs: 0"
                Exit Sub
            End If

            For Each théApp In theList
                If théApp.AppName <> "" And théApp.AppName <> String.Empty And Not (théApp.AppName Is Nothing) Then
                    théItem = New ListViewItem
                    théItem.ImageIndex = imgListDocs.IconIndex(théApp.AppLocation)
                    théItem.Text = théApp.AppName
                    ' The path kept in Tag is what the detail view checks with File.Exists and
                    ' reads file information from.
                    théItem.Tag = théApp.AppLocation
                    lvExclude.Items.Add(théItem)
                    i += 1
                End If
            Next
            lNumber.Text = "Number of programs: " & i.ToString
        Catch ex As System.Exception
            ' After a failure part-way through, this count covers only the items added before the
            ' exception.
            lNumber.Text = "Number of programs: " & lvExclude.Items.Count.ToString
            MessageBox.Show("The program list could not be loaded completely." & vbCrLf & ex.Message, "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#End Region

#Region " ListView Items Actions "

    Private Sub lvExclude_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvExclude.SelectedIndexChanged
        ' Stays False when creating the firewall object throws, so no handler reaches
        ' lFirewall in that case. A selection made without focus (a box drawn with the mouse
        ' after the list was reloaded) has no focused item to show.
        If isLoaded = False Or lvExclude.FocusedItem Is Nothing Then
            Exit Sub
        End If

        ' Shows path, name, size, last access date, company and version when the file exists. A
        ' missing file instead leads to an offer to remove its firewall entry.
        lvInfo.Items.Clear()

        ' Collect the file information and display it
        If File.Exists(lvExclude.FocusedItem.Tag) Then
            Dim fi As FileInfo
            fi = New FileInfo(lvExclude.FocusedItem.Tag)
            Dim fv As FileVersionInfo
            fv = GetVersionInfo(lvExclude.FocusedItem.Tag)

            Dim lI As ListViewItem
            lI = New ListViewItem

            lI.Text = "Path: "
            lI.SubItems.Add(lvExclude.FocusedItem.Tag)
            lvInfo.Items.Add(lI)

            lI = New ListViewItem
            lI.Text = "Filename: "
            lI.SubItems.Add(fi.Name)
            lvInfo.Items.Add(lI)

            lI = New ListViewItem
            lI.Text = "Size: "
            lI.SubItems.Add(BossFunctions.ReturnFormattedSize(fi.Length, False))
            lvInfo.Items.Add(lI)

            lI = New ListViewItem
            lI.Text = "Last Accessed: "
            lI.SubItems.Add(fi.LastAccessTime.ToShortDateString)
            lvInfo.Items.Add(lI)

            lI = New ListViewItem
            lI.Text = "Company: "
            lI.SubItems.Add(fv.CompanyName)
            lvInfo.Items.Add(lI)

            lI = New ListViewItem
            lI.Text = "Version: "
            lI.SubItems.Add(fv.FileVersion)
            lvInfo.Items.Add(lI)
        Else
            '// File Not Found, Ask the user if they'd like to remove it.
            Dim dlg As DialogResult = MessageBox.Show("The file associated with this firewall setting does not exist." & vbCrLf & "Would you like to remove it from the list?", "CalsaRel BOSS Professional", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If dlg = DialogResult.Yes Then
                lFirewall.RemoveApplication(lvExclude.FocusedItem)
                ' Reloading afterwards makes the list show what the firewall now holds, whether or
                ' not the removal succeeded.
                LoadPrograms()
            End If
        End If

    End Sub

    Private Sub lvInfo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvInfo.Resize
        ' The second column takes the remaining width less 25 pixels. For example, a width of 400
        ' with a first column of 120 gives 255.
        lvInfo.Columns(1).Width = (lvInfo.Width - (lvInfo.Columns(0).Width + 25))
    End Sub

    Private Sub lvExclude_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvExclude.ItemCheck
        If isLoaded = False Then
            Exit Sub
        End If

        ' The check state of the item changes only after this event
        Dim checkedCount As Integer = lvExclude.CheckedItems.Count
        ' The pending change is applied to the current count. For example, with 2 items checked
        ' and one going from unchecked to checked, the count becomes 3. Delete is enabled whenever
        ' the result is above zero.
        If e.NewValue = CheckState.Checked And e.CurrentValue <> CheckState.Checked Then
            checkedCount += 1
        ElseIf e.NewValue <> CheckState.Checked And e.CurrentValue = CheckState.Checked Then
            checkedCount -= 1
        End If

        If checkedCount > 0 Then
            btnDelete.Enabled = True
        Else
            btnDelete.Enabled = False
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Starts True and is combined with each result, so a single failed removal makes it False.
        ' The non-short-circuit And still calls RemoveApplication for every checked item.
        Dim RETVAL As Boolean = True

        Dim dlg As DialogResult = MessageBox.Show("You have selected to remove programs from the Windows Firewall." & vbCrLf & "Click the Yes button to continue and remove; click the No button to cancel.", "CalsaRel BOSS Professional", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If dlg = DialogResult.Yes Then
            Dim i As Integer
            ' Only firewall entries are removed inside this loop, not ListView items, so the
            ' indices stay valid until the single reload after it.
            For i = 0 To lvExclude.Items.Count - 1
                If lvExclude.Items.Item(i).Checked = True Then
                    RETVAL = lFirewall.RemoveApplication(lvExclude.Items.Item(i)) And RETVAL
                End If
            Next
            ' The list is reloaded before either message, so after a partial failure it shows
            ' which programs remain.
            LoadPrograms()
            If RETVAL = True Then
                MessageBox.Show("The selected items have been removed.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Some of the selected items could not be removed.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Load the File Open Dialog and locate the Program they're going to List
        Dim fDlg As New OpenFileDialog
        ' Stays False when the dialog is cancelled, so the list is then left as it is.
        Dim RETVAL As Boolean = False

        fDlg.Title = "Locate program."
        fDlg.Filter = "Executables (*.exe)|*.exe"
        fDlg.RestoreDirectory = True

        Dim dlg As DialogResult = fDlg.ShowDialog()
        If dlg = DialogResult.OK Then
            ' The list is reloaded only when the firewall reports that the add succeeded.
            RETVAL = lFirewall.AddApplication(New System.IO.FileInfo(fDlg.FileName))

            If RETVAL = True Then
                LoadPrograms()
            End If
        End If
    End Sub

#End Region

End Class
