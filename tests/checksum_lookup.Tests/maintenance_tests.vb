Imports System.IO

' Jobs 14 dump (-test), 15 verify, repair, compact and 16 delete (-delete) of the lb database.
Public Class maintenance_tests
    Inherits form_test

    ''' <summary>
    ''' Each row is checksum, file name, a one-letter column, lb and xref, which is the column order
    ''' that the dump and the SELECT * queries show. Three rows have lb 100, but only the cs(3) row
    ''' has a nonzero xref (3). That lets the delete test tell rows apart by xref.
    ''' </summary>
    Private ReadOnly rows As Object()() = {New Object() {cs(1), "t01.flac", "f", 100, 0}, New Object() {cs(2), "t02.flac", "f", 100, 0}, _
        New Object() {cs(3), "t01.flac", "f", 100, 3}, New Object() {cs(4), "t01.flac", "m", 200, 0}}

    <Fact>
    Public Sub test_flag_dumps_the_lb_database_tab_separated()
        ' The dump has one line per row, four in all, with fields joined by tabs in column order
        ' and numbers written as plain digits.
        start(rows, flags:=New String() {"cmdline_test"})
        Dim dump() As String = File.ReadAllLines(Path.Combine(work_folder, "Checksum_Lookup_lb_flat_file.txt"))
        Assert.Equal(4, dump.Length)
        Assert.Contains(cs(3) & vbTab & "t01.flac" & vbTab & "f" & vbTab & "100" & vbTab & "3", dump)
    End Sub

    <Fact>
    Public Sub verify_says_ok_for_a_sound_database_and_corrupted_for_a_broken_one()
        start(rows, flags:=New String() {"cmdline_verify"})
        ' boxes(0) is the confirmation prompt, so the verify result is the second box.
        Assert.Equal("Database verified ok", boxes(1))
        ' The first instance is disposed, the databases are rebuilt, and then the lb file is
        ' overwritten with text. The second run finds the file but cannot read it as a database.
        f.Dispose()
        make_databases(rows)
        File.WriteAllText(db_lb, "this is not a database")
        f = start_form(boxes, DialogResult.OK, "cmdline_verify")
        Assert.Equal("Database is corrupted.", boxes(1))
    End Sub

    <Fact>
    Public Sub verify_does_nothing_when_not_confirmed()
        start(rows, answer:=DialogResult.Cancel, flags:=New String() {"cmdline_verify"})
        ' When the prompt is cancelled, only that prompt is shown and no verify message follows.
        Assert.Equal(1, boxes.Count)
    End Sub

    <Fact>
    Public Sub compact_and_repair_keep_every_row()
        ' Both flags run in one start: boxes(0) is the repair prompt and boxes(2) is the compact
        ' result. The row count and the integrity_check result of "ok" show that neither rewrite
        ' lost data.
        start(rows, flags:=New String() {"cmdline_compact", "cmdline_repair"})
        Assert.Contains("confirm repair of lb database: ", boxes(0))
        Assert.Equal("Database is compacted", boxes(2))
        Assert.Equal(4, query(db_lb, "SELECT * FROM lb_checksum").Count)
        Assert.Equal("ok", query(db_lb, "PRAGMA integrity_check")(0))
    End Sub

    <Fact>
    Public Sub compact_reports_a_database_it_cannot_compact()
        make_databases(rows)
        File.WriteAllText(db_lb, "this is not a database")
        f = start_form(boxes, DialogResult.OK, "cmdline_compact")
        ' Exactly two boxes appear, the prompt and the error, with no success message after the
        ' error.
        Assert.Equal(2, boxes.Count)
        Assert.StartsWith("error in compact: ", boxes(1))
    End Sub

    <Fact>
    Public Sub delete_removes_every_row_of_that_lb_and_xref()
        start(rows, flags:=New String() {"delete_mode"})
        ' The delete group box is checked only after TabPage2 is selected.
        f.TabControl1.SelectedTab = f.TabPage2
        Assert.True(f.del_GroupBox.Visible)
        f.del_id.Text = "100"
        Assert.Equal(New String() {"confirm delete LB/xref"}, click(f.del_Button).ToArray())
        ' With xref 0, only lb 100 rows whose xref is 0 go (cs(1), cs(2)), so cs(3) with xref 3
        ' survives.
        Assert.Equal("0", f.del_xref.Text)
        Assert.Equal(New String() {cs(3) & "|100|3", cs(4) & "|200|0"}, query(db_lb, "SELECT checksum, lb, xref FROM lb_checksum ORDER BY checksum").ToArray())
        ' A non-numeric id fails after the prompt, so the error is the second box.
        f.del_id.Text = "x"
        Assert.Contains("error in delete", click(f.del_Button)(1))
    End Sub

End Class
