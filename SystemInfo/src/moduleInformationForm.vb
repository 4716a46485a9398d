' Shows the version-resource fields of one FileVersionInfo in labels and text boxes, and exports
' them as plain text to a file or the clipboard. The caller must set Info before the form is
' shown, because the Load handler reads mInfo without a null check. BuildText rebuilds the report
' from the controls that Load filled, plus the product name taken straight from Info. The export
' button branches on the combo box's current text.
Imports Boss

Public Class moduleInformationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays Nothing until Info is assigned.
    ''' </summary>
    Private mInfo As FileVersionInfo

    Public Property Info() As FileVersionInfo
        Get
            Return mInfo
        End Get
        Set(ByVal Value As FileVersionInfo)
            mInfo = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub moduleInformationForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.lModFileName.Text = ""
        Me.lModOriginalName.Text = ""
        Me.lModVersion.Text = ""
        Me.lModCompany.Text = ""
        Me.lModInternalName.Text = ""
        Me.lModDebugVersion.Text = ""
        Me.lModProductVersion.Text = ""
        Me.tModCopyright.Text = ""
        Me.tModComments.Text = ""

        Me.lModFileName.Text = mInfo.FileName
        Me.lModOriginalName.Text = mInfo.OriginalFilename
        Me.lModVersion.Text = mInfo.FileVersion
        Me.lModCompany.Text = mInfo.CompanyName
        Me.lModInternalName.Text = mInfo.InternalName
        ' IsDebug is a Boolean, so the label gets its string form, "True" or "False".
        Me.lModDebugVersion.Text = mInfo.IsDebug
        Me.lModProductVersion.Text = mInfo.ProductVersion
        Me.tModCopyright.Text = mInfo.LegalCopyright
        Me.tModComments.Text = mInfo.Comments

    End Sub

    Private Function BuildText() As String

        Dim sb As New System.Text.StringBuilder

        ' ProductName comes from Info because no control shows it. Every line ends in CrLf, and a
        ' blank line closes the block.
        sb.Append("CalsaRel BOSS Professional File Information for: " & Info.ProductName & ControlChars.CrLf)
        sb.Append(ControlChars.CrLf)
        sb.Append("File Name: " & Me.lModFileName.Text & ControlChars.CrLf)
        sb.Append("Version: " & Me.lModVersion.Text & ControlChars.CrLf)
        sb.Append("Original Name: " & Me.lModOriginalName.Text & ControlChars.CrLf)
        sb.Append("Company: " & Me.lModCompany.Text & ControlChars.CrLf)
        sb.Append("Internal Name: " & Me.lModInternalName.Text & ControlChars.CrLf)
        sb.Append("Debug Version: " & Me.lModDebugVersion.Text & ControlChars.CrLf)
        sb.Append("Product Version: " & Me.lModProductVersion.Text & ControlChars.CrLf)
        sb.Append("Copyright: " & Me.tModCopyright.Text & ControlChars.CrLf)
        sb.Append("Comments: " & Me.tModComments.Text & ControlChars.CrLf)
        sb.Append(ControlChars.CrLf)

        Return sb.ToString

    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click

        ' Only these two exact strings act. Any other text in the combo box makes the click do
        ' nothing.
        Select Case cbExport.Text

            Case "Text"

                Dim dlg As New System.Windows.Forms.SaveFileDialog

                dlg.DefaultExt = ".txt"
                dlg.Filter = "Text File (*.txt)|*.txt"
                ' Puts the process's current directory back after the dialog closes.
                dlg.RestoreDirectory = True
                dlg.Title = "CalsaRel BOSS - Save File Information"

                If (dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then

                    Dim file As String = dlg.FileName

                    ' Writes the same report text that the clipboard branch copies.
                    BossFunctions.SaveTextToFile(BuildText, file)

                    ' Button2 is the default, so pressing Enter answers No and skips the preview.
                    If MessageBox.Show("File information has been saved to file." & ControlChars.CrLf & "Would you like to preview the saved information?", "CalsaRel BOSS Professional", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                        Dim p As New System.Diagnostics.Process
                        ' Opens the saved file with whatever program the desktop associates with its
                        ' extension.
                        BossFunctions.OpenFile(file)
                    End If

                End If

            Case "Clipboard"

                ' Without the copy argument set to True, the text may not stay on the clipboard
                ' after the application exits.
                System.Windows.Forms.Clipboard.SetDataObject(BuildText)
                MessageBox.Show("File information has been copied to the clipboard.", "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Select

    End Sub

End Class
