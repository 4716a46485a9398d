Imports System.IO
Imports System.Reflection
Imports System.Xml.Linq

''' <summary>System Information: the My Computer page (its card, field help and exports) and the module information dialog.</summary>
Public Class SystemInfoTests
    Inherits UiTest

    ''' <summary>
    ''' Calls BossApp.Start every time and then walks the tree through Information, System
    ''' Information and My Computer, returning the page whose designer members the tests read by
    ''' name.
    ''' </summary>
    Private Shared Function OpenMyComputer() As Control
        Return BossApp.OpenPage(BossApp.Start(), "Information", "System Information", "My Computer")
    End Function

    ''' <summary>The card's line for the field of that caption (Nothing when the card does not show it).</summary>
    Private Shared Function CardLine(ByVal grid As DataGridView, ByVal caption As String) As DataGridViewRow
        ' Compares the caption with the first cell's text. FirstOrDefault gives Nothing when no
        ' row matches, so a caller that goes straight on to .Cells needs that field to be on the
        ' card.
        Return grid.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells(0).Value) = caption)
    End Function

    Private Shared Function NewFolder() As String
        ' Uses a new folder under the temp path with a GUID name in format N (32 hex digits, no
        ' dashes), so export files from different tests never land in the same place.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "sysinfo-" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    ''' <summary>
    ''' Checks the card against values read independently: the machine name, processor count and
    ''' user come from Environment, and total memory comes from the first line of /proc/meminfo.
    ''' </summary>
    <Fact> Public Sub MyComputerShowsThisComputersCard()
        Ui.Run(Sub()
                   Dim page As Control = OpenMyComputer()
                   Dim grid As DataGridView = Member(Of DataGridView)(page, "grItems")
                   Assert.Equal("My Computer Information For: " & Environment.MachineName, grid.Rows(0).Cells(1).Value)
                   Assert.Equal(Environment.MachineName, Member(Of Label)(page, "lComputerName").Text)
                   Assert.Equal(Environment.ProcessorCount.ToString(), CardLine(grid, "Processor Count").Cells(1).Value)
                   ' The first line of /proc/meminfo is MemTotal. Splitting it on spaces with
                   ' empty entries dropped gives "MemTotal:", n and "kB", so index 1 is the size
                   ' in kB. For example, 16384000 kB becomes 16777216000 bytes before formatting.
                   Dim memKB As Long = CLng(File.ReadAllLines("/proc/meminfo")(0).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(1))
                   ' ReturnFormattedSize is given the byte count and False, so the expected text
                   ' uses the program's own formatting rather than a rule of the test.
                   Assert.Equal(Boss.BossFunctions.ReturnFormattedSize(memKB * 1024, False), CardLine(grid, "Total Physical Memory").Cells(1).Value)
                   ' Only the text after the backslash is fixed here; whatever the card shows
                   ' before it is not checked.
                   Assert.EndsWith("\" & Environment.UserName, CStr(CardLine(grid, "Username").Cells(1).Value))
                   Assert.StartsWith("This page displays various information about your computer.", Member(Of RichTextBox)(page, "meInfo").Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Setting CurrentCell moves the grid's focus as a click would, and the page must answer by
    ''' replacing the info text with that field's help.
    ''' </summary>
    <Fact> Public Sub FocusingAFieldShowsItsHelp()
        Ui.Run(Sub()
                   Dim page As Control = OpenMyComputer()
                   Dim grid As DataGridView = Member(Of DataGridView)(page, "grItems")
                   grid.CurrentCell = CardLine(grid, "Daylight Savings").Cells(1)
                   Assert.StartsWith("The Enable Daylight Savings Time property indicates", Member(Of RichTextBox)(page, "meInfo").Text)
               End Sub)
    End Sub

    <Fact> Public Sub ExportWritesTheCardAsTextHtmlExcelAndXmlAndOpensIt()
        Ui.Run(Sub()
                   Dim page As Control = OpenMyComputer()
                   ' Each file name without its extension is the item that writes it (tbText,
                   ' pmiHtml, tbExcel, pmiXml), and the four paths must reach xdg-open in this
                   ' order.
                   Dim files() As String = Opener.Exported(page, NewFolder(), "tbText.txt", "pmiHtml.html", "tbExcel.xls", "pmiXml.xml")
                   Dim count As String = Environment.ProcessorCount.ToString()
                   Dim text() As String = File.ReadAllLines(files(0))
                   Dim at As Integer = text(0).IndexOf("Processor Count")
                   Assert.Equal(count, text(1).Substring(at).Split(" "c)(0))
                   Assert.Contains("<th>Processor Count</th>", File.ReadAllText(files(1)))
                   Assert.Contains("<td>" & count & "</td>", File.ReadAllText(files(1)))
                   Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
                   ' The Excel file is SpreadsheetML XML. Each Row's Data texts become a list,
                   ' with row 0 holding the headings and row 1 the values, so the value is found
                   ' at its heading's index.
                   Dim rows = XDocument.Load(files(2)).Descendants(ss + "Row").Select(Function(r) r.Descendants(ss + "Data").Select(Function(d) d.Value).ToList()).ToList()
                   Assert.Equal(count, rows(1)(rows(0).IndexOf("Processor Count")))
                   ' The XML export holds the processor count in the procnumber child of the
                   ' root's first Row element.
                   Assert.Equal(count, XDocument.Load(files(3)).Root.Element("Row").Element("procnumber").Value)
               End Sub)
    End Sub

    <Fact> Public Sub ExportCancelledWritesAndOpensNothing()
        Ui.Run(Sub()
                   Dim page As Control = OpenMyComputer()
                   Dialogs.ChooseFile(Nothing)
                   ' ChooseFile(Nothing) cancels the save dialog. With expected set to 0, Opened
                   ' returns after its half-second pump, and the empty result shows xdg-open was
                   ' never run.
                   Assert.Empty(Opener.Opened(0, Sub() Ui.ClickItem(page, "tbXml")))
               End Sub)
    End Sub

    <Fact> Public Sub ModuleInformationShowsAFilesVersionAndExportsItToAFileOrTheClipboard()
        Ui.Run(Sub()
                   Dim info As FileVersionInfo = FileVersionInfo.GetVersionInfo(Path.Combine(Application.StartupPath, "Bossman.exe"))
                   ' The dialog is built by reflection from the plugin assembly. Because dialog is
                   ' typed Object, Info and Show are reached late bound.
                   Dim dialog As Object = Activator.CreateInstance([Assembly].LoadFrom(Path.Combine(Application.StartupPath, "Plugins", "SystemInfo.dll")).GetType("SystemInfo.moduleInformationForm"))
                   dialog.Info = info
                   dialog.Show()
                   Assert.Equal(info.FileName, Member(Of Label)(dialog, "lModFileName").Text)
                   Assert.Equal(info.FileVersion, Member(Of Label)(dialog, "lModVersion").Text)
                   Assert.Equal(info.ProductVersion, Member(Of Label)(dialog, "lModProductVersion").Text)

                   Dim saved As String = Path.Combine(NewFolder(), "module.txt")
                   Dialogs.ChooseFile(saved)
                   ' While cbExport is still on its first choice, Export writes the chosen file
                   ' and hands that one path to xdg-open.
                   Assert.Equal({saved}, Opener.Opened(1, Sub() Member(Of Button)(dialog, "btnExport").PerformClick()))
                   Dim text As String = File.ReadAllText(saved)
                   ' Each expected piece includes vbCrLf, so the file's lines must end in CRLF.
                   Assert.Contains("File Information for: " & info.ProductName & vbCrLf, text)
                   Assert.Contains("Version: " & info.FileVersion & vbCrLf, text)

                   ' With Clipboard chosen, the same export goes to the clipboard instead, and the
                   ' program's message containing that phrase must have been seen.
                   Member(Of ComboBox)(dialog, "cbExport").SelectedItem = "Clipboard"
                   Member(Of Button)(dialog, "btnExport").PerformClick()
                   Assert.True(Dialogs.Saw("copied to the clipboard"))
                   ' The clipboard must hold exactly the file's text, so both export targets build
                   ' the same string.
                   Assert.Equal(text, Clipboard.GetText())
               End Sub)
    End Sub
End Class
