' Looks up folder checksums at an etree lookup address and turns the result into proposed folder
' names. It also shows the last ids held in the LB and GD tables, switches the form between those
' two modes, opens selected files in Notepad and repairs the LB database. DataGridView3 holds one
' row per folder group, keyed by cell 1. DataGridView1 holds the files of each group between
' "start of" and "end of" marker rows that carry the same key. LookupChecksumAtEtree picks a
' checksum from the group, fetches the page, takes the id from the final address and writes the
' proposed name and a mark back into DataGridView3. The batch lookup is driven by Timer1, one row
' per tick, through shared etree_all_* fields and the cancel button's text.
Imports System.Data.SqlServerCe
Imports System.IO

Partial Public Class checksum_lookup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each adapter's maxQuery runs only when its option control is Enabled, not Checked. With both
    ''' enabled the label reads "Last LB id: v  Last gd id: w". An exception from either query shows
    ''' a message box, and the label may keep only the LB part.
    ''' </summary>
    Private Sub show_last_id_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles show_last_id.Click

        Try
            Dim v As String

            Dim lb_checksum1TableAdapter As New checksum_lookup_DataDataSetTableAdapters.lb_checksum1TableAdapter
            Dim lb_checksum2TableAdapter As New checksum_lookup_DataDataSetTableAdapters.lb_checksum2TableAdapter

            last_id.Text = ""

            If select_db_lb.Enabled = True Then
                v = lb_checksum1TableAdapter.maxQuery
                last_id.Text = "Last LB id: " & v

            End If

            If select_db_gd.Enabled = True Then
                v = lb_checksum2TableAdapter.maxQuery
                ' The GD text stands alone when the LB part was not written, and is appended after
                ' two spaces when it was.
                If last_id.Text = "" Then
                    last_id.Text = "Last gd id: " & v
                Else
                    last_id.Text = last_id.Text & "  Last gd id: " & v
                End If
            End If

        Catch ex As Exception
            MsgBox("error accessing database" & vbNewLine & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Flips GD to LB, and anything else to GD, then calls set_database_character so the caption
    ''' and menu follow the new choice.
    ''' </summary>
    Private Sub SwitchDatabasesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwitchDatabasesToolStripMenuItem.Click

        If select_db_gd.Checked = True Then
            select_db_lb.Checked = True
        Else
            select_db_gd.Checked = True
        End If

        set_database_character()

    End Sub
    ''' <summary>
    ''' Anything other than LB being checked counts as GD. The etree lookup menu item is shown only
    ''' in GD mode.
    ''' </summary>
    Public Sub set_database_character()
        If select_db_lb.Checked = True Then
            Me.Text = caption_prefix & "LB"
            LookupChecksumAtEtreeToolStripMenuItem.Visible = False
        Else
            Me.Text = caption_prefix & "GD"
            LookupChecksumAtEtreeToolStripMenuItem.Visible = True
        End If

    End Sub

    Private Sub LookupChecksumAtEtreeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LookupChecksumAtEtreeToolStripMenuItem.Click

        Dim msg As String
        Dim multiple As Integer
        Dim url As String

        msg = ""
        multiple = 0
        url = ""

        ' A count of one or less is treated as having no usable folder row.
        If DataGridView3.Rows.Count <= 1 Then
            MsgBox("must be on a row with a folder that has a checksum")
            Return
        End If

        ' Cell 1 is the group key that LookupChecksumAtEtree matches against the marker rows of
        ' DataGridView1, so an empty key leaves nothing to look up.
        If DataGridView3.CurrentRow.Cells(1).Value = "" Then
            MsgBox("must be on a row with a folder that has a checksum")
            Return
        End If

        Cursor = Cursors.WaitCursor
        LookupChecksumAtEtree(DataGridView3.CurrentRow.Index, msg, multiple, url)
        Cursor = Cursors.Default

        ' LookupChecksumAtEtree sets multiple to -1 only when the page stayed at the requested
        ' address and did not say no sources were found. Only then is the user offered the page in
        ' the default browser. Any other non-empty message is simply shown.
        If multiple = -1 Then
            msg = msg & vbNewLine & vbNewLine & "Do you want to display the etree web page?"
            If MsgBoxResult.Yes = MsgBox(msg, vbYesNo) Then
                System.Diagnostics.Process.Start(url)
            End If
        ElseIf msg > "" Then
            MsgBox(msg)
        End If

    End Sub
    ''' <summary>
    ''' row indexes DataGridView3. The status comes back in msg as fixed texts that Timer1_Tick
    ''' matches exactly. multiple is set to -1 for a multi-result page and never cleared here. url
    ''' holds the last address requested. On success, cells 3 and 0 of the row receive the proposed
    ''' name and the mark.
    ''' </summary>
    Public Sub LookupChecksumAtEtree(ByVal row As Integer, ByRef msg As String, ByRef multiple As Integer, ByRef url As String)

        Dim checksum_ffp As String
        Dim checksum_second As String

        Dim existing_id As Long
        Dim existing_xref As Long
        Dim id As String
        Dim filename As String

        Dim checksum_md5 As String
        Dim folder_name As String

        filename = ""
        folder_name = ""

        Dim start_of_group As Integer = 0

        checksum_ffp = ""
        checksum_second = ""
        checksum_md5 = ""
        Dim i As Integer
        Dim checksum As String = ""

        Dim page_text As String = ""

        Dim response_url As String = ""

        ' Scanning stops at this group's "end of" marker. Rows before its "start of" marker are
        ' skipped because start_of_group is still 0 there.
        For i = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(i).Cells(0).Value = "end of" And DataGridView1.Rows(i).Cells(1).Value = DataGridView3.Rows(row).Cells(1).Value Then
                Exit For
            End If

            If DataGridView1.Rows(i).Cells(0).Value = "start of" And DataGridView1.Rows(i).Cells(1).Value = DataGridView3.Rows(row).Cells(1).Value Then
                start_of_group = -1
                Continue For
            End If

            ' Inside the group, cell 0 holds the checksum, cell 1 the file name and cell 2 the
            ' kind. "m" means md5, and anything else is taken as ffp. A row counts only if its
            ' name sorts after every name kept so far. So rows a(ffp), b(m) give ffp from a, md5
            ' from b and filename "b". In the reverse order, a is not greater than b, and ffp
            ' stays empty.
            If start_of_group = -1 Then
                If DataGridView1.Rows(i).Cells(1).Value > filename Then
                    filename = DataGridView1.Rows(i).Cells(1).Value
                    Select Case DataGridView1.Rows(i).Cells(2).Value
                        Case "m"
                            checksum_md5 = DataGridView1.Rows(i).Cells(0).Value
                        Case Else
                            checksum_ffp = DataGridView1.Rows(i).Cells(0).Value
                    End Select
                End If
            End If

        Next

        ' ffp is preferred, and md5 is kept as a second try only when both were found.
        If checksum_ffp > "" Then
            checksum = checksum_ffp
            If checksum_md5 > "" Then
                checksum_second = checksum_md5
            End If
        Else
            If checksum_md5 > "" Then
                checksum = checksum_md5
            End If
        End If

        If checksum = "" Then
            msg = "folder does not have a checksum to lookup"
            Return
        End If

        ' The checksum is appended directly to the address from the etree_md5_lookup setting.
        url = My.Settings.etree_md5_lookup & checksum

        web_checksum_etree_lookup(url, response_url, page_text, msg)

        If msg > "" Then
            Return
        End If

        ' A cancel pressed during the batch stops this row before any parsing or grid change.
        If lookup_all_etree_cancel.Text = "canceling" Then
            Return
        End If

        Dim m As Integer

        ' The code treats an unchanged address as a search-result page and a changed one as a
        ' single match. Only a "no sources" page from the first checksum leads to the second
        ' lookup.
        If response_url = url Then
            m = InStr(1, page_text, "No sources found with that checksum")
            If m > 0 Then
                ' The second checksum is tried only when the first found nothing. page_text is
                ' cleared because the lookup appends to it.
                If checksum_second > "" Then
                    url = My.Settings.etree_md5_lookup & checksum_second
                    page_text = ""
                    web_checksum_etree_lookup(url, response_url, page_text, msg)
                    If msg > "" Then
                        Return
                    End If
                End If
            End If
        End If

        ' The unchanged address is tested again after any second lookup. The message always names
        ' the first checksum, even when the second was the one tried.
        If response_url = url Then
            m = InStr(1, page_text, "No sources found with that checksum")
            If m > 0 Then
                msg = "No sources found (checksum, filename):" & vbNewLine & "(" & checksum & ", " & filename & ")"
                Return
            Else
                multiple = -1
                msg = "multiple shnids found for (checksum, filename):" & vbNewLine & "(" & checksum & ", " & filename & ")"
                Return
            End If
        End If

        ' The id is the text after the first "=" or, failing that, after the last "/". "x?id=678"
        ' gives "678" and "a/b/123" gives "123". If neither character is present, m stays 0 and
        ' the whole address is taken.
        m = InStr(1, response_url, "=")
        If m = 0 Then
            m = InStrRev(response_url, "/")
        End If

        id = Mid(response_url, m + 1, Len(response_url) - m)

        existing_id = 0
        existing_xref = 0

        ' Cell 2 holds the folder name that examine_folder works on.
        folder_name = DataGridView3.Rows(row).Cells(2).Value

        ' etree ids have no xref, so examine_folder is passed "0".
        filename = examine_folder(folder_name, existing_id, existing_xref, id, "0", -1)

        ' Three outcomes follow from existing_id. Zero means a new id. The same id with no xref
        ' means nothing to do. Any other id or xref means a change. VB's And evaluates both sides,
        ' so each test is complete on its own.
        If existing_id > 0 And existing_id = Val(id) And existing_xref = 0 Then
            msg = "folder has this id already"
        End If

        If existing_id > 0 And (existing_id <> Val(id) Or existing_xref <> 0) Then
            DataGridView3.Rows(row).Cells(3).Value = filename
            DataGridView3.Rows(row).Cells(0).Value = True
            msg = "changing id to this one"
        End If

        If existing_id = 0 Then
            DataGridView3.Rows(row).Cells(3).Value = filename
            DataGridView3.Rows(row).Cells(0).Value = True
            msg = "id found"
        End If

        ' This check runs last, so a "read only" name in cell 3 overrides the earlier message and
        ' unmarks the row with 0.
        If DataGridView3.Rows(row).Cells(3).Value = "read only" Then
            DataGridView3.Rows(row).Cells(0).Value = 0
            msg = "read only"
        End If


    End Sub
    ''' <summary>
    ''' Returns the final response address in response_url and appends the page text to
    ''' page_text. The caller must clear page_text between calls. Any exception yields a fixed msg
    ''' text that Timer1_Tick matches exactly.
    ''' </summary>
    Public Sub web_checksum_etree_lookup(ByVal url As String, ByRef response_url As String, ByRef page_text As String, ByRef msg As String)

        Try
            Dim request As System.Net.WebRequest
            request = System.Net.WebRequest.Create(url)

            Dim response As System.Net.WebResponse
            response = request.GetResponse()
            ' ResponseUri is the address after any redirect, which is what the caller compares
            ' against the requested url.
            response_url = response.ResponseUri.OriginalString

            Dim s_data As Stream
            s_data = response.GetResponseStream()

            Dim enc As System.Text.Encoding
            enc = System.Text.Encoding.GetEncoding("utf-8")

            Dim reader As New StreamReader(s_data, enc)

            ' The buffer holds 257 elements but only 256 are filled per read. Each chunk is
            ' appended until Read returns 0.
            Dim cbuffer(256) As Char
            Dim chars_read As Integer
            chars_read = reader.Read(cbuffer, 0, 256)
            Dim sbuffer As String
            Do While chars_read > 0
                sbuffer = New String(cbuffer, 0, chars_read)
                page_text = page_text & sbuffer
                chars_read = reader.Read(cbuffer, 0, 256)
            Loop

            reader.Close()
            response.Close()
        Catch ex As Exception

            ' Every failure, from a bad address to a read error, collapses to this one text.
            msg = "The webpage cannot be found"

        End Try

    End Sub
    Private Sub DisplayWebPageForIDInBrowserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplayWebPageForIDInBrowserToolStripMenuItem.Click
        ' Cell 4 of the current folder row is passed with an empty second argument.
        grid_doubleclick(DataGridView3.CurrentRow.Cells(4).Value, "")
    End Sub

    ''' <summary>
    ''' Scrolls DataGridView1 so the current group's "start of" row is first on screen, and switches
    ''' to its tab. If setting FirstDisplayedCell throws, the search moves on to the next matching
    ''' row instead of stopping.
    ''' </summary>
    Private Sub JumpToDetailForFolderGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JumpToDetailForFolderGroupToolStripMenuItem.Click

        Dim i As Integer

        For i = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(i).Cells(0).Value = "start of" And DataGridView1.Rows(i).Cells(1).Value = DataGridView3.CurrentRow.Cells(1).Value Then
                TabControl1.SelectedTab = TabPage1
                Try
                    DataGridView1.FirstDisplayedCell = DataGridView1.Rows(i).Cells(0)
                    TabControl1.SelectedTab = TabPage1
                Catch ex As Exception
                    Continue For
                End Try
                Exit For
            End If
        Next


    End Sub

    ''' <summary>
    ''' etree_all_i starts at -1 so the first tick's increment lands on row 0. Only rows whose cell
    ''' 6 reads "no id found" are counted, and that count is the progress bar maximum.
    ''' </summary>
    Private Sub lookup_all_etree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lookup_all_etree.Click

        Dim btn As MsgBoxResult

        etree_all_msg_cnt = ""
        etree_all_msg_all = ""
        etree_all_msg_multiple = ""

        etree_all_multiple = 0
        etree_all_cnt_read_only = 0
        etree_all_cnt_found = 0
        etree_all_cnt_chg = 0
        etree_all_cnt_already = 0
        etree_all_cnt_multiple = 0
        etree_all_cnt_none = 0
        etree_all_cnt_tried = 0

        etree_all_cnt = 0
        etree_all_i = -1

        Dim i As Integer
        For i = 0 To DataGridView3.Rows.Count - 1
            If DataGridView3.Rows(i).Cells(6).Value = "no id found" Then
                etree_all_cnt = etree_all_cnt + 1
            End If
        Next

        lookup_all_etree_ProgressBar.Maximum = etree_all_cnt

        If etree_all_cnt = 0 Then
            MsgBox("no (no id found) to lookup")
            Return
        End If

        ' The total shown is Rows.Count - 1, one less than the grid's row count.
        btn = MsgBox("Confirm Lookup All (no id found) at etree " & Format(etree_all_cnt, "0") _
            & " out of " & Format(DataGridView3.Rows.Count - 1, "0"), vbOKCancel)
        If btn = MsgBoxResult.Ok Then
            Cursor = Cursors.WaitCursor
            lookup_all_etree_cancel.Enabled = True
            lookup_all_etree.Enabled = False
            lookup_all_etree_ProgressBar.Value = 0


            ' The tabs and renaming are disabled so the grids can't be changed while ticks are
            ' still walking the rows.
            TabPage1.Enabled = False
            TabPage2.Enabled = False
            rename_folders.Enabled = False

            ' The first tick comes after 100 ms, and Timer1_Tick then stretches the interval to
            ' 5000 ms.
            Timer1.Interval = 100
            Timer1.Enabled = True
        End If

    End Sub

    Private Sub lookup_all_etree_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lookup_all_etree_cancel.Click

        ' LookupChecksumAtEtree and Timer1_Tick both test for this exact text. Timer1_Tick
        ' restores "Cancel" when the batch ends.
        lookup_all_etree_cancel.Text = "canceling"
        lookup_all_etree_cancel.Enabled = False

    End Sub

    Private Sub DisplayWebPageForIdInBrowserToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles DisplayWebPageForIdInBrowserToolStripMenuItem1.Click

        ' Passes cells 6 and 0 of the current file row, the id and the checksum.
        grid_doubleclick(DataGridView1.CurrentRow.Cells(6).Value, DataGridView1.CurrentRow.Cells(0).Value)

    End Sub

    Private Sub ShowInNotepadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowInNotepadToolStripMenuItem.Click

        show_listbox_selections_in_notepad()

    End Sub
    ''' <summary>
    ''' Works through the selection from last to first, turning "\\\" into "\" before checking each
    ''' path. The first missing file shows a message and stops the rest. Files already opened stay
    ''' open.
    ''' </summary>
    Public Sub show_listbox_selections_in_notepad()
        Dim s As String = ""

        Try

            For i As Integer = ListBox2.SelectedItems.Count - 1 To 0 Step -1
                s = Replace(ListBox2.SelectedItems.Item(i).ToString, "\\\", "\")
                If My.Computer.FileSystem.FileExists(s) Then
                    ' Handed on with "/", which Notepad takes too and Mono's argument parsing keeps.
                    System.Diagnostics.Process.Start("notepad", Replace(s, "\", "/"))
                Else
                    MsgBox("could not find file: " & s)
                    Return
                End If
            Next

        Catch ex As Exception
            MsgBox("error processing notepad display - aborted with error message:" & vbNewLine & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the current file row's id (cell 6) and xref (cell 7) to propose a name. The folder is
    ''' found through the "end of" marker at or after the current row, whose cell 1 is the group key
    ''' in DataGridView3.
    ''' </summary>
    Private Sub CalculateNewFilenameToRenameToFromThisRowsIdToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculateNewFilenameToRenameToFromThisRowsIdToolStripMenuItem.Click


        Try
            Dim i As Integer = 0
            Dim j As Integer = 0

            Dim existing_id As Long = 0
            Dim existing_xref As Long = 0
            Dim folder_name As String

            Dim id As String
            Dim xref As String
            Dim filename As String

            ' Val gives 0 for empty or non-numeric text, so those are rejected too.
            If Val(DataGridView1.CurrentRow.Cells(6).Value) = 0 Then
                MsgBox("the current row does not have an id which is required to calculate a new foldername")
                Return
            End If

            For i = DataGridView1.CurrentRow.Index To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(i).Cells(0).Value = "end of" Then
                    Exit For
                End If
            Next

            ' No marker leaves i at Rows.Count, and a marker on the very last row leaves it at
            ' Count - 1. Both are rejected.
            If i >= DataGridView1.Rows.Count - 1 Then
                MsgBox("grid must be generated from files in listbox in order to calculate a new foldername")
                Return
            End If

            For j = 0 To DataGridView3.Rows.Count - 1
                If DataGridView3.Rows(j).Cells(1).Value = DataGridView1.Rows(i).Cells(1).Value Then
                    Exit For
                End If
            Next

            ' As above, j at or past Count - 1 is rejected, so a match only on the last row is
            ' refused.
            If j >= DataGridView3.Rows.Count - 1 Then
                MsgBox("error processing grids while trying to calculate a new foldername - try lookup again")
                Return
            End If

            ' The empty Case lets these four failure reasons fall through to the calculation.
            Select Case DataGridView3.Rows(j).Cells(6).Value
                Case "incomplete", "extra checksums", "multiple found", "folder has different id"

                Case Else
                    MsgBox("to calculate a new foldername, the previous failure reason must be either incomplete, extra checksums, multiple found, or folder has different id")
                    Return
            End Select

            folder_name = DataGridView3.Rows(j).Cells(2).Value

            id = DataGridView1.CurrentRow.Cells(6).Value
            xref = DataGridView1.CurrentRow.Cells(7).Value

            ' The current row's xref is used here, unlike the etree lookup, which always passes
            ' "0".
            filename = examine_folder(folder_name, existing_id, existing_xref, id, xref, -1)

            ' When the folder already has this id and xref, any proposed name is cleared and
            ' the row is unmarked.
            If existing_id > 0 And existing_id = Val(id) And existing_xref = Val(xref) Then
                DataGridView3.Rows(j).Cells(3).Value = ""
                DataGridView3.Rows(j).Cells(0).Value = False
                MsgBox("folder has this id already")
                Return
            End If
            DataGridView3.Rows(j).Cells(3).Value = filename
            DataGridView3.Rows(j).Cells(0).Value = True

            ' The row is already marked at this point, so the message only tells a changed id
            ' apart from a new one.
            If existing_id > 0 And (existing_id <> Val(id) Or existing_xref <> Val(xref)) Then
                MsgBox("changing id to this one for new folder name")
                Return
            End If

            MsgBox("new folder name set to this id")

        Catch ex As Exception
            MsgBox("error processing calculate new folder name from id of current row - aborted with error message:" & vbNewLine & ex.Message)
            Return
        End Try


    End Sub

    Private Sub JumpToRenameFoldersTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JumpToRenameFoldersTabToolStripMenuItem.Click
        TabControl1.SelectedTab = TabPage3
    End Sub

    ''' <summary>
    ''' Each tick advances one row. Only rows still reading "no id found" trigger a lookup, and
    ''' other rows just move the index on. A web failure or cancel jumps the index to Rows.Count -
    ''' 2, so the end block below runs in the same tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim msg As String = ""
        Dim url As String = ""

        etree_all_i = etree_all_i + 1

        ' After the first tick, lookups are spaced 5000 ms apart.
        Timer1.Interval = 5000

        If DataGridView3.Rows(etree_all_i).Cells(6).Value = "no id found" Then
            msg = ""
            etree_all_cnt_tried = etree_all_cnt_tried + 1
            LookupChecksumAtEtree(etree_all_i, msg, etree_all_multiple, url)
            Select Case msg
                Case "The webpage cannot be found"
                    etree_all_msg_all = msg + " for:" + vbNewLine + DataGridView3.Rows(etree_all_i).Cells(2).Value + vbNewLine + _
                        "Canceled Rest of Lookups" + vbNewLine + etree_all_msg_all
                    etree_all_i = DataGridView3.Rows.Count - 2
                Case "read only"
                    etree_all_cnt_read_only = etree_all_cnt_read_only + 1
                Case "id found"
                    etree_all_cnt_found = etree_all_cnt_found + 1
                Case "changing id to this one"
                    etree_all_cnt_chg = etree_all_cnt_chg + 1
                Case "folder has this id already"
                    etree_all_cnt_already = etree_all_cnt_already + 1
                ' A folder without a checksum is tried but lands in no counter.
                Case "folder does not have a checksum to lookup"

                Case Else
                    ' The message is padded with spaces and its first 16 characters compared. That
                    ' is exactly "No sources found" or "multiple shnids " with its trailing space.
                    ' Both kinds are listed per folder in etree_all_msg_multiple.
                    Select Case Mid(msg & Space(20), 1, 16)
                        Case "No sources found"
                            etree_all_cnt_none = etree_all_cnt_none + 1
                            etree_all_msg_multiple = etree_all_msg_multiple + msg + " in " + DataGridView3.Rows(etree_all_i).Cells(2).Value + vbNewLine
                        Case "multiple shnids "
                            etree_all_cnt_multiple = etree_all_cnt_multiple + 1
                            etree_all_msg_multiple = etree_all_msg_multiple + msg + " in " + DataGridView3.Rows(etree_all_i).Cells(2).Value + vbNewLine
                    End Select
            End Select

            If lookup_all_etree_cancel.Text = "canceling" Then
                etree_all_msg_all = "Canceled by request" & vbNewLine & etree_all_msg_all
                etree_all_i = DataGridView3.Rows.Count - 2
            End If
            lookup_all_etree_ProgressBar.Value = etree_all_cnt_tried
        End If

        ' The batch ends when the index reaches Rows.Count - 2, whether or not that row needed a
        ' lookup. The end block restores the controls and the cancel text and builds the summary.
        If etree_all_i = DataGridView3.Rows.Count - 2 Then
            Timer1.Enabled = False
            Cursor = Cursors.Default
            lookup_all_etree_cancel.Enabled = False
            lookup_all_etree.Enabled = True
            lookup_all_etree_cancel.Text = "Cancel"

            TabPage1.Enabled = True
            TabPage2.Enabled = True
            rename_folders.Enabled = True

            ' With 3 tried out of 5 and 2 found, the summary starts "Tried 3 out of 5" then "Ready
            ' to rename with new id 2". The found line always appears, while other lines appear
            ' only for non-zero counts.
            etree_all_msg_cnt = "Tried " & Format(etree_all_cnt_tried, "0") _
            & " out of " & Format(etree_all_cnt, "0") & vbNewLine

            etree_all_msg_cnt = etree_all_msg_cnt & "Ready to rename with new id " & Format(etree_all_cnt_found, "0") & vbNewLine

            If etree_all_cnt_chg > 0 Then
                etree_all_msg_cnt = etree_all_msg_cnt & "Ready to rename with new changed id " & Format(etree_all_cnt_chg, "0") & vbNewLine
            End If
            If etree_all_cnt_none > 0 Then
                etree_all_msg_cnt = etree_all_msg_cnt & "Not renaming since no ids found " & Format(etree_all_cnt_none, "0") & vbNewLine
            End If
            If etree_all_cnt_already > 0 Then
                etree_all_msg_cnt = etree_all_msg_cnt & "Not renaming since already has found id " & Format(etree_all_cnt_already, "0") & vbNewLine
            End If
            If etree_all_cnt_read_only > 0 Then
                etree_all_msg_cnt = etree_all_msg_cnt & "Not renaming since read only " & Format(etree_all_cnt_read_only, "0") & vbNewLine
            End If
            If etree_all_cnt_multiple > 0 Then
                etree_all_msg_cnt = etree_all_msg_cnt & "Not renaming since found multiple ids " & Format(etree_all_cnt_multiple, "0") & vbNewLine
            End If


            ' Abort and cancel notes come first, then the counts, then the per-folder list of none
            ' and multiple results.
            MsgBox(etree_all_msg_all & etree_all_msg_cnt & vbNewLine & etree_all_msg_multiple)
        End If
    End Sub

    ''' <summary>
    ''' Asks before repairing the LB database at db_lb, recovering corrupted rows. Finally restores
    ''' the cursor whether Repair succeeds or throws. An exception is not caught here and goes on to
    ''' the caller.
    ''' </summary>
    Private Sub batch_repair()

        Dim v As MsgBoxResult

        Cursor = Cursors.WaitCursor

        v = MsgBox("confirm repair of lb database: " & db_lb, MsgBoxStyle.OkCancel)
        If v = MsgBoxResult.Cancel Then
            Cursor = Cursors.Default
            Return
        End If

        Try
            Dim en As New SqlCeEngine("Data Source = " & db_lb)

            ' Repair the database to be brought back to consistency
            en.Repair(Nothing, RepairOption.RecoverCorruptedRows)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

End Class
