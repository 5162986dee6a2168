' A dialog for trying a regular expression against sample text before it is used elsewhere. Init
' copies the pattern and the three option checkboxes from Form1. Search and Next build
' RegexOptions from the checkboxes and select the match in the sample text box. The slot buttons
' list ten saved patterns from the current user's registry in a context menu. The menu click then
' loads or saves a slot, depending on which button opened the menu. That button is kept in
' btnSlotBtn, so a menu click only works after btnSlot_Click has run.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

Public Class RegexCheck

    '---レジストリ関係----------------------------------------------

    Private btnSlotBtn As Button 'クリックされたボタン

    'Initフォーム
    'Form1からコールされ，パラメータを受け取る
    Public Sub Init(ByRef fm1 As Form1)

        ' The flags are copied once, so later changes in either form do not affect the other.
        Check_ICase.Checked = fm1.Check_ICase.Checked
        Check_Single.Checked = fm1.Check_Single.Checked
        Check_Multiline.Checked = fm1.Check_Multiline.Checked

        ' Only the pattern is copied; the sample text to test against is typed in this dialog.
        TextBox_Before.Text = fm1.TextBox_Before.Text

    End Sub

    '[検索]ボタンクリック
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        ' An invalid pattern makes Regex throw, and the error is shown in a message box instead of
        ' ending the handler.
        Try

            Dim strPattern As String = TextBox_Before.Text
            Dim reOption As RegexOptions = RegexOptions.None
            Dim m As Match


            'オプション設定
            If Check_ICase.Checked Then
                ' Each checked box ORs in its own flag, so any combination of the three is
                ' possible, and none gives RegexOptions.None.
                reOption = reOption Or RegexOptions.IgnoreCase
            End If

            If Check_Single.Checked Then
                reOption = reOption Or System.Text.RegularExpressions.RegexOptions.Singleline
            End If

            If Check_Multiline.Checked Then
                reOption = reOption Or RegexOptions.Multiline
            End If

            'マッチング処理
            m = Regex.Match(txtTargetText.Text, strPattern, reOption)

            ' The search always starts at offset 0, so repeated clicks select the same first
            ' match.
            If m.Success Then
                '一致する部分が見つかった時
                txtTargetText.Focus()
                ' Index and Length are character offsets into the whole Text, so they can be
                ' passed straight to Select.
                txtTargetText.Select(m.Index, m.Length)
                txtTargetText.ScrollToCaret()
            Else
                '一致する部分が見つからなかった時
                MsgBox(mw.MJP("一致する部分は見つかりませんでした。", "No Match."), MsgBoxStyle.Information, mw.MJP("正規表現チェック", "Check the Regular Expressions"))
            End If

        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, mw.MJP("正規表現チェック", "Check the Regular Expressions"))
        End Try

    End Sub

    '[次を検索]ボタンクリック
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        Try

            Dim strPattern As String = TextBox_Before.Text
            Dim reOption As RegexOptions = RegexOptions.None

            'オプション設定
            If Check_ICase.Checked Then
                reOption = reOption Or RegexOptions.IgnoreCase
            End If

            If Check_Single.Checked Then
                reOption = reOption Or System.Text.RegularExpressions.RegexOptions.Singleline
            End If

            If Check_Multiline.Checked Then
                reOption = reOption Or RegexOptions.Multiline
            End If

            ' The search resumes at the end of the current selection: with SelectionStart 5 and
            ' SelectionLength 3 it starts at offset 8, so the selected match itself is skipped.
            Dim ind = txtTargetText.SelectionStart + txtTargetText.SelectionLength
            ' The whole text is matched from ind, so anchors such as ^ and \A and lookbehinds see
            ' the text before ind, as in the replacement, and m.Index is a whole-text offset.
            Dim m = New Regex(strPattern, reOption).Match(txtTargetText.Text, ind)
            If m.Success Then
                '一致する部分が見つかった時
                txtTargetText.Focus()
                txtTargetText.Select(m.Index, m.Length)
                txtTargetText.ScrollToCaret()
            Else
                '一致する部分が見つからなかった時
                MsgBox(mw.MJP("現在のカーソル位置より後で一致する部分は見つかりませんでした。", "No Match."), MsgBoxStyle.Information, mw.MJP("正規表現チェック", "Check the Regular Expressions"))
            End If

        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, mw.MJP("正規表現チェック", "Check the Regular Expressions"))
        End Try

    End Sub

    '[閉じる]ボタンクリック
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    'ヘルプボタンクリック
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens one fixed topic page inside the help file named by Form1.strHelpFileName.
        Help.ShowHelp(Me, Form1.strHelpFileName, HelpNavigator.Topic, "_RESOURCE\HLP000006.html")
    End Sub

    'スロット[登録]，[呼出し]ボタンクリック
    Private Sub btnSlot_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnSaveBefore.Click, btnLoadBefore.Click

        ' Remembered so ContextMenuStrip1_ItemClicked can tell whether the chosen slot is to be
        ' loaded or saved.
        btnSlotBtn = CType(sender, Button)

        ' The values are named SlotBefore0 to SlotBefore9 under a single key.
        Const strKey As String = "SlotBefore" ''登録キー名

        Dim reg As Microsoft.Win32.RegistryKey
        Dim slotnum As Integer
        Dim item As String

        'コンテキストメニュー生成
        ContextMenuStrip1.Items.Clear()
        ' OpenSubKey opens read-only and returns Nothing when the key does not exist yet; in that
        ' case all ten slots are listed as (None).
        reg = Registry.CurrentUser.OpenSubKey("Software\BradaVoAns\mlrep\CurrentVersion")

        If Not reg Is Nothing Then

            With reg
                For slotnum = 0 To 9
                    ' A missing value shows as "(None)" in the menu.
                    item = .GetValue(strKey & CStr(slotnum), "(None)")

                    ' Only the menu label is shortened; for example, a 40-character pattern shows
                    ' its first 32 characters, while the stored value stays whole.
                    If item.Length > 32 Then
                        'MsgBoxに収まる長さ(=最大32文字)
                        item = item.Substring(0, 32)
                    End If

                    ' CR+LF pairs become spaces so each slot stays on one menu line.
                    item = item.Replace(vbCrLf, " ")
                    ' The "SlotN:" prefix is parsed back in ContextMenuStrip1_ItemClicked, so this
                    ' format must not change.
                    ContextMenuStrip1.Items.Add("Slot" & CStr(slotnum) & ":" & item)
                Next

                .Close()
            End With

        Else
            For slotnum = 0 To 9
                ContextMenuStrip1.Items.Add("Slot" & CStr(slotnum) & ":(None)")
            Next
        End If

        ContextMenuStrip1.Items.Add("-")
        ContextMenuStrip1.Items.Add(mw.MJP("キャンセル", "Cancel"))

        ContextMenuStrip1.Show(Control.MousePosition)

    End Sub

    'コンテキストメニューアイテムクリック
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
    Handles ContextMenuStrip1.ItemClicked

        Dim slotnum As Integer

        ' The "-" and Cancel items do not start with "Slot", so choosing them does nothing.
        If Not e.ClickedItem.Text.StartsWith("Slot") Then
            '「キャンセル」を押した場合，なにもおこらず終了
            Exit Sub
        End If

        ' The character at index 4 is the slot digit, for example "Slot7:..." gives 7; this relies
        ' on there being at most ten slots, 0 to 9.
        slotnum = Int(e.ClickedItem.Text.Substring(4, 1))
        Const strKey As String = "SlotBefore" ''登録キー名
        Dim tBox As TextBox

        tBox = Me.TextBox_Before

        ' The load button reads the slot into the pattern box, and any other button that opened
        ' the menu saves to it.
        If btnSlotBtn.Name = btnLoadBefore.Name Then

            Dim reg As Microsoft.Win32.RegistryKey
            reg = Registry.CurrentUser.OpenSubKey("Software\BradaVoAns\mlrep\CurrentVersion")

            If Not reg Is Nothing Then
                ' A missing value or a missing key both clear the pattern box.
                tBox.Text = reg.GetValue(strKey & CStr(slotnum), "")
                Call reg.Close()
            Else
                tBox.Text = ""
            End If

        Else

            Dim RegKey As RegistryKey
            Try
                'レジストリキーオープン
                RegKey = Registry.CurrentUser.CreateSubKey("Software\BradaVoAns\mlrep\CurrentVersion")

                If Not RegKey Is Nothing Then
                    'レジストリ書き込み
                    RegKey.SetValue(strKey & CStr(slotnum), tBox.Text)

                    'レジストリキークローズ
                    RegKey.Close()
                End If

            Catch ex As Exception
                MsgBox(mw.MJP("レジストリへの保存に失敗しました。", "Cannot save to registry.") & Environment.NewLine & Environment.NewLine & ex.ToString(), _
                              MsgBoxStyle.Exclamation, Text)
            End Try

        End If
    End Sub

    Private Sub RegexCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both conditions must hold; otherwise the font from the designer is kept.
        If mw.modeJP AndAlso Environment.OSVersion.Version.Major >= 10 Then
            Me.Font = New Font("Yu Gothic UI", 9)
        End If
    End Sub
End Class
