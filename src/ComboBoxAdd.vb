''' <summary>
''' Keeps a ComboBox as a most-recent-first list of at most 16 entries and saves it as a
''' string-array value under HKEY_CURRENT_USER. AddToTop moves or inserts an entry at index 0,
''' ComboBoxLoad replaces the items with the saved list, and ComboBoxSave writes every current item
''' back.
''' </summary>
Public Class ComboBoxAdd

    Shared Sub AddToTop(ByVal cb As ComboBox, ByVal text As String)

        Dim i As Integer

        i = cb.Items.IndexOf(text)

        If i = 0 Then '先頭ならば抜ける。
            Exit Sub
        End If

        If i > 0 Then  '重複していれば、最初に戻す。
            cb.Items.RemoveAt(i)
        End If

        cb.Items.Insert(0, text) '先頭に追加

        ' Only a new entry can push the count past 16: with 16 items, inserting a new one makes 17
        ' and drops the last.
        If cb.Items.Count > 16 Then
            cb.Items.RemoveAt(16)  '16 個を超えるならば、最後尾のものを削除
        End If

    End Sub

    Public Shared Function ComboBoxLoad(ByVal cb As ComboBox, ByVal txtRegKey As String, ByVal txtRegValue As String, ByVal txtDefault As String) As Boolean

        cb.Items.Clear()

        Dim reg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(txtRegKey)

        If reg Is Nothing Then

            cb.Items.Add(txtDefault)
            Return False
        Else

            'レジストリから値を読み込む
            Dim fs As String() = DirectCast(reg.GetValue(txtRegValue), String())

            Dim val As Boolean = True
            If fs Is Nothing Then
                cb.Items.Add(txtDefault)

                ' False means the key or value was missing and only the default entry is shown.
                val = False
            Else

                For Each f As String In fs
                    cb.Items.Add(f)
                Next
            End If


            reg.Close()
            Return val

        End If

    End Function

    Public Shared Sub ComboBoxSave(ByVal cb As ComboBox, ByVal txtRegKey As String, ByVal txtRegValue As String)

        Dim reg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(txtRegKey)

        'コンボボックスをString配列に変換
        Dim fs As String() = New String(cb.Items.Count - 1) {}
        For i As Integer = 0 To cb.Items.Count - 1
            fs(i) = CStr(cb.Items(i))
        Next i

        'レジストリに書き込む
        reg.SetValue(txtRegValue, fs)

        'レジストリキーを閉じる
        reg.Close()
        reg = Nothing

    End Sub
End Class
