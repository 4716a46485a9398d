Imports DevExpress.XtraEditors

''' <summary>The File Size Converter page (Information > Calcs &amp; Converters).</summary>
Public Class BossCalcsTests
    Inherits UiTest

    ''' <summary>
    ''' Indexed like the items of cbFrom and cbTo, 0 Bytes through 5 Petabytes, so this order must
    ''' match the combo boxes' order.
    ''' </summary>
    Private Shared ReadOnly UnitNames() As String = {"Bytes", "Kilobytes (KB)", "Megabytes (MB)", "Gigabytes (GB)", "Terabytes (TB)", "Petabytes (PB)"}

    Private Shared Function OpenConverter() As Control
        Return BossApp.OpenPage(BossApp.Start(), "Information", "Calcs & Converters", "File Size Converter")
    End Function

    ''' <summary>
    ''' The click comes last so the conversion reads the size and both unit indices just set;
    ''' fromUnit and toUnit index UnitNames.
    ''' </summary>
    Private Shared Sub Convert(ByVal page As Control, ByVal size As Decimal, ByVal fromUnit As Integer, ByVal toUnit As Integer)
        Member(Of SpinEdit)(page, "sesize").EditValue = size
        Member(Of ComboBoxEdit)(page, "cbFrom").SelectedIndex = fromUnit
        Member(Of ComboBoxEdit)(page, "cbTo").SelectedIndex = toUnit
        Member(Of Button)(page, "btnConvert").PerformClick()
    End Sub

    ''' <summary>
    ''' Clicking Convert before any input shows the page's starting state, "1.0000 Bytes"; then 5 MB
    ''' to KB must give 5 × 1024 = 5120, and the memo's summary names the source and target units in
    ''' the singular.
    ''' </summary>
    <Fact> Public Sub ConvertShowsTheResultAndTheSummary()
        Ui.Run(Sub()
                   Dim page As Control = OpenConverter()
                   Member(Of Button)(page, "btnConvert").PerformClick()
                   Assert.Equal("1.0000 Bytes", Member(Of TextEdit)(page, "tResult").Text)
                   Convert(page, 5D, 2, 1)
                   Assert.Equal("5120 Kilobytes (KB)", Member(Of TextEdit)(page, "tResult").Text)
                   ' Blank lines are dropped before comparing, so only the four summary lines
                   ' count.
                   Dim summary() As String = Member(Of MemoEdit)(page, "tPaper").Lines.Where(Function(l) l <> "").ToArray()
                   Assert.Equal({"Convert -> 5 Megabyte (MB)", "To :: Kilobyte (KB)", New String("="c, 20), "Result -> 5120 Kilobytes (KB)"}, summary)
               End Sub)
    End Sub

    ''' <summary>
    ''' After Clear the typed keys land after the zero the page shows, giving the text
    ''' "0123456789.05", while the value parses to 123456789.05.
    ''' </summary>
    <Fact> Public Sub KeypadAppendsEachDigitAndThePoint()
        Ui.Run(Sub()
                   Dim page As Control = OpenConverter()
                   Member(Of Button)(page, "bClear").PerformClick()
                   For Each key As String In {"bOne", "bTwo", "bThree", "bFour", "bFive", "bSix", "bSeven", "bEight", "bNine", "bDecimal", "bZero", "bFive"}
                       Member(Of Button)(page, key).PerformClick()
                   Next
                   Dim size As SpinEdit = Member(Of SpinEdit)(page, "sesize")
                   Assert.Equal("0123456789.05", size.Text)
                   Assert.Equal(123456789.05D, size.EditValue)
               End Sub)
    End Sub

    <Fact> Public Sub ClearEmptiesTheSizeUnitsAndResults()
        Ui.Run(Sub()
                   Dim page As Control = OpenConverter()
                   ' Terabytes to Petabytes sets both combo boxes away from index 0, so the
                   ' asserts show Clear resetting them.
                   Convert(page, 3D, 4, 5)
                   Member(Of Button)(page, "bClear").PerformClick()
                   Assert.Equal(0D, Member(Of SpinEdit)(page, "sesize").EditValue)
                   Assert.Equal(0, Member(Of ComboBoxEdit)(page, "cbFrom").SelectedIndex)
                   Assert.Equal(0, Member(Of ComboBoxEdit)(page, "cbTo").SelectedIndex)
                   Assert.Equal("", Member(Of TextEdit)(page, "tResult").Text)
                   Assert.Equal("", Member(Of MemoEdit)(page, "tPaper").Text)
               End Sub)
    End Sub

    ''' <summary>Every pair of units: a factor of 1024 per step, the target unit's name, a fractional size kept.</summary>
    <Fact> Public Sub EachStepBetweenUnitsIsAFactorOf1024()
        Ui.Run(Sub()
                   Dim page As Control = OpenConverter()
                   Dim result As TextEdit = Member(Of TextEdit)(page, "tResult")
                   ' These are 36 pairs. For example, PB to Bytes expects 1.5 × 1024^5 =
                   ' 1688849860263936, and Bytes to PB expects about 1.33e-15.
                   For fromUnit As Integer = 0 To 5
                       For toUnit As Integer = 0 To 5
                           Convert(page, 1.5D, fromUnit, toUnit)
                           Assert.EndsWith(" " & UnitNames(toUnit), result.Text)
                           ' The number is the text before the first space, so a shown number
                           ' containing a space would fail to parse.
                           Dim shown As Double = Double.Parse(result.Text.Split(" "c)(0))
                           Dim expected As Double = 1.5 * Math.Pow(1024, fromUnit - toUnit)
                           ' A ratio within 1e-9 copes with rounding in the shown text and still
                           ' checks values as small as 1e-15.
                           Assert.True(Math.Abs(shown / expected - 1) < 0.000000001, fromUnit & " to " & toUnit & ": " & result.Text)
                       Next
                   Next
               End Sub)
    End Sub
End Class
