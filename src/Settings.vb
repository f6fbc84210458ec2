''' <summary>
''' Keeps OGU in step with this form's controls as they change: the batch checkbox toggles the
''' directory fields and OGU's processing mode, and each browse button stores a chosen folder in its
''' text box and in OGU. SetDefaultDirectories seeds both boxes and OGU with the current directory,
''' which the browse dialogs then open at. OK only closes, since every change has already reached
''' OGU.
''' </summary>
Public Class Settings

    Private Sub Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cbBatchProcessingMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBatchProcessingMode.CheckedChanged
        ' Directory fields are usable only in batch mode; unchecking greys them out but leaves
        ' their text and OGU's directories as they were.
        If cbBatchProcessingMode.Checked = True Then
            EnableDirectories()
            OGU.SetBatchProcessingMode()

        Else
            DisableDirectories()
            OGU.SetSingularProcessingMode()
        End If
    End Sub

    Private Sub EnableDirectories()
        txtInDir.Enabled = True
        txtOutDir.Enabled = True
        lblInD.Enabled = True
        lblOutD.Enabled = True
    End Sub

    Private Sub DisableDirectories()
        txtInDir.Enabled = False
        txtOutDir.Enabled = False
        lblInD.Enabled = False
        lblOutD.Enabled = False
    End Sub

    Public Sub SetDefaultDirectories()
        txtInDir.Text = CurDir()
        txtOutDir.Text = CurDir()
        OGU.inputDirectory = CurDir()
        OGU.outputDirectory = CurDir()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim folderDlg As New FolderBrowserDialog

        folderDlg.SelectedPath = txtInDir.Text

        Dim result As DialogResult = folderDlg.ShowDialog()
        ' On Cancel neither the box nor OGU changes.
        If result = Windows.Forms.DialogResult.OK Then
            txtInDir.Text = folderDlg.SelectedPath
            OGU.inputDirectory = folderDlg.SelectedPath


        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim folderDlg As New FolderBrowserDialog

        ' Same as Button1, for the output directory.
        folderDlg.SelectedPath = txtOutDir.Text

        Dim result As DialogResult = folderDlg.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            txtOutDir.Text = folderDlg.SelectedPath
            OGU.outputDirectory = folderDlg.SelectedPath


        End If
    End Sub
End Class
