Imports System.IO

' Job 11, the Setup tab.
Public Class setup_tests
    Inherits form_test

    <Fact>
    Public Sub save_settings_keeps_the_controls_and_cancel_puts_them_back()
        ' An empty row set still builds both databases; only the settings controls matter here.
        start(New Object()() {})
        f.getfilestart.Text = "/tmp/start"
        f.ovr_prefix.Text = "http://127.0.0.1/lb/"
        f.ovr_format.Text = "00000"
        f.ovr_suffix.Text = ".html"
        f.select_db_gd.Checked = True
        click(f.savesettings)
        ' select_db is stored as "gd" because the gd radio button is checked.
        Assert.Equal("/tmp/start|http://127.0.0.1/lb/|00000|.html|gd", Join(New String() {settings.getfilestart, settings.ovr_prefix, settings.ovr_format, settings.ovr_suffix, settings.select_db}, "|"))
        ' Reload rereads the persisted values, so ovr_prefix surviving proves the save. cl_height
        ' stays 0 because save_pos_siz was unchecked.
        settings.Reload()
        Assert.Equal("http://127.0.0.1/lb/", settings.ovr_prefix)
        Assert.Equal(0, settings.cl_height)
        f.ovr_prefix.Text = "changed"
        f.select_db_lb.Checked = True
        ' Cancel rewrites the controls from settings, undoing the unsaved text and putting back
        ' the gd radio choice.
        click(f.cancelsettings)
        Assert.Equal("http://127.0.0.1/lb/", f.ovr_prefix.Text)
        Assert.True(f.select_db_gd.Checked)
        f.save_pos_siz.Checked = True
        ' With save_pos_siz checked, the same save also stores the window height.
        click(f.savesettings)
        Assert.Equal(f.Height, settings.cl_height)
    End Sub

    <Fact>
    Public Sub save_to_file_and_reload_file()
        start(New Object()() {})
        f.ovr_prefix.Text = "http://127.0.0.1/lb/"
        f.select_db_gd.Checked = True
        ' savetofile writes work_folder\settings\Checksum_Lookup.ini as key=value lines, including
        ' cl_height=0 from the earlier state.
        click(f.savetofile)
        Dim ini As String = Path.Combine(work_folder, "settings", "Checksum_Lookup.ini")
        Assert.Contains("ovr_prefix=http://127.0.0.1/lb/", File.ReadAllLines(ini))
        Assert.Contains("cl_height=0", File.ReadAllLines(ini))
        ' Settings and controls are both moved away from the file's values, so the reload must
        ' restore both.
        settings.ovr_prefix = "other"
        settings.select_db = "lb"
        f.select_db_lb.Checked = True
        click(f.reloadfromfile)
        Assert.Equal("http://127.0.0.1/lb/", settings.ovr_prefix)
        Assert.Equal("http://127.0.0.1/lb/", f.ovr_prefix.Text)
        Assert.True(f.select_db_gd.Checked)
        File.Delete(ini)
        ' With the ini deleted, reloadfromfile reports the missing file in its first box.
        Assert.Contains("could not find file to load", click(f.reloadfromfile)(0))
    End Sub

    <Fact>
    Public Sub the_database_choice_sets_the_title_and_the_etree_controls()
        ' The second row array goes to gd, as the last-id text shows: lb holds id 1234 and gd
        ' holds id 56.
        start(New Object()() {New Object() {cs(1), "t01.flac", "f", 1234, 0}}, New Object()() {New Object() {cs(2), "t01.flac", "f", 56, 0}})
        click(f.select_db_gd)
        Assert.Equal("Checksum Lookup - GD", f.Text)
        ' The etree group box can only report Visible once its tab is selected.
        show_tab_of(f.lookup_all_etree_GroupBox)
        Assert.True(f.LookupChecksumAtEtreeToolStripMenuItem.Available And f.lookup_all_etree_GroupBox.Visible)
        click(f.SwitchDatabasesToolStripMenuItem)
        Assert.Equal("Checksum Lookup - LB", f.Text)
        Assert.True(f.select_db_lb.Checked)
        Assert.False(f.LookupChecksumAtEtreeToolStripMenuItem.Available Or f.lookup_all_etree_GroupBox.Visible)
        click(f.show_last_id)
        ' The two ids are separated by two spaces.
        Assert.Equal("Last LB id: 1234  Last gd id: 56", f.last_id.Text)
    End Sub

End Class
