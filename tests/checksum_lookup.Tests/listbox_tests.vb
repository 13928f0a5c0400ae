Imports System.IO

' Jobs 3 and 4: filling the list box and its housekeeping.
Public Class listbox_tests
    Inherits form_test


    ''' <summary>
    ''' The list box's items as strings, in their order.
    ''' </summary>
    Private Function items() As String()
        Return f.ListBox2.Items.Cast(Of String).ToArray()
    End Function

    Private Sub make_root()
        ' Checksum files at the top and one level down, a .jpg, and an md5 file two levels down
        ' that lies out of reach.
        write_files(root, "b.ffp", "", "a.md5", "", "c.jpg", "", "x_mychecksums.txt", "", "sub/d.st5", "", "sub/deeper/e.md5", "")
    End Sub

    <Fact>
    Public Sub a_dropped_folder_lists_its_checksum_files_two_levels_down_sorted_once_each()
        start(New Object()() {})
        make_root()
        Dim g As String = windows_path(root)
        ' Dropping the folder searches it and its subfolders but not theirs, so sub/deeper is
        ' reported in one message box.
        Assert.Equal(New String() {"Did not look in this folder as too many levels down: " & Path.Combine(root, "sub", "deeper") & vbCrLf}, drop(f, root).ToArray())
        ' Dropping the folder again together with one of its own files adds nothing twice. Each
        ' item is the dropped folder, three backslashes and the path inside it, and the items are
        ' sorted.
        drop(f, root, Path.Combine(root, "a.md5"))
        Assert.Equal(New String() {g & "\\\a.md5", g & "\\\b.ffp", g & "\\\sub\d.st5", g & "\\\x_mychecksums.txt"}, items())
        ' A file whose extension is none of the five listed is refused with a message naming it.
        Assert.Equal(New String() {"file extension must be md5, st5, ffp, nfo, txt - discarded: " & g & "\c.jpg" & vbCrLf}, drop(f, Path.Combine(root, "c.jpg")).ToArray())
        Directory.CreateDirectory(Path.Combine(root, "empty"))
        Assert.Equal(New String() {"No files found to check in: " & Path.Combine(root, "empty") & vbCrLf}, drop(f, Path.Combine(root, "empty")).ToArray())
    End Sub

    <Fact>
    Public Sub the_mychecksums_filter_keeps_only_those_files()
        start(New Object()() {})
        make_root()
        ' The menu item toggles the filter: while it is on, only files ending in _mychecksums.txt
        ' are kept, and after the second click all four come back.
        click(f.FilterListboxTomychecksumstxtOnlyToolStripMenuItem)
        drop(f, root)
        Assert.Equal(New String() {windows_path(root) & "\\\x_mychecksums.txt"}, items())
        click(f.FilterListboxTomychecksumstxtOnlyToolStripMenuItem)
        drop(f, root)
        Assert.Equal(4, items().Length)
    End Sub

    <Fact>
    Public Sub get_all_sub_folders_groups_by_each_sub_folder()
        start(New Object()() {})
        write_files(root, "top.md5", "", "one/a.md5", "", "one/inner/b.ffp", "", "two/c.st5", "", "three/x.jpg", "")
        ' Each folder under the text box's folder becomes its own group, so the triple backslash
        ' follows that subfolder. top.md5 in the root itself is not listed, and three, holding
        ' only a .jpg, gives the one message.
        f.getfilestart.Text = root
        Assert.Equal(New String() {"No files found to check in: " & Path.Combine(root, "three") & vbCrLf}, click(f.GetAllSubFoldersToolStripMenuItem).ToArray())
        Dim g As String = windows_path(root)
        Assert.Equal(New String() {g & "\one\\\a.md5", g & "\one\\\inner\b.ffp", g & "\two\\\c.st5"}, items())
    End Sub

    <Fact>
    Public Sub clear_selected_and_clear_all()
        start(New Object()() {})
        make_root()
        drop(f, root)
        ' Items 0 and 2 (a.md5 and sub\d.st5) are selected and removed, leaving the other two.
        f.ListBox2.SetSelected(0, True)
        f.ListBox2.SetSelected(2, True)
        click(f.ClearSelectedItemsToolStripMenuItem)
        ' Compares only the file names after the last backslash.
        Assert.Equal(New String() {"b.ffp", "x_mychecksums.txt"}, items().Select(Function(s) Mid(s, InStrRev(s, "\") + 1)).ToArray())
        ' The clear_all button and the menu item each empty the list.
        click(f.clear_all)
        Assert.Empty(items())
        drop(f, root)
        click(f.ClearAllToolStripMenuItem)
        Assert.Empty(items())
    End Sub

    <Fact>
    Public Sub expand_and_restore_the_listbox()
        start(New Object()() {})
        Dim bounds As Drawing.Rectangle = f.ListBox2.Bounds
        ' Expanding moves the list box to the tab page's corner at its full width and swaps which
        ' of the two menu items is enabled; restoring returns the bounds recorded before.
        click(f.ExpandSizeToolStripMenuItem)
        Assert.Equal(New Drawing.Point(0, 0), f.ListBox2.Location)
        Assert.Equal(f.TabPage1.Width, f.ListBox2.Width)
        Assert.True(f.RestoreSizeToolStripMenuItem.Enabled And Not f.ExpandSizeToolStripMenuItem.Enabled)
        click(f.RestoreSizeToolStripMenuItem)
        Assert.Equal(bounds, f.ListBox2.Bounds)
    End Sub

    <Fact>
    Public Sub show_in_notepad_and_double_click_open_the_selected_files()
        start(New Object()() {})
        ' A script named notepad, put first on PATH, appends the arguments it gets to the opened
        ' file, so both ways of opening leave a line there.
        write_files(root, "my folder/a.md5", "", "bin/notepad", "#!/bin/sh" & vbLf & "echo ""$*"" >> " & root & "/opened" & vbLf)
        ' The script must be executable for the program to start it.
        Shell("chmod +x " & root & "/bin/notepad", AppWinStyle.Hide, True)
        Environment.SetEnvironmentVariable("PATH", root & "/bin:" & Environment.GetEnvironmentVariable("PATH"))
        drop(f, Path.Combine(root, "my folder"))
        f.ListBox2.SetSelected(0, True)
        click(f.ShowInNotepadToolStripMenuItem)
        raise(f.ListBox2, "OnDoubleClick", EventArgs.Empty)
        ' The editor runs as a separate process, so the check waits up to five seconds for both
        ' lines.
        For i As Integer = 1 To 50
            If File.Exists(root & "/opened") AndAlso File.ReadAllLines(root & "/opened").Length = 2 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Both lines hold the path in forward-slash form, folder name with its space intact.
        Assert.Equal(New String() {root & "/my folder/a.md5", root & "/my folder/a.md5"}, File.ReadAllLines(root & "/opened"))
        File.Delete(Path.Combine(root, "my folder", "a.md5"))
        ' Once the file is gone, Show in Notepad reports it instead of starting the editor.
        Assert.Contains("could not find file: ", click(f.ShowInNotepadToolStripMenuItem)(0))
    End Sub

End Class
