<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BackupSetDlg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BackupSetDlg))
        Me.RadioButton_AddBak = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButton_CpFolder = New System.Windows.Forms.RadioButton()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.TextBox_BakFolder = New System.Windows.Forms.TextBox()
        Me.Button_Browse_Folder = New System.Windows.Forms.Button()
        Me.Label_BakFolder = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'RadioButton_AddBak
        '
        resources.ApplyResources(Me.RadioButton_AddBak, "RadioButton_AddBak")
        Me.RadioButton_AddBak.Checked = True
        Me.RadioButton_AddBak.Name = "RadioButton_AddBak"
        Me.RadioButton_AddBak.TabStop = True
        Me.RadioButton_AddBak.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'RadioButton_CpFolder
        '
        resources.ApplyResources(Me.RadioButton_CpFolder, "RadioButton_CpFolder")
        Me.RadioButton_CpFolder.Name = "RadioButton_CpFolder"
        Me.RadioButton_CpFolder.UseVisualStyleBackColor = True
        '
        'Button_Ok
        '
        resources.ApplyResources(Me.Button_Ok, "Button_Ok")
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        resources.ApplyResources(Me.Button_Cancel, "Button_Cancel")
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'TextBox_BakFolder
        '
        Me.TextBox_BakFolder.AllowDrop = True
        resources.ApplyResources(Me.TextBox_BakFolder, "TextBox_BakFolder")
        Me.TextBox_BakFolder.Name = "TextBox_BakFolder"
        '
        'Button_Browse_Folder
        '
        resources.ApplyResources(Me.Button_Browse_Folder, "Button_Browse_Folder")
        Me.Button_Browse_Folder.Name = "Button_Browse_Folder"
        Me.Button_Browse_Folder.UseVisualStyleBackColor = True
        '
        'Label_BakFolder
        '
        resources.ApplyResources(Me.Label_BakFolder, "Label_BakFolder")
        Me.Label_BakFolder.Name = "Label_BakFolder"
        '
        'FolderBrowserDialog1
        '
        resources.ApplyResources(Me.FolderBrowserDialog1, "FolderBrowserDialog1")
        '
        'BackupSetDlg
        '
        Me.AcceptButton = Me.Button_Ok
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.Button_Cancel
        Me.Controls.Add(Me.Label_BakFolder)
        Me.Controls.Add(Me.Button_Browse_Folder)
        Me.Controls.Add(Me.TextBox_BakFolder)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_Ok)
        Me.Controls.Add(Me.RadioButton_CpFolder)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RadioButton_AddBak)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BackupSetDlg"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadioButton_AddBak As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_CpFolder As System.Windows.Forms.RadioButton
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents TextBox_BakFolder As System.Windows.Forms.TextBox
    Friend WithEvents Button_Browse_Folder As System.Windows.Forms.Button
    Friend WithEvents Label_BakFolder As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
