''' <summary>
''' Checks the replacement end to end. Each test writes files into the test folder dir with
''' WriteFile, sets the main window's controls and presses Replace through PressReplace, which
''' returns the counts of the result dialog as "matched/written". The tests then compare the files
''' with the expected text or bytes. "More" pairs are stored with SetValue before the window is
''' shown. The tests cover chaining of pairs, regular-expression options, encodings and byte-order
''' marks, both kinds of backup, the time stamp, the input checks, the pick list and the settings
''' kept across a restart.
''' </summary>
Public Class ReplaceTests
    Inherits TestBase

    <Fact>
    Public Sub ReplaceRewritesTheMatchingFilesWithTheMorePairsInOrder()
        ' a.txt turns "one\ntwo" into "1\n2", then three into 3 and 3 into III, and "two" is no
        ' longer there for the third pair. b.txt has no match and is left as it was. sub/c.txt is
        ' reached only because the subfolder box is ticked, and d.log falls outside "*.txt", so
        ' 2/2.
        Dim a As String = WriteFile("a.txt", "one" & vbLf & "two" & vbLf & "three" & vbLf)
        Dim b As String = WriteFile("b.txt", "nothing here" & vbLf)
        Dim c As String = WriteFile("sub/c.txt", "one" & vbLf & "two" & vbLf)
        Dim d As String = WriteFile("d.log", "one" & vbLf & "two" & vbLf)
        SetValue("more000Before", "three")
        SetValue("more000After", "3")
        SetValue("more001Before", "3")
        SetValue("more001After", "III")
        SetValue("more002Before", "two")
        Dim fm As Form1 = ShowForm1()
        fm.TextBox_Before.Text = "one" & vbLf & "two"
        fm.TextBox_After.Text = "1" & vbLf & "2"
        fm.CheckBox_SubFolder.Checked = True

        Assert.Equal("2/2", PressReplace(fm))

        Assert.Equal("1" & vbLf & "2" & vbLf & "III" & vbLf, File.ReadAllText(a))
        Assert.Equal("nothing here" & vbLf, File.ReadAllText(b))
        Assert.Equal("1" & vbLf & "2" & vbLf, File.ReadAllText(c))
        Assert.Equal("one" & vbLf & "two" & vbLf, File.ReadAllText(d))
        fm.Close()
    End Sub

    <Fact>
    Public Sub RegularExpressionsTakeTheOptionsOfTheMainWindow()
        ' Without IgnoreCase, "ab" misses "AB". With IgnoreCase and Singleline, "." crosses the
        ' line break, but ^ and $ hold only at the ends of the whole text. Multiline lets them
        ' match at line ends, so "AB\nc" becomes "[AB\nc]" through the $0 substitution.
        Dim a As String = WriteFile("a.txt", "x" & vbLf & "AB" & vbLf & "c" & vbLf & "y" & vbLf)
        Dim fm As Form1 = ShowForm1()
        fm.CheckBox_RegExp.Checked = True
        fm.TextBox_Before.Text = "^ab.c$"
        fm.TextBox_After.Text = "[$0]"

        ' A run with no match still ends with a result dialog, hence "0/0".
        Assert.Equal("0/0", PressReplace(fm))
        fm.Check_ICase.Checked = True
        fm.Check_Single.Checked = True
        Assert.Equal("0/0", PressReplace(fm))
        fm.Check_Multiline.Checked = True
        Assert.Equal("1/1", PressReplace(fm))
        Assert.Equal("x" & vbLf & "[AB" & vbLf & "c]" & vbLf & "y" & vbLf, File.ReadAllText(a))

        ' Unticked, the pattern is plain text.
        fm.CheckBox_RegExp.Checked = False
        fm.TextBox_Before.Text = "[AB"
        fm.TextBox_After.Text = "^ab.c$"
        Assert.Equal("1/1", PressReplace(fm))
        Assert.Equal("x" & vbLf & "^ab.c$" & vbLf & "c]" & vbLf & "y" & vbLf, File.ReadAllText(a))
        fm.Close()
    End Sub

    <Fact>
    Public Sub EachFileKeepsItsEncodingChosenOrDetectedAndItsByteOrderMark()
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
        Dim euc As System.Text.Encoding = System.Text.Encoding.GetEncoding("euc-jp")
        Dim text As String = "日本語のテキストです。" & vbLf & "置換前" & vbLf
        Dim fSjis As String = WriteFile("sjis.txt", text, sjis)
        Dim fEuc As String = WriteFile("euc.txt", text, euc)
        Dim fBom As String = WriteFile("bom.txt", text, New System.Text.UTF8Encoding(True))
        Dim fAscii As String = WriteFile("ascii.txt", "abc" & vbLf)
        Dim fm As Form1 = ShowForm1()
        fm.TextBox_Before.Text = "置換前"
        fm.TextBox_After.Text = "置換後"

        ' Chosen: Shift_JIS reads only the Shift_JIS file right.
        fm.ComboBox_Encodings.SelectedIndex = 0
        Assert.Equal("1/1", PressReplace(fm))
        Assert.Equal(text.Replace("置換前", "置換後"), File.ReadAllText(fSjis, sjis))

        ' Detected: each file as it is, the BOM kept; ASCII alone takes the chosen UTF-8.
        File.WriteAllText(fSjis, text, sjis)
        fm.ComboBox_Encodings.SelectedIndex = 3
        fm.check_AutoDetect.Checked = True
        ' With detection, the Shift_JIS, EUC-JP and BOM files each match and are written back in
        ' their own bytes. ascii.txt lacks the Before text, so 3/3.
        Assert.Equal("3/3", PressReplace(fm))
        Dim want As String = text.Replace("置換前", "置換後")
        Assert.Equal(sjis.GetBytes(want), File.ReadAllBytes(fSjis))
        Assert.Equal(euc.GetBytes(want), File.ReadAllBytes(fEuc))
        Assert.Equal(New System.Text.UTF8Encoding(True).GetPreamble().Concat(System.Text.Encoding.UTF8.GetBytes(want)), File.ReadAllBytes(fBom))

        ' Only ascii.txt contains "abc". UTF-8 can write the Japanese After, so the file reads
        ' back as that text.
        fm.TextBox_Before.Text = "abc"
        Assert.Equal("1/1", PressReplace(fm))
        Assert.Equal("置換後" & vbLf, File.ReadAllText(fAscii))
        fm.Close()
    End Sub

    <Fact>
    Public Sub BackupsAreNumberedCopiesOrACopyOfTheFolder()
        Dim a As String = WriteFile("a.txt", "v1")
        Dim s As String = WriteFile("sub/s.txt", "v1")
        Dim fm As Form1 = ShowForm1()
        fm.CheckBox_SubFolder.Checked = True
        fm.CheckBox_Backup.Checked = True
        fm.intRadioBak = BackupSetDlg.IRB_ADDBAK
        fm.TextBox_Before.Text = "v1"
        fm.TextBox_After.Text = "v2"
        ' Two runs give a.txt.bak1 with v1 and a.txt.bak2 with v2, and the file in the subfolder
        ' is numbered the same way.
        PressReplace(fm)
        fm.TextBox_Before.Text = "v2"
        fm.TextBox_After.Text = "v3"
        PressReplace(fm)
        Assert.Equal("v1", File.ReadAllText(a & ".bak1"))
        Assert.Equal("v2", File.ReadAllText(a & ".bak2"))
        Assert.Equal("v2", File.ReadAllText(s & ".bak2"))
        Assert.Equal("v3", File.ReadAllText(a))

        ' The backup folder lies beside dir, not inside it, so the copy does not contain itself.
        ' It is deleted at the end because it lies outside the test folder.
        Dim bak As String = Path.Combine(dir, "..", Path.GetFileName(dir) & "-bak")
        fm.intRadioBak = BackupSetDlg.IRB_CPFLDR
        fm.strBakFolder = bak
        fm.TextBox_Before.Text = "v3"
        fm.TextBox_After.Text = "v4"
        ' The .bak files hold v1 and v2 and do not match "*.txt", so only the two text files
        ' count. The copy still holds v3, taken before the write.
        Assert.Equal("2/2", PressReplace(fm))
        Assert.Equal("v3", File.ReadAllText(Path.Combine(bak, "a.txt")))
        Assert.Equal("v3", File.ReadAllText(Path.Combine(bak, "sub", "s.txt")))
        Assert.Equal("v4", File.ReadAllText(a))
        Directory.Delete(bak, True)
        fm.Close()
    End Sub

    <Fact>
    Public Sub TheTimeStampIsKeptOnlyWhenTicked()
        Dim a As String = WriteFile("a.txt", "v1")
        Dim old As New Date(2001, 2, 3, 4, 5, 6)
        File.SetLastWriteTime(a, old)
        Dim fm As Form1 = ShowForm1()
        fm.chkNoChangeTimeStamp.Checked = True
        fm.TextBox_Before.Text = "v1"
        fm.TextBox_After.Text = "v2"
        PressReplace(fm)
        ' With the box ticked, the old time is put back after the write.
        Assert.Equal(old, File.GetLastWriteTime(a))
        fm.chkNoChangeTimeStamp.Checked = False
        ' Before and After are both v2: the file still counts as matched and is rewritten with the
        ' same text, so its time changes.
        fm.TextBox_Before.Text = "v2"
        PressReplace(fm)
        Assert.NotEqual(old, File.GetLastWriteTime(a))
        Assert.Equal("v2", File.ReadAllText(a))
        fm.Close()
    End Sub

    <Fact>
    Public Sub AMissingFolderFileNameOrBeforeStopsTheRunWithAMessage()
        Dim a As String = WriteFile("a.txt", "v1")
        Dim fm As Form1 = ShowForm1()
        fm.TextBox_After.Text = "v2"
        ' Command-line mode sends each message to the console, which is captured here. The three
        ' runs fail on Before, then on the file name, then on the folder.
        Form1.bCuiMode = True
        Dim stdout As TextWriter = Console.Out
        Dim out As New StringWriter
        Console.SetOut(out)
        Try
            fm.ReplaceFiles()
            fm.TextBox_Before.Text = "v1"
            fm.TextBox_FileName.Text = ""
            fm.ReplaceFiles()
            fm.TextBox_FileName.Text = "*.txt"
            fm.TextBox_FolderName.Text = dir & "-none"
            fm.ReplaceFiles()
        Finally
            Console.SetOut(stdout)
        End Try
        ' The folder message carries the path on its own line, and the output ends with a line
        ' break, hence the empty last entry. a.txt stays v1 because each run stops before reading
        ' any file.
        Assert.Equal({"置換前文字列を指定して下さい。", "ファイル名を指定して下さい。", "フォルダが見つかりません。", dir & "-none", ""}, out.ToString().Split({Environment.NewLine, vbCrLf}, StringSplitOptions.None))
        Assert.Equal("v1", File.ReadAllText(a))
        fm.Close()
    End Sub

    <Fact>
    Public Sub ThePickListLeavesUntickedFilesAloneAndItsCancelChangesNothing()
        Dim a As String = WriteFile("a.txt", "v1")
        Dim b As String = WriteFile("b.txt", "v1")
        Dim fm As Form1 = ShowForm1()
        fm.CheckBox_SelectFiles.Checked = True
        fm.TextBox_Before.Text = "v1"
        fm.TextBox_After.Text = "v2"

        ' Cancelling the pick list ends the run before any backup or write.
        OnNextDialog(Sub(f) DirectCast(f, SelectFilesListDlg).btnCancel.PerformClick())
        fm.Button_Replace.PerformClick()
        Assert.Equal("v1", File.ReadAllText(a))
        Assert.Equal("v1", File.ReadAllText(b))

        Dim refused As Form = Nothing
        Dim counts As String = Nothing
        ' OK with nothing ticked shows a message box and keeps the list open. Then all are ticked
        ' and a.txt unticked, so two files matched and one was written, giving "2/1".
        OnNextDialog(Sub(f)
                         Dim dlg As SelectFilesListDlg = DirectCast(f, SelectFilesListDlg)
                         ' With nothing ticked, OK keeps the list open.
                         dlg.btnNoSelect.PerformClick()
                         OnNextDialog(Sub(box)
                                          refused = box
                                          box.Close()
                                      End Sub)
                         dlg.btnOK.PerformClick()
                         Assert.True(dlg.Visible)
                         dlg.btnSelectAll.PerformClick()
                         dlg.lvTargetFiles.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = a).Checked = False
                         OnNextDialog(Sub(r)
                                          counts = DirectCast(r, ResultDlg).lblFileNum.Text & "/" & DirectCast(r, ResultDlg).lblRepNum.Text
                                          r.Close()
                                      End Sub)
                         dlg.btnOK.PerformClick()
                     End Sub)
        fm.Button_Replace.PerformClick()
        Assert.NotNull(refused)
        Assert.Equal("2/1", counts)
        Assert.Equal("v1", File.ReadAllText(a))
        Assert.Equal("v2", File.ReadAllText(b))
        fm.Close()
    End Sub

    <Fact>
    Public Sub OptionsAndHistoryComeBackAfterARestart()
        WriteFile("a.txt", "v1")
        Dim fm As Form1 = ShowForm1()
        fm.CheckBox_RegExp.Checked = True
        fm.Check_Multiline.Checked = True
        fm.chkNoChangeTimeStamp.Checked = True
        fm.ComboBox_Encodings.SelectedIndex = 1
        fm.TextBox_FileName.Text = "*.*"
        fm.TextBox_Before.Text = "v" & vbLf & "1"
        fm.TextBox_After.Text = "v2"
        fm.intRadioBak = BackupSetDlg.IRB_CPFLDR
        fm.strBakFolder = "/tmp/bak"
        ' The run puts "*.*" and the folder at the top of the histories, and closing saves them
        ' with the options. The new window must bring back the texts, history items, ticks,
        ' encoding index, a Before with a line break and both backup fields.
        PressReplace(fm)
        fm.Close()

        Dim again As New Form1
        again.Show()
        Assert.Equal(dir, again.TextBox_FolderName.Text)
        Assert.Equal(dir, again.TextBox_FolderName.Items(0))
        Assert.Equal("*.*", again.TextBox_FileName.Text)
        Assert.Equal("*.*", again.TextBox_FileName.Items(0))
        Assert.True(again.CheckBox_RegExp.Checked AndAlso again.Check_Multiline.Checked AndAlso again.chkNoChangeTimeStamp.Checked)
        Assert.False(again.Check_ICase.Checked)
        Assert.Equal(1, again.ComboBox_Encodings.SelectedIndex)
        Assert.Equal("v" & vbLf & "1", again.TextBox_Before.Text)
        Assert.Equal(BackupSetDlg.IRB_CPFLDR, again.intRadioBak)
        Assert.Equal("/tmp/bak", again.strBakFolder)
        again.Close()
    End Sub
End Class
