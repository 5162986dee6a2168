''' <summary>
''' Drives the dialogs of the main window in-process. A handler passed to OnNextDialog runs on the
''' next form shown, so each test queues one and then clicks the button that opens the modal dialog,
''' and the handler works the dialog while it is up. ChooseFile fills a file dialog's editable
''' ComboBox and presses its AcceptButton. ClickSlot calls ToolStrip's protected OnItemClicked
''' through reflection. Pairs flattens moreEdit's list into "before=after" words. The tests cover
''' how the "more" pairs are ordered, saved, exported and imported, the slot menus, RegexCheck's
''' searches and BackupSetDlg's check of its folder.
''' </summary>
Public Class DialogTests
    Inherits TestBase

    ' Types a path into a file dialog and presses its Open or Save button.
    Private Shared Sub ChooseFile(f As Form, strFile As String)
        ' The exact-type test skips controls derived from ComboBox, and DropDown style picks the
        ' editable file-name box.
        f.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = strFile
        DirectCast(f.AcceptButton, Button).PerformClick()
    End Sub

    ' A click on a slot menu's item; PerformClick alone raises no ItemClicked under Mono.
    Private Shared Sub ClickSlot(menu As ContextMenuStrip, index As Integer)
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(menu, {New ToolStripItemClickedEventArgs(menu.Items(index))})
    End Sub

    Private Shared Function Pairs(dlg As moreEdit) As String
        ' SubItems(1) holds the After text of the row.
        Return String.Join(" ", dlg.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "=" & i.SubItems(1).Text))
    End Function

    <Fact>
    Public Sub MorePairsAreAddedMovedKeptExportedAndImported()
        Dim xml As String = Path.Combine(dir, "pairs.xml")
        Dim fm As Form1 = ShowForm1()
        Dim shown As String = Nothing
        OnNextDialog(Sub(f)
                         Dim dlg As moreEdit = DirectCast(f, moreEdit)
                         ' Each pass queues a moreEditItem handler just before pressing Append,
                         ' and each handler captures its own pair, so the first dialog gets b1/a1
                         ' and the second b2/a2.
                         For Each pair As String() In {({"b1", "a1"}), ({"b2", "a2"})}
                             OnNextDialog(Sub(e)
                                              Dim item As moreEditItem = DirectCast(e, moreEditItem)
                                              item.txtBefore.Text = pair(0)
                                              item.txtAfter.Text = pair(1)
                                              item.btnOK.PerformClick()
                                          End Sub)
                             dlg.btnAppend.PerformClick()
                         Next
                         ' Moving the second row up gives b2 before b1. That order is exported,
                         ' and OK keeps it, so ReadPairs returns it too.
                         dlg.ListView1.Items(1).Selected = True
                         dlg.btnUp.PerformClick()
                         OnNextDialog(Sub(s) ChooseFile(s, xml))
                         dlg.btnExport.PerformClick()
                         shown = Pairs(dlg)
                         dlg.btnOK.PerformClick()
                     End Sub)
        fm.Button_More.PerformClick()
        Assert.Equal("b2=a2 b1=a1", shown)
        Assert.Equal({"b2", "b1"}, moreEdit.ReadPairs().Select(Function(p) p.strBefore))

        ' A new moreEdit loads the kept pairs. After Down reorders them, importing the earlier
        ' export brings back b2 b1 and leaves two rows, not four.
        Dim again As New moreEdit
        again.Show()
        Assert.Equal("b2=a2 b1=a1", Pairs(again))
        again.ListView1.Items(0).Selected = True
        again.btnDown.PerformClick()
        Assert.Equal("b1=a1 b2=a2", Pairs(again))
        OnNextDialog(Sub(o) ChooseFile(o, xml))
        again.btnImport.PerformClick()
        Assert.Equal("b2=a2 b1=a1", Pairs(again))
        again.Close()
        fm.Close()
    End Sub

    <Fact>
    Public Sub SlotsAreSharedByTheItemDialogAndRegexCheck()
        Dim item As New moreEditItem
        item.Show()
        item.txtBefore.Text = "a+" & vbLf & "b"
        ' Save opens the slot menu, and the click on item 3 stores the two-line Before text there.
        ' RegexCheck then shows it as "Slot3:" and the text, which shows the two dialogs read the
        ' same slots.
        item.btnSaveBefore.PerformClick()
        ClickSlot(item.ContextMenuStrip1, 3)

        Dim rc As New RegexCheck
        rc.Show()
        rc.btnLoadBefore.PerformClick()
        Assert.Equal("Slot3:a+" & vbLf & "b", rc.ContextMenuStrip1.Items(3).Text)
        ClickSlot(rc.ContextMenuStrip1, 3)
        ' A click on the separator (item 10) changes nothing, in either dialog.
        ClickSlot(rc.ContextMenuStrip1, 10)
        Assert.Equal("a+" & vbLf & "b", rc.TextBox_Before.Text)

        rc.TextBox_Before.Text = "c*"
        rc.btnSaveBefore.PerformClick()
        ClickSlot(rc.ContextMenuStrip1, 5)
        item.btnLoadBefore.PerformClick()
        ClickSlot(item.ContextMenuStrip1, 5)
        ClickSlot(item.ContextMenuStrip1, 10)
        Assert.Equal("c*", item.txtBefore.Text)
        ' The After slots are others.
        item.btnLoadAfter.PerformClick()
        ClickSlot(item.ContextMenuStrip1, 5)
        Assert.Equal("", item.txtAfter.Text)
        rc.Close()
        item.Close()
    End Sub

    <Fact>
    Public Sub RegexCheckFindsTheFirstAndNextMatchOfTheMainWindowsPattern()
        Dim fm As Form1 = ShowForm1()
        ' Case is ignored, so in "aB1 b2 b" the first match is B1, find next gives b2 at index 4,
        ' and a third search finds nothing and shows a message box. With "^a|b" on "aab", find
        ' next skips the a at index 1 and lands on b at index 2.
        fm.TextBox_Before.Text = "b\d"
        fm.Check_ICase.Checked = True
        Dim found As New List(Of String)
        OnNextDialog(Sub(f)
                         Dim rc As RegexCheck = DirectCast(f, RegexCheck)
                         rc.txtTargetText.Text = "aB1 b2 b"
                         rc.btnSearch.PerformClick()
                         found.Add(rc.txtTargetText.SelectedText)
                         rc.btnNext.PerformClick()
                         found.Add(rc.txtTargetText.SelectionStart & ":" & rc.txtTargetText.SelectedText)
                         OnNextDialog(Sub(box)
                                          found.Add("none")
                                          box.Close()
                                      End Sub)
                         rc.btnNext.PerformClick()
                         ' Find next sees the text before the selection, so ^ does not match there.
                         rc.TextBox_Before.Text = "^a|b"
                         rc.txtTargetText.Text = "aab"
                         rc.btnSearch.PerformClick()
                         rc.btnNext.PerformClick()
                         found.Add(rc.txtTargetText.SelectionStart & ":" & rc.txtTargetText.SelectedText)
                         rc.btnClose.PerformClick()
                     End Sub)
        fm.Button_RegexCheck.PerformClick()
        Assert.Equal({"B1", "4:b2", "none", "2:b"}, found)
        fm.Close()
    End Sub

    <Fact>
    Public Sub BackupSettingsRefuseAnEmptyFolderAndGoBackToTheMainWindow()
        Dim fm As Form1 = ShowForm1()
        Dim refused As Boolean = False
        OnNextDialog(Sub(f)
                         Dim dlg As BackupSetDlg = DirectCast(f, BackupSetDlg)
                         ' AddBak is preselected. After switching to a folder copy, OK with an
                         ' empty folder shows a message box and the dialog stays. The second OK,
                         ' with a folder, writes IRB_CPFLDR and the folder into the main window's
                         ' fields.
                         Assert.True(dlg.RadioButton_AddBak.Checked)
                         dlg.RadioButton_CpFolder.Checked = True
                         OnNextDialog(Sub(box)
                                          refused = True
                                          box.Close()
                                      End Sub)
                         dlg.Button_Ok.PerformClick()
                         dlg.TextBox_BakFolder.Text = "/tmp/bak"
                         dlg.Button_Ok.PerformClick()
                     End Sub)
        fm.Button_BackupSet.PerformClick()
        Assert.True(refused)
        Assert.Equal(BackupSetDlg.IRB_CPFLDR, fm.intRadioBak)
        Assert.Equal("/tmp/bak", fm.strBakFolder)
        fm.Close()
    End Sub
End Class
