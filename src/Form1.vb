''' <summary>
''' The main window: the options of a replacement, and the replacement itself.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Registry key under which ComboBoxAdd loads and saves the folder and file name histories;
    ''' Form1_Load reads from it and Form1_FormClosed writes to it.
    ''' </summary>
    Private Const REGKEY As String = "Software\BradaVoAns\mlrep\CurrentVersion"

    ' Set by BackupSetDlg.
    Public intRadioBak As Integer
    ''' <summary>
    ''' Folder that CopyDir copies the search folder into; ReplaceFiles uses it only when backup is
    ''' on and intRadioBak is not IRB_ADDBAK.
    ''' </summary>
    Public strBakFolder As String
    ' The files in which some pair matches; SelectFilesListDlg keeps the ticked ones.
    Public aryTargetFiles As New List(Of String)

    ' Shared, since RegexCheck and ResultDlg read them through the class name.
    Public Shared bCuiMode As Boolean
    Public Shared strHelpFileName As String = IO.Path.Combine(Application.StartupPath, "mlrep.chm")

    ' ComboBox_Encodings lists these in this order.
    Private ReadOnly codes As CODELIST() = {
        New CODELIST("Shift_JIS", System.Text.Encoding.GetEncoding("shift_jis")),
        New CODELIST("EUC-JP", System.Text.Encoding.GetEncoding("euc-jp")),
        New CODELIST("ISO-2022-JP (JIS)", System.Text.Encoding.GetEncoding("iso-2022-jp")),
        New CODELIST("UTF-8", System.Text.Encoding.UTF8),
        New CODELIST("UTF-16", System.Text.Encoding.Unicode)}

    ''' <summary>
    ''' The settings file lives under the user's roaming application data; its folder may not exist
    ''' yet, so Form1_FormClosed creates it before writing.
    ''' </summary>
    Private ReadOnly strSettingFile As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "BradaVoAns", "mlrep", "setting.xml")

    Public Sub New()
        InitializeComponent()
        ' Items are added in the order of codes, so ReplaceFile can use
        ' ComboBox_Encodings.SelectedIndex straight as an index into codes; for example, index 3
        ' selects UTF-8.
        For Each code As CODELIST In codes
            ComboBox_Encodings.Items.Add(code.strName)
        Next
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If mw.modeJP AndAlso Environment.OSVersion.Version.Major >= 10 Then
            Me.Font = New Font("Yu Gothic UI", 9)
        End If

        ComboBoxAdd.ComboBoxLoad(TextBox_FolderName, REGKEY, "FolderNames", Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments))
        ComboBoxAdd.ComboBoxLoad(TextBox_FileName, REGKEY, "FileNames", "*.txt")
        ' The histories load first; the settings file then fills the other options, and a fresh
        ' SettingCls supplies the defaults whenever reading or deserializing fails.
        Try
            LoadSettingFile(strSettingFile)
        Catch ex As Exception
            ' No settings file yet, or one that cannot be read.
            Call New SettingCls().Load(Me)
        End Try
    End Sub

    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ComboBoxAdd.ComboBoxSave(TextBox_FolderName, REGKEY, "FolderNames")
        ComboBoxAdd.ComboBoxSave(TextBox_FileName, REGKEY, "FileNames")

        Dim setting As New SettingCls
        setting.Save(Me)
        ' CreateDirectory does nothing when the folder already exists, so it is needed only on
        ' first run.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strSettingFile))
        ' FileMode.Create truncates an existing file, so a shorter XML leaves no trailing bytes
        ' from the previous save.
        Using fs As New IO.FileStream(strSettingFile, IO.FileMode.Create)
            Dim serializer As New Xml.Serialization.XmlSerializer(GetType(SettingCls))
            serializer.Serialize(fs, setting)
        End Using
    End Sub

    ''' <summary>
    ''' Loads a settings file, as Form1_FormClosed writes it, into this window.
    ''' </summary>
    Private Sub LoadSettingFile(strFile As String)
        Using fs As New IO.FileStream(strFile, IO.FileMode.Open, IO.FileAccess.Read)
            Dim serializer As New Xml.Serialization.XmlSerializer(GetType(SettingCls))
            DirectCast(serializer.Deserialize(fs), SettingCls).Load(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Command-line mode: the options of the settings file strFile, then the same replacement.
    ''' </summary>
    Friend Sub RunCui(strFile As String)
        ' Set before loading, so a load error is also written to the console rather than shown in
        ' a message box; being Shared, it stays set for every later ShowMsg.
        bCuiMode = True
        Try
            LoadSettingFile(strFile)
        Catch ex As Exception
            ShowMsg(ex.Message)
            Exit Sub
        End Try
        ' ReplaceFiles reads its options from the controls that LoadSettingFile has just filled.
        ReplaceFiles()
    End Sub

    ' A message box in the window; a line on the console in command-line mode.
    Private Sub ShowMsg(strMes As String)
        If bCuiMode Then
            Console.WriteLine(strMes)
        Else
            MsgBox(strMes, MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub

    ''' <summary>
    ''' Replaces TextBox_Before by TextBox_After, then every "more" pair in its order, in the files
    ''' of the folder that match the file name, and reports the counts with a ResultDlg.
    ''' </summary>
    Friend Sub ReplaceFiles()
        Dim strFolder As String = TextBox_FolderName.Text
        Dim strFileName As String = TextBox_FileName.Text

        ' Each check reports and returns before any file is read, so a bad folder, file name or
        ' empty Before changes nothing.
        If Not IO.Directory.Exists(strFolder) Then
            ShowMsg(MJP("フォルダが見つかりません。", "The folder does not exist.") & vbCrLf & strFolder)
            Exit Sub
        End If
        If strFileName = "" Then
            ShowMsg(MJP("ファイル名を指定して下さい。", "Specify a file name."))
            Exit Sub
        End If
        If TextBox_Before.Text = "" Then
            ShowMsg(MJP("置換前文字列を指定して下さい。", "Specify 'before.'"))
            Exit Sub
        End If

        ' The histories take the folder and file name only after they pass the checks.
        ComboBoxAdd.AddToTop(TextBox_FolderName, strFolder)
        ComboBoxAdd.AddToTop(TextBox_FileName, strFileName)

        Dim pairs As List(Of PairString) = moreEdit.ReadPairs()
        ' The main pair goes first, and each later pair works on the text the earlier ones
        ' produced; with a→b here and a "more" pair b→c, an "a" in a file ends up as "c".
        pairs.Insert(0, New PairString With {.strBefore = TextBox_Before.Text, .strAfter = TextBox_After.Text})

        ' The same options as RegexCheck's.
        Dim reOption As RegexOptions = RegexOptions.None
        If Check_ICase.Checked Then reOption = reOption Or RegexOptions.IgnoreCase
        If Check_Single.Checked Then reOption = reOption Or RegexOptions.Singleline
        If Check_Multiline.Checked Then reOption = reOption Or RegexOptions.Multiline

        Try
            ' Every file is converted in memory before anything is written, so an exception from a
            ' bad pattern or an unreadable file reaches the Catch with no file changed.
            Dim results As New Dictionary(Of String, Byte())
            Dim searchOpt As IO.SearchOption = If(CheckBox_SubFolder.Checked, IO.SearchOption.AllDirectories, IO.SearchOption.TopDirectoryOnly)
            aryTargetFiles.Clear()
            For Each strFile As String In IO.Directory.GetFiles(strFolder, strFileName, searchOpt)
                Dim bytes As Byte() = ReplaceFile(strFile, pairs, reOption)
                If bytes IsNot Nothing Then
                    aryTargetFiles.Add(strFile)
                    results(strFile) = bytes
                End If
            Next
            ' Taken before SelectFilesListDlg can drop files from aryTargetFiles, so the result
            ' dialog can show both the matched count and the written count.
            Dim intMatchFileNum As Integer = aryTargetFiles.Count

            ' Skipped in command-line mode and when nothing matched; cancelling the dialog leaves
            ' every file unwritten.
            If CheckBox_SelectFiles.Checked AndAlso Not bCuiMode AndAlso intMatchFileNum > 0 Then
                If DialogResult.OK <> New SelectFilesListDlg().ShowDialog(Me) Then
                    Exit Sub
                End If
            End If

            ' A whole-folder backup is made once, before the first write.
            If CheckBox_Backup.Checked AndAlso intRadioBak <> BackupSetDlg.IRB_ADDBAK Then
                CopyDir.CopyDirectory(strFolder, strBakFolder, CheckBox_SubFolder.Checked)
            End If

            For Each strFile As String In aryTargetFiles
                If CheckBox_Backup.Checked AndAlso intRadioBak = BackupSetDlg.IRB_ADDBAK Then
                    Dim n As Integer = 1
                    ' Finds the first unused numbered suffix; if a.txt.bak1 and a.txt.bak2 exist,
                    ' the copy becomes a.txt.bak3.
                    Do While IO.File.Exists(strFile & ".bak" & n)
                        n += 1
                    Loop
                    IO.File.Copy(strFile, strFile & ".bak" & n)
                End If

                ' Read before writing so the old time can be put back afterwards.
                Dim dtWrite As Date = IO.File.GetLastWriteTime(strFile)
                IO.File.WriteAllBytes(strFile, results(strFile))
                If chkNoChangeTimeStamp.Checked Then
                    IO.File.SetLastWriteTime(strFile, dtWrite)
                End If
            Next

            Dim dlg As New ResultDlg
            dlg.SetInfo(Me, MJP("置換が終了しました。", "Replacement finished."), intMatchFileNum, aryTargetFiles.Count)
            dlg.ShowMessage()
        Catch ex As Exception
            ' Files already written before an exception in the write loop stay written.
            ShowMsg(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The bytes of strFile with every pair replaced, in the file's encoding and with the
    ''' byte-order mark it had; Nothing when no pair matches.
    ''' </summary>
    Private Function ReplaceFile(strFile As String, pairs As List(Of PairString), reOption As RegexOptions) As Byte()
        Dim bytes As Byte() = IO.File.ReadAllBytes(strFile)
        ' A SelectedIndex of -1 throws here, and ReplaceFiles reports it through its Catch.
        Dim enc As System.Text.Encoding = codes(ComboBox_Encodings.SelectedIndex).enc
        If check_AutoDetect.Checked Then
            Dim detected As UtfUnknown.DetectionDetail = UtfUnknown.CharsetDetector.DetectFromBytes(bytes).Detected
            ' Plain ASCII is read alike by every choice, and only the chosen one can write an After
            ' beyond it.
            If detected IsNot Nothing AndAlso detected.Encoding IsNot Nothing AndAlso detected.Encoding.CodePage <> System.Text.Encoding.ASCII.CodePage Then
                enc = detected.Encoding
            End If
        End If

        ' When the file starts with the encoding's byte-order mark, decoding skips it: for UTF-8,
        ' a file beginning EF BB BF gives nPreamble 3. Encodings with an empty preamble, such as
        ' Shift_JIS, always give 0.
        Dim preamble As Byte() = enc.GetPreamble()
        Dim nPreamble As Integer = If(bytes.Take(preamble.Length).SequenceEqual(preamble), preamble.Length, 0)
        Dim strText As String = enc.GetString(bytes, nPreamble, bytes.Length - nPreamble)

        Dim bMatch As Boolean = False
        ' Every pair is applied even when it does not match; bMatch becomes true when any pair
        ' matches the text as the earlier pairs left it.
        For Each pair As PairString In pairs
            If CheckBox_RegExp.Checked Then
                bMatch = bMatch OrElse Regex.IsMatch(strText, pair.strBefore, reOption)
                strText = Regex.Replace(strText, pair.strBefore, pair.strAfter, reOption)
            Else
                ' The plain-text branch uses ordinal Contains and Replace, so the case and line
                ' options set in reOption have no effect here.
                bMatch = bMatch OrElse strText.Contains(pair.strBefore)
                strText = strText.Replace(pair.strBefore, pair.strAfter)
            End If
        Next
        If Not bMatch Then
            ' Nothing tells ReplaceFiles to neither list nor write this file.
            Return Nothing
        End If
        ' The original mark bytes are put back, and GetBytes adds none of its own, so a file
        ' without a mark stays without one.
        Return bytes.Take(nPreamble).Concat(enc.GetBytes(strText)).ToArray()
    End Function

    Private Sub Button_Replace_Click(sender As Object, e As EventArgs) Handles Button_Replace.Click
        ReplaceFiles()
    End Sub

    Private Sub Button_Browse_Click(sender As Object, e As EventArgs) Handles Button_Browse.Click
        ' The browser opens at the folder currently typed in, if it exists.
        FolderBrowserDialog1.SelectedPath = TextBox_FolderName.Text
        If DialogResult.OK = FolderBrowserDialog1.ShowDialog() Then
            TextBox_FolderName.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Button_BackupSet_Click(sender As Object, e As EventArgs) Handles Button_BackupSet.Click
        Call New BackupSetDlg().ShowDialog(Me)
    End Sub

    Private Sub Button_More_Click(sender As Object, e As EventArgs) Handles Button_More.Click
        Call New moreEdit().ShowDialog(Me)
    End Sub

    Private Sub Button_RegexCheck_Click(sender As Object, e As EventArgs) Handles Button_RegexCheck.Click
        Dim dlg As New RegexCheck
        dlg.Init(Me)
        dlg.ShowDialog(Me)
    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub
End Class
