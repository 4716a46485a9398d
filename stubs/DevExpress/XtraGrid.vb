' Stand-in for the DevExpress grid (DevExpress.XtraGrid, .Views.Base, .Views.Grid, .Views.Card, .Columns)
' and its export (DevExpress.XtraExport), which cannot be had here. A GridControl is a DataGridView that
' shows the rows of its DataSource through its MainView: a GridView as rows under column headers, a CardView
' as a card for each row (a caption line, then a line for each field: caption and value). Focusing a cell
' focuses its column. Styles and options are kept; fonts and colours, lines, editing and sorting applied.
' The export providers write the view's visible columns and rows as text, HTML, SpreadsheetML or XML.
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraExport
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.Utils

    ''' <summary>A ViewStyle made with a second back colour and a gradient direction (not drawn).</summary>
    Public Class ViewStyleEx
        Inherits ViewStyle

        Public Sub New(ByVal name As String, ByVal parentName As String, ByVal imageName As String, ByVal wordWrap As Boolean, _
                       ByVal drawFocusRect As Boolean, ByVal drawEndEllipsis As Boolean, ByVal hAlignment As HorzAlignment, _
                       ByVal vAlignment As VertAlignment, ByVal image As Image, ByVal backColor As Color, ByVal foreColor As Color, _
                       ByVal backColor2 As Color, ByVal gradientMode As Drawing2D.LinearGradientMode)
            Me.New(name, parentName, Nothing, imageName, wordWrap, drawFocusRect, drawEndEllipsis, hAlignment, vAlignment, image, backColor, foreColor, backColor2, gradientMode)
        End Sub

        Public Sub New(ByVal name As String, ByVal parentName As String, ByVal font As Font, ByVal backColor As Color, _
                       ByVal foreColor As Color, ByVal backColor2 As Color, ByVal gradientMode As Drawing2D.LinearGradientMode)
            Me.New(name, parentName, font, StyleOptions.All, backColor, foreColor, backColor2, gradientMode)
        End Sub

        ''' <summary>
        ''' In this constructor and the next one, backColor2 and gradientMode are never passed on,
        ''' so this stub drops them, while the library's ViewStyleEx keeps them as its BackColor2
        ''' and GradientMode.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal parentName As String, ByVal font As Font, ByVal options As StyleOptions, _
                       ByVal backColor As Color, ByVal foreColor As Color, ByVal backColor2 As Color, ByVal gradientMode As Drawing2D.LinearGradientMode)
            MyBase.New(name, parentName, font, "", options, False, False, False, HorzAlignment.Default, VertAlignment.Default, Nothing, backColor, foreColor)
        End Sub

        Public Sub New(ByVal name As String, ByVal parentName As String, ByVal font As Font, ByVal imageName As String, _
                       ByVal wordWrap As Boolean, ByVal drawFocusRect As Boolean, ByVal drawEndEllipsis As Boolean, _
                       ByVal hAlignment As HorzAlignment, ByVal vAlignment As VertAlignment, ByVal image As Image, _
                       ByVal backColor As Color, ByVal foreColor As Color, ByVal backColor2 As Color, ByVal gradientMode As Drawing2D.LinearGradientMode)
            MyBase.New(name, parentName, font, imageName, StyleOptions.All, wordWrap, drawFocusRect, drawEndEllipsis, hAlignment, vAlignment, image, backColor, foreColor)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid

    Public Class GridNavigator
        Public Name As String
    End Class

    ''' <summary>Named styles of the grid's parts (Row, HeaderPanel, CardCaption, FieldCaption...).</summary>
    Public Class GridStyles
        Inherits Dictionary(Of String, ViewStyle)

        Public Sub AddReplace(ByVal name As String, ByVal style As ViewStyle)
            Me(name) = style
        End Sub

        ''' <summary>Gives the cells the font and colours of the named style, where there is one.</summary>
        Friend Sub ApplyTo(ByVal name As String, ByVal cells As DataGridViewCellStyle)
            If Not ContainsKey(name) Then Return
            Dim s As ViewStyle = Me(name)
            If (s.Options And StyleOptions.UseFont) <> 0 AndAlso s.Font IsNot Nothing Then cells.Font = s.Font
            If (s.Options And StyleOptions.UseBackColor) <> 0 AndAlso Not s.BackColor.IsEmpty Then cells.BackColor = s.BackColor
            If (s.Options And StyleOptions.UseForeColor) <> 0 AndAlso Not s.ForeColor.IsEmpty Then cells.ForeColor = s.ForeColor
        End Sub
    End Class

    ''' <summary>A DataGridView showing its DataSource as its MainView lays it out.</summary>
    Public Class GridControl
        Inherits DataGridView

        Private mMainView As ColumnView
        Private mDataSource As Object
        Public ReadOnly EmbeddedNavigator As New GridNavigator
        Public ReadOnly RepositoryItems As New DevExpress.XtraBars.RepositoryItemCollection
        Public ReadOnly Styles As New GridStyles
        Public MenuManager As Object

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            BackgroundColor = SystemColors.Window
        End Sub

        Public Property MainView() As ColumnView
            Get
                Return mMainView
            End Get
            Set(ByVal value As ColumnView)
                mMainView = value
                If value IsNot Nothing Then value.GridControl = Me
            End Set
        End Property

        ''' <summary>The rows to show (the DataGridView's own DataSource is what the view binds, if anything).</summary>
        Public Shadows Property DataSource() As Object
            Get
                Return mDataSource
            End Get
            Set(ByVal value As Object)
                mDataSource = value
                If mMainView IsNot Nothing Then mMainView.Refresh()
            End Set
        End Property

        Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If mMainView IsNot Nothing Then mMainView.CellFocused(CurrentCell)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    ''' <summary>Column behaviour flags (kept).</summary>
    <Flags()> Public Enum ColumnOptions
        None = 0
    End Enum

    ''' <summary>A column of a view: the data field it shows, its caption and place (-1 hides it).</summary>
    Public Class GridColumn
        Private mCaption As String = ""
        Private mVisibleIndex As Integer = -1
        Friend View As ColumnView
        Public FieldName As String = ""
        Public Name As String
        Public Options As ColumnOptions

        Public Property Caption() As String
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = value
                If View IsNot Nothing Then View.Refresh()
            End Set
        End Property

        Public Property VisibleIndex() As Integer
            Get
                Return mVisibleIndex
            End Get
            Set(ByVal value As Integer)
                mVisibleIndex = value
                If View IsNot Nothing Then View.Refresh()
            End Set
        End Property
    End Class

    Public Class GridColumnCollection
        Inherits ObjectModel.Collection(Of GridColumn)

        Private mView As ColumnView

        Friend Sub New(ByVal view As ColumnView)
            mView = view
        End Sub

        Public Sub AddRange(ByVal columns() As GridColumn)
            For Each c As GridColumn In columns
                Add(c)
            Next
        End Sub

        ''' <summary>The column showing that field; Nothing when there is none.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As GridColumn
            Get
                For Each c As GridColumn In Me
                    If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumn)
            MyBase.InsertItem(index, item)
            item.View = mView
            mView.Refresh()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
    End Enum

    Public Enum ScrollVisibility
        Never
        Auto
        Always
    End Enum

    Public Class FocusedColumnChangedEventArgs
        Inherits EventArgs

        Private mColumn As GridColumn

        ''' <summary>
        ''' Only the newly focused column is carried here, whereas the library's
        ''' FocusedColumnChangedEventArgs also gives the column that lost focus as
        ''' PrevFocusedColumn.
        ''' </summary>
        Public Sub New(ByVal focusedColumn As GridColumn)
            mColumn = focusedColumn
        End Sub

        Public ReadOnly Property FocusedColumn() As GridColumn
            Get
                Return mColumn
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The switches of a view's option groups (OptionsView, OptionsBehavior...), all on at first. The grid
    ''' applies Editable, AllowSort, ShowIndicator, ShowHorzLines, ShowVertLines, ShowLines and
    ''' ShowEmptyFields; the others are kept.
    ''' </summary>
    Public Class ViewOptions
        Public AllowFilter, AllowGroup, AllowSort, AllowZoomDetail, AutoSelectAllInEditor, AutoUpdateTotalSummary, _
               Editable, EnableColumnMenu, EnableFooterMenu, EnableGroupPanelMenu, EnableMasterViewMode, _
               ShowEmptyFields, ShowFilterPanel, ShowGroupPanel, ShowHorzLines, ShowHorzScrollBar, ShowIndicator, _
               ShowLines, ShowVertLines, SmartDetailExpand As Boolean

        Public Sub New()
            For Each f As Reflection.FieldInfo In GetType(ViewOptions).GetFields()
                f.SetValue(Me, True)
            Next
        End Sub
    End Class

    Public Delegate Sub FocusedColumnChangedEventHandler(ByVal sender As Object, ByVal e As FocusedColumnChangedEventArgs)

    ''' <summary>What a grid shows: its columns over the rows of the grid's DataSource.</summary>
    Public MustInherit Class ColumnView
        Inherits Component
        Implements ISupportInitialize

        Private mGrid As GridControl
        Private mFocused As GridColumn
        Private initializing As Boolean
        Public ReadOnly Columns As GridColumnCollection
        Public Name As String
        Public BorderStyle As BorderStyles = BorderStyles.Default
        Public Event FocusedColumnChanged As FocusedColumnChangedEventHandler

        Protected Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Public Property GridControl() As GridControl
            Get
                Return mGrid
            End Get
            Set(ByVal value As GridControl)
                mGrid = value
                Refresh()
            End Set
        End Property

        ''' <summary>Shows the grid's data anew (after a change of data, columns or settings).</summary>
        Friend Sub Refresh()
            If mGrid Is Nothing OrElse initializing Then Return
            mGrid.BorderStyle = If(BorderStyle = BorderStyles.NoBorder, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.FixedSingle)
            DirectCast(mGrid, DataGridView).DataSource = Nothing
            mGrid.Rows.Clear()
            mGrid.Columns.Clear()
            Show(mGrid)
        End Sub

        ''' <summary>Lays the grid's data out in the grid (emptied and unbound).</summary>
        Protected MustOverride Sub Show(ByVal grid As GridControl)

        ''' <summary>The column whose value the cell shows (Nothing for other cells).</summary>
        Protected MustOverride Function ColumnOf(ByVal cell As DataGridViewCell) As GridColumn

        Friend Sub CellFocused(ByVal cell As DataGridViewCell)
            Dim column As GridColumn = If(cell Is Nothing, Nothing, ColumnOf(cell))
            If column Is mFocused Then Return
            mFocused = column
            RaiseEvent FocusedColumnChanged(Me, New FocusedColumnChangedEventArgs(column))
        End Sub

        ''' <summary>The columns shown, in the order of their VisibleIndex.</summary>
        Protected Function VisibleColumns() As List(Of GridColumn)
            Dim shown As New List(Of GridColumn)
            For Each c As GridColumn In Columns
                If c.VisibleIndex >= 0 Then shown.Add(c)
            Next
            shown.Sort(Function(a, b) a.VisibleIndex.CompareTo(b.VisibleIndex))
            Return shown
        End Function

        ''' <summary>The rows of the grid's data source, each as the texts of the visible columns.</summary>
        Protected Function RowTexts() As List(Of String())
            Dim rows As New List(Of String())
            If mGrid Is Nothing OrElse mGrid.DataSource Is Nothing Then Return rows
            Dim list As IList = ListBindingHelper.GetList(mGrid.DataSource)
            Dim fields As PropertyDescriptorCollection = ListBindingHelper.GetListItemProperties(mGrid.DataSource)
            Dim columns As List(Of GridColumn) = VisibleColumns()
            For Each item As Object In list
                Dim texts(columns.Count - 1) As String
                For i As Integer = 0 To columns.Count - 1
                    Dim field As PropertyDescriptor = fields.Find(columns(i).FieldName, True)
                    Dim value As Object = If(field Is Nothing, Nothing, field.GetValue(item))
                    texts(i) = If(value Is Nothing OrElse value Is DBNull.Value, "", value.ToString())
                Next
                rows.Add(texts)
            Next
            Return rows
        End Function

        ''' <summary>Writes the visible columns and the rows through the provider to its file.</summary>
        Public Sub ExportTo(ByVal provider As ExportProvider)
            provider.Write(VisibleColumns(), RowTexts())
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
            Refresh()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum DrawFocusRectStyle
        CellFocus
        RowFocus
    End Enum

    ''' <summary>Rows under column headers; the DataGridView is bound to the data source.</summary>
    Public Class GridView
        Inherits ColumnView

        Public FocusRectStyle As DrawFocusRectStyle
        Public ReadOnly OptionsBehavior As New ViewOptions
        Public ReadOnly OptionsCustomization As New ViewOptions
        Public ReadOnly OptionsDetail As New ViewOptions
        Public ReadOnly OptionsMenu As New ViewOptions
        Public ReadOnly OptionsView As New ViewOptions

        Protected Overrides Sub Show(ByVal grid As GridControl)
            grid.AutoGenerateColumns = False
            grid.ColumnHeadersVisible = True
            grid.RowHeadersVisible = OptionsView.ShowIndicator
            grid.ReadOnly = Not OptionsBehavior.Editable
            grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            If OptionsView.ShowHorzLines AndAlso OptionsView.ShowVertLines Then
                grid.CellBorderStyle = DataGridViewCellBorderStyle.Single
            ElseIf OptionsView.ShowHorzLines Then
                grid.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
            ElseIf OptionsView.ShowVertLines Then
                grid.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical
            Else
                grid.CellBorderStyle = DataGridViewCellBorderStyle.None
            End If
            grid.Styles.ApplyTo("Row", grid.DefaultCellStyle)
            grid.Styles.ApplyTo("HeaderPanel", grid.ColumnHeadersDefaultCellStyle)
            For Each c As GridColumn In VisibleColumns()
                Dim col As New DataGridViewTextBoxColumn
                col.DataPropertyName = c.FieldName
                col.HeaderText = c.Caption
                col.Tag = c
                col.SortMode = If(OptionsCustomization.AllowSort, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
                grid.Columns.Add(col)
            Next
            DirectCast(grid, DataGridView).DataSource = grid.DataSource
        End Sub

        Protected Overrides Function ColumnOf(ByVal cell As DataGridViewCell) As GridColumn
            Return TryCast(cell.OwningColumn.Tag, GridColumn)
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Card

    ''' <summary>
    ''' A card for each row: a line with CardCaptionFormat, then a line for each visible field (an empty one
    ''' only with ShowEmptyFields), its caption beside its value. Size and scrolling settings are kept.
    ''' </summary>
    Public Class CardView
        Inherits ColumnView

        Public CardCaptionFormat As String = ""
        Public CardInterval As Integer
        Public CardWidth As Integer
        Public DetailHeight As Integer
        Public FocusedCardTopFieldIndex As Integer
        Public MaximumCardColumns As Integer
        Public MaximumCardRows As Integer
        Public ShowButtonMode As ShowButtonModeEnum
        Public VertScrollVisibility As ScrollVisibility
        Public ReadOnly OptionsView As New ViewOptions

        Protected Overrides Sub Show(ByVal grid As GridControl)
            grid.ColumnHeadersVisible = False
            grid.RowHeadersVisible = False
            grid.ReadOnly = True
            grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            grid.CellBorderStyle = If(OptionsView.ShowLines, DataGridViewCellBorderStyle.SingleHorizontal, DataGridViewCellBorderStyle.None)
            grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            grid.Columns.Add("caption", "")
            grid.Columns.Add("value", "")
            grid.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            grid.Styles.ApplyTo("FieldCaption", grid.Columns(0).DefaultCellStyle)
            grid.Styles.ApplyTo("FieldValue", grid.Columns(1).DefaultCellStyle)
            Dim columns As List(Of GridColumn) = VisibleColumns()
            Dim captionWidth As Integer = 0
            For Each texts() As String In RowTexts()
                ' The caption line shows CardCaptionFormat exactly as written, with no placeholder
                ' filled in, unlike the library, which formats it with the card's record number
                ' and field values.
                Dim caption As DataGridViewRow = grid.Rows(grid.Rows.Add("", CardCaptionFormat))
                grid.Styles.ApplyTo("CardCaption", caption.DefaultCellStyle)
                caption.Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                For i As Integer = 0 To columns.Count - 1
                    If texts(i) = "" AndAlso Not OptionsView.ShowEmptyFields Then Continue For
                    grid.Rows(grid.Rows.Add(columns(i).Caption, texts(i))).Tag = columns(i)
                    captionWidth = Math.Max(captionWidth, TextRenderer.MeasureText(columns(i).Caption, grid.Columns(0).DefaultCellStyle.Font).Width + 12)
                Next
            Next
            If captionWidth > 0 Then grid.Columns(0).Width = captionWidth
        End Sub

        Protected Overrides Function ColumnOf(ByVal cell As DataGridViewCell) As GridColumn
            Return TryCast(cell.OwningRow.Tag, GridColumn)
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraExport

    ''' <summary>Writes a view's columns and rows to the file it was made for.</summary>
    Public MustInherit Class ExportProvider
        Protected ReadOnly FileName As String

        Protected Sub New(ByVal fileName As String)
            Me.FileName = fileName
        End Sub

        Friend MustOverride Sub Write(ByVal columns As List(Of GridColumn), ByVal rows As List(Of String()))

        ''' <summary>A line of the columns' captions followed by the rows.</summary>
        Protected Shared Function CaptionsAndRows(ByVal columns As List(Of GridColumn), ByVal rows As List(Of String())) As List(Of String())
            Dim lines As New List(Of String()) From {columns.ConvertAll(Function(c) c.Caption).ToArray()}
            lines.AddRange(rows)
            Return lines
        End Function

        Protected Shared Function XmlTo(ByVal fileName As String) As XmlWriter
            Dim settings As New XmlWriterSettings
            settings.Indent = True
            Return XmlWriter.Create(fileName, settings)
        End Function
    End Class

    ''' <summary>A text table: the captions, then the rows, in columns padded to their widest text.</summary>
    Public Class ExportTxtProvider
        Inherits ExportProvider

        Public Sub New(ByVal fileName As String)
            MyBase.New(fileName)
        End Sub

        Friend Overrides Sub Write(ByVal columns As List(Of GridColumn), ByVal rows As List(Of String()))
            Dim lines As List(Of String()) = CaptionsAndRows(columns, rows)
            Dim widths(columns.Count - 1) As Integer
            For Each line() As String In lines
                For i As Integer = 0 To line.Length - 1
                    widths(i) = Math.Max(widths(i), line(i).Length)
                Next
            Next
            Using w As New StreamWriter(FileName)
                For Each line() As String In lines
                    Dim text As String = ""
                    For i As Integer = 0 To line.Length - 1
                        text &= line(i).PadRight(widths(i) + 2)
                    Next
                    w.WriteLine(text.TrimEnd())
                Next
            End Using
        End Sub
    End Class

    ''' <summary>An HTML page holding a table: a header row of captions, then the rows.</summary>
    Public Class ExportHtmlProvider
        Inherits ExportProvider

        Public Sub New(ByVal fileName As String)
            MyBase.New(fileName)
        End Sub

        Friend Overrides Sub Write(ByVal columns As List(Of GridColumn), ByVal rows As List(Of String()))
            Using w As New StreamWriter(FileName)
                w.WriteLine("<html><head><meta charset=""utf-8""></head><body><table border=""1"">")
                w.Write("<tr>")
                For Each c As GridColumn In columns
                    w.Write("<th>" & Net.WebUtility.HtmlEncode(c.Caption) & "</th>")
                Next
                w.WriteLine("</tr>")
                For Each row() As String In rows
                    w.Write("<tr>")
                    For Each text As String In row
                        w.Write("<td>" & Net.WebUtility.HtmlEncode(text) & "</td>")
                    Next
                    w.WriteLine("</tr>")
                Next
                w.WriteLine("</table></body></html>")
            End Using
        End Sub
    End Class

    ''' <summary>An Excel workbook (SpreadsheetML): one sheet, the captions in its first row, then the rows.</summary>
    Public Class ExportXlsProvider
        Inherits ExportProvider

        Private Const Ss As String = "urn:schemas-microsoft-com:office:spreadsheet"

        Public Sub New(ByVal fileName As String)
            MyBase.New(fileName)
        End Sub

        ''' <summary>
        ''' This writes SpreadsheetML text, whereas the library's ExportXlsProvider writes a binary
        ''' Excel workbook.
        ''' </summary>
        Friend Overrides Sub Write(ByVal columns As List(Of GridColumn), ByVal rows As List(Of String()))
            Dim lines As List(Of String()) = CaptionsAndRows(columns, rows)
            Using w As XmlWriter = XmlTo(FileName)
                w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("Workbook", Ss)
                w.WriteAttributeString("xmlns", "ss", Nothing, Ss)
                w.WriteStartElement("Worksheet", Ss)
                w.WriteAttributeString("Name", Ss, "Sheet1")
                w.WriteStartElement("Table", Ss)
                For Each line() As String In lines
                    w.WriteStartElement("Row", Ss)
                    For Each text As String In line
                        w.WriteStartElement("Cell", Ss)
                        w.WriteStartElement("Data", Ss)
                        w.WriteAttributeString("Type", Ss, "String")
                        w.WriteString(text)
                        w.WriteEndElement()
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                Next
                w.WriteEndDocument()
            End Using
        End Sub
    End Class

    ''' <summary>An XML document: a Row element for each row, holding an element for each field (its caption as an attribute).</summary>
    Public Class ExportXmlProvider
        Inherits ExportProvider

        Public Sub New(ByVal fileName As String)
            MyBase.New(fileName)
        End Sub

        Friend Overrides Sub Write(ByVal columns As List(Of GridColumn), ByVal rows As List(Of String()))
            Using w As XmlWriter = XmlTo(FileName)
                w.WriteStartElement("Rows")
                For Each row() As String In rows
                    w.WriteStartElement("Row")
                    For i As Integer = 0 To columns.Count - 1
                        w.WriteStartElement(XmlConvert.EncodeLocalName(columns(i).FieldName))
                        w.WriteAttributeString("Caption", columns(i).Caption)
                        w.WriteString(row(i))
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                Next
                w.WriteEndDocument()
            End Using
        End Sub
    End Class

End Namespace
