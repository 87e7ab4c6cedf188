''' <summary>
''' Drives the SFDL container list of the main form: helpers fill it with entries of size 6 and no
''' hash, select one by path, and read each row back as "path|size|md5", so a whole list compares as
''' one string array. The tests then remove, clear and re-root entries through the menu and add an
''' MD5 hash through its dialog, answering each prompt before they check the list.
''' </summary>
Public Class ContainerTests

    Private Shared Function Entries() As String()
        ' Columns 1 and 2 must exist on every row, and FillContainer adds both, so "/pub/a.txt"
        ' reads back as "/pub/a.txt|6|".
        Return OnUI(Function() App.Main().lv_sfdl_container.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(2).Text).ToArray())
    End Function

    Private Shared Sub FillContainer(ParamArray _paths As String())
        OnUI(Sub()
                 App.Main().lv_sfdl_container.Items.Clear()
                 For Each _path In _paths
                     App.Main().lv_sfdl_container.Items.Add(_path).SubItems.AddRange({"6", ""})
                 Next
             End Sub)
    End Sub

    Private Shared Sub SelectEntry(ByVal _path As String)
        ' First throws when no row has that path, so the test fails here rather than acting on
        ' another row.
        OnUI(Sub() App.Main().lv_sfdl_container.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = _path).Selected = True)
    End Sub

    <Fact>
    Public Sub EditContainer_RemoveClearAndRootPath()
        FillContainer("/pub/a.txt", "/pub/b.txt", "/pub/c.txt")
        SelectEntry("/pub/b.txt")
        Click(App.Main().DateiEntfernenToolStripMenuItem)
        WaitFor(Function() Entries().Length = 2)
        Assert.Equal({"/pub/a.txt|6|", "/pub/c.txt|6|"}, Entries())

        Click(App.Main().LeerenToolStripMenuItem)
        Assert.Equal("Alle Einträge entfernen?", AnswerMessage("Yes"))
        WaitFor(Function() Entries().Length = 0)

        Click(App.Main().lbl_directory_root)
        AnswerInput("/neu/wurzel")
        WaitFor(Function() OnUI(Function() App.Main().lbl_directory_root.Text = "/neu/wurzel"))
    End Sub

    <Fact>
    Public Sub AddMD5_RefusesEmptyHashThenFillsTheColumn()
        FillContainer("/pub/a.txt", "/pub/b.txt")
        SelectEntry("/pub/b.txt")
        Click(App.Main().MD5HashHinzufügenToolStripMenuItem)
        Dim _dialog = Dialog(Of frm_add_md5)()
        Assert.Equal("/pub/b.txt", OnUI(Function() _dialog.lbl_item.Text))
        Click(_dialog.cmd_ok)
        Assert.Equal("Bitte einen MD5 Hash eingeben!", AnswerMessage())

        OnUI(Sub() _dialog.txt_md5_hash.Text = "0123456789abcdef0123456789abcdef")
        Press(_dialog.cmd_ok)
        Assert.Equal({"/pub/a.txt|6|", "/pub/b.txt|6|0123456789abcdef0123456789abcdef"}, Entries())
    End Sub

End Class
