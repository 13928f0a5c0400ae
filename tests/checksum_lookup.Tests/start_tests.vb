Imports System.IO

' Job 1 Start, 12 Resize, 17 update mode, 18 other flags.
Public Class start_tests
    Inherits form_test

    <Fact>
    Public Sub start_finds_both_databases_and_selects_lb()
        ' No message box appears when both databases are present, even empty ones.
        start(New Object()() {})
        Assert.Empty(boxes)
        Assert.Equal("Checksum Lookup - LB", f.Text)
        Assert.Equal(3, f.TabControl1.TabCount)
        Assert.True(f.lookup_from_clipboard.Enabled And f.lookup_from_files.Enabled)
        Assert.True(f.SwitchDatabasesToolStripMenuItem.Available)
        Assert.False(f.LookupChecksumAtEtreeToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub start_without_databases_disables_the_lookups()
        clean_work_folder()
        ' With the work folder cleared, start_form is called directly because there are no
        ' databases to make.
        f = start_form(boxes, DialogResult.OK)
        Assert.Contains("could not find either database", boxes(0))
        Assert.Equal("NO DATABASE FOUND", f.last_id.Text)
        Assert.Equal("Checksum Lookup - NO DATABASE FOUND", f.Text)
        Assert.False(f.lookup_from_clipboard.Enabled Or f.lookup_from_files.Enabled)
    End Sub

    <Fact>
    Public Sub start_with_only_the_gd_database_selects_gd()
        start(New Object()() {})
        ' The first instance is disposed before the lb file is deleted, so the restart sees only
        ' gd. The lb radio button is then disabled rather than just unchecked.
        f.Dispose()
        File.Delete(db_lb)
        f = start_form(boxes, DialogResult.OK)
        Assert.True(f.select_db_gd.Checked)
        Assert.False(f.select_db_lb.Enabled)
        Assert.Equal("Checksum Lookup - GD", f.Text)
    End Sub

    <Fact>
    Public Sub the_saved_position_is_applied_unless_ignore_start_positions()
        ' The position is stored before start so that startup applies it. ignore_position_mode
        ' must leave the window somewhere other than (33, 44).
        settings.cl_height = 500
        settings.cl_width = 900
        settings.cl_left = 33
        settings.cl_top = 44
        start(New Object()() {})
        Assert.Equal(New Drawing.Point(33, 44), f.Location)
        f.Dispose()
        start(New Object()() {}, flags:=New String() {"ignore_position_mode"})
        Assert.NotEqual(New Drawing.Point(33, 44), f.Location)
    End Sub

    <Fact>
    Public Sub the_grids_and_the_listbox_follow_the_window_size()
        start(New Object()() {})
        Dim grid_width As Integer = f.DataGridView1.Width
        Dim grid_height As Integer = f.DataGridView1.Height
        Dim grid3_height As Integer = f.DataGridView3.Height
        Dim listbox_width As Integer = f.ListBox2.Width
        ' Each control grows by exactly the window's change: DataGridView1 in both directions,
        ' DataGridView3 in height and ListBox2 in width. For example, a window 200 wider and 100
        ' taller gives a grid 200 wider and 100 taller.
        f.Size = New Drawing.Size(f.Width + 200, f.Height + 100)
        Assert.Equal(grid_width + 200, f.DataGridView1.Width)
        Assert.Equal(grid_height + 100, f.DataGridView1.Height)
        Assert.Equal(grid3_height + 100, f.DataGridView3.Height)
        Assert.Equal(listbox_width + 200, f.ListBox2.Width)
    End Sub

    <Fact>
    Public Sub debug_mode_finds_the_databases_in_the_debug_folder()
        make_databases_in(root)
        ' The databases live only in root, so a silent start with the LB title shows that
        ' debug_folder was used.
        settings("debug_folder") = root
        f = start_form(boxes, DialogResult.OK, "in_debug_mode")
        Assert.Empty(boxes)
        Assert.Equal("Checksum Lookup - LB", f.Text)
    End Sub

    <Fact>
    Public Sub update_mode_shows_its_buttons_and_loads_the_lbdir_listings_into_the_update_folder()
        make_databases_in(root)
        settings("update_folder") = root
        ' The listing name carries 00100, and the loaded row comes out with lb 100 and xref 0. The
        ' line is the checksum and the file name separated by two spaces.
        write_files(root, "lbdir/LBF-00100-lbdir-a.txt", cs(1) & "  t01.flac")
        settings("lbdir_folder") = Path.Combine(root, "lbdir")
        f = start_form(boxes, DialogResult.OK, "in_update_mode")
        Assert.Empty(boxes)
        f.TabControl1.SelectedTab = f.TabPage2
        Assert.True(f.GroupBox3.Visible And f.GroupBox3.Enabled)
        ' Button1 reports one file found and fills checksum_lookup_lb_compact.sdf in the update
        ' folder.
        Assert.Contains("found: 1", click(f.Button1))
        Assert.Equal(New String() {cs(1) & "|t01.flac|m|100|0"}, query(Path.Combine(root, "checksum_lookup_lb_compact.sdf"), "SELECT * FROM lb_checksum").ToArray())
        Assert.Equal(New String() {"confirm copy sql database to compact", "inserted: "}, click(f.Button2).ToArray())
        ' When the copy is cancelled, nothing follows the confirmation prompt.
        Assert.Empty(click(f.Button2, DialogResult.Cancel).Skip(1))
        ' Button3 only reports that it is obsolete.
        Assert.Equal(New String() {"obsolete - run checksum_loader"}, click(f.Button3).ToArray())
    End Sub

End Class
