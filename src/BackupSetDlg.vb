''' <summary>
''' Edits two backup settings stored on the owning Form1: whether backups get a numbered suffix or
''' are copied to a folder, and that folder's path. Load copies intRadioBak and strBakFolder from
''' the owner into the controls, and the folder radio button's state decides whether the folder
''' label, text box and browse button are enabled. Drag-and-drop or the browse dialog fills the
''' folder text. OK checks the input and writes both values back to the owner only when they pass,
''' while Cancel closes without touching the owner. The owner must be a Form1, or the DirectCast
''' calls throw.
''' </summary>
Public Class BackupSetDlg

    Public Const IRB_ADDBAK As Integer = 0  '連番接尾語
    Public Const IRB_CPFLDR As Integer = 1  '指定フォルダにコピー

    Private Sub BackupSetDlg_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim f1 As Form1 = DirectCast(Me.Owner, Form1)

        ' Any stored value other than IRB_ADDBAK selects the folder option, so both 1 and an
        ' unexpected value such as 5 check RadioButton_CpFolder.
        If f1.intRadioBak = IRB_ADDBAK Then
            RadioButton_AddBak.Checked = True
        Else
            RadioButton_CpFolder.Checked = True
        End If
        ' The suffix option is checked from the start, so no change event sets the folder controls.
        RadioButton_CpFolder_CheckedChanged(sender, e)

        ' The path is loaded even when the suffix option is chosen, so a saved folder is kept and
        ' OK writes it back unchanged.
        TextBox_BakFolder.Text = f1.strBakFolder

        If mw.modeJP AndAlso Environment.OSVersion.Version.Major >= 10 Then
            'フォント
            Me.Font = New Font("Yu Gothic UI", 9)
        End If

    End Sub

    ''' <summary>
    ''' Runs on a change of state, and from Load for the stored option.
    ''' </summary>
    Private Sub RadioButton_CpFolder_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_CpFolder.CheckedChanged

        Dim flg As Boolean = RadioButton_CpFolder.Checked

        Label_BakFolder.Enabled = flg
        TextBox_BakFolder.Enabled = flg
        Button_Browse_Folder.Enabled = flg

    End Sub

    Private Sub TextBox_BakFolder_DragDrop(sender As Object, e As DragEventArgs) Handles TextBox_BakFolder.DragDrop

        ' Only the first dropped item is used; DragEnter has already refused drops whose first
        ' item is not an existing directory.
        Dim strDir As String = e.Data.GetData(DataFormats.FileDrop)(0)

        If IO.Directory.Exists(strDir) Then

            TextBox_BakFolder.Text = strDir
        End If

    End Sub

    Private Sub TextBox_BakFolder_DragEnter(sender As Object, e As DragEventArgs) Handles TextBox_BakFolder.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            Dim strDir As String = e.Data.GetData(DataFormats.FileDrop)(0)

            If IO.Directory.Exists(strDir) Then

                ' Otherwise the effect stays None, so dropping a file, or several items led by a
                ' file, is refused.
                e.Effect = DragDropEffects.Copy
            End If
        End If

    End Sub

    Private Sub Button_Browse_Folder_Click(sender As Object, e As EventArgs) Handles Button_Browse_Folder.Click

        If DialogResult.OK = FolderBrowserDialog1.ShowDialog() Then
            TextBox_BakFolder.Text = FolderBrowserDialog1.SelectedPath
        End If


    End Sub

    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub Button_Ok_Click(sender As Object, e As EventArgs) Handles Button_Ok.Click

        Dim f1 As Form1
        Dim intRadioBak As Integer

        If RadioButton_AddBak.Checked = True Then
            intRadioBak = IRB_ADDBAK
        Else
            intRadioBak = IRB_CPFLDR
        End If

        If intRadioBak = IRB_CPFLDR Then
            ' Only an empty box is rejected; whitespace or a folder that does not exist passes
            ' this check.
            If TextBox_BakFolder.Text = String.Empty Then
                MsgBox(mw.MJP("待避先フォルダを指定して下さい。", "Specify a target folder."), MsgBoxStyle.Critical, Me.Text)
                TextBox_BakFolder.Focus()
                ' Leaving here keeps the dialog open and the owner's settings unchanged.
                Exit Sub
            End If
        End If

        f1 = DirectCast(Me.Owner, Form1)
        f1.intRadioBak = intRadioBak
        f1.strBakFolder = TextBox_BakFolder.Text

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
End Class
