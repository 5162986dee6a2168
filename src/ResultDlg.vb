''' <summary>
''' Reports a message and two file counts, either on the console or in a modal dialog. SetInfo must
''' be called first: it fills the labels and sets the Owner that the OK button later reactivates.
''' ShowMessage then chooses console or dialog output from Form1.bCuiMode.
''' </summary>
Public Class ResultDlg

    Public Sub SetInfo(ByVal fOwner As Form, ByVal strMes As String, ByVal intMatchFileNum As Integer, ByVal intRepFileNum As Integer)
        Me.Owner = fOwner
        lblMessage.Text = strMes
        lblFileNum.Text = intMatchFileNum.ToString()
        lblRepNum.Text = intRepFileNum.ToString()
    End Sub

    'OKボタン
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Owner comes from SetInfo; if SetInfo was not called, Owner is Nothing and this line
        ' throws.
        Me.Owner.Activate()
        Me.Close()
    End Sub

    'CUIモードならCUIで，そうでなければダイアログ表示
    Public Sub ShowMessage()
        If Form1.bCuiMode Then
            ' The console output reuses the label captions with a full-width colon, so it matches
            ' the dialog's wording.
            Console.WriteLine(lblMessage.Text)
            Console.WriteLine(lblFileNumTitle.Text & "：" & lblFileNum.Text)
            Console.WriteLine(lblRepNumTitle.Text & "：" & lblRepNum.Text)
        Else
            ' The dialog is modal; the call returns after OK closes it.
            ShowDialog()
        End If
    End Sub

    Private Sub ResultDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If mw.modeJP AndAlso Environment.OSVersion.Version.Major >= 10 Then
            Me.Font = New Font("Yu Gothic UI", 9)
        End If
    End Sub
End Class
