' Shows one group of network protocol statistics (IP, TCP, UDP or ICMP) in a grid, picked with the
' cboStat combo box, and exports that grid to files. On load, BuildTable creates one three-column
' DataTable that every loader reuses, so it must run before any loader touches the table field.
' Clicking btnLog first relabels and shows or hides the grid columns through BuildListview, then
' runs the loader that matches the same combo index. Each loader clears the shared table, unbinds
' the grid, refreshes a NetStat object through Update, and on success adds one row per statistic
' and rebinds the grid through a new DataView. The toolbar and popup menu handlers export whatever
' gvItems currently shows.
Imports BossMisc
Imports BOSS
Imports NetStat
Imports LabelGradient.LabelGradient
Imports System.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Partial Public Class NetworkStatsForm
    ''' <summary>
    ''' InitializeComponent sets up the designer half of this partial class. The Load handler and
    ''' the click handlers use controls such as cboStat, gvItems and grdItems, so they expect this
    ''' constructor to have run first.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#Region "Form"
    ''' <summary>
    ''' Returns a constant title. The loaders also use it as the caption of their error message
    ''' boxes.
    ''' </summary>
    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "NetStat Information"
        End Get
    End Property
    ''' <summary>
    ''' Overrides a base-class property with a constant identifier string, returned unchanged.
    ''' </summary>
    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property
    ''' <summary>
    ''' Returns a constant section name, "Network".
    ''' </summary>
    Public Overrides ReadOnly Property Section() As String
        Get
            Return "Network"
        End Get
    End Property
    ''' <summary>
    ''' Called once from the Load handler, after BuildTable.
    ''' </summary>
    Private Sub LoadHelp()
    End Sub
#End Region
#Region "Form Load"
    ''' <summary>
    ''' This one table is shared by all four loaders. It stays Nothing until BuildTable runs in the
    ''' Load handler. Each loader empties and refills it rather than creating a new one.
    ''' </summary>
    Dim table As DataTable
    ''' <summary>
    ''' Builds three columns named colOne, colTwo and colThree with no DataType set, so each holds
    ''' strings. BuildListview looks up grid columns by these same names, so renaming a column here
    ''' means changing the matching gvItems.Columns lookups too.
    ''' </summary>
    Private Sub BuildTable()
        table = New DataTable

        Dim tColumn As System.Data.DataColumn
        tColumn = New System.Data.DataColumn
        tColumn.ColumnName = "colOne"
        table.Columns.Add(tColumn)

        tColumn = New System.Data.DataColumn
        tColumn.ColumnName = "colTwo"
        table.Columns.Add(tColumn)

        tColumn = New System.Data.DataColumn
        tColumn.ColumnName = "colThree"
        table.Columns.Add(tColumn)
    End Sub
    ''' <summary>
    ''' Becomes True only at the end of the Load handler, once the table exists and the first combo
    ''' entry is selected.
    ''' </summary>
    Dim isLoaded As Boolean = False
    Private Sub NetworkStatsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The table must exist before anything can fill it, so BuildTable runs first.
        BuildTable()
        LoadHelp()
        ' Selects the first entry, which BuildListview and btnLog_Click both map to IP. Setting
        ' index 0 on a ComboBox with no items throws, so the designer list must not be empty.
        cboStat.SelectedIndex = 0

        isLoaded = True
    End Sub
