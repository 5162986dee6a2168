<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResultDlg
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ResultDlg))
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lblFileNumTitle = New System.Windows.Forms.Label()
        Me.lblFileNum = New System.Windows.Forms.Label()
        Me.lblRepNumTitle = New System.Windows.Forms.Label()
        Me.lblRepNum = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.SystemColors.Window
        Me.lblMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblMessage, "lblMessage")
        Me.lblMessage.Name = "lblMessage"
        '
        'lblFileNumTitle
        '
        Me.lblFileNumTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblFileNumTitle, "lblFileNumTitle")
        Me.lblFileNumTitle.Name = "lblFileNumTitle"
        '
        'lblFileNum
        '
        Me.lblFileNum.BackColor = System.Drawing.SystemColors.Window
        Me.lblFileNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblFileNum, "lblFileNum")
        Me.lblFileNum.Name = "lblFileNum"
        '
        'lblRepNumTitle
        '
        Me.lblRepNumTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblRepNumTitle, "lblRepNumTitle")
        Me.lblRepNumTitle.Name = "lblRepNumTitle"
        '
        'lblRepNum
        '
        Me.lblRepNum.BackColor = System.Drawing.SystemColors.Window
        Me.lblRepNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblRepNum, "lblRepNum")
        Me.lblRepNum.Name = "lblRepNum"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'ResultDlg
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnOK
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblRepNum)
        Me.Controls.Add(Me.lblFileNum)
        Me.Controls.Add(Me.lblRepNumTitle)
        Me.Controls.Add(Me.lblFileNumTitle)
        Me.Controls.Add(Me.lblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ResultDlg"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblFileNumTitle As System.Windows.Forms.Label
    Friend WithEvents lblFileNum As System.Windows.Forms.Label
    Friend WithEvents lblRepNumTitle As System.Windows.Forms.Label
    Friend WithEvents lblRepNum As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
