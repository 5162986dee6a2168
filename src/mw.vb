''' <summary>
''' Picks Japanese or English at load time, from the MLREP_LANG environment variable or else the
''' current UI culture, and stores the choice in the shared modeJP flag that MJP reads to choose
''' between paired strings. It then opens Form1, either running RunCui on a single command-line
''' argument or showing it as a modal dialog, and closes itself afterward.
''' </summary>
Public Class mw
    ''' <summary>
    ''' Returns jstr when modeJP is True, otherwise estr.
    ''' </summary>
    Public Shared Function MJP(jstr As String, estr As String) As String
        If modeJP Then
            Return jstr
        Else
            Return estr
        End If
    End Function
    ''' <summary>
    ''' Starts True, so Japanese strings are returned until the Load handler switches to English.
    ''' </summary>
    Public Shared modeJP As Boolean = True
    Private Sub MainWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim envlang = System.Environment.GetEnvironmentVariable("MLREP_LANG")
        ' ToUpper makes the match case-insensitive, so "ja" and "Ja" both select Japanese.
        If envlang IsNot Nothing AndAlso envlang.ToUpper() = "JA" Then
            Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("ja", False)
            Threading.Thread.CurrentThread.CurrentCulture = Threading.Thread.CurrentThread.CurrentUICulture
        Else
            ' Any other value that is set forces English.
            If envlang IsNot Nothing AndAlso envlang.ToUpper() <> "JA" Then
                Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en", False)
                Text = "Multiline Replace"
                modeJP = False
            ElseIf Threading.Thread.CurrentThread.CurrentUICulture.Name.StartsWith("ja") OrElse Threading.Thread.CurrentThread.CurrentUICulture.Name.StartsWith("en") Then
                If Threading.Thread.CurrentThread.CurrentUICulture.Name.StartsWith("en") Then
                    Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en", False)
                    Text = "Multiline Replace"
                    modeJP = False
                End If
            Else
                Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en", False)
                Text = "Multiline Replace"
                modeJP = False
            End If
        End If
        Dim fm = New Form1
        ' Exactly one argument takes the RunCui path, while zero or several show the dialog.
        If My.Application.CommandLineArgs.Count = 1 Then
            fm.RunCui(My.Application.CommandLineArgs(0))
        Else
            fm.ShowDialog()
        End If
        Me.Close()
    End Sub
End Class

Friend Structure CODELIST
    Dim strName As String
    Dim enc As System.Text.Encoding
    Sub New(Name As String, En As System.Text.Encoding)
        strName = Name
        enc = En
    End Sub
End Structure
