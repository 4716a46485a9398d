Imports System.IO
Imports DevExpress.XtraEditors
Imports stSysMon

''' <summary>The System Monitor (stSysMon.exe): its bars, moving and placing it, on top, its colour options.</summary>
Public Class SystemMonitorTests
    Inherits UiTest

    ''' <summary>
    ''' Starts the monitor as its program does: a new SystemMonitorForm shown. Its timers stop when it closes (its
    ''' program ends then; the tests go on).
    ''' </summary>
    Private Shared Function StartMonitor() As SystemMonitorForm
        ' Builds the form on the test's UI thread instead of launching stSysMon.exe, so its
        ' private members can be read by reflection.
        Dim f As New SystemMonitorForm
        ' System.Timers.Timer is not tied to the form's lifetime. Each started monitor therefore
        ' stops its three timers when it closes, so no ticks come after a test has closed it.
        AddHandler f.FormClosed, Sub() Array.ForEach(MonitorTimers(f), Sub(t) t.Stop())
        f.Show()
        ' WaitUntil's False result is ignored on purpose, because a monitor that ends during start
        ' (the trial case) must still be returned, already disposed.
        WaitUntil(Function() f.Visible)
        Return f
    End Function

    Private Shared Function MonitorTimers(ByVal f As SystemMonitorForm) As Timers.Timer()
        ' The three timers are private fields read by name; Member throws MissingMemberException
        ' if one is missing.
        Return {"memTimer", "pageTimer", "cpuTimer"}.Select(Function(t) Member(Of Timers.Timer)(f, t)).ToArray()
    End Function

    ''' <summary>A "name: n kB" line of /proc/meminfo, in kilobytes.</summary>
    Private Shared Function MemInfo(ByVal name As String) As Long
        ' First throws if no line starts with that name and a colon. Splitting "MemAvailable:
        ' 8123456 kB" on spaces gives 8123456 at index 1.
        Dim line As String = File.ReadAllLines("/proc/meminfo").First(Function(l) l.StartsWith(name & ":"))
        Return CLng(line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(1))
    End Function

    Private Shared Sub Mouse(ByVal pic As PictureBox, ByVal happening As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        ' Calls the protected OnMouseDown, OnMouseMove or OnMouseUp by reflection, so the picture
        ' box's handlers run without a real pointer. The click count is 1 for every call.
        CallMember(pic, "OnMouse" & happening, New MouseEventArgs(button, 1, x, y, 0))
    End Sub

    <Fact> Public Sub StartShowsThisMachinesMemoryPageFileAndCpuAndTheTimersRefreshThem()
        Ui.Run(Sub()
                   BossApp.Start().Close()
                   Dim f As SystemMonitorForm = StartMonitor()
                   Assert.False(Dialogs.Saw("end of the demo period"))
                   Dim physical As ProgressBarControl = Member(Of ProgressBarControl)(f, "pbPhysicalMem")
                   Dim virtualMem As ProgressBarControl = Member(Of ProgressBarControl)(f, "pbVirtualMem")
                   Dim page As ProgressBarControl = Member(Of ProgressBarControl)(f, "pbPageFile")
                   Dim cpu As ProgressBarControl = Member(Of ProgressBarControl)(f, "pbCpu")
                   ' The bars are compared with a snapshot read a moment later, so a tenth of
                   ' MemTotal is allowed either way. With 16000000 kB in total, the value may
                   ' differ by 1600000 kB.
                   Dim slack As Long = MemInfo("MemTotal") \ 10
                   Assert.Equal(MemInfo("MemTotal"), CLng(physical.Properties.Maximum))
                   Assert.InRange(CLng(physical.EditValue), MemInfo("MemAvailable") - slack, MemInfo("MemAvailable") + slack)
                   ' The virtual bar counts RAM plus swap: its maximum is MemTotal plus SwapTotal,
                   ' and its value is MemAvailable plus SwapFree.
                   Assert.Equal(MemInfo("MemTotal") + MemInfo("SwapTotal"), CLng(virtualMem.Properties.Maximum))
                   Assert.InRange(CLng(virtualMem.EditValue), MemInfo("MemAvailable") + MemInfo("SwapFree") - slack, MemInfo("MemAvailable") + MemInfo("SwapFree") + slack)
                   Dim swaps() As String = File.ReadAllLines("/proc/swaps")
                   ' /proc/swaps starts with a heading line, so more than one line means swap
                   ' exists. Only the last entry's third column (size in kB) is used; for example,
                   ' 2097148 \ 1024 = 2047 MB. With no swap, the page bar's maximum must be 100.
                   Dim swapMB As Integer = If(swaps.Length > 1, CInt(CLng(swaps.Last().Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)(2)) \ 1024), 0)
                   Assert.Equal(If(swapMB > 0, swapMB, 100), page.Properties.Maximum)
                   Assert.Equal(100, cpu.Properties.Maximum)
                   Assert.StartsWith("Free Physical Memory for: " & Environment.MachineName & vbCrLf & "Total Physical Memory: " & physical.Properties.Maximum, physical.ToolTip)
                   Assert.StartsWith("Page File Usage for: " & Environment.MachineName & vbCrLf & "Allowed Page File Size: " & swapMB, page.ToolTip)

                   For Each bar As ProgressBarControl In {physical, virtualMem, page, cpu}
                       ' Emptying the tooltips makes a non-empty tooltip the sign that a timer
                       ' tick has rewritten it.
                       bar.ToolTip = ""
                   Next
                   ' The ticks run on the monitor's own thread: each interval is longer than one CPU sample (half a second).
                   Array.ForEach(MonitorTimers(f), Sub(t) t.Interval = 1000)
                   ' All four tooltips must be rewritten within WaitUntil's ten seconds, so every
                   ' timer must tick at the one-second interval.
                   Assert.True(WaitUntil(Function() {physical, virtualMem, page, cpu}.All(Function(b) b.ToolTip <> "")))
                   Assert.StartsWith("Free Virtual Memory for: ", virtualMem.ToolTip)
                   Assert.Equal("CPU Usage for: " & Environment.MachineName & vbCrLf & "Usage: " & CStr(cpu.EditValue), cpu.ToolTip)
               End Sub)
    End Sub

    <Fact> Public Sub DraggingAnIconMovesTheMonitorAndUnloadKeepsItsPlaceForTheNextStart()
        Ui.Run(Sub()
                   Dim f As SystemMonitorForm = StartMonitor()
                   ' Dragging the icon from (5,5) to (45,25) is a move of 40 right and 20 down, so
                   ' the form must shift by that much.
                   Dim moved As Point = f.Location + New Size(40, 20)
                   Dim pic As PictureBox = Member(Of PictureBox)(f, "picCpu")
                   Mouse(pic, "Down", MouseButtons.Left, 5, 5)
                   Mouse(pic, "Move", MouseButtons.Left, 45, 25)
                   Mouse(pic, "Up", MouseButtons.Left, 45, 25)
                   ' A later move with no button held must leave the form where it is, which shows
                   ' the drag ended on mouse up.
                   Mouse(pic, "Move", MouseButtons.None, 60, 60)
                   Assert.Equal(moved, f.Location)
                   ' The menu's Close disposes the form, and the place kept then must be the one
                   ' the next start uses.
                   Ui.ClickItem(f, "mClose")
                   Assert.True(f.IsDisposed)
                   f = StartMonitor()
                   Assert.Equal(moved, f.Location)
               End Sub)
    End Sub

    <Fact> Public Sub OnTopFromTheMenuKeepsTheMonitorOnTopAndIsKeptForTheNextStart()
        Ui.Run(Sub()
                   ' onTop is cleared in boss.vdb first, so the monitor starts not on top whatever
                   ' an earlier run saved.
                   Data.Exec("boss.vdb", "UPDATE sysMon SET onTop = 0")
                   Dim f As SystemMonitorForm = StartMonitor()
                   Assert.False(f.TopMost)
                   Ui.ClickItem(f, "mTop")
                   Assert.True(f.TopMost)
                   f.Close()
                   f = StartMonitor()
                   ' The restarted monitor must read the choice back into both TopMost and the
                   ' menu item's check mark.
                   Assert.True(f.TopMost)
                   Assert.True(Member(Of DevExpress.XtraBars.BarCheckItem)(f, "mTop").Checked)
               End Sub)
    End Sub

    <Fact> Public Sub OptionsSetABarsFiveColoursKeptForTheNextStartAndCloseHidesThem()
        Ui.Run(Sub()
                   Dim f As SystemMonitorForm = StartMonitor()
                   Dim physicalStart As Color = Member(Of ProgressBarControl)(f, "pbPhysicalMem").Properties.StartColor
                   Ui.ClickItem(f, "mOptions")
                   ' Options widens the form to optionWidth to show the colour editors, and the
                   ' options' Close brings it back to baseWidth.
                   Assert.Equal(SystemMonitorForm.optionWidth, f.Width)
                   ' rbVirtual picks the bar the five editors change; the physical bar's start
                   ' colour shows the other bars keep theirs.
                   Member(Of RadioButton)(f, "rbVirtual").PerformClick()
                   Dim editors() As String = {"ceStartColor", "ceEndColor", "ceBackColor", "cePercentText", "ceLabelColor"}
                   Dim picked() As Color = {Color.Red, Color.Green, Color.Yellow, Color.Navy, Color.Orange}
                   For i As Integer = 0 To 4
                       Member(Of ColorEdit)(f, editors(i)).EditValue = picked(i)
                   Next
                   ' Reads the five colours in editor order: start, end, back, the bar's ForeColor
                   ' for the percent text, and the label's ForeColor. They are compared as ARGB
                   ' integers, so a named colour and an equal unnamed one match.
                   Dim shown As Func(Of SystemMonitorForm, Integer()) = Function(m)
                                                                           Dim bar As ProgressBarControl = Member(Of ProgressBarControl)(m, "pbVirtualMem")
                                                                           Return {bar.Properties.StartColor.ToArgb(), bar.Properties.EndColor.ToArgb(), bar.BackColor.ToArgb(), bar.ForeColor.ToArgb(), Member(Of Label)(m, "lVirtual").ForeColor.ToArgb()}
                                                                       End Function
                   Dim wanted() As Integer = picked.Select(Function(c) c.ToArgb()).ToArray()
                   Assert.Equal(wanted, shown(f))
                   Assert.Equal(physicalStart, Member(Of ProgressBarControl)(f, "pbPhysicalMem").Properties.StartColor)
                   Member(Of SimpleButton)(f, "btnClose").PerformClick()
                   Assert.Equal(SystemMonitorForm.baseWidth, f.Width)
                   f.Close()
                   f = StartMonitor()
                   Assert.Equal(wanted, shown(f))
                   Ui.ClickItem(f, "mOptions")
                   Member(Of RadioButton)(f, "rbVirtual").PerformClick()
                   ' After a restart, choosing the virtual bar again must load the saved colours
                   ' back into the editors too.
                   Assert.Equal(wanted, editors.Select(Function(e) CType(Member(Of ColorEdit)(f, e).EditValue, Color).ToArgb()).ToArray())
               End Sub)
    End Sub

    <Fact> Public Sub BossmansToolsSystemMonitorStartsTheMonitorProgram()
        Ui.Run(Sub()
                   ' The process that StartedBy returns is killed at once, since only its launch
                   ' is checked.
                   BossApp.StartedBy(BossApp.Start(), "miSysMon", "stSysMon.exe").Kill()
               End Sub)
    End Sub

    <Fact> Public Sub TheMonitorRunsUpToDay30OfBossmansTrialAndEndsAfter()
        Ui.Run(Sub()
                   ' testint 30 is the last day the monitor opens with no trial message.
                   Data.Exec("boss.vdb", "UPDATE misc SET testint = 30")
                   Dim f As SystemMonitorForm = StartMonitor()
                   f.Close()
                   Assert.False(Dialogs.Saw("end of the demo period"))
                   Data.Exec("boss.vdb", "UPDATE misc SET testint = 31")
                   ' The Finally puts testint back to 30 even if StartMonitor throws, so later
                   ' tests do not start at 31.
                   Try
                       f = StartMonitor()
                   Finally
                       Data.Exec("boss.vdb", "UPDATE misc SET testint = 30")
                   End Try
                   Assert.True(Dialogs.Saw("You have reached the end of the demo period for CalsaRel BOSS Professional."))
                   ' At 31 the monitor shows the message and disposes itself during start.
                   Assert.True(f.IsDisposed)
               End Sub)
    End Sub

    <Fact> Public Sub AZeroPlaceOrStartColourCountsAsNeverSaved()
        Ui.Run(Sub()
                   ' Zero for left and top counts as no saved place, so this start gives the
                   ' form's default location.
                   Data.Exec("boss.vdb", "UPDATE sysMon SET monLeft = 0, monTop = 0")
                   Dim f As SystemMonitorForm = StartMonitor()
                   Dim unplaced As Point = f.Location
                   f.Close()
                   ' A form that is never shown gives the designer's CPU end colour, read before
                   ' it is disposed.
                   Dim fresh As New SystemMonitorForm
                   Dim designer As Color = Member(Of ProgressBarControl)(fresh, "pbCpu").Properties.EndColor
                   fresh.Dispose()
                   ' @p0 binds red's ARGB to both cpuEnd and pageEnd. A zero left with top 200
                   ' must still count as unplaced. cpuStart 0 must make the CPU bar ignore the
                   ' saved red end too, and keep its designer colour.
                   Data.Exec("boss.vdb", "UPDATE sysMon SET monLeft = 0, monTop = 200, cpuStart = 0, cpuEnd = @p0, pageEnd = @p0", Color.Red.ToArgb())
                   f = StartMonitor()
                   Assert.Equal(unplaced, f.Location)
                   Assert.Equal(designer, Member(Of ProgressBarControl)(f, "pbCpu").Properties.EndColor)
                   ' The page bar's start colour is left alone, so its saved red end colour is
                   ' used.
                   Assert.Equal(Color.Red.ToArgb(), Member(Of ProgressBarControl)(f, "pbPageFile").Properties.EndColor.ToArgb())
               End Sub)
    End Sub
End Class
