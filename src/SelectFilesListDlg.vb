' Shows the owner form's target file list as a checked list, every entry ticked, and lets the user
' narrow it down before replacing. Load takes the owner as Form1 and fills the list from its
' aryTargetFiles. The two select buttons tick or untick every row. OK writes only the ticked paths
' back into that same collection, while Cancel leaves it untouched. The dialog must be shown with
' a Form1 owner, because Load casts Owner and every later handler uses it.
Imports System.Drawing

Public Class SelectFilesListDlg
    ''' <summary>
    ''' Set once in Load; btnOK_Click writes through it into the owner's file list.
    ''' </summary>
    Private fOwner As Form1

    Private Sub SelectFilesListDlg_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' DirectCast throws if the owner is a form of another type.
        fOwner = DirectCast(Me.Owner, Form1)

        ' BeginUpdate/EndUpdate stop a repaint per added row, which matters for long file lists.
        Me.lvTargetFiles.BeginUpdate()
        Me.lvTargetFiles.Items.Clear()

        For Each strFile As String In Me.fOwner.aryTargetFiles
            Dim lvi As New ListViewItem
            lvi.Text = strFile
            ' Every row starts ticked, so pressing OK without changes keeps the owner's whole
            ' list.
            lvi.Checked = True
            Me.lvTargetFiles.Items.Add(lvi)
        Next
        ' The font is only swapped when modeJP is set and the OS reports major version 10 or
        ' higher; a major version of 6 keeps the designer font.
        If modeJP AndAlso Environment.OSVersion.Version.Major >= 10 Then
            Me.Font = New Font("Yu Gothic UI", 9)
        End If
        Me.lvTargetFiles.EndUpdate()
    End Sub

    Private Sub btnSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectAll.Click
        Me.lvTargetFiles.BeginUpdate()
        For i As Integer = 0 To Me.lvTargetFiles.Items.Count - 1
            Me.lvTargetFiles.Items(i).Checked = True
        Next
        Me.lvTargetFiles.EndUpdate()
    End Sub

    Private Sub btnNoSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnNoSelect.Click
        Me.lvTargetFiles.BeginUpdate()
        For i As Integer = 0 To Me.lvTargetFiles.Items.Count - 1
            Me.lvTargetFiles.Items(i).Checked = False
        Next
        Me.lvTargetFiles.EndUpdate()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' Rebuilt in list order. If nothing is ticked, the owner's list stays as it was and the
        ' dialog stays open so the user can tick files or press Cancel.
        If Me.lvTargetFiles.CheckedItems.Count = 0 Then
            MsgBox(MJP("置換対象ファイルを選択して下さい。" + vbCrLf + _
               "置換をやめる場合は、「キャンセル」ボタンを押して下さい。", "Select files you want to replace."),
                    MsgBoxStyle.Exclamation, MJP("置換対象ファイル選択", "Select files you want to replace"))
            Exit Sub
        End If

        ' Clearing and re-adding keeps display order: with a, b, c listed and b unticked, the
        ' owner ends up with a, c.
        Me.fOwner.aryTargetFiles.Clear()
        For Each lvi As ListViewItem In Me.lvTargetFiles.Items
            If lvi.Checked Then
                Me.fOwner.aryTargetFiles.Add(lvi.Text)
            End If
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK

        ' Focus goes back to the owner before this dialog closes.
        Me.Owner.Activate()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Cancel never touches aryTargetFiles, so the owner keeps the list it had before the
        ' dialog opened.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Owner.Activate()
        Me.Close()
    End Sub
End Class
