' Dialog for editing the before and after text of one replacement, with ten per-user registry
' slots for each field where text can be saved and loaded. Each of the four slot buttons records
' itself in btnSlotBtn and pops up a menu listing the slots. The menu's click handler reads
' btnSlotBtn to pick the text box and to choose between loading and saving, so a slot button must
' open the menu first. OK closes the dialog only when the before text is not empty.
Imports Microsoft.Win32

Public Class moreEditItem
    ''' <summary>
    ''' Set by btnSlot_Click and read by ContextMenuStrip1_ItemClicked to know which field is meant
    ''' and whether to load or save.
    ''' </summary>
    Private btnSlotBtn As Button

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtBefore.Text = "" Then
            MsgBox(mw.MJP("置換前文字列を指定して下さい。", "Specify 'before.'"), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Me.Text)
            Exit Sub
        End If

        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnSlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveBefore.Click, btnLoadBefore.Click, btnSaveAfter.Click, btnLoadAfter.Click
        btnSlotBtn = DirectCast(sender, Button)

        Dim ITEMNAME As String
        ' Before buttons use the values SlotBefore0 to SlotBefore9 and after buttons use
        ' SlotAfter0 to SlotAfter9.
        If btnSlotBtn.Name = btnLoadBefore.Name OrElse btnSlotBtn.Name = btnSaveBefore.Name Then
            ITEMNAME = "SlotBefore"
        Else
            ITEMNAME = "SlotAfter"
        End If

        ContextMenuStrip1.Items.Clear()

        Dim v As String
        Dim rk As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\BradaVoAns\mlrep\CurrentVersion")
        If rk IsNot Nothing Then
            For i As Integer = 0 To 9
                v = rk.GetValue(ITEMNAME & i, "(None)")
                ' These are preview labels only: text is cut to 32 characters and line breaks are
                ' flattened so each entry fits on one menu line. Loading still reads the full
                ' value.
                If v.Length > 32 Then
                    v = v.Substring(0, 32)
                End If
                v = v.Replace(vbCrLf, " ")

                ContextMenuStrip1.Items.Add("Slot" & i & ":" & v)
            Next
            rk.Close()
        Else
            ' If the key does not exist yet, every slot is shown as empty.
            For i As Integer = 0 To 9
                ContextMenuStrip1.Items.Add("Slot" & i & ":(None)")
            Next
        End If

        ContextMenuStrip1.Items.Add("-")
        ContextMenuStrip1.Items.Add(mw.MJP("キャンセル", "Cancel"))

        ContextMenuStrip1.Show(System.Windows.Forms.Control.MousePosition)
    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        ' The separator and Cancel items do not begin with "Slot", so clicking them does nothing.
        If Not e.ClickedItem.Text.StartsWith("Slot") Then
            Exit Sub
        End If

        ' Slot numbers run from 0 to 9, so one digit follows "Slot". For example, "Slot7:abc"
        ' gives 7.
        Dim i As Integer = Int(e.ClickedItem.Text.Substring(4, 1))

        Dim ITEMNAME As String
        Dim TXT As TextBox

        If btnSlotBtn.Name = btnLoadBefore.Name OrElse btnSlotBtn.Name = btnSaveBefore.Name Then
            ITEMNAME = "SlotBefore"
            TXT = txtBefore
        Else
            ITEMNAME = "SlotAfter"
            TXT = txtAfter
        End If

        If btnSlotBtn.Name = btnLoadBefore.Name OrElse btnSlotBtn.Name = btnLoadAfter.Name Then
            Dim rk As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\BradaVoAns\mlrep\CurrentVersion")
            If rk IsNot Nothing Then
                ' A slot that was never saved loads as an empty string.
                TXT.Text = CStr(rk.GetValue(ITEMNAME & i, ""))
                rk.Close()
            Else
                TXT.Text = ""
            End If
        Else
            Try
                ' CreateSubKey also creates the key on the first save. Any failure is shown with
                ' the exception details instead of being thrown.
                Dim rk As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\BradaVoAns\mlrep\CurrentVersion")
                If rk IsNot Nothing Then
                    rk.SetValue(ITEMNAME & i, TXT.Text)
                    rk.Close()
                End If
            Catch ex As Exception
                MsgBox(mw.MJP("レジストリへの保存に失敗しました。", "Cannot save to the registry.") & Environment.NewLine & Environment.NewLine & ex.ToString, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            End Try
        End If
    End Sub


    Private Sub txtKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBefore.KeyDown, txtAfter.KeyDown

        ' Ctrl+A selects all the text in either box.
        If e.KeyCode = Keys.A AndAlso e.Control AndAlso TypeOf sender Is TextBox Then
            Dim txt As TextBox = CType(sender, TextBox)
            txt.SelectionStart = 0
            txt.SelectionLength = txt.Text.Length
        End If
    End Sub

    Private Sub moreEditItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The font is changed only in Japanese mode on Windows 10 or later.
        If mw.modeJP AndAlso Environment.OSVersion.Version.Major >= 10 Then
            Me.Font = New Font("Yu Gothic UI", 9)
        End If
    End Sub
End Class
