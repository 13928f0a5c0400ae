Imports System.IO

' Job 13, the batch load (-batch) of lbdir listings into the lb database.
Public Class batch_tests
    Inherits form_test


    <Fact>
    Public Sub batch_loads_every_lbdir_and_xref_listing_with_its_numbers()
        ' Five files are written, but only the three named LBF-number-lbdir or
        ' LBF-number-xref-number-lbdir are loaded. Their lb number and xref come from the name, so
        ' 00100 gives 100 and xref-00003 gives 3, while the .md5.txt listing and other.txt keep
        ' cs(7) and cs(8) out of the table.
        write_files(root, "LBF-00100-lbdir-a.txt", cs(1) & "  t01.flac" & vbCrLf & cs(2) & "  t02.flac", "LBF-00200-lbdir-b.txt", "t01.shn " & cs(5), _
            "LBF-00100-xref-00003-lbdir.txt", cs(6) & "  t01.flac", "LBF-00100-lbdir-a.md5.txt", cs(7) & "  LBF-00100-lbdir-a.flac", "other.txt", cs(8) & "  t01.flac")
        settings("lbdir_folder") = root
        ' The history file starts with one old line; the batch puts a new line above it whose
        ' middle field is 200, the highest lb number among the loaded listings, and leaves the old
        ' line second.
        write_files(root, "history.txt", "1=50=old" & vbNewLine)
        settings("history_file") = Path.Combine(root, "history.txt")
        ' Setting the cmdline_batch field before the form is shown makes its start run the batch;
        ' the texts of the three message boxes of that start are kept in boxes.
        start(New Object()() {}, flags:=New String() {"cmdline_batch"})
        Assert.Equal(New String() {"found: 3", "checksums: 4", "max_fn: 8"}, boxes.ToArray())
        Assert.Matches("^\d*=200=.+$", File.ReadAllLines(Path.Combine(root, "history.txt"))(0))
        Assert.Equal("1=50=old", File.ReadAllLines(Path.Combine(root, "history.txt"))(1))
        ' A "checksum  name" line is stored as type m and a "name checksum" line as type f.
        Assert.Equal(New String() {cs(1) & "|t01.flac|m|100|0", cs(2) & "|t02.flac|m|100|0", cs(5) & "|t01.shn|f|200|0", cs(6) & "|t01.flac|m|100|3"}, _
            query(db_lb, "SELECT * FROM lb_checksum ORDER BY checksum").ToArray())
        ' The flat file gets one line per stored row, four here.
        Assert.Equal(4, File.ReadAllLines(Path.Combine(work_folder, "Checksum_Lookup_lb_flat_file.txt")).Length)
    End Sub

    <Fact>
    Public Sub process_lbdir_reads_the_shntool_checksum_first_and_checksum_last_lines()
        start(New Object()() {})
        ' Of the nine lines only four are stored: [shntool] lines become type s, the repeated
        ' cs(3) line is stored once, and the bare checksum, the .mp3 line, the line without a
        ' checksum and the uppercase checksum are passed over.
        write_files(root, "list.txt", Join(New String() {cs(7), cs(1) & "  [shntool]  t01.wav", cs(2) & " [shntool] t02.wav", cs(3) & "  t03.flac", _
            "t04.shn:" & cs(4), cs(5) & "  t05.mp3", cs(3) & "  t03.flac", "no checksum here.flac", UCase(cs(6)) & "  t06.flac"}, vbLf))
        ' The lb number 300 and xref 2 passed in go onto every stored row;
        ' lb_checksum1TableAdapter writes into the lb database.
        f.process_lbdir(Path.Combine(root, "list.txt"), 300, 2, New Global.checksum_lookup.checksum_lookup_DataDataSetTableAdapters.lb_checksum1TableAdapter())
        Assert.Equal(New String() {cs(1) & "|t01.wav|s|300|2", cs(2) & "|t02.wav|s|300|2", cs(3) & "|t03.flac|m|300|2", cs(4) & "|t04.shn|f|300|2"}, _
            query(db_lb, "SELECT * FROM lb_checksum ORDER BY checksum").ToArray())
    End Sub

    <Fact>
    Public Sub process_etree_reads_on_past_a_blank_line()
        start(New Object()() {})
        write_files(root, "list.txt", Join(New String() {cs(1) & "  t01.flac", "", cs(2) & "  t02.flac"}, vbLf))
        ' lb_checksum2TableAdapter writes into the gd database, which is the one queried; the
        ' blank line between entries does not end the read.
        f.process_etree(Path.Combine(root, "list.txt"), 4567, 0, New Global.checksum_lookup.checksum_lookup_DataDataSetTableAdapters.lb_checksum2TableAdapter())
        Assert.Equal(New String() {cs(1) & "|t01.flac|m|4567|0", cs(2) & "|t02.flac|m|4567|0"}, query(db_gd, "SELECT * FROM lb_checksum ORDER BY checksum").ToArray())
    End Sub

End Class
