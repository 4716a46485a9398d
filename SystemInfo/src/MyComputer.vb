' Shows the local computer's Win32_ComputerSystem WMI data as a single card on a plugin page and
' lets the user export it. On load the form opens a WMI scope on the local machine and builds an
' untyped DataTable. It then fills one row from the query and binds it to the grid through a
' DataView. The isLoaded flag is set only after binding, so the focused-column handler cannot
' overwrite the status text while loading. Focusing a field shows its description in meInfo, and
' four export handlers write the card view to text, HTML, Excel or XML and then open the file.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Interfaces
Imports System.Management
Imports Boss
Imports Microsoft.Win32
Imports System.Data
Imports BossMisc
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraExport

Public Class MyComputer
    Inherits BossMisc.PluginPageForm
    ''' <summary>
    ''' WMI scope for the local root\cimv2 namespace. It is created in the Load handler and must
    ''' exist before LoadInfo runs its query.
    ''' </summary>
    Private info As ManagementScope
    ''' <summary>
    ''' False until LoadInfo has bound the grid. The focus handler ignores events while it is False.
    ''' </summary>
    Private isLoaded As Boolean = False
    ''' <summary>
    ''' Holds at most one row of computer data. BuildTable rebuilds it, and LoadInfo clears and
    ''' refills it.
    ''' </summary>
    Private table As System.Data.DataTable

#Region " Windows Form Designer generated code "

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

    ''' <summary>
    ''' The three overrides below return fixed strings for the heading, identifier and section that
    ''' PluginPageForm declares.
    ''' </summary>
    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "My Computer"
        End Get
    End Property

    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property

    Public Overrides ReadOnly Property Section() As String
        Get
            Return "SystemInfo"
        End Get
    End Property

    Private Sub LoadHelp()

    End Sub

    ''' <summary>
    ''' Creates twelve columns with no DataType set, so each defaults to String and any numeric
    ''' value written later is stored as text. LoadInfo writes by these exact names. A mismatched
    ''' name makes the assignment throw, and the per-property Try swallows that error, leaving the
    ''' field blank.
    ''' </summary>
    Private Sub BuildTable()

        table = New System.Data.DataTable

        Dim c1 As DataColumn = New DataColumn
        c1.ColumnName = "primaryowner"
        table.Columns.Add(c1)

        Dim c2 As DataColumn = New DataColumn
        c2.ColumnName = "username"
        table.Columns.Add(c2)

        Dim c3 As DataColumn = New DataColumn
        c3.ColumnName = "domain"
        table.Columns.Add(c3)

        Dim c4 As DataColumn = New DataColumn
        c4.ColumnName = "workgroup"
        table.Columns.Add(c4)

        Dim c5 As DataColumn = New DataColumn
        c5.ColumnName = "manufacturer"
        table.Columns.Add(c5)

        Dim c6 As DataColumn = New DataColumn
        c6.ColumnName = "model"
        table.Columns.Add(c6)

        Dim c7 As DataColumn = New DataColumn
        c7.ColumnName = "procnumber"
        table.Columns.Add(c7)

        Dim c8 As DataColumn = New DataColumn
        c8.ColumnName = "systype"
        table.Columns.Add(c8)

        Dim c9 As DataColumn = New DataColumn
        c9.ColumnName = "totalphymem"
        table.Columns.Add(c9)

        Dim c10 As DataColumn = New DataColumn
        c10.ColumnName = "autoresetboot"
        table.Columns.Add(c10)

        Dim c11 As DataColumn = New DataColumn
        c11.ColumnName = "daylightsavings"
        table.Columns.Add(c11)

        Dim c12 As DataColumn = New DataColumn
        c12.ColumnName = "startupdelay"
        table.Columns.Add(c12)

    End Sub

    ''' <summary>
    ''' Runs one WMI query and builds a single row from it. The grid is unbound and the table
    ''' emptied first, so a repeated call does not add a second row. Every returned instance writes
    ''' into the same row, so with several instances the last non-null value of each property wins.
    ''' </summary>
    Private Sub LoadInfo()
        Try
            meInfo.Text = ""
            table.Rows.Clear()
            grItems.DataSource = Nothing
            Dim row As DataRow = table.NewRow
            Dim query4 As New ObjectQuery("SELECT * FROM Win32_ComputerSystem")
            ' The Using blocks dispose the searcher and the result collection before the row is
            ' added to the table.
            Using search4 As New ManagementObjectSearcher(info, query4)
            Using info4 As ManagementObjectCollection = search4.Get()
            Dim mo4 As ManagementObject
            For Each mo4 In info4
                cvItems.CardCaptionFormat = "My Computer Information For: " & CStr(mo4("Name"))
                lComputerName.Text = mo4("Name").ToString.Trim
                ' Each property has its own Try and Nothing check. A missing value leaves the
                ' column DBNull, and a failing read or conversion drops only that field, not the
                ' rest.
                Try
                    If mo4("PrimaryOwnerName") IsNot Nothing Then
                        row("primaryowner") = CStr(mo4("PrimaryOwnerName"))
                    End If
                Catch ex As Exception
                End Try
                Try
                    If mo4("UserName") IsNot Nothing Then
                        row("username") = CStr(mo4("UserName"))
                    End If
                Catch ex As Exception
                End Try
                Try
                    If mo4("Domain") IsNot Nothing Then
                        row("domain") = CStr(mo4("Domain"))
                    End If
                Catch ex As Exception
                End Try
                Try
                    If mo4("Workgroup") IsNot Nothing Then
                        row("workgroup") = CStr(mo4("Workgroup"))
                    End If
                Catch ex As Exception
                End Try
                Try
                    If mo4("Manufacturer") IsNot Nothing Then
                        row("manufacturer") = CStr(mo4("Manufacturer"))
                    End If
                Catch ex As Exception
                End Try
                Try
                    If mo4("Model") IsNot Nothing Then
                        row("model") = CStr(mo4("Model"))
                    End If
                Catch ex As Exception
                End Try
                Try
                    If mo4("NumberOfProcessors") IsNot Nothing Then
                        ' Parsed to Long and then stored in a String column, so a value of 4 ends
                        ' up as "4". A non-numeric value throws and the field is skipped.
                        row("procnumber") = Long.Parse(mo4("NumberOfProcessors").ToString)
                    End If
                Catch ex As Exception
                End Try
                Try
                    If mo4("SystemType") IsNot Nothing Then
                        row("systype") = CStr(mo4("SystemType"))
                    End If
                Catch ex As Exception
                End Try

                Try
                    If mo4("TotalPhysicalMemory") IsNot Nothing Then
                        ' Converts the byte count to Long and passes it to ReturnFormattedSize, so
                        ' the column holds display text rather than a number.
                        row("totalphymem") = BossFunctions.ReturnFormattedSize(Long.Parse(mo4("TotalPhysicalMemory").ToString), False)
                    End If
                Catch ex As Exception
                End Try

                Try
                    ' Unlike the other properties, a failure here is reported with the message and
                    ' stack trace. The loop then continues with the remaining properties.
                    If mo4("AutomaticResetBootOption") IsNot Nothing Then
                        row("autoresetboot") = mo4("AutomaticResetBootOption").ToString
                    End If
                Catch ex As Exception
                    MessageBox.Show("An error has occurred while trying to load the WMI information for:" + Chr(13) + Chr(10) +
                        Chr(9) + "My Computer Page - AutomaticResetBootOptions Item" + Chr(13) + Chr(10) +
                        Chr(9) + "Function: LoadInfo" + Chr(13) + Chr(10) +
                        "The actual message is below and you can use Ctrl-C to copy this information to the Clipboard." + Chr(13) + Chr(10) + Chr(13) + Chr(10) +
                        ex.Message + Chr(13) + Chr(10) +
                        ex.StackTrace.ToString, "CalsaRel BOSS Professional - Error Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try

                Try
                    If mo4("EnableDaylightSavingsTime") IsNot Nothing Then
                        row("daylightsavings") = mo4("EnableDaylightSavingsTime").ToString
                    End If
                Catch ex As Exception
                End Try

                Try
                    If mo4("SystemStartupDelay") IsNot Nothing Then
                        row("startupdelay") = mo4("SystemStartupDelay").ToString.Trim
                    End If
                Catch ex As Exception
                End Try
            Next
            End Using
            End Using

            ' Added after the loop even when the query returned no instance, which gives a card
            ' with every field DBNull.
            table.Rows.Add(row)
            Dim vueGroupObjects As New DataView(table)
            grItems.DataSource = vueGroupObjects

        Catch ex As Exception
            ' Lands here on failures outside the per-property blocks, such as the query itself.
            ' The row is then never added and the grid stays unbound.
            MessageBox.Show("An error has occurred while trying to load the WMI information for:" + Chr(13) + Chr(10) +
                Chr(9) + "My Computer Page" + Chr(13) + Chr(10) +
                Chr(9) + "Function: LoadInfo" + Chr(13) + Chr(10) +
                "The actual message is below and you can use Ctrl-C to copy this information to the Clipboard." + Chr(13) + Chr(10) + Chr(13) + Chr(10) +
                ex.Message, "CalsaRel BOSS Professional - Error Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
        End Try
        ' Set even after a failure, so the focus handler still responds.
        isLoaded = True
    End Sub

    Private Sub MyComputer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Default ConnectionOptions connect as the current user.
        info = New ManagementScope("\\localhost\root\cimv2", New ConnectionOptions())
        meInfo.Text = "One moment please - loading available information."
        LoadHelp()
        ' Repaints now so the waiting message is visible before the synchronous WMI query blocks
        ' the UI thread.
        Me.Refresh()
        ' BuildTable must run before LoadInfo, which clears and fills the table.
        BuildTable()
        LoadInfo()
        ' Replaces the text that LoadInfo cleared.
        meInfo.Text = "This page displays various information about your computer." + Chr(13) + Chr(10) + "Click on an item for information about a My Computer item."
        isLoaded = True
    End Sub

    ''' <summary>
    ''' Keeps the single card sized to the whole grid area.
    ''' </summary>
    Private Sub grItems_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles grItems.Resize
        cvItems.DetailHeight = grItems.Height
        cvItems.CardWidth = grItems.Width
    End Sub


    Private Sub cvItems_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles cvItems.FocusedColumnChanged

        ' Ignores focus changes raised while LoadInfo is still binding the grid.
        If isLoaded = False Then Exit Sub

        Dim myCol As DevExpress.XtraGrid.Columns.GridColumn
        myCol = e.FocusedColumn

        ' With no focused column there is no field name to look up.
        If myCol Is Nothing Then
            Exit Sub
        End If

        meInfo.Text = ""
        ' Looks up the help text by the bound field name, for example "totalphymem".
        meInfo.Text = BossWmiInfo.Into(myCol.FieldName)

    End Sub


    ''' <summary>
    ''' Shared by the toolbar button and the popup menu item. An empty path from the save dialog is
    ''' treated as a cancel; otherwise the card view is exported through the text provider and the
    ''' file is opened.
    ''' </summary>
    Private Sub tbText_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbText.ItemClick, pmiText.ItemClick
        Dim strMe As String

        strMe = BossFunctions.ShowSaveFileDialog("Text Document", "Text Files|*.txt")
        If strMe = "" Then
            Exit Sub
        End If
        BossFunctions.ExportTo(Me.cvItems, New DevExpress.XtraExport.ExportTxtProvider(strMe))
        BossFunctions.OpenFile(strMe)

    End Sub

    ''' <summary>
    ''' Same flow as the text export, using the HTML provider.
    ''' </summary>
    Private Sub tbHtml_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbHtml.ItemClick, pmiHtml.ItemClick
        Dim strMe As String

        strMe = BossFunctions.ShowSaveFileDialog("HTML Document", "HTML Documents|*.html")
        If strMe = "" Then
            Exit Sub
        End If
        BossFunctions.ExportTo(Me.cvItems, New DevExpress.XtraExport.ExportHtmlProvider(strMe))
        BossFunctions.OpenFile(strMe)

    End Sub

    ''' <summary>
    ''' Same flow as the text export, using the XLS provider.
    ''' </summary>
    Private Sub tbExcel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbExcel.ItemClick, pmiExcel.ItemClick
        Dim strMe As String

        strMe = BossFunctions.ShowSaveFileDialog("Microsoft Excel Document", "Microsoft Excel|*.xls")
        If strMe = "" Then
            Exit Sub
        End If
        BossFunctions.ExportTo(Me.cvItems, New DevExpress.XtraExport.ExportXlsProvider(strMe))
        BossFunctions.OpenFile(strMe)

    End Sub

    ''' <summary>
    ''' Same flow as the text export, using the XML provider.
    ''' </summary>
    Private Sub tbXml_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbXml.ItemClick, pmiXml.ItemClick
        Dim strMe As String

        strMe = BossFunctions.ShowSaveFileDialog("XML Document", "XML Documents|*.xml")
        If strMe = "" Then
            Exit Sub
        End If
        BossFunctions.ExportTo(Me.cvItems, New DevExpress.XtraExport.ExportXmlProvider(strMe))
        BossFunctions.OpenFile(strMe)

    End Sub

End Class
