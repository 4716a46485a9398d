' Converts a file size between bytes, kilobytes, megabytes, gigabytes, terabytes and petabytes
' using powers of 1024. The number can be typed into the sesize editor directly or built up one
' character at a time by the on-screen digit and decimal buttons. The two combo boxes choose the
' source and target unit by their selected index. The convert button writes the result to tResult
' and then builds a short text receipt in tPaper from the inputs and that result, while the clear
' button resets all of this state.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports BossMisc
Public Class FileSizeConvertForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns a constant caption; the value never depends on the form's state.
    ''' </summary>
    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "File Size Converter" 
        End Get
    End Property

    ''' <summary>
    ''' Constant identifier string, returned unchanged on every call.
    ''' </summary>
    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1" 
        End Get
    End Property

    ''' <summary>
    ''' Constant section name, returned unchanged on every call.
    ''' </summary>
    Public Overrides ReadOnly Property Section() As String
        Get
            Return "BossCalcs" 
        End Get
    End Property

    ''' <summary>
    ''' Picks a formula from the pair of selected indices, where indices 0 to 5 mean byte, KB, MB,
    ''' GB, TB and PB in both boxes. The factor is 1024 raised to the distance between the two
    ''' indices: the value is multiplied when the source unit is larger and divided when it is
    ''' smaller, and equal indices pass the value through. If either box has no index in 0 to 5, no
    ''' branch writes tResult, so it keeps its earlier text and the receipt repeats it.
    ''' </summary>
    Private Sub btnConvert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConvert.Click
        ' The receipt is rebuilt from scratch on each click because the lines at the end of this
        ' method append to it with +=.
        tPaper.Text = ""
        Select Case cbFrom.SelectedIndex
            Case 0
                Select Case cbTo.SelectedIndex
                    Case 0 'byte
                        ' The same-unit case formats the raw value; the other branches in this
                        ' block divide, and each / by 1024 yields a Double, e.g. 5242880 bytes to
                        ' MB is 5242880 / 1024 / 1024 = 5.
                        tResult.Text = String.Format("{0:N4}", (sesize.EditValue)) + " Bytes"
                    Case 1 'kb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((sesize.EditValue / 1024))) + " Kilobytes (KB)"
                    Case 2 'mb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(((sesize.EditValue / 1024) / 1024))) + " Megabytes (MB)"
                    Case 3 'gb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((((sesize.EditValue / 1024) / 1024) / 1024))) + " Gigabytes (GB)"
                    Case 4 'tb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(((((sesize.EditValue / 1024) / 1024) / 1024) / 1024))) + " Terabytes (TB)"
                    Case 5 'pb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((((((sesize.EditValue / 1024) / 1024) / 1024) / 1024) / 1024))) + " Petabytes (PB)"
                End Select
            Case 1
                Select Case cbTo.SelectedIndex
                    Case 0 'byte
                        ' Going to a smaller unit multiplies instead: 3 KB to bytes is 3 * 1024 =
                        ' 3072.
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(sesize.EditValue * 1024)) + " Bytes"
                    Case 1 'kb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(sesize.EditValue)) + " Kilobytes (KB)"
                    Case 2 'mb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(((sesize.EditValue / 1024)))) + " Megabytes (MB)"
                    Case 3 'gb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(((sesize.EditValue / 1024) / 1024))) + " Gigabytes (GB)"
                    Case 4 'tb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((((sesize.EditValue / 1024) / 1024) / 1024))) + " Terabytes (TB)"
                    Case 5 'pb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(((((sesize.EditValue / 1024) / 1024) / 1024) / 1024))) + " Petabytes (PB)"
                End Select
            Case 2
                Select Case cbTo.SelectedIndex
                    Case 0 'byte
                        ' Two unit steps down means two multiplications: 2 MB becomes 2 * 1024 *
                        ' 1024 = 2097152 bytes.
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(((sesize.EditValue * 1024) * 1024))) + " Bytes"
                    Case 1 'kb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((sesize.EditValue * 1024))) + " Kilobytes (KB)"
                    Case 2 'mb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(sesize.EditValue)) + " Megabytes (MB)"
                    Case 3 'gb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((sesize.EditValue / 1024))) + " Gigabytes (GB)"
                    Case 4 'tb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(((sesize.EditValue / 1024) / 1024))) + " Terabytes (TB)"
                    Case 5 'pb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((((sesize.EditValue / 1024) / 1024) / 1024))) + " Petabytes (PB)"
                End Select
            Case 3
                Select Case cbTo.SelectedIndex
                    Case 0 'byte
                        ' Three steps down: 1 GB is 1024 * 1024 * 1024 = 1073741824 bytes.
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((((sesize.EditValue * 1024) * 1024) * 1024))) + " Bytes"
                    Case 1 'kb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(((sesize.EditValue * 1024) * 1024))) + " Kilobytes (KB)"
                    Case 2 'mb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((sesize.EditValue * 1024))) + " Megabytes (MB)"
                    Case 3 'gb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(sesize.EditValue)) + " Gigabytes (GB)"
                    Case 4 'tb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((sesize.EditValue / 1024))) + " Terabytes (TB)"
                    Case 5 'pb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(((sesize.EditValue / 1024) / 1024))) + " Petabytes (PB)"
                End Select
            Case 4
                Select Case cbTo.SelectedIndex
                    Case 0 'byte
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(((((sesize.EditValue * 1024) * 1024) * 1024) * 1024))) + " Bytes"
                    Case 1 'kb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((((sesize.EditValue * 1024) * 1024) * 1024))) + " Kilobytes (KB)"
                    Case 2 'mb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(((sesize.EditValue * 1024) * 1024))) + " Megabytes (MB)"
                    Case 3 'gb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((sesize.EditValue * 1024))) + " Gigabytes (GB)"
                    Case 4 'tb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(sesize.EditValue)) + " Terabytes (TB)"
                    Case 5 'pb
                        ' One step up divides once, so 2048 TB gives 2048 / 1024 = 2 PB.
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((sesize.EditValue / 1024))) + " Petabytes (PB)"
                End Select
            Case 5
                Select Case cbTo.SelectedIndex
                    Case 0 'byte
                        ' The widest span, five multiplications by 1024, so 1 PB becomes
                        ' 1125899906842624 bytes.
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((((((sesize.EditValue * 1024) * 1024) * 1024) * 1024) * 1024))) + " Bytes"
                    Case 1 'kb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(((((sesize.EditValue * 1024) * 1024) * 1024) * 1024))) + " Kilobytes (KB)"
                    Case 2 'mb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((((sesize.EditValue * 1024) * 1024) * 1024))) + " Megabytes (MB)"
                    Case 3 'gb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(((sesize.EditValue * 1024) * 1024))) + " Gigabytes (GB)"
                    Case 4 'tb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString((sesize.EditValue * 1024))) + " Terabytes (TB)"
                    Case 5 'pb
                        tResult.Text = String.Format("{0:N4}", Convert.ToString(sesize.EditValue)) + " Petabytes (PB)"
                End Select
        End Select

        ' Divider of twenty '=' characters that separates the input lines from the result in the
        ' receipt.
        Dim MyTextLine As String = New [String]("="c, 20)
        ' The receipt uses the combo boxes' Text, so it shows the displayed unit names rather than
        ' the indices the calculation used, and the last line copies tResult exactly as the Select
        ' block left it.
        tPaper.Text += "Convert -> " & sesize.EditValue & " " & cbFrom.Text & vbNewLine + vbNewLine
        tPaper.Text += "To :: " & cbTo.Text + vbNewLine + vbNewLine
        tPaper.Text += MyTextLine + vbNewLine + vbNewLine
        tPaper.Text += "Result -> " & tResult.Text

    End Sub

    ''' <summary>
    ''' Restores the starting state: a zero size, the first unit (bytes) in both boxes and empty
    ''' outputs. Focus returns to the size editor so the next value can be typed or keyed in at
    ''' once.
    ''' </summary>
    Private Sub bClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bClear.Click
        sesize.EditValue = 0
        cbFrom.SelectedIndex = 0
        cbTo.SelectedIndex = 0
        tResult.Text = ""
        tPaper.Text = ""
        sesize.Focus()
    End Sub

    ''' <summary>
    ''' Each keypad handler appends one character to the end of the editor's existing text, so a
    ''' number is built left to right. None of them clears or replaces what is already there; only
    ''' the clear button resets the value.
    ''' </summary>
    Private Sub bDecimal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDecimal.Click
        sesize.Text += "."
    End Sub

    Private Sub bEight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bEight.Click
        sesize.Text += "8"
    End Sub

    Private Sub bFive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFive.Click
        sesize.Text += "5"
    End Sub

    Private Sub bFour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFour.Click
        sesize.Text += "4"
    End Sub

    Private Sub bNine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNine.Click
        sesize.Text += "9"
    End Sub

    Private Sub bOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOne.Click
        sesize.Text += "1"
    End Sub

    Private Sub bSeven_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSeven.Click
        sesize.Text += "7"
    End Sub

    Private Sub bSix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSix.Click
        sesize.Text += "6"
    End Sub

    Private Sub bThree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bThree.Click
        sesize.Text += "3"
    End Sub

    Private Sub bZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bZero.Click
        sesize.Text += "0"
    End Sub

    Private Sub bTwo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bTwo.Click
        sesize.Text += "2"
    End Sub

    ''' <summary>
    ''' Load handler with an empty body; nothing is set up here when the form loads.
    ''' </summary>
    Private Sub FileSizeConvertForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
