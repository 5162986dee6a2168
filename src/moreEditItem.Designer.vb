<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class moreEditItem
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(moreEditItem))
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.btnSaveBefore = New System.Windows.Forms.Button()
        Me.btnLoadBefore = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBefore = New System.Windows.Forms.TextBox()
        Me.btnSaveAfter = New System.Windows.Forms.Button()
        Me.btnLoadAfter = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAfter = New System.Windows.Forms.TextBox()
        Me.btnESC = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.btnSaveBefore)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btnLoadBefore)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtBefore)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnSaveAfter)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnLoadAfter)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtAfter)
        '
        'btnSaveBefore
        '
        resources.ApplyResources(Me.btnSaveBefore, "btnSaveBefore")
        Me.btnSaveBefore.Name = "btnSaveBefore"
        Me.btnSaveBefore.UseVisualStyleBackColor = True
        '
        'btnLoadBefore
        '
        resources.ApplyResources(Me.btnLoadBefore, "btnLoadBefore")
        Me.btnLoadBefore.Name = "btnLoadBefore"
        Me.btnLoadBefore.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtBefore
        '
        Me.txtBefore.AcceptsReturn = True
        resources.ApplyResources(Me.txtBefore, "txtBefore")
        Me.txtBefore.Name = "txtBefore"
        '
        'btnSaveAfter
        '
        resources.ApplyResources(Me.btnSaveAfter, "btnSaveAfter")
        Me.btnSaveAfter.Name = "btnSaveAfter"
        Me.btnSaveAfter.UseVisualStyleBackColor = True
        '
        'btnLoadAfter
        '
        resources.ApplyResources(Me.btnLoadAfter, "btnLoadAfter")
        Me.btnLoadAfter.Name = "btnLoadAfter"
        Me.btnLoadAfter.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtAfter
        '
        Me.txtAfter.AcceptsReturn = True
        resources.ApplyResources(Me.txtAfter, "txtAfter")
        Me.txtAfter.Name = "txtAfter"
        '
        'btnESC
        '
        resources.ApplyResources(Me.btnESC, "btnESC")
        Me.btnESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnESC.Name = "btnESC"
        Me.btnESC.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'moreEditItem
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnESC
        Me.Controls.Add(Me.btnESC)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.SplitContainer2)
        Me.Name = "moreEditItem"
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnESC As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents txtBefore As System.Windows.Forms.TextBox
    Public WithEvents txtAfter As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveBefore As System.Windows.Forms.Button
    Friend WithEvents btnLoadBefore As System.Windows.Forms.Button
    Friend WithEvents btnSaveAfter As System.Windows.Forms.Button
    Friend WithEvents btnLoadAfter As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
End Class
