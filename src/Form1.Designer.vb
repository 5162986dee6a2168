<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label_FolderName = New System.Windows.Forms.Label()
        Me.TextBox_FolderName = New System.Windows.Forms.ComboBox()
        Me.Button_Browse = New System.Windows.Forms.Button()
        Me.Label_FileName = New System.Windows.Forms.Label()
        Me.TextBox_FileName = New System.Windows.Forms.ComboBox()
        Me.CheckBox_SubFolder = New System.Windows.Forms.CheckBox()
        Me.Label_Encoding = New System.Windows.Forms.Label()
        Me.ComboBox_Encodings = New System.Windows.Forms.ComboBox()
        Me.check_AutoDetect = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Backup = New System.Windows.Forms.CheckBox()
        Me.Button_BackupSet = New System.Windows.Forms.Button()
        Me.CheckBox_SelectFiles = New System.Windows.Forms.CheckBox()
        Me.chkNoChangeTimeStamp = New System.Windows.Forms.CheckBox()
        Me.GroupBox_RegExp = New System.Windows.Forms.GroupBox()
        Me.CheckBox_RegExp = New System.Windows.Forms.CheckBox()
        Me.Button_RegexCheck = New System.Windows.Forms.Button()
        Me.Check_ICase = New System.Windows.Forms.CheckBox()
        Me.Check_Single = New System.Windows.Forms.CheckBox()
        Me.Check_Multiline = New System.Windows.Forms.CheckBox()
        Me.Label_Before = New System.Windows.Forms.Label()
        Me.TextBox_Before = New System.Windows.Forms.TextBox()
        Me.Label_After = New System.Windows.Forms.Label()
        Me.TextBox_After = New System.Windows.Forms.TextBox()
        Me.Button_More = New System.Windows.Forms.Button()
        Me.Button_Replace = New System.Windows.Forms.Button()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox_RegExp.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_FolderName
        '
        resources.ApplyResources(Me.Label_FolderName, "Label_FolderName")
        Me.Label_FolderName.Name = "Label_FolderName"
        '
        'TextBox_FolderName
        '
        resources.ApplyResources(Me.TextBox_FolderName, "TextBox_FolderName")
        Me.TextBox_FolderName.Name = "TextBox_FolderName"
        '
        'Button_Browse
        '
        resources.ApplyResources(Me.Button_Browse, "Button_Browse")
        Me.Button_Browse.UseVisualStyleBackColor = True
        Me.Button_Browse.Name = "Button_Browse"
        '
        'Label_FileName
        '
        resources.ApplyResources(Me.Label_FileName, "Label_FileName")
        Me.Label_FileName.Name = "Label_FileName"
        '
        'TextBox_FileName
        '
        resources.ApplyResources(Me.TextBox_FileName, "TextBox_FileName")
        Me.TextBox_FileName.Name = "TextBox_FileName"
        '
        'CheckBox_SubFolder
        '
        resources.ApplyResources(Me.CheckBox_SubFolder, "CheckBox_SubFolder")
        Me.CheckBox_SubFolder.UseVisualStyleBackColor = True
        Me.CheckBox_SubFolder.Name = "CheckBox_SubFolder"
        '
        'Label_Encoding
        '
        resources.ApplyResources(Me.Label_Encoding, "Label_Encoding")
        Me.Label_Encoding.Name = "Label_Encoding"
        '
        'ComboBox_Encodings
        '
        resources.ApplyResources(Me.ComboBox_Encodings, "ComboBox_Encodings")
        Me.ComboBox_Encodings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Encodings.Name = "ComboBox_Encodings"
        '
        'check_AutoDetect
        '
        resources.ApplyResources(Me.check_AutoDetect, "check_AutoDetect")
        Me.check_AutoDetect.UseVisualStyleBackColor = True
        Me.check_AutoDetect.Name = "check_AutoDetect"
        '
        'CheckBox_Backup
        '
        resources.ApplyResources(Me.CheckBox_Backup, "CheckBox_Backup")
        Me.CheckBox_Backup.UseVisualStyleBackColor = True
        Me.CheckBox_Backup.Name = "CheckBox_Backup"
        '
        'Button_BackupSet
        '
        resources.ApplyResources(Me.Button_BackupSet, "Button_BackupSet")
        Me.Button_BackupSet.UseVisualStyleBackColor = True
        Me.Button_BackupSet.Name = "Button_BackupSet"
        '
        'CheckBox_SelectFiles
        '
        resources.ApplyResources(Me.CheckBox_SelectFiles, "CheckBox_SelectFiles")
        Me.CheckBox_SelectFiles.UseVisualStyleBackColor = True
        Me.CheckBox_SelectFiles.Name = "CheckBox_SelectFiles"
        '
        'chkNoChangeTimeStamp
        '
        resources.ApplyResources(Me.chkNoChangeTimeStamp, "chkNoChangeTimeStamp")
        Me.chkNoChangeTimeStamp.UseVisualStyleBackColor = True
        Me.chkNoChangeTimeStamp.Name = "chkNoChangeTimeStamp"
        '
        'GroupBox_RegExp
        '
        resources.ApplyResources(Me.GroupBox_RegExp, "GroupBox_RegExp")
        Me.GroupBox_RegExp.Controls.Add(Me.CheckBox_RegExp)
        Me.GroupBox_RegExp.Controls.Add(Me.Button_RegexCheck)
        Me.GroupBox_RegExp.Controls.Add(Me.Check_ICase)
        Me.GroupBox_RegExp.Controls.Add(Me.Check_Single)
        Me.GroupBox_RegExp.Controls.Add(Me.Check_Multiline)
        Me.GroupBox_RegExp.Name = "GroupBox_RegExp"
        Me.GroupBox_RegExp.TabStop = False
        '
        'CheckBox_RegExp
        '
        resources.ApplyResources(Me.CheckBox_RegExp, "CheckBox_RegExp")
        Me.CheckBox_RegExp.UseVisualStyleBackColor = True
        Me.CheckBox_RegExp.Name = "CheckBox_RegExp"
        '
        'Button_RegexCheck
        '
        resources.ApplyResources(Me.Button_RegexCheck, "Button_RegexCheck")
        Me.Button_RegexCheck.UseVisualStyleBackColor = True
        Me.Button_RegexCheck.Name = "Button_RegexCheck"
        '
        'Check_ICase
        '
        resources.ApplyResources(Me.Check_ICase, "Check_ICase")
        Me.Check_ICase.UseVisualStyleBackColor = True
        Me.Check_ICase.Name = "Check_ICase"
        '
        'Check_Single
        '
        resources.ApplyResources(Me.Check_Single, "Check_Single")
        Me.Check_Single.UseVisualStyleBackColor = True
        Me.Check_Single.Name = "Check_Single"
        '
        'Check_Multiline
        '
        resources.ApplyResources(Me.Check_Multiline, "Check_Multiline")
        Me.Check_Multiline.UseVisualStyleBackColor = True
        Me.Check_Multiline.Name = "Check_Multiline"
        '
        'Label_Before
        '
        resources.ApplyResources(Me.Label_Before, "Label_Before")
        Me.Label_Before.Name = "Label_Before"
        '
        'TextBox_Before
        '
        Me.TextBox_Before.AcceptsReturn = True
        resources.ApplyResources(Me.TextBox_Before, "TextBox_Before")
        Me.TextBox_Before.Name = "TextBox_Before"
        '
        'Label_After
        '
        resources.ApplyResources(Me.Label_After, "Label_After")
        Me.Label_After.Name = "Label_After"
        '
        'TextBox_After
        '
        Me.TextBox_After.AcceptsReturn = True
        resources.ApplyResources(Me.TextBox_After, "TextBox_After")
        Me.TextBox_After.Name = "TextBox_After"
        '
        'Button_More
        '
        resources.ApplyResources(Me.Button_More, "Button_More")
        Me.Button_More.UseVisualStyleBackColor = True
        Me.Button_More.Name = "Button_More"
        '
        'Button_Replace
        '
        resources.ApplyResources(Me.Button_Replace, "Button_Replace")
        Me.Button_Replace.UseVisualStyleBackColor = True
        Me.Button_Replace.Name = "Button_Replace"
        '
        'Button_Close
        '
        resources.ApplyResources(Me.Button_Close, "Button_Close")
        Me.Button_Close.UseVisualStyleBackColor = True
        Me.Button_Close.Name = "Button_Close"
        '
        'FolderBrowserDialog1
        '
        resources.ApplyResources(Me.FolderBrowserDialog1, "FolderBrowserDialog1")
        '
        'Form1
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Button_Replace)
        Me.Controls.Add(Me.Button_More)
        Me.Controls.Add(Me.TextBox_After)
        Me.Controls.Add(Me.Label_After)
        Me.Controls.Add(Me.TextBox_Before)
        Me.Controls.Add(Me.Label_Before)
        Me.Controls.Add(Me.GroupBox_RegExp)
        Me.Controls.Add(Me.chkNoChangeTimeStamp)
        Me.Controls.Add(Me.CheckBox_SelectFiles)
        Me.Controls.Add(Me.Button_BackupSet)
        Me.Controls.Add(Me.CheckBox_Backup)
        Me.Controls.Add(Me.check_AutoDetect)
        Me.Controls.Add(Me.ComboBox_Encodings)
        Me.Controls.Add(Me.Label_Encoding)
        Me.Controls.Add(Me.CheckBox_SubFolder)
        Me.Controls.Add(Me.TextBox_FileName)
        Me.Controls.Add(Me.Label_FileName)
        Me.Controls.Add(Me.Button_Browse)
        Me.Controls.Add(Me.TextBox_FolderName)
        Me.Controls.Add(Me.Label_FolderName)
        Me.Name = "Form1"
        Me.GroupBox_RegExp.ResumeLayout(False)
        Me.GroupBox_RegExp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_FolderName As System.Windows.Forms.Label
    Friend WithEvents TextBox_FolderName As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Browse As System.Windows.Forms.Button
    Friend WithEvents Label_FileName As System.Windows.Forms.Label
    Friend WithEvents TextBox_FileName As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_SubFolder As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Encoding As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Encodings As System.Windows.Forms.ComboBox
    Friend WithEvents check_AutoDetect As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Backup As System.Windows.Forms.CheckBox
    Friend WithEvents Button_BackupSet As System.Windows.Forms.Button
    Friend WithEvents CheckBox_SelectFiles As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoChangeTimeStamp As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox_RegExp As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_RegExp As System.Windows.Forms.CheckBox
    Friend WithEvents Button_RegexCheck As System.Windows.Forms.Button
    Friend WithEvents Check_ICase As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Single As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Multiline As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Before As System.Windows.Forms.Label
    Friend WithEvents TextBox_Before As System.Windows.Forms.TextBox
    Friend WithEvents Label_After As System.Windows.Forms.Label
    Friend WithEvents TextBox_After As System.Windows.Forms.TextBox
    Friend WithEvents Button_More As System.Windows.Forms.Button
    Friend WithEvents Button_Replace As System.Windows.Forms.Button
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
