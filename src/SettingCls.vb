''' <summary>
''' Holds a copy of Form1's replace settings in public fields so they can be restored onto the form
''' later. Save reads control text, check states, the encoding combo's SelectedIndex and the form's
''' intRadioBak and strBakFolder values. Load writes each field back to the same control or member.
''' The two methods must stay paired: a field handled by only one of them is lost or left stale on
''' restore. ComboBox_Encodings is an index, not an encoding, so it is -1 when nothing was selected
''' and is only valid for the same item list. Neither method reassigns fm, so ByRef changes nothing
''' here.
''' </summary>
Public Class SettingCls
    Public TextBox_FolderName As String
    Public TextBox_FileName As String

    Public CheckBox_SubFolder As Boolean
    Public CheckBox_Backup As Boolean

    Public CheckBox_RegExp As Boolean
    Public Check_ICase As Boolean
    Public Check_Single As Boolean
    Public Check_Multiline As Boolean
    Public ComboBox_Encodings As Integer
    Public check_AutoDetect As Boolean

    Public TextBox_Before As String
    Public TextBox_After As String

    Public intRadioBak As Integer
    Public strBakFolder As String

    Public CheckBox_SelectFiles As Boolean
    Public bNoChangeTimeStamp As Boolean

    Public Sub Save(ByRef fm As Form1)
        TextBox_FolderName = fm.TextBox_FolderName.Text
        TextBox_FileName = fm.TextBox_FileName.Text

        CheckBox_SubFolder = fm.CheckBox_SubFolder.Checked
        CheckBox_Backup = fm.CheckBox_Backup.Checked

        CheckBox_RegExp = fm.CheckBox_RegExp.Checked
        Check_ICase = fm.Check_ICase.Checked
        Check_Single = fm.Check_Single.Checked
        Check_Multiline = fm.Check_Multiline.Checked
        ComboBox_Encodings = fm.ComboBox_Encodings.SelectedIndex
        check_AutoDetect = fm.check_AutoDetect.Checked

        TextBox_Before = fm.TextBox_Before.Text
        TextBox_After = fm.TextBox_After.Text

        intRadioBak = fm.intRadioBak
        strBakFolder = fm.strBakFolder

        CheckBox_SelectFiles = fm.CheckBox_SelectFiles.Checked
        bNoChangeTimeStamp = fm.chkNoChangeTimeStamp.Checked
    End Sub
    Public Sub Load(ByRef fm As Form1)
        fm.TextBox_FolderName.Text = TextBox_FolderName
        fm.TextBox_FileName.Text = TextBox_FileName

        fm.CheckBox_SubFolder.Checked = CheckBox_SubFolder
        fm.CheckBox_Backup.Checked = CheckBox_Backup

        fm.CheckBox_RegExp.Checked = CheckBox_RegExp
        fm.Check_ICase.Checked = Check_ICase
        fm.Check_Single.Checked = Check_Single
        fm.Check_Multiline.Checked = Check_Multiline
        fm.ComboBox_Encodings.SelectedIndex = ComboBox_Encodings
        fm.check_AutoDetect.Checked = check_AutoDetect

        fm.TextBox_Before.Text = TextBox_Before
        fm.TextBox_After.Text = TextBox_After

        fm.intRadioBak = intRadioBak
        fm.strBakFolder = strBakFolder

        fm.CheckBox_SelectFiles.Checked = CheckBox_SelectFiles
        fm.chkNoChangeTimeStamp.Checked = bNoChangeTimeStamp
    End Sub
End Class
