<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectFilesListDlg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectFilesListDlg))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lvTargetFiles = New System.Windows.Forms.ListView()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btnNoSelect = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lvTargetFiles
        '
        resources.ApplyResources(Me.lvTargetFiles, "lvTargetFiles")
        Me.lvTargetFiles.CheckBoxes = True
        Me.lvTargetFiles.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvTargetFiles.HideSelection = False
        Me.lvTargetFiles.Name = "lvTargetFiles"
        Me.lvTargetFiles.UseCompatibleStateImageBehavior = False
        Me.lvTargetFiles.View = System.Windows.Forms.View.List
        '
        'btnSelectAll
        '
        resources.ApplyResources(Me.btnSelectAll, "btnSelectAll")
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'btnNoSelect
        '
        resources.ApplyResources(Me.btnNoSelect, "btnNoSelect")
        Me.btnNoSelect.Name = "btnNoSelect"
        Me.btnNoSelect.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'SelectFilesListDlg
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnNoSelect)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.lvTargetFiles)
        Me.Controls.Add(Me.Label1)
        Me.MinimizeBox = False
        Me.Name = "SelectFilesListDlg"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lvTargetFiles As System.Windows.Forms.ListView
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnNoSelect As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
