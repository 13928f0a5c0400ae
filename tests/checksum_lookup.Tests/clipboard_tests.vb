' Job 2, Lookup From Clipboard.
Public Class clipboard_tests
    Inherits form_test

    ''' <summary>
    ''' Recording 100 holds three ffp-type checksums and one md5-type (cs(11)); cs(2) is also known
    ''' under recording 200 as xref 4, so a match on it yields two rows.
    ''' </summary>
    Private ReadOnly rows As Object()() = {New Object() {cs(1), "t01.flac", "f", 100, 0}, New Object() {cs(2), "t02.flac", "f", 100, 0}, _
        New Object() {cs(3), "t03.flac", "f", 100, 0}, New Object() {cs(11), "t01.flac", "m", 100, 0}, _
        New Object() {cs(2), "t02.flac", "f", 200, 4}}

    ''' <summary>
    ''' Puts the text on the clipboard and clicks the lookup, returning the texts of any message
    ''' boxes it shows.
    ''' </summary>
    Private Function lookup(ByVal text As String) As List(Of String)
        Clipboard.SetText(text)
        Return click(f.lookup_from_clipboard)
    End Function

    <Fact>
    Public Sub lists_matches_xrefs_duplicates_unmatched_and_missing_files_with_their_counts()
        start(rows)
        ' Text before the first name, a blank line and the unknown cs(99) pass without a message.
        ' The grid then holds the two matches, the second copy of cs(2) in turquoise, cs(99) in
        ' peach as unmatched and t03.flac in pink as missing from recording 100.
        Assert.Empty(lookup("Checksums t01.flac:" & cs(1) & vbCrLf & "t02.flac:" & cs(2) & vbCrLf & vbCrLf & "t09.flac:" & cs(99)))
        Assert.Equal(cs(1) & "|t01.flac|f|" & cs(1) & "|t01.flac|f|100|", cells(f.DataGridView1, 0))
        Assert.Equal(cs(2) & "|t02.flac|f|" & cs(2) & "|t02.flac|f|100|", cells(f.DataGridView1, 1))
        Assert.Equal(cs(2) & "|t02.flac|f|" & cs(2) & "|t02.flac|f|200|4", cells(f.DataGridView1, 2))
        Assert.Equal(Drawing.Color.PaleTurquoise, f.DataGridView1.Rows(2).Cells(3).Style.BackColor)
        Assert.Equal(cs(99) & "|t09.flac|f|||||", cells(f.DataGridView1, 3))
        Assert.Equal(Drawing.Color.PeachPuff, f.DataGridView1.Rows(3).Cells(0).Style.BackColor)
        Assert.Equal("|||" & cs(3) & "|t03.flac|f|100|", cells(f.DataGridView1, 4))
        Assert.Equal(Drawing.Color.Pink, f.DataGridView1.Rows(4).Cells(3).Style.BackColor)
        Assert.Equal(6, f.DataGridView1.Rows.Count)
        ' The ffp summary row starts with 3 lines given and 2 matched; the md5 row stays empty
        ' because no md5 line was given.
        Assert.Equal("st5/ffp|3|2|1|1", cells(f.DataGridView2, 1))
        Assert.Equal("md5||||", cells(f.DataGridView2, 0))
        Assert.Equal(Drawing.Color.PeachPuff, f.DataGridView2.Rows(1).Cells(1).Style.BackColor)
    End Sub

    <Fact>
    Public Sub one_line_of_a_recording_lists_its_other_files_of_that_type_as_missing()
        start(rows)
        ' With only t01.flac given, the other two ffp files of recording 100 follow as missing
        ' rows.
        lookup("t01.flac:" & cs(1))
        Assert.Equal(New String() {cs(2), cs(3)}, {CStr(f.DataGridView1.Rows(1).Cells(3).Value), CStr(f.DataGridView1.Rows(2).Cells(3).Value)})
        Assert.Equal(4, f.DataGridView1.Rows.Count)
        ' An md5sum-style line with * before the name matches cs(11); no md5 file is listed as
        ' missing because recording 100 has only one row of type m.
        lookup(cs(11) & " *t01.flac")
        Assert.Equal("md5|1|1||", cells(f.DataGridView2, 0))
        Assert.Equal(2, f.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Public Sub a_listbox_lookup_after_it_lists_as_missing_only_the_types_given_in_the_folder()
        start(rows)
        ' The earlier clipboard lookup must not carry over. The folder gives only an md5 file, so
        ' its group is just its start row, cs(11) and its end row, and no ffp files are listed as
        ' missing.
        lookup("t01.flac:" & cs(1))
        write_files(root, "md5 only/a.md5", cs(11) & " *t01.flac")
        drop(f, IO.Path.Combine(root, "md5 only"))
        click(f.lookup_from_files)
        Assert.Equal(New String() {"start of", cs(11), "end of"}, Enumerable.Range(0, 3).Select(Function(i) CStr(f.DataGridView1.Rows(i).Cells(0).Value)).ToArray())
        Assert.Equal(4, f.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Public Sub a_clipboard_without_text_is_reported()
        start(rows)
        ' A bitmap leaves the clipboard without text, which the lookup reports instead of
        ' searching.
        Clipboard.SetImage(New Drawing.Bitmap(2, 2))
        Assert.Equal(New String() {"clipboard does not contain delimited text"}, click(f.lookup_from_clipboard).ToArray())
    End Sub

End Class
