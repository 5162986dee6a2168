''' <summary>
''' Each test gets a folder of its own, and no registry values or settings file of mlrep's.
''' </summary>
Public MustInherit Class TestBase
    Implements IDisposable

    Protected ReadOnly dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "mlrep-" & Guid.NewGuid().ToString("N"))).FullName
    Protected Const REGKEY As String = "Software\BradaVoAns\mlrep\CurrentVersion"

    Protected Sub New()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\BradaVoAns", False)
        Dim settings As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "BradaVoAns")
        If Directory.Exists(settings) Then
            Directory.Delete(settings, True)
        End If
    End Sub

    Private Shared ReadOnly failures As New List(Of Exception)

    Public Sub Dispose() Implements IDisposable.Dispose
        Form1.bCuiMode = False
        Directory.Delete(dir, True)
        If failures.Count > 0 Then
            Dim ex As Exception = failures(0)
            failures.Clear()
            Throw New Exception("in a dialog", ex)
        End If
    End Sub

    Protected Function WriteFile(name As String, text As String, Optional enc As System.Text.Encoding = Nothing) As String
        Dim strFile As String = Path.Combine(dir, name)
        Directory.CreateDirectory(Path.GetDirectoryName(strFile))
        File.WriteAllText(strFile, text, If(enc, New System.Text.UTF8Encoding(False)))
        Return strFile
    End Function

    Protected Shared Sub SetValue(name As String, value As String)
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(REGKEY)
            key.SetValue(name, value)
        End Using
    End Sub

    ''' <summary>
    ''' Runs act on the next modal window that opens, a dialog or a message box, as a person
    ''' would, so that no test waits on a click.
    ''' </summary>
    Protected Shared Sub OnNextDialog(act As Action(Of Form))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                               If f IsNot Nothing Then
                                   t.Stop()
                                   Try
                                       act(f)
                                   Catch ex As Exception
                                       ' Thrown here, it would reach the program's own handlers.
                                       failures.Add(New Exception(f.GetType().Name, ex))
                                       f.Close()
                                   End Try
                               End If
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' A main window as the program shows it, on the test's folder and *.txt, in UTF-8.
    ''' </summary>
    Protected Function ShowForm1() As Form1
        Dim fm As New Form1
        fm.Show()
        fm.TextBox_FolderName.Text = dir
        fm.TextBox_FileName.Text = "*.txt"
        fm.ComboBox_Encodings.SelectedIndex = 3
        Return fm
    End Function

    ''' <summary>
    ''' Presses Replace and returns the two counts that the result dialog shows, then closes it.
    ''' </summary>
    Protected Shared Function PressReplace(fm As Form1) As String
        Dim counts As String = Nothing
        OnNextDialog(Sub(f)
                         Dim dlg As ResultDlg = DirectCast(f, ResultDlg)
                         counts = dlg.lblFileNum.Text & "/" & dlg.lblRepNum.Text
                         dlg.btnOK.PerformClick()
                     End Sub)
        fm.Button_Replace.PerformClick()
        Return counts
    End Function
End Class
