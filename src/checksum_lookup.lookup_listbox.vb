' Builds a list of checksum files, looks up every checksum they contain in one of two database
' tables, and fills the result grids group by group. Files enter ListBox2 through
' filter_listbox2_file, which keeps only the accepted extensions and marks the group boundary
' inside each entry; the list is then sorted and adjacent duplicates are removed.
' lookup_from_files_Click walks the sorted entries, splits each file into lines and passes every
' parsed checksum to process_checksum, which appends rows to DataGridView1 and raises form-level
' counters. On each group change, and once after the last file, add_reverse_lookup_rows closes the
' group and adds its row to DataGridView3, and the counters are then written to the summary grid
' DataGridView2. The counters, err_cnt and last_lb_tbl are form state that each lookup run resets
' first.
Imports System.IO
Imports System.Data.SqlServerCe
Imports checksum_lookup.checksum_lookup_DataDataSetTableAdapters
Partial Public Class checksum_lookup
    Inherits System.Windows.Forms.Form

    Public Sub filter_listbox2_file(ByVal thefile As String, ByRef cnt As Integer, _
    ByRef err_list As String, ByVal group As String)
        ' Forward slashes become backslashes in both the path and the group, so the InStrRev and
        ' prefix arithmetic below sees one kind of separator.
        thefile = Replace(thefile, "/", "\") : group = Replace(group, "/", "\")
        ' 2017.02.17 only add selected files to listbox2
        If FilterListboxTomychecksumstxtOnlyToolStripMenuItem.Checked = True Then
            ' When the menu option is checked, a file for which is_mcs_gen_file returns 0 is
            ' dropped silently: it is neither counted nor reported in err_list.
            If is_mcs_gen_file(thefile) = 0 Then
                Exit Sub
            End If
        End If
        If group = "" Then
            '2013.03.20 if no group specified it is set to the filename passed
            Dim ptr1 As Integer = InStrRev(thefile, "\")
            ' With no group given, the group is the file's folder: for C:\a\b\x.md5, ptr1 is 7 and
            ' the group is C:\a\b.
            group = Mid(thefile, 1, ptr1 - 1)
        End If
        Dim ptr As Integer = InStrRev(thefile, ".")
        ' The extension is everything after the last dot, lowercased, so X.MD5 is accepted; a name
        ' with no dot gives ptr 0 and the whole path, which falls through to Case Else.
        Dim fn_ext As String = LCase(Mid(thefile, ptr + 1, Len(thefile) - ptr))
        Select Case fn_ext
            Case "md5", "st5", "ffp", "nfo", "txt"
                ' The entry is the group prefix, the two literal characters \\ and the rest of the
                ' path, which starts with \ when the group is the folder, so C:\a\b\x.md5 becomes
                ' C:\a\b\\\x.md5; lookup_from_files_Click turns the \\\ marker back into \ to get
                ' the real path.
                ListBox2.Items.Add(Mid(thefile, 1, Len(group)) & "\\" & Mid(thefile, Len(group) + 1, Len(thefile) - Len(group)))
                cnt = cnt + 1
            Case Else
                ' Rejected files are gathered into one text, a line each, for the caller to show
                ' in a single message.
                err_list = err_list & "file extension must be md5, st5, ffp, nfo, txt - discarded: " & thefile & vbCrLf
        End Select
    End Sub
    Public Sub sort_listbox(ByRef lbox As ListBox)
        ' Setting Sorted makes the ListBox sort its current items and keep later additions in
        ' order; remove_listbox_duplicates depends on this ordering.
        lbox.Sorted = True
    End Sub
    Public Sub remove_listbox_duplicates()
        Dim i As Integer
        Dim hold_value As String
        hold_value = ""

        ' Loop through all items until last item is reached.
        i = 0
        ' Only adjacent duplicates are found, so the list must be sorted first. After RemoveAt, i
        ' stays put because the next item has moved into position i, and Count is re-read on every
        ' pass; for a, a, b the second a is removed at i = 1, then b is kept.
        While i <= ListBox2.Items.Count - 1

            ' If this is the first item, store its value.
            If i = 0 Then
                hold_value = ListBox2.Items(i).ToString
                i = i + 1
            ' Check item's value against the value stored in the hold_value variable.
            ElseIf ListBox2.Items(i).ToString = hold_value Then

                ' The values match; therefore, this is a duplicate item. Remove it.
                ListBox2.Items.RemoveAt(i)

            Else

                ' This is not a duplicate. Save the value of the item in hold_value.
                hold_value = ListBox2.Items(i).ToString
                i = i + 1
            End If

            ' REPEAT the loop until all items are checked.
        End While
    End Sub
    ''' <summary>
    ''' Looks up one checksum and appends its result rows to DataGridView1, raising the m counters
    ''' when type is "m" and the s counters for any other type. start_row is the "start of" row of
    ''' the current group, so a checksum already shown in this group is skipped without being
    ''' counted again.
    ''' </summary>
    Public Function process_checksum(ByVal checksum As String, ByVal fn As String, ByVal type As String, _
    ByVal lb_checksum1TableAdapter1 As checksum_lookup_DataDataSetTableAdapters.lb_checksum1TableAdapter, _
    lb_checksum2TableAdapter1 As checksum_lookup_DataDataSetTableAdapters.lb_checksum2TableAdapter, _
    lb_datatable As DataTable, start_row As Integer) As Integer
        ' 2015.08.02  end lookup code if see checksum before in DataGridView1
        Dim i As Integer
        Dim j As Integer
        Dim checksum_found As Integer
        checksum_found = 0
        For j = start_row To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(j).Cells.Item(0).Value = checksum Then
                ' checksum_found is an Integer, so True stores -1 and the False test below is a
                ' test for 0.
                checksum_found = True
                Exit For
            End If
        Next
        If checksum_found = False Then
            Select Case type
                Case "m" : cnt_m_given = cnt_m_given + 1
                Case Else : cnt_s_given = cnt_s_given + 1
            End Select
            Try
                ' The select_db_lb check picks which of the two tables is queried;
                ' lookup_from_files_Click records the same choice in last_db.
                If select_db_lb.Checked = True Then
                    lb_datatable = lb_checksum1TableAdapter1.GetDataByChecksum(checksum)
                Else
                    lb_datatable = lb_checksum2TableAdapter1.GetDataByChecksum(checksum)
                End If
                If lb_datatable.Rows.Count > 0 Then
                    For i = 0 To lb_datatable.Rows.Count - 1
                        ' One grid row per database row: columns 3 to 6 take database columns 0 to
                        ' 3, and column 7 takes column 4 formatted with "#", which leaves it blank
                        ' when the value is 0.
                        DataGridView1.Rows.Add(checksum, fn, type, _
                        lb_datatable.Rows(i).Item(0).ToString, _
                        lb_datatable.Rows(i).Item(1).ToString, _
                        lb_datatable.Rows(i).Item(2).ToString, _
                        lb_datatable.Rows(i).Item(3).ToString, _
                        Format(Val(lb_datatable.Rows(i).Item(4).ToString), "#"))
                        ' A zero in database column 4 counts as a direct match and any other value
                        ' as a cross-reference; add_reverse_lookup_rows later tells the two apart
                        ' by the same blank or filled column 7.
                        If Val(lb_datatable.Rows(i).Item(4).ToString) = 0 Then
                            ' successfully reverse hashed
                            Select Case type
                                Case "m" : cnt_m_matched = cnt_m_matched + 1
                                Case Else : cnt_s_matched = cnt_s_matched + 1
                            End Select
                        Else
                            ' crosstab to other std, ie have md5, looking for sfv
                            Select Case type
                                Case "m" : cnt_m_xref = cnt_m_xref + 1
                                Case Else : cnt_s_xref = cnt_s_xref + 1
                            End Select
                        End If
                        ' Every result row after the first for one checksum counts as a duplicate
                        ' and gets its column 3 shaded. The code treats RowCount - 2 as the row
                        ' just added, since the grid's last row is its blank new row.
                        If i > 0 Then
                            ' 2015.08.17 if more than one checksum found for a rev hash - duplicate
                            DataGridView1.Rows(DataGridView1.RowCount - 2).Cells(3).Style.BackColor = _
                            Color.PaleTurquoise
                            Select Case type
                                Case "m" : cnt_m_dup = cnt_m_dup + 1
                                Case Else : cnt_s_dup = cnt_s_dup + 1
                            End Select
                        End If
                        If Val(lb_datatable.Rows(i).Item(4).ToString) > 0 Then
                            DataGridView1.Rows(DataGridView1.RowCount - 2).Cells(7).Style.BackColor = Color.PaleGreen
                        End If
                    Next
                Else
                    ' could not find reverse hash
                    Select Case type
                        Case "m" : cnt_m_unmatched = cnt_m_unmatched + 1
                        Case Else : cnt_s_unmatched = cnt_s_unmatched + 1
                    End Select
                    ' An unmatched checksum still gets a row holding only the given values, shaded
                    ' in column 0 so it stands out within its group.
                    DataGridView1.Rows.Add(checksum, fn, type)
                    DataGridView1.Rows(DataGridView1.RowCount - 2).Cells(0).Style.BackColor = _
                    Color.PeachPuff
                End If
            Catch ex As Exception
                ' A failed query adds an ERROR row; err_cnt, reset at the start of each run,
                ' limits the message box to the first failure, so later failures only add rows.
                DataGridView1.Rows.Add(checksum, fn, type, "ERROR")
                If err_cnt = 0 Then
                    MsgBox("error on lookup in database: " & ex.Message)
                    err_cnt = err_cnt + 1
                End If
            End Try
        End If
    End Function
    ''' <summary>
    ''' Each file picked in the dialog is added with an empty group and so is grouped under its own
    ''' folder. Sorting and de-duplication run only when at least one file was accepted, and all
    ''' rejections are shown together in one message.
    ''' </summary>
    Private Sub get_file_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim err_list As String
        Dim thefile As String
        Dim file_cnt As Integer
        err_list = ""
        file_cnt = 0
        thefile = ""
        OpenFileDialog1.InitialDirectory = "c:\"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            For Each thefile In OpenFileDialog1.FileNames
                filter_listbox2_file(thefile, file_cnt, err_list, "")
            Next
        End If
        If file_cnt > 0 Then
            sort_listbox(ListBox2)
            remove_listbox_duplicates()
        End If
        If err_list > "" Then
            MsgBox(err_list)
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MsgBox("confirm copy sql database to compact", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        Dim cnt As Integer
        MsgBox("inserted: " & Format(cnt, "#"))
    End Sub

    Private Sub lookup_from_files_Click(sender As Object, e As EventArgs) Handles lookup_from_files.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim fn As String
            Dim row_type As String
            Dim checksum As String
            Dim cnt_rows As Integer
            Dim file_name As String
            Dim file_data As String
            Dim tmp_line As String
            Dim seek_ptr As Integer
            Dim end_ptr As Integer
            Dim delim As String
            Dim tmp_group As String
            Dim hold_group As String
            Dim row1 As Integer
            Dim col1 As Integer

            Dim lb_checksum1TableAdapter1 As New checksum_lookup_DataDataSetTableAdapters.lb_checksum1TableAdapter
            Dim lb_checksum2TableAdapter1 As New checksum_lookup_DataDataSetTableAdapters.lb_checksum2TableAdapter
            Dim lb_datatable As DataTable

            Dim i As Integer
            ' All twelve counters are reset because process_checksum only increments them and
            ' add_reverse_lookup_rows measures the missing counts as a difference.
            cnt_s_given = 0
            cnt_s_matched = 0
            cnt_s_unmatched = 0
            cnt_s_xref = 0
            cnt_s_missing = 0
            cnt_s_dup = 0
            cnt_m_given = 0
            cnt_m_matched = 0
            cnt_m_unmatched = 0
            cnt_m_xref = 0
            cnt_m_missing = 0
            cnt_m_dup = 0
            checksum = ""
            fn = ""
            row_type = ""
            end_ptr = -1
            seek_ptr = -1
            ' last_lb_tbl starts at -1, which add_reverse_lookup_rows reports as no id found
            ' unless it is changed before a group is closed.
            last_lb_tbl = -1
            hold_group = ""
            tmp_group = ""
            cnt_rows = 0
            file_name = ""
            ' Resetting err_cnt lets the first database error of this run show its message again.
            err_cnt = 0
            If ListBox2.Items.Count > 0 Then
                lookup_all_etree_ProgressBar.Value = 0
                DataGridView1.Rows.Clear()
                DataGridView3.Rows.Clear()
                ' 2018.02.22 reset all backcolor in cells in DataGridView2
                For row1 = 0 To 1
                    For col1 = 1 To 4
                        DataGridView2.Rows(row1).Cells(col1).Style.BackColor = Color.Empty
                    Next
                Next
                If select_db_lb.Checked = True Then
                    last_db = "lb"
                Else
                    last_db = "gd"
                End If
                For i = 0 To ListBox2.Items.Count - 1
                    ' Removing the \\\ group marker inserted by filter_listbox2_file gives the
                    ' real file path.
                    file_name = Replace(ListBox2.Items(i).ToString, "\\\", "\", 1, -1, CompareMethod.Binary)
                    tmp_group = get_group(ListBox2.Items.Item(i).ToString)
                    ' Entries of one group are adjacent because the sorted entries begin with the
                    ' group. For the first group only its "start of" row is added; on each later
                    ' change the previous group is closed, which also adds the new group's "start
                    ' of" row, and cnt_rows becomes that row's index so duplicate checks and the
                    ' next close begin there.
                    If tmp_group <> hold_group Then
                        If hold_group <> "" Then
                            add_reverse_lookup_rows(lb_checksum1TableAdapter1, lb_checksum2TableAdapter1, lb_datatable, cnt_rows, hold_group, tmp_group)
                            cnt_rows = DataGridView1.Rows.Count - 2
                        Else
                            DataGridView1.Rows.Add("start of", tmp_group, "", "", "", "", "", "")
                            For col1 = 0 To DataGridView1.ColumnCount - 1
                                DataGridView1.Rows(DataGridView1.RowCount - 2).Cells(col1).Style.BackColor = Color.LightSteelBlue
                            Next
                        End If
                    End If
                    hold_group = tmp_group
                    ' open file and read contents
                    Try
                        ' Any unreadable file aborts the whole run, leaving the grids with
                        ' whatever was added up to that point.
                        file_data = My.Computer.FileSystem.ReadAllText(file_name)
                    Catch ex As Exception
                        MsgBox("lookup aborted - could not read file listed in listbox: " & file_name)
                        ' Exit Sub skips the cursor reset after the outer Try, so the cursor is
                        ' restored here.
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End Try
                    ' CRLF is tried before CR and LF because a CRLF file contains both; splitting
                    ' on CR alone would leave an LF at the start of each line, which LTrim does
                    ' not remove. With no delimiter at all, delim is empty and the whole file is
                    ' one line.
                    delim = vbCrLf
                    end_ptr = InStr(1, file_data, delim)
                    If end_ptr = 0 Then
                        delim = vbCr
                        end_ptr = InStr(1, file_data, delim)
                        If end_ptr = 0 Then
                            delim = vbLf
                            end_ptr = InStr(1, file_data, delim)
                            If end_ptr = 0 Then
                                delim = ""
                            End If
                        End If
                    End If
                    If Len(file_data) > 0 Then
                        Dim delim_len As Integer
                        delim_len = Len(delim)
                        ' seek_ptr is kept one delimiter length before the next line's start, so
                        ' the first search begins at 1. For ab, CRLF, cd: seek_ptr is -1, end_ptr
                        ' 3, the line is Mid(1, 2) = ab and seek_ptr becomes 3; the next search
                        ' from 5 finds nothing, so the last line is Mid(5, 6 - 3 - 1) = cd.
                        seek_ptr = 1 - delim_len
                        end_ptr = -1

                        ' The loop ends once no further delimiter is found; with an empty delim a
                        ' single pass takes the whole file.
                        While end_ptr <> 0
                            If delim_len = 0 Then
                                end_ptr = 0
                                tmp_line = file_data
                            Else
                                end_ptr = InStr(seek_ptr + delim_len, file_data, delim)
                                If end_ptr > 0 Then
                                    tmp_line = RTrim(LTrim(Mid(file_data, seek_ptr + delim_len, end_ptr - seek_ptr - delim_len)))
                                    seek_ptr = end_ptr
                                Else
                                    ' The text after the last delimiter becomes the final line;
                                    ' when the file ends with a delimiter its length is 0 and the
                                    ' empty line is skipped below.
                                    tmp_line = RTrim(LTrim(Mid(file_data, seek_ptr + delim_len, Len(file_data) - seek_ptr - (delim_len - 1))))
                                End If
                            End If
                            ' Blank lines are skipped, and only lines for which parse_line yields
                            ' a non-empty checksum are looked up, with cnt_rows bounding the
                            ' duplicate search to the current group.
                            If tmp_line > "" Then
                                parse_line(tmp_line, checksum, fn, row_type)
                                If checksum > "" Then
                                    process_checksum(checksum, fn, row_type, lb_checksum1TableAdapter1, lb_checksum2TableAdapter1, lb_datatable, cnt_rows)
                                End If
                            End If
                        End While
                    End If
                Next
                tmp_group = ""
                ' The last group is closed with an empty next group, so no further "start of" row
                ' is added.
                add_reverse_lookup_rows(lb_checksum1TableAdapter1, lb_checksum2TableAdapter1, lb_datatable, cnt_rows, hold_group, tmp_group)

            Else
                MsgBox("listbox did not contain any files to lookup")
            End If

            ' Row 0 of the summary shows the m counters and row 1 the s counters; Format with "#"
            ' shows a zero as a blank cell, so an empty list leaves every cell blank.
            DataGridView2.Rows(0).Cells(1).Value = Format(cnt_m_given, "#")
            DataGridView2.Rows(0).Cells(2).Value = Format(cnt_m_matched, "#")
            DataGridView2.Rows(0).Cells(3).Value = Format(cnt_m_xref, "#")
            DataGridView2.Rows(0).Cells(4).Value = Format(cnt_m_missing, "#")

            DataGridView2.Rows(1).Cells(1).Value = Format(cnt_s_given, "#")
            DataGridView2.Rows(1).Cells(2).Value = Format(cnt_s_matched, "#")
            DataGridView2.Rows(1).Cells(3).Value = Format(cnt_s_xref, "#")
            DataGridView2.Rows(1).Cells(4).Value = Format(cnt_s_missing, "#")

            ' The unmatched counts have no column of their own; they only shade the given cell.
            If cnt_m_unmatched > 0 Then
                DataGridView2.Rows(0).Cells(1).Style.BackColor = Color.PeachPuff
            End If
            If cnt_s_unmatched > 0 Then
                DataGridView2.Rows(1).Cells(1).Style.BackColor = Color.PeachPuff
            End If

            If cnt_m_xref > 0 Then
                DataGridView2.Rows(0).Cells(3).Style.BackColor = Color.PaleGreen
            End If
            If cnt_s_xref > 0 Then
                DataGridView2.Rows(1).Cells(3).Style.BackColor = Color.PaleGreen
            End If

            If cnt_m_missing > 0 Then
                DataGridView2.Rows(0).Cells(4).Style.BackColor = Color.Pink
            End If
            If cnt_s_missing > 0 Then
                DataGridView2.Rows(1).Cells(4).Style.BackColor = Color.Pink
            End If
            ' 2015.08.17 indicate found more than one checksum for 1 reversed hash
            If cnt_m_dup > 0 And cnt_m_matched > 0 Then
                DataGridView2.Rows(0).Cells(2).Style.BackColor = Color.PaleTurquoise
            End If
            If cnt_s_dup > 0 And cnt_s_matched > 0 Then
                DataGridView2.Rows(1).Cells(2).Style.BackColor = Color.PaleTurquoise
            End If
        Catch ex As Exception
            MsgBox("General Error - could not process - " & vbCrLf & ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Closes the folder group whose "start of" row is start_row: adds the missing rows of the
    ''' recordings it matched, its "end of" row and the next group's "start of" row, then one row
    ''' for the folder on the Rename Folders tab with the reason and the name to rename to.
    ''' </summary>
    Public Sub add_reverse_lookup_rows(ByVal lb_checksum1TableAdapter1 As checksum_lookup_DataDataSetTableAdapters.lb_checksum1TableAdapter, _
    ByVal lb_checksum2TableAdapter1 As checksum_lookup_DataDataSetTableAdapters.lb_checksum2TableAdapter, _
    ByVal lb_datatable As DataTable, ByVal start_row As Integer, ByVal group As String, ByVal next_group As String)
        Dim i, col, cnt_given, cnt_matched, cnt_xref, cnt_missing, cnt_unmatched As Integer
        Dim existing_id, existing_xref As Long
        Dim folder_name As String = Mid(group, InStrRev(group, "\") + 1)
        Dim new_name As String = ""
        Dim reason As String
        Dim id As String = ""
        Dim xref As String = ""
        ' a checksum with several rows in the database was given once
        For i = start_row + 1 To DataGridView1.Rows.Count - 2
            If DataGridView1.Rows(i).Cells(0).Value > "" And DataGridView1.Rows(i).Cells(0).Value <> DataGridView1.Rows(i - 1).Cells(0).Value Then cnt_given = cnt_given + 1
            If Val(DataGridView1.Rows(i).Cells(6).Value) = 0 Then cnt_unmatched = cnt_unmatched + 1
            If Val(DataGridView1.Rows(i).Cells(6).Value) > 0 And Val(DataGridView1.Rows(i).Cells(7).Value) = 0 Then cnt_matched = cnt_matched + 1
            If Val(DataGridView1.Rows(i).Cells(7).Value) > 0 Then cnt_xref = cnt_xref + 1
        Next
        ' cnt_missing becomes the growth of the two form-level missing counters across
        ' add_missing_rows, which is this group's share: 5 before and 8 after gives 3.
        cnt_missing = cnt_m_missing + cnt_s_missing
        add_missing_rows(lb_checksum1TableAdapter1, lb_checksum2TableAdapter1, start_row)
        cnt_missing = cnt_m_missing + cnt_s_missing - cnt_missing

        ' The "end of" row is added after the missing rows, so those rows fall inside the group.
        DataGridView1.Rows.Add("end of", group, "", "", "", "", "", "")
        For col = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Rows(DataGridView1.RowCount - 2).Cells(col).Style.BackColor = Color.LightSteelBlue
        Next
        If next_group <> "" Then
            DataGridView1.Rows.Add("start of", next_group, "", "", "", "", "", "")
            For col = 0 To DataGridView1.ColumnCount - 1
                DataGridView1.Rows(DataGridView1.RowCount - 2).Cells(col).Style.BackColor = Color.LightSteelBlue
            Next
        End If

        ' Only when last_lb_tbl is 0 is there a single id, taken from the first entries of lb_tbl
        ' and lb_xref_tbl; Format with "#" turns a zero into a blank.
        If last_lb_tbl = 0 Then
            id = Format(lb_tbl(0), "#")
            xref = Format(lb_xref_tbl(0), "#")
        End If
        ' The reasons are tested in order, so no id or several ids outrank missing and unmatched
        ' rows, and examine_folder is called only when exactly one id was found with nothing
        ' missing and no extra checksums.
        If last_lb_tbl = -1 Then
            reason = "no id found"
        ElseIf last_lb_tbl > 0 Then
            reason = "multiple found"
        ElseIf cnt_missing > 0 Then
            reason = "incomplete"
        ElseIf cnt_unmatched > 0 Then
            reason = "extra checksums"
        Else
            new_name = examine_folder(folder_name, existing_id, existing_xref, id, xref, 0)
            ' existing_id and existing_xref start at 0 and are read after examine_folder: when
            ' both already equal the found ids the folder needs no rename, any other non-zero
            ' existing id blocks the rename, and otherwise the returned name is kept.
            If existing_id > 0 And existing_id = lb_tbl(0) And existing_xref = lb_xref_tbl(0) Then
                reason = "folder has this id already"
                new_name = ""
            ElseIf existing_id > 0 Then
                reason = "folder has different id"
                new_name = ""
            Else
                reason = "id found"
            End If
        End If
        ' The read-only check runs for every reason and overwrites new_name, so a read-only folder
        ' never shows a name to rename to.
        If (IO.File.GetAttributes(group) And IO.FileAttributes.ReadOnly) <> 0 Then new_name = "read only"
        ' The first cell is a Boolean that is True only when the reason is id found and the folder
        ' is not read only; counts of zero show as blank cells.
        DataGridView3.Rows.Add(reason = "id found" And new_name <> "read only", group, folder_name, new_name, id, xref, reason, _
            Format(cnt_given, "#"), Format(cnt_matched, "#"), Format(cnt_xref, "#"), Format(cnt_missing, "#"))
    End Sub

End Class
