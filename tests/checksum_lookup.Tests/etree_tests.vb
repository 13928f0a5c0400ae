Imports System.IO
Imports System.Net

' Job 8, the etree lookups (gd), against the etree stand-in started on a free loopback port.
Public Class etree_tests
    Inherits form_test

    Private stand_in As Process
    Private port As Integer

    ''' <summary>
    ''' The base constructor has already reset the settings, so the lookup address set here survives
    ''' into start.
    ''' </summary>
    Public Sub New()
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        port = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        settings("etree_md5_lookup") = "http://127.0.0.1:" & port & "/md5_lookup.php?md5="
    End Sub

    Private Sub start_stand_in()
        File.WriteAllText(Path.Combine(root, "etree.tsv"), cs(51) & vbTab & "4567" & vbLf & cs(61) & vbTab & "11" & vbLf & cs(61) & vbTab & "12" & vbLf)
        stand_in = Process.Start("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "etree_stand_in.exe") & " " & port & " " & Path.Combine(root, "etree.tsv"))
        wait_until(Function()
                       Try
                           Using c As New Sockets.TcpClient("127.0.0.1", port)
                           End Using
                           Return True
                       Catch ex As Exception
                           Return False
                       End Try
                   End Function, 20)
    End Sub

    ' Three gd folders that the gd database does not know: the etree site knows the md5 of the
    ' first, two shnids for the ffp of the second and nothing of the third.
    Private Sub lookup_three_folders()
        ' select_db is set before start so the form opens the gd database, which start leaves
        ' empty, so no folder gets an id from it.
        settings.select_db = "gd"
        start(New Object()() {}, New Object()() {})
        write_files(root, "gd1977-05-08.flac16/a.md5", cs(51) & "  t01.flac", "gd1977-05-08.flac16/b.ffp", "t02.flac:" & cs(52), _
            "gd1978-01-01.flac16/b.ffp", "t01.flac:" & cs(61), "gd1979-01-01.flac16/a.md5", cs(71) & "  t01.flac", "gd1979-01-01.flac16/b.ffp", "t02.flac:" & cs(72))
        drop(f, Path.Combine(root, "gd1977-05-08.flac16"), Path.Combine(root, "gd1978-01-01.flac16"), Path.Combine(root, "gd1979-01-01.flac16"))
        click(f.lookup_from_files)
    End Sub

    Private Function lookup_row(ByVal row As Integer) As List(Of String)
        ' Selecting a cell makes that row the current row the menu item acts on; answering No
        ' declines the offer to display the etree page.
        select_cell(f.DataGridView3, row, 2)
        Return click(f.LookupChecksumAtEtreeToolStripMenuItem, DialogResult.No)
    End Function

    <Fact>
    Public Sub lookup_last_checksum_at_etree_finds_one_several_or_no_shnid()
        start_stand_in()
        lookup_three_folders()
        ' The redirect yields shnid 4567, which goes into the new name after the date, and the row
        ' is ticked.
        Assert.Equal(New String() {"id found"}, lookup_row(0).ToArray())
        Assert.Equal("True|gd1977-05-08.4567.flac16", f.DataGridView3.Rows(0).Cells(0).Value & "|" & f.DataGridView3.Rows(0).Cells(3).Value)
        Assert.Equal(New String() {"multiple shnids found for (checksum, filename):" & vbNewLine & "(" & cs(61) & ", t01.flac)" & vbNewLine & vbNewLine & "Do you want to display the etree web page?"}, lookup_row(1).ToArray())
        Assert.Equal(New String() {"No sources found (checksum, filename):" & vbNewLine & "(" & cs(72) & ", t02.flac)"}, lookup_row(2).ToArray())
    End Sub

    <Fact>
    Public Sub lookup_all_counts_its_rows_and_stops_on_cancel()
        start_stand_in()
        lookup_three_folders()
        ' Only the confirmation is shown before OK, counting the three rows whose reason is no id
        ' found.
        Assert.Equal(New String() {"Confirm Lookup All (no id found) at etree 3 out of 3"}, click(f.lookup_all_etree).ToArray())
        ' Cancel is clicked once the progress bar shows 1; the final message reports 2 of 3 tried
        ' with one new id, and the first folder's new name is kept.
        Dim texts As List(Of String) = answer_boxes(DialogResult.OK, Sub()
                                                                         wait_until(Function() f.lookup_all_etree_ProgressBar.Value = 1, 20)
                                                                         click(f.lookup_all_etree_cancel)
                                                                         wait_until(Function() f.lookup_all_etree.Enabled, 20)
                                                                     End Sub)
        Assert.Equal("Canceled by request" & vbNewLine & "Tried 2 out of 3" & vbNewLine & "Ready to rename with new id 1" & vbNewLine & vbNewLine, texts(0))
        Assert.Equal("gd1977-05-08.4567.flac16", f.DataGridView3.Rows(0).Cells(3).Value)
        ' After the run the cancel button's text reads Cancel again.
        Assert.Equal("Cancel", f.lookup_all_etree_cancel.Text)
    End Sub

    <Fact>
    Public Sub without_the_site_the_lookups_say_the_page_cannot_be_found()
        lookup_three_folders()
        Assert.Equal(New String() {"The webpage cannot be found"}, lookup_row(0).ToArray())
        click(f.lookup_all_etree)
        Dim texts As List(Of String) = answer_boxes(DialogResult.OK, Sub() wait_until(Function() f.lookup_all_etree.Enabled, 20))
        ' Lookup all stops at the first folder and cancels the rest.
        Assert.StartsWith("The webpage cannot be found for:" & vbNewLine & "gd1977-05-08.flac16" & vbNewLine & "Canceled Rest of Lookups", texts(0))
    End Sub

    Public Overrides Sub Dispose()
        If stand_in IsNot Nothing Then stand_in.Kill()
        MyBase.Dispose()
    End Sub

End Class
