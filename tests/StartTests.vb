''' <summary>
''' Checks that the program starts in the chosen language and that every form has its own Japanese
''' and English title. The first test shows an mw for each MLREP_LANG value. It expects a Form1 to
''' appear whose Replace button reads 置換 for ja and Replace for en, and it expects the mw to end
''' disposed. The second test creates each form under a ja and an en UI culture and asserts two
''' non-empty, differing titles. It also asserts that mw has an icon.
''' </summary>
Public Class StartTests
    Inherits TestBase

    <Fact>
    Public Sub TheStartWindowShowsTheMainWindowInTheChosenLanguage()
        Dim ui As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim texts As New List(Of String)
        Try
            For Each lang As String In {"ja", "en"}
                Environment.SetEnvironmentVariable("MLREP_LANG", lang)
                Dim start As New mw
                OnNextDialog(Sub(f)
                                 texts.Add(DirectCast(f, Form1).Button_Replace.Text)
                                 f.Close()
                             End Sub)
                start.Show()
                texts.Add(start.IsDisposed.ToString())
            Next
        Finally
            Environment.SetEnvironmentVariable("MLREP_LANG", Nothing)
            mw.modeJP = True
            Threading.Thread.CurrentThread.CurrentUICulture = ui
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.Equal({"置換", "True", "Replace", "True"}, texts)
    End Sub

    <Fact>
    Public Sub EveryFormHasItsJapaneseAndEnglishTexts()
        Dim ui As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        Try
            For Each t As Type In {GetType(Form1), GetType(BackupSetDlg), GetType(moreEdit), GetType(moreEditItem), GetType(RegexCheck), GetType(ResultDlg), GetType(SelectFilesListDlg)}
                ' The culture must be set before each instance is created, because the titles are
                ' taken as the form is built.
                Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("ja")
                Dim ja As String = DirectCast(Activator.CreateInstance(t), Form).Text
                Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("en")
                Dim en As String = DirectCast(Activator.CreateInstance(t), Form).Text
                Assert.True(ja <> "" AndAlso en <> "" AndAlso ja <> en, t.Name & ": " & ja & " / " & en)
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentUICulture = ui
        End Try
        Assert.NotNull(New mw().Icon)
    End Sub
End Class