#End Region
#Region "Methods"
    ''' <summary>
    ''' Sets the grid captions for the group chosen in cboStat. A VisibleIndex of -1 hides colThree
    ''' for the single-value groups, and only ICMP shows it as an in/out pair. Every case sets
    ''' colThree's visibility itself, so going from ICMP back to TCP hides the column again. An
    ''' index outside 0–3 matches no case and leaves the previous captions in place.
    ''' </summary>
    Private Sub BuildListview()
        Select Case cboStat.SelectedIndex
            Case 0 'IP
                gvItems.Columns("colOne").Caption = "IP Parameter"
                gvItems.Columns("colTwo").Caption = "Value"
                gvItems.Columns("colThree").VisibleIndex = -1
            Case 1
                gvItems.Columns("colOne").Caption = "TCP Parameter"
                gvItems.Columns("colTwo").Caption = "Value"
                gvItems.Columns("colThree").VisibleIndex = -1
            Case 2
                gvItems.Columns("colOne").Caption = "UDP Parameter"
                gvItems.Columns("colTwo").Caption = "Value"
                gvItems.Columns("colThree").VisibleIndex = -1
            Case 3
                gvItems.Columns("colOne").Caption = "ICMP Parameter"
                gvItems.Columns("colTwo").Caption = "IN Value"
                gvItems.Columns("colThree").Caption = "OUT Value"
                ' Visible index 2 places the column third, after the parameter and IN columns.
                gvItems.Columns("colThree").VisibleIndex = 2
        End Select
    End Sub
    ''' <summary>
    ''' The columns are relabelled before any data is loaded, so the captions already fit when the
    ''' grid is rebound. This Select Case and the one in BuildListview must keep the same mapping: 0
    ''' IP, 1 TCP, 2 UDP, 3 ICMP.
    ''' </summary>
    Private Sub btnLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLog.Click
        BuildListview()

        Select Case cboStat.SelectedIndex
            Case 0
                LoadIP()
            Case 1
                LoadTCP()
            Case 2
                LoadUDP()
            Case 3
                LoadICMP()
        End Select
    End Sub
#End Region
#Region "Netstats"
    ''' <summary>
    ''' Each call creates a new IP object. The rows are cleared and the grid is unbound before
    ''' Update runs, so an old group's rows are never shown under new captions. If Update returns
    ''' False, the method ends quietly and the grid stays empty.
    ''' </summary>
    Private Sub LoadIP()
        Dim ipObj As IP
        ipObj = New IP
        table.Rows.Clear()
        grdItems.DataSource = Nothing
        ' Rows are built only when Update reports success. Anything thrown while reading values is
        ' caught below.
        If ipObj.Update(True) Then
            Try
                Dim tView As DataView
                Dim tRow As DataRow
                Dim sVal As String
                ' Every row follows the same pattern: NewRow takes the table's three-column
                ' layout, the label and value are filled in, then the row is added. colThree gets
                ' an empty string because only ICMP uses it.
                tRow = table.NewRow
                tRow("colOne") = "Interfaces"
                tRow("colTwo") = ipObj.Interfaces.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "IP Address"
                tRow("colTwo") = ipObj.Addresses.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Routes"
                tRow("colTwo") = ipObj.Routes.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                ' Only a value of exactly 1 shows "Yes". Any other value, such as 0 or 2, shows
                ' "No".
                If ipObj.IPForwarding = 1 Then
                    sVal = "Yes"
                Else
                    sVal = "No"
                End If
                tRow = table.NewRow
                tRow("colOne") = "IP Forwarding"
                tRow("colTwo") = sVal
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Default TTL"
                tRow("colTwo") = ipObj.DefaultTTL.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Datagrams Received"
                tRow("colTwo") = ipObj.InReceives.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Header Errors"
                tRow("colTwo") = ipObj.InHeadersErrors.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Datagrams Forwarded"
                tRow("colTwo") = ipObj.DatagramsForwarded.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Unknown Protocols"
                tRow("colTwo") = ipObj.UnknownProtocolsReceived.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Received Datagrams Discarded"
                tRow("colTwo") = ipObj.InDiscards.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Received Datagrams Delivered"
                tRow("colTwo") = ipObj.InDelivers.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Output Requests"
                tRow("colTwo") = ipObj.OutRequests.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Routing Discards"
                tRow("colTwo") = ipObj.RoutingDiscards.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Out - Discards"
                tRow("colTwo") = ipObj.OutDiscards.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "No Routes"
                tRow("colTwo") = ipObj.OutNoRoutes.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Reassembly Time-out"
                tRow("colTwo") = ipObj.ReassemblyTimeout.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Reassembly Required"
                tRow("colTwo") = ipObj.ReassemblyRequired.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Reassembly Success"
                tRow("colTwo") = ipObj.ReassemblySuccess.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Frag Success"
                tRow("colTwo") = ipObj.FragSuccess.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Frag Failures"
                tRow("colTwo") = ipObj.FragFailures.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Frags Created"
                tRow("colTwo") = ipObj.FragsCreated.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                ' A new DataView over the refilled table is assigned to the grid, which makes the
                ' grid show the rows again after it was unbound at the top.
                tView = New DataView(table)
                grdItems.DataSource = tView

            Catch ex As System.Exception
                ' If an exception occurs partway through, the rows already added stay in the
                ' table. The grid remains unbound because the rebinding step above is never
                ' reached, and the message box shows the error text under Heading.
                System.Windows.Forms.MessageBox.Show(ex.Message, Heading)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Works the same way as LoadIP: new TCP object, cleared table, unbound grid, Update(True),
    ''' then one row per statistic. The grid is rebound only after every row is added.
    ''' </summary>
    Private Sub LoadTCP()
        Dim tcpObj As TCP
        tcpObj = New TCP
        table.Rows.Clear()
        grdItems.DataSource = Nothing
        If tcpObj.Update(True) Then
            Try
                Dim tView As DataView
                Dim tRow As DataRow
                Dim sVal As String
                tRow = table.NewRow
                tRow("colOne") = "Time-out Algorithm"
                ' RTO is assigned without ToString, unlike the other rows. It is stored through
                ' the column's string type.
                tRow("colTwo") = tcpObj.RTO
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Min. Retransmission Time-out"
                tRow("colTwo") = tcpObj.MinimumTimeout.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Max. Retransmission Time-out"
                tRow("colTwo") = tcpObj.MaximumTimeout.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                ' A MaximumConnections of -1 shows "Variable". Any other value appears as its
                ' number, so 100 shows "100".
                If tcpObj.MaximumConnections = -1 Then
                    sVal = "Variable"
                Else
                    sVal = tcpObj.MaximumConnections.ToString
                End If
                tRow = table.NewRow
                tRow("colOne") = "Maximum Connections"
                tRow("colTwo") = sVal
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Active Opens"
                tRow("colTwo") = tcpObj.ActiveOpens.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Passive Opens"
                tRow("colTwo") = tcpObj.PassiveOpens.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Failed Connection Reset"
                tRow("colTwo") = tcpObj.AttempFails.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Established Connection Reset"
                tRow("colTwo") = tcpObj.ConnectionResets.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Current Connection Count"
                tRow("colTwo") = tcpObj.ConnectionCount.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Segments Received"
                tRow("colTwo") = tcpObj.SegmentsIn.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Segments Sent"
                tRow("colTwo") = tcpObj.SegmentsOut.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Retransmitted Segments"
                tRow("colTwo") = tcpObj.RetransmittedSegments.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)


                tRow = table.NewRow
                tRow("colOne") = "Segments Sent With Reset Flag Set"
                tRow("colTwo") = tcpObj.SegmentsOutReset.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Cumulative Connections"
                tRow("colTwo") = tcpObj.CumulativeConnections.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Errors"
                tRow("colTwo") = tcpObj.ErrorsIn.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tView = New DataView(table)
                grdItems.DataSource = tView

            Catch ex As System.Exception
                System.Windows.Forms.MessageBox.Show(ex.Message, Heading)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Same clear, refresh and rebind pattern as the other loaders, but Update is called with no
    ''' argument. Five rows are produced.
    ''' </summary>
    Private Sub LoadUDP()
        Dim udpObj As UDP
        udpObj = New UDP
        table.Rows.Clear()
        grdItems.DataSource = Nothing
        If udpObj.Update() Then
            Try
                Dim tView As DataView
                Dim tRow As DataRow
                Dim sVal As String
                tRow = table.NewRow
                tRow("colOne") = "Datagrams In"
                tRow("colTwo") = udpObj.InDatagrams.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Datagrams Out"
                tRow("colTwo") = udpObj.OutDatagrams.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Errors In"
                tRow("colTwo") = udpObj.Errors.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Errors - No Port"
                tRow("colTwo") = udpObj.NoPorts.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Entries in UDP Listener Table"
                tRow("colTwo") = udpObj.NumAddresses.ToString
                tRow("colThree") = ""
                table.Rows.Add(tRow)

                tView = New DataView(table)
                grdItems.DataSource = tView

            Catch ex As System.Exception
                System.Windows.Forms.MessageBox.Show(ex.Message, Heading)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' The only loader that fills colThree. Each statistic is read twice: with False for colTwo,
    ''' captioned "IN Value" by BuildListview, and with True for colThree, captioned "OUT Value".
    ''' Update is called with no argument.
    ''' </summary>
    Private Sub LoadICMP()
        Dim icmpObj As ICMP
        icmpObj = New ICMP
        table.Rows.Clear()
        grdItems.DataSource = Nothing
        If icmpObj.Update() Then
            Try
                Dim tView As DataView
                Dim tRow As DataRow
                Dim sVal As String
                tRow = table.NewRow
                tRow("colOne") = "Messages"
                ' As an example, if Messages(False) gives 12 and Messages(True) gives 7, this row
                ' shows Messages | 12 | 7.
                tRow("colTwo") = icmpObj.Messages(False).ToString
                tRow("colThree") = icmpObj.Messages(True).ToString
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Erros"
                tRow("colTwo") = icmpObj.Errors(False).ToString
                tRow("colThree") = icmpObj.Errors(True).ToString
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Destination Unreachable"
                tRow("colTwo") = icmpObj.DestinationUnreachables(False).ToString
                tRow("colThree") = icmpObj.DestinationUnreachables(True).ToString
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Time Exceeds"
                tRow("colTwo") = icmpObj.TimeExceeds(False).ToString
                tRow("colThree") = icmpObj.TimeExceeds(True).ToString
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Parameter Problems"
                tRow("colTwo") = icmpObj.ParameterProblems(False).ToString
                tRow("colThree") = icmpObj.ParameterProblems(True).ToString
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Source Quenches"
                tRow("colTwo") = icmpObj.SourceQuenches(False).ToString
                tRow("colThree") = icmpObj.SourceQuenches(True).ToString
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Redirects"
                tRow("colTwo") = icmpObj.Redirects(False).ToString
                tRow("colThree") = icmpObj.Redirects(True).ToString
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Echos"
                tRow("colTwo") = icmpObj.Echos(False).ToString
                tRow("colThree") = icmpObj.Echos(True).ToString
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Echo Replies"
                tRow("colTwo") = icmpObj.EchoReplies(False).ToString
                tRow("colThree") = icmpObj.EchoReplies(True).ToString
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Timestamps"
                tRow("colTwo") = icmpObj.Timestamps(False).ToString
                tRow("colThree") = icmpObj.Timestamps(True).ToString
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Timestamp Replies"
                tRow("colTwo") = icmpObj.TimestampReplies(False).ToString
                tRow("colThree") = icmpObj.TimestampReplies(True).ToString
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Address Masks"
                tRow("colTwo") = icmpObj.AddressMasks(False).ToString
                tRow("colThree") = icmpObj.AddressMasks(True).ToString
                table.Rows.Add(tRow)

                tRow = table.NewRow
                tRow("colOne") = "Address Mask Replies"
                tRow("colTwo") = icmpObj.AddressMaskReplies(False).ToString
                tRow("colThree") = icmpObj.AddressMaskReplies(True).ToString
                table.Rows.Add(tRow)

                tView = New DataView(table)
                grdItems.DataSource = tView

            Catch ex As System.Exception
                System.Windows.Forms.MessageBox.Show(ex.Message, Heading)
            End Try
        End If

    End Sub
#End Region

#Region "Toolbar"
    ''' <summary>
    ''' Handles both the toolbar button and the popup menu item. The user picks a target path; an
    ''' empty result ends the handler without exporting. Otherwise gvItems, not the DataTable, is
    ''' exported through the .xls provider, so the output follows the grid view, and the written
    ''' file is then opened.
    ''' </summary>
    Private Sub tbExcel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbExcel.ItemClick, pmiExcel.ItemClick
        Dim sFile As String = BOSS.BossFunctions.ShowSaveFileDialog("Microsoft Excel Document", "Microsoft Excel|*.xls")
        If sFile = "" Then Exit Sub

        BOSS.BossFunctions.ExportTo(gvItems, New DevExpress.XtraExport.ExportXlsProvider(sFile))
        BOSS.BossFunctions.OpenFile(sFile)
    End Sub
    ''' <summary>
    ''' Handles the HTML toolbar and popup items the same way as the Excel export. Only the dialog
    ''' filter and the export provider differ.
    ''' </summary>
    Private Sub tbHtml_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbHtml.ItemClick, pmiHtml.ItemClick
        Dim sFile As String = BOSS.BossFunctions.ShowSaveFileDialog("HTML Document", "HTML Documents|*.html")
        If sFile = "" Then Exit Sub

        BOSS.BossFunctions.ExportTo(gvItems, New DevExpress.XtraExport.ExportHtmlProvider(sFile))
        BOSS.BossFunctions.OpenFile(sFile)
    End Sub
    ''' <summary>
    ''' Handles the plain-text toolbar and popup items using the same steps: choose a path, stop on
    ''' an empty result, export gvItems, then open the file.
    ''' </summary>
    Private Sub tbText_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbText.ItemClick, pmiText.ItemClick
        Dim sFile As String = BOSS.BossFunctions.ShowSaveFileDialog("Text Document", "Text Files|*.txt")
        If sFile = "" Then Exit Sub

        BOSS.BossFunctions.ExportTo(gvItems, New DevExpress.XtraExport.ExportTxtProvider(sFile))
        BOSS.BossFunctions.OpenFile(sFile)
    End Sub
    ''' <summary>
    ''' Handles the XML toolbar and popup items, using the same dialog, export and open sequence as
    ''' the other three handlers, with the XML provider.
    ''' </summary>
    Private Sub tbXml_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbXml.ItemClick, pmiXml.ItemClick
        Dim sFile As String = BOSS.BossFunctions.ShowSaveFileDialog("XML Document", "XML Documents|*.xml")
        If sFile = "" Then Exit Sub

        BOSS.BossFunctions.ExportTo(gvItems, New DevExpress.XtraExport.ExportXmlProvider(sFile))
        BOSS.BossFunctions.OpenFile(sFile)
    End Sub
#End Region
End Class
