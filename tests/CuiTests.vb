''' <summary>
''' Runs the program as a separate process under mono, with the path of a settings file as its only
''' argument, and checks both what it prints and what it does to the files. RunMlrep sets MLREP_LANG
''' to en and a UTF-8 locale so that the printed text is English and can be compared byte for byte.
''' It reads all output before waiting up to sixty seconds for the exit. WriteJob serializes a
''' SettingCls the way Form1_FormClosed does, for the test folder, UTF-8 (index 3) and a ticked pick
''' list, which command-line mode skips. The "more" pairs come from SetValue.
''' </summary>
Public Class CuiTests
    Inherits TestBase

    ' Starts mlrep.exe as a user does, in English, and returns what it prints.
    Private Shared Function RunMlrep(arg As String) As String
        Dim psi As New Diagnostics.ProcessStartInfo("mono", """" & GetType(Form1).Assembly.Location & """ """ & arg & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = System.Text.Encoding.UTF8}
        psi.EnvironmentVariables("MLREP_LANG") = "en"
        psi.EnvironmentVariables("LANG") = "C.UTF-8"
        Using p As Diagnostics.Process = Diagnostics.Process.Start(psi)
            ' The whole output is read before WaitForExit, so a full output pipe cannot keep the
            ' process from ending.
            Dim out As String = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(60000))
            Return out
        End Using
    End Function

    Private Function WriteJob(before As String) As String
        Dim job As String = Path.Combine(dir, "job.xml")
        Dim setting As New SettingCls With {.TextBox_FolderName = dir, .TextBox_FileName = "*.txt", .ComboBox_Encodings = 3,
            .TextBox_Before = before, .TextBox_After = "1", .CheckBox_SelectFiles = True}
        Using fs As New FileStream(job, FileMode.Create)
            Dim serializer As New Xml.Serialization.XmlSerializer(GetType(SettingCls))
            serializer.Serialize(fs, setting)
        End Using
        Return job
    End Function

    <Fact>
    Public Sub TheCommandLineRunsASettingsFileAndPrintsTheCounts()
        Dim a As String = WriteFile("a.txt", "one" & vbLf & "two" & vbLf & "three" & vbLf)
        Dim b As String = WriteFile("b.txt", "three" & vbLf)
        SetValue("more000Before", "three")
        SetValue("more000After", "3")

        Dim out As String = RunMlrep(WriteJob("one" & vbLf & "two"))

        ' Three lines are expected: the finish message, the matched count and the written count.
        ' a.txt matches the main pair and then the "more" pair, and b.txt matches only the "more"
        ' pair, so both counts are 2.
        Assert.Equal("Replacement finished." & vbLf & "Files matched：2" & vbLf & "Files replaced：2" & vbLf, out)
        Assert.Equal("1" & vbLf & "3" & vbLf, File.ReadAllText(a))
        Assert.Equal("3" & vbLf, File.ReadAllText(b))
        ' The window's own settings and history are left alone.
        Assert.False(Directory.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "BradaVoAns")))
        Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey(REGKEY).GetValue("FolderNames"))
    End Sub

    <Fact>
    Public Sub AMissingSettingsFileOrAnEmptyBeforeIsPrintedAndChangesNothing()
        Dim a As String = WriteFile("a.txt", "one" & vbLf)
        ' A missing settings file prints the exception message, which contains the path, and
        ' replaces nothing. An empty Before stops at ReplaceFiles' check.
        Assert.Contains(Path.Combine(dir, "none.xml"), RunMlrep(Path.Combine(dir, "none.xml")))
        Assert.Equal("Specify 'before.'" & vbLf, RunMlrep(WriteJob("")))
        Assert.Equal("one" & vbLf, File.ReadAllText(a))
    End Sub
End Class
