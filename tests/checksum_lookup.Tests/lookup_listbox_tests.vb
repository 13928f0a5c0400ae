Imports System.IO

' Jobs 5 Lookup Listbox, 6 Rename Folders, 7 a new folder name from a row's id, 9 navigation.
Public Class lookup_listbox_tests
    Inherits form_test

    ''' <summary>
    ''' Three recordings: 100 with t01 to t03, 200 with t01 to t03, and 300 with only t01 and t02,
    ''' all of type f.
    ''' </summary>
    Private ReadOnly rows As Object()() = {New Object() {cs(1), "t01.flac", "f", 100, 0}, New Object() {cs(2), "t02.flac", "f", 100, 0}, _
        New Object() {cs(3), "t03.flac", "f", 100, 0}, New Object() {cs(21), "t01.flac", "f", 200, 0}, New Object() {cs(22), "t02.flac", "f", 200, 0}, _
        New Object() {cs(23), "t03.flac", "f", 200, 0}, New Object() {cs(31), "t01.flac", "f", 300, 0}, New Object() {cs(32), "t02.flac", "f", 300, 0}}

    ' Folder A holds all of recording 100, B two files of 200 and one unknown, C all of 300 but
    ' carries id 999 in its name.
    Private Sub lookup_three_folders()
        ' Folder B's checksum file lies one level down in cd1. The three files end their lines
        ' with CRLF, LF and CR, and the lookup splits all three.
        start(rows)
        write_files(root, "Artist 1990-01-01 gig/a.ffp", "t01.flac:" & cs(1) & vbCrLf & "t02.flac:" & cs(2) & vbCrLf & "t03.flac:" & cs(3) & vbCrLf, _
            "Band 1991-02-02 show/cd1/b.ffp", "t01.flac:" & cs(21) & vbLf & "t02.flac:" & cs(22) & vbLf & "t09.flac:" & cs(99), _
            "x 1992-03-03-LB-999/c.ffp", "t01.flac:" & cs(31) & vbCr & "t02.flac:" & cs(32))
        drop(f, Path.Combine(root, "Artist 1990-01-01 gig"), Path.Combine(root, "Band 1991-02-02 show"), Path.Combine(root, "x 1992-03-03-LB-999"))
        ' The lookup shows no message box.
        Assert.Empty(click(f.lookup_from_files))
    End Sub

    <Fact>
    Public Sub lookup_listbox_closes_each_folder_group_with_its_missing_rows_and_a_rename_row()
        lookup_three_folders()
        Dim g As String = windows_path(root) & "\"
        ' Each group is a start row, its matched lines, its unmatched and missing rows, then an
        ' end row. A takes rows 0 to 4; B takes rows 5 to 10, with cs(99) unmatched at 8 and
        ' cs(23) missing at 9; C takes rows 11 to 14.
        Assert.Equal("start of|" & g & "Artist 1990-01-01 gig||||||", cells(f.DataGridView1, 0))
        Assert.Equal(Drawing.Color.LightSteelBlue, f.DataGridView1.Rows(4).Cells(7).Style.BackColor)
        Assert.Equal(New String() {"end of|" & g & "Artist 1990-01-01 gig||||||", "start of|" & g & "Band 1991-02-02 show||||||"}, {cells(f.DataGridView1, 4), cells(f.DataGridView1, 5)})
        Assert.Equal(cs(99) & "|t09.flac|f|||||", cells(f.DataGridView1, 8))
        Assert.Equal("|||" & cs(23) & "|t03.flac|f|200|", cells(f.DataGridView1, 9))
        Assert.Equal(Drawing.Color.Pink, f.DataGridView1.Rows(9).Cells(3).Style.BackColor)
        Assert.Equal("end of|" & g & "x 1992-03-03-LB-999||||||", cells(f.DataGridView1, 14))
        Assert.Equal(16, f.DataGridView1.Rows.Count)
        ' A gets id 100 appended and is ticked, and B is incomplete with three lines, two of them
        ' matched. C gets no new name because its name carries 999 while its checksums give 300.
        Assert.Equal("True|" & g & "Artist 1990-01-01 gig|Artist 1990-01-01 gig|Artist 1990-01-01 gig-LB-100|100||id found|3|3||", cells(f.DataGridView3, 0))
        Assert.Equal("False|" & g & "Band 1991-02-02 show|Band 1991-02-02 show||200||incomplete|3|2||1", cells(f.DataGridView3, 1))
        Assert.Equal("False|" & g & "x 1992-03-03-LB-999|x 1992-03-03-LB-999||300||folder has different id|2|2||", cells(f.DataGridView3, 2))
        ' The ffp summary counts 8 lines given across the three folders and 7 matched.
        Assert.Equal("st5/ffp|8|7||1", cells(f.DataGridView2, 1))
    End Sub

    <Fact>
    Public Sub lookup_listbox_gives_the_reason_for_each_kind_of_folder()
        ' Adding cs(1) under recording 400 makes that checksum match two recordings.
        start(rows.Concat({New Object() {cs(1), "t01.flac", "f", 400, 0}}).ToArray())
        ' none holds only an unknown checksum, extra has 300's two plus an unknown one, multi has
        ' only cs(1), and the fourth folder already names 300.
        write_files(root, "none/n.ffp", "t01.flac:" & cs(98), "extra/e.ffp", "t01.flac:" & cs(31) & vbLf & "t02.flac:" & cs(32) & vbLf & "t09.flac:" & cs(97), _
            "multi/m.ffp", "t01.flac:" & cs(1), "x 1992-03-03-LB-300/c.ffp", "t01.flac:" & cs(31) & vbLf & "t02.flac:" & cs(32), "gone/g.ffp", "t01.flac:" & cs(96))
        drop(f, Path.Combine(root, "none"), Path.Combine(root, "extra"), Path.Combine(root, "multi"), Path.Combine(root, "x 1992-03-03-LB-300"))
        ' none is made read only before the lookup, so its new-name cell reads "read only".
        File.SetAttributes(Path.Combine(root, "none"), FileAttributes.ReadOnly)
        click(f.lookup_from_files)
        ' The rows follow the sorted folder names (extra, multi, none, then the x folder), not the
        ' order of the drop.
        Assert.Equal(New String() {"extra checksums", "multiple found", "no id found", "folder has this id already"}, Enumerable.Range(0, 4).Select(Function(i) CStr(f.DataGridView3.Rows(i).Cells(6).Value)).ToArray())
        Assert.Equal("read only", f.DataGridView3.Rows(2).Cells(3).Value)
        ' A folder that already carries its id gets an empty new name.
        Assert.Equal("", f.DataGridView3.Rows(3).Cells(3).Value)
        drop(f, Path.Combine(root, "gone"))
        ' The folder is removed after it was listed, so reading its file fails and the whole
        ' lookup stops.
        Directory.Delete(Path.Combine(root, "gone"), True)
        Assert.Contains("lookup aborted - could not read file listed in listbox: ", click(f.lookup_from_files)(0))
        click(f.clear_all)
        Assert.Equal(New String() {"listbox did not contain any files to lookup"}, click(f.lookup_from_files).ToArray())
    End Sub

    <Fact>
    Public Sub rename_folders_renames_the_ticked_folders_after_a_check_and_a_confirmation()
        lookup_three_folders()
        ' Only A is ticked, so one of the three rows is confirmed and renamed.
        Assert.Equal(New String() {"Confirm folder rename 1 out of 3", "Renamed 1 out of 1"}, click(f.rename_folders).ToArray())
        Assert.True(Directory.Exists(Path.Combine(root, "Artist 1990-01-01 gig-LB-100")))
        Assert.False(Directory.Exists(Path.Combine(root, "Artist 1990-01-01 gig")))
        ' A second run finds A's old path gone and refuses to rename.
        Assert.Contains("Cannot run folder rename as 1 out of 1 have been renamed already, moved, or deleted:", click(f.rename_folders)(0))
    End Sub

    <Fact>
    Public Sub a_new_folder_name_from_the_id_of_a_detail_row()
        lookup_three_folders()
        ' Row 6 is B's match for cs(21), recording 200, so B's new name takes -LB-200 and B is
        ' ticked.
        select_cell(f.DataGridView1, 6, 0)
        Assert.Equal(New String() {"new folder name set to this id"}, click(f.CalculateNewFilenameToRenameToFromThisRowsIdToolStripMenuItem).ToArray())
        Assert.Equal("True|Band 1991-02-02 show-LB-200", cells(f.DataGridView3, 1).Split("|"c)(0) & "|" & CStr(f.DataGridView3.Rows(1).Cells(3).Value))
        ' Row 1 belongs to A, whose reason is id found, so a new name is refused.
        select_cell(f.DataGridView1, 1, 0)
        Assert.Contains("the previous failure reason must be", click(f.CalculateNewFilenameToRenameToFromThisRowsIdToolStripMenuItem)(0))
        ' Row 8 is B's unmatched cs(99), which carries no id.
        select_cell(f.DataGridView1, 8, 0)
        Assert.Contains("the current row does not have an id", click(f.CalculateNewFilenameToRenameToFromThisRowsIdToolStripMenuItem)(0))
    End Sub

    <Fact>
    Public Sub a_new_folder_name_for_a_folder_with_a_different_id_appended_or_replaced()
        lookup_three_folders()
        ' Row 2 is C, the folder whose name holds a different id.
        select_cell(f.DataGridView3, 2, 2)
        ' The plain item appends the found id after the one already in the name; the Replace item
        ' swaps 999 for 300 and ticks the row.
        click(f.CalculateNewFolderNameFromIdOfCurrentRowToolStripMenuItem)
        Assert.Equal("x 1992-03-03-LB-999-LB-300", f.DataGridView3.Rows(2).Cells(3).Value)
        click(f.CalculateNewFolderNameFromIdOfCurrentRowReplaceToolStripMenuItem)
        Assert.Equal("x 1992-03-03-LB-300", f.DataGridView3.Rows(2).Cells(3).Value)
        Assert.True(CBool(f.DataGridView3.Rows(2).Cells(0).Value))
        ' B's reason is incomplete, so the item refuses it.
        select_cell(f.DataGridView3, 1, 2)
        Assert.Contains("the current row reason must be (folder has different id)", click(f.CalculateNewFolderNameFromIdOfCurrentRowToolStripMenuItem)(0))
    End Sub

    <Fact>
    Public Sub jumps_between_a_folder_row_and_its_group()
        lookup_three_folders()
        select_cell(f.DataGridView3, 1, 2)
        ' From B's folder row the jump shows the detail tab scrolled to row 5, B's start row.
        click(f.JumpToDetailForFolderGroupToolStripMenuItem)
        Assert.Same(f.TabPage1, f.TabControl1.SelectedTab)
        Assert.Equal(5, f.DataGridView1.FirstDisplayedCell.RowIndex)
        click(f.JumpToRenameFoldersTabToolStripMenuItem)
        Assert.Same(f.TabPage3, f.TabControl1.SelectedTab)
        select_cell(f.DataGridView3, 2, 6)
        ' A double click on C's reason cell jumps to row 11, C's start row.
        raise(f.DataGridView3, "OnCellDoubleClick", New DataGridViewCellEventArgs(6, 2))
        Assert.Same(f.TabPage1, f.TabControl1.SelectedTab)
        Assert.Equal(11, f.DataGridView1.FirstDisplayedCell.RowIndex)
    End Sub

    <Fact>
    Public Sub examine_folder_puts_the_id_into_the_folder_name()
        start(New Object()() {})
        ' Each case gives the database, old name, found id, found xref and a fifth value passed
        ' last, then the expected new name and the id and xref read from the old name. With 0 an
        ' id already in the name stays (LB999, 5678), -1 replaces it (LB-999-xref2 becomes
        ' LB-300-xref4) and -2 appends after it. A gd id goes before the last extension; motb.0012
        ' is not read as an id, while xxxx is replaced.
        For Each c As String() In New String()() { _
            New String() {"lb", "Artist 1990-01-01 gig", "100", "", "0", "Artist 1990-01-01 gig-LB-100", "0", "0"}, _
            New String() {"lb", "Artist 1990-01-01 gig", "100", "3", "0", "Artist 1990-01-01 gig-LB-100-xref3", "0", "0"}, _
            New String() {"lb", "x 1990-01-01-LB-100-xref3", "100", "3", "0", "x 1990-01-01-LB-100-xref3", "100", "3"}, _
            New String() {"lb", "x 1992-03-03 LB999", "300", "", "0", "x 1992-03-03 LB999", "999", "0"}, _
            New String() {"lb", "x 1992-03-03 d2", "300", "", "0", "x 1992-03-03 d2-LB-300", "0", "0"}, _
            New String() {"lb", "x 1992-03-03-LB-999", "300", "", "-2", "x 1992-03-03-LB-999-LB-300", "0", "0"}, _
            New String() {"lb", "x 1992-03-03-LB-999-xref2", "300", "4", "-1", "x 1992-03-03-LB-300-xref4", "999", "2"}, _
            New String() {"gd", "gd1977-05-08.flac16", "1234", "", "0", "gd1977-05-08.1234.flac16", "0", "0"}, _
            New String() {"gd", "gd1977-05-08.sbd.5678.flac16", "1234", "", "0", "gd1977-05-08.sbd.5678.flac16", "5678", "0"}, _
            New String() {"gd", "gd1977-05-08.sbd.5678.flac16", "1234", "", "-1", "gd1977-05-08.sbd.1234.flac16", "5678", "0"}, _
            New String() {"gd", "gd1977-05-08.sbd.1234.flac16", "1234", "", "-1", "gd1977-05-08.sbd.1234.flac16", "1234", "0"}, _
            New String() {"gd", "gd1977-05-08.sbd.5678.flac16", "1234", "", "-2", "gd1977-05-08.sbd.5678.1234.flac16", "0", "0"}, _
            New String() {"gd", "gd1977-05-08.motb.0012.flac", "1234", "", "0", "gd1977-05-08.motb.0012.1234.flac", "0", "0"}, _
            New String() {"gd", "gd77-05-08.sbd.xxxx.flac", "1234", "", "0", "gd77-05-08.sbd.1234.flac", "0", "0"}}
            ' last_db, set through reflection, chooses between the lb and gd naming.
            field(f, "last_db", c(0))
            ' examine_folder fills these with the id and xref it reads from the old name, leaving
            ' 0 when there is none.
            Dim existing_id As Long = 0
            Dim existing_xref As Long = 0
            Dim new_name As String = f.examine_folder(c(1), existing_id, existing_xref, c(2), c(3), CInt(c(4)))
            Assert.Equal(c(5) & "|" & c(6) & "|" & c(7), new_name & "|" & existing_id & "|" & existing_xref)
        Next
    End Sub

End Class
