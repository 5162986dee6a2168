' Lets the user keep an ordered list of up to 1000 Before/After text pairs, which ReadPairs loads
' from and btnOK_Click writes to numbered values under one current-user registry key. The ListView
' is the only working copy. Column 0 holds Before and SubItem 1 holds After, and every handler
' reads and writes those two positions. Edit, add, delete and move handlers change only the
' ListView, then call updateButtonsState so the buttons match the new item count and selection.
' Nothing is saved until OK. Export and Import exchange the same list as XML through PairString.
Option Explicit On
Option Strict On

Public Class moreEdit

    ''' <summary>
    ''' Fixed when the form is built and used as the caption of every message box the form shows.
    ''' </summary>
    Private ReadOnly strTitle As String = mw.MJP("もっと指定する", "more Before and After text")

    Private Sub moreEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The font is changed only when mw.modeJP is set and the OS major version is 10 or
            ' higher; otherwise the designer font stays.
            If (mw.modeJP AndAlso (Environment.OSVersion.Version.Major >= 10)) Then
                Me.Font = New Font("Yu Gothic UI", 9)
            End If

            ' BeginUpdate/EndUpdate hold back repainting while every saved pair is added, and the
            ' button states are set once afterwards.
            ListView1.BeginUpdate()
            For Each pair As PairString In ReadPairs()
                ListView1.Items.Add(pair.strBefore)
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(pair.strAfter)
            Next
            ListView1.EndUpdate()
            updateButtonsState()
        Catch ex As Exception
            MsgBox(mw.MJP("フォームの状態の一部または全体を読み込めません。", "Cannot read form status.") & Environment.NewLine & Environment.NewLine & ex.ToString(), MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, strTitle)
        End Try
    End Sub

    ''' <summary>
    ''' The pairs that btnOK_Click saved in the registry, in their order.
    ''' </summary>
    Friend Shared Function ReadPairs() As List(Of PairString)
        ' If the key does not exist, the empty list is returned, so the form opens with no items.
        Dim pairList As New List(Of PairString)
        Dim regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\BradaVoAns\mlrep\CurrentVersion")

        If (Not regkey Is Nothing) Then
            With regkey
                Dim before As String
                Dim after As String
                Dim name As String

                ' Slots more000..more999 are read in order and a pair is taken only when both
                ' its Before and After values exist, so a slot with one half missing is
                ' skipped and later slots still load.
                For i As Integer = 0 To 999
                    name = "more" & i.ToString("D3") & "Before"
                    before = CType(.GetValue(name), String)
                    If (Not before Is Nothing) Then
                        name = "more" & i.ToString("D3") & "After"
                        after = CType(.GetValue(name), String)
                        If (Not after Is Nothing) Then
                            pairList.Add(New PairString With {.strBefore = before, .strAfter = after})
                        End If
                    End If
                Next

                ' The key is closed after all 1000 slots have been probed.
                .Close()
            End With
        End If
        Return pairList
    End Function

    Private Sub ListView1_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        ' e is passed as Nothing; btnEdit_Click never reads it.
        btnEdit_Click(sender, Nothing)
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        If (ListView1.SelectedItems.Count = 0) Then
            MsgBox(mw.MJP("編集したい項目を選択して下さい。", "Choose an item you want to edit."), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, strTitle)
        Else
            ' Only the first selected item is edited. The dialog opens prefilled with that item's
            ' two texts, and the row changes only if the user presses OK.
            Dim edtDialog As moreEditItem = New moreEditItem
            edtDialog.Text = mw.MJP("編集", "Edit")
            edtDialog.txtBefore.Text = ListView1.SelectedItems(0).SubItems(0).Text
            edtDialog.txtAfter.Text = ListView1.SelectedItems(0).SubItems(1).Text

            If (DialogResult.OK = edtDialog.ShowDialog()) Then
                ListView1.SelectedItems(0).SubItems(0).Text = edtDialog.txtBefore.Text
                ListView1.SelectedItems(0).SubItems(1).Text = edtDialog.txtAfter.Text
            End If
            ' ShowDialog does not dispose a modal form, so it is disposed here after its text
            ' boxes are read.
            edtDialog.Dispose()
            updateButtonsState()
        End If
    End Sub

    Private Sub btnAppend_Click(sender As Object, e As EventArgs) Handles btnAppend.Click
        ' Adding is allowed while the count is 999 or less, so the list tops out at 1000 items,
        ' one for each slot from 000 to 999 that btnOK_Click writes.
        If (ListView1.Items.Count > 999) Then
            MsgBox(mw.MJP("これ以上は追加できません。", "Cannot add an item."), MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, strTitle)
        Else
            Dim appdDialog As moreEditItem = New moreEditItem
            appdDialog.Text = mw.MJP("追加", "Add")

            If (DialogResult.OK = appdDialog.ShowDialog()) Then
                ListView1.Items.Add(appdDialog.txtBefore.Text)
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(appdDialog.txtAfter.Text)

                updateButtonsState()
            End If
            appdDialog.Dispose()
        End If
    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        If (ListView1.SelectedItems.Count = 0) Then
            MsgBox(mw.MJP("削除したい項目を選択して下さい。", "Choose an item you want to delete."), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, strTitle)
        Else
            Dim rslt As MsgBoxResult

            rslt = MsgBox(mw.MJP("削除してもよろしいですか?", "Are you sure you want to delete an item?"), MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton1, strTitle)

            If (MsgBoxResult.Ok = rslt) Then
                ' The index is taken before removal. The item that followed slides into this
                ' index, so selecting it moves the selection down. For example, deleting index 2
                ' of 3 items leaves a count of 2, and nothing is selected.
                Dim nextIndex As Integer = ListView1.SelectedIndices(0)

                ListView1.Items.Remove(ListView1.SelectedItems(0))

                If (ListView1.Items.Count > nextIndex) Then
                    ListView1.Items(nextIndex).Selected = True
                End If

            End If
            updateButtonsState()
        End If
    End Sub

    Private Sub btnAllDel_Click(sender As Object, e As EventArgs) Handles btnAllDel.Click
        If 0 = ListView1.Items.Count Then
            MsgBox(mw.MJP("項目がありません。", "There are no items."), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, strTitle)
        Else
            Dim rslt As MsgBoxResult

            rslt = MsgBox(mw.MJP("全て削除してもよろしいですか?", "Are you sure you want to delete all items?"), MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton1, strTitle)

            If (MsgBoxResult.Ok = rslt) Then
                ListView1.Items.Clear()
                updateButtonsState()
            End If


        End If
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        If 0 = ListView1.SelectedItems.Count Then
            MsgBox(mw.MJP("上へ移動したい項目を選択して下さい。", "Select the items you want to move."), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, strTitle)
        Else
            Dim cIdx As Integer = ListView1.SelectedIndices(0)
            Dim nstr As String
            Dim astr As String

            If (0 <> cIdx) Then
                ' Both texts are copied first because RemoveAt discards the item. Insert(index,
                ' text) then creates a new item with only column 0, so the After text must be
                ' added again as a SubItem.
                nstr = ListView1.SelectedItems(0).SubItems(0).Text
                astr = ListView1.SelectedItems(0).SubItems(1).Text
                ListView1.Items.RemoveAt(cIdx)

                ' For example, cIdx 3 goes to 2, and the item that was at 2 becomes 3. Only the
                ' first selected item moves.
                ListView1.Items.Insert(cIdx - 1, nstr)
                ListView1.Items(cIdx - 1).SubItems.Add(astr)
                ListView1.Items(cIdx - 1).Selected = True

                updateButtonsState()
            End If
        End If
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        If (0 = ListView1.SelectedItems.Count) Then
            MsgBox(mw.MJP("下へ移動したい項目を選択して下さい。", "Select the items you want to move."), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, strTitle)
        Else
            Dim cIdx As Integer = ListView1.SelectedIndices(0)
            Dim nstr As String
            Dim astr As String

            ' The last item cannot move down; for 5 items that is cIdx 4.
            If ((ListView1.Items.Count - 1) <> cIdx) Then
                nstr = ListView1.SelectedItems(0).SubItems(0).Text
                astr = ListView1.SelectedItems(0).SubItems(1).Text
                ListView1.Items.RemoveAt(cIdx)

                ListView1.Items.Insert(cIdx + 1, nstr)
                ListView1.Items(cIdx + 1).SubItems.Add(astr)
                ListView1.Items(cIdx + 1).Selected = True

                updateButtonsState()
            End If
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            ' CreateSubKey opens the key, or creates it if it is missing, so the first save works
            ' on a clean profile.
            Dim regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\BradaVoAns\mlrep\CurrentVersion")

            With regkey
                Dim beforeName As String
                Dim afterName As String

                ' Every slot is cleared before the first Count slots are written again. Shrinking
                ' the list therefore leaves no stale pairs for ReadPairs to pick up. DeleteValue
                ' with False does not throw when a value is absent.
                For i As Integer = 0 To 999
                    beforeName = "more" & i.ToString("D3") & "Before"
                    .DeleteValue(beforeName, False)

                    afterName = "more" & i.ToString("D3") & "After"
                    .DeleteValue(afterName, False)

                    If (ListView1.Items.Count > i) Then
                        .SetValue(beforeName, ListView1.Items(i).SubItems(0).Text)
                        .SetValue(afterName, ListView1.Items(i).SubItems(1).Text)
                    End If
                Next

                .Close()
            End With
        Catch ex As Exception
            MsgBox(mw.MJP("フォームの状態の一部または全部を保存できません。", "Cannot save form status.") & Environment.NewLine & Environment.NewLine & ex.ToString(), MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, strTitle)
        End Try

        ' It sits outside the Try, so the form closes with OK even when the save above failed and
        ' showed an error.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnESC_Click(sender As Object, e As EventArgs) Handles btnESC.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub updateButtonsState()
        ' Delete all needs at least one item. Delete and Edit need a selection. Up needs the first
        ' selected index above 0, and Down needs it below the last index. With 3 items and index 2
        ' selected, Down is disabled.
        If (0 < ListView1.Items.Count) Then
            btnAllDel.Enabled = True
        Else
            btnAllDel.Enabled = False
        End If

        If (0 < ListView1.SelectedItems.Count) Then
            btnDel.Enabled = True
            btnEdit.Enabled = True
        Else
            btnDel.Enabled = False
            btnEdit.Enabled = False
        End If

        If ((0 < ListView1.SelectedItems.Count) AndAlso (0 < ListView1.SelectedItems(0).Index)) Then
            btnUp.Enabled = True
        Else
            btnUp.Enabled = False
        End If

        If ((0 < ListView1.SelectedItems.Count) AndAlso (ListView1.SelectedItems(0).Index < (ListView1.Items.Count - 1))) Then
            btnDown.Enabled = True
        Else
            btnDown.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on every selection change, including those caused by the Selected = True lines in the
    ''' delete and move handlers.
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        updateButtonsState()
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Try

            If (DialogResult.OK = SaveFileDialog1.ShowDialog()) Then
                Dim pairList As List(Of PairString) = New List(Of PairString)
                Dim pair As PairString
                ' Capacity is preset to the item count so the list does not grow while it is
                ' filled.
                pairList.Capacity = ListView1.Items.Count

                For i As Integer = 0 To (ListView1.Items.Count - 1)
                    pair = New PairString
                    pair.strBefore = ListView1.Items(i).SubItems(0).Text
                    pair.strAfter = ListView1.Items(i).SubItems(1).Text

                    pairList.Add(pair)
                Next

                Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(List(Of PairString)))
                ' FileMode.Create replaces any existing file, and the output is a serialized
                ' List(Of PairString).
                Using fs As New System.IO.FileStream(SaveFileDialog1.FileName, System.IO.FileMode.Create)

                    serializer.Serialize(fs, pairList)
                End Using
            End If

        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, mw.MJP("エクスポート", "Export"))
        End Try
    End Sub

    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        Try
            If (DialogResult.OK = OpenFileDialog1.ShowDialog()) Then
                Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(List(Of PairString)))
                Dim xmlDoc As New System.Xml.XmlDocument

                ' Whitespace is preserved so spaces and line breaks inside Before/After texts
                ' survive the load and come back unchanged.
                xmlDoc.PreserveWhitespace = True
                ' With no resolver, external DTDs and entities in the chosen file are not fetched
                ' while it loads.
                xmlDoc.XmlResolver = Nothing

                ' ファイルの読み込み, デシリアライズ

                Dim pairList As List(Of PairString)

                xmlDoc.Load(OpenFileDialog1.FileName)

                ' The serializer reads from the loaded DOM through an XmlNodeReader on the root
                ' element, not from the file stream.
                Using xnr As New Xml.XmlNodeReader(xmlDoc.DocumentElement)

                    pairList = DirectCast(serializer.Deserialize(xnr), List(Of PairString))

                End Using

                ' 1000 items fill registry slots 000 to 999, as in btnAppend_Click.
                If (pairList.Count > 1000) Then
                    ' The check comes before Clear, so a file with too many pairs leaves the
                    ' current list untouched. Exactly 1000 pairs is accepted.
                    MsgBox(mw.MJP("これ以上は追加できません。", "Cannot add an item."), MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, mw.MJP("インポート", "Import"))
                    Exit Sub
                End If

                ' Import replaces the whole list; it does not append. Nothing reaches the registry
                ' until OK.
                ListView1.Items.Clear()
                For i As Integer = 0 To (pairList.Count - 1)
                    ListView1.Items.Add(pairList.Item(i).strBefore)
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(pairList.Item(i).strAfter)
                Next

                updateButtonsState()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, mw.MJP("インポート", "Import"))
        End Try
    End Sub

End Class

''' <summary>
''' Public fields and the implicit parameterless constructor let XmlSerializer write and rebuild
''' each pair. The same type carries pairs between the registry reader and the form.
''' </summary>
Public Class PairString
    Public strBefore As String
    Public strAfter As String
End Class
