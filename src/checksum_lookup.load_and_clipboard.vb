' Sets up the lookup form and runs checksum lookups against one of two local databases. On load it
' restores control sizes and settings, reads command-line switches into mode flags and a work
' folder, and points both database paths and the DataDirectory at that folder. It then runs any
' requested batch jobs and enables lookups only for the databases that exist. The clipboard lookup
' splits the clipboard text into lines and passes each line through parse_line and
' process_checksum. It then calls add_missing_rows, which appends stored rows of the matched
' recordings that were not given, and fills the summary grid from the shared cnt_ counters. Files
' dropped on ListBox2, including files in one level of subfolders, are passed to
' filter_listbox2_file and the list is then sorted and deduplicated.
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Imports System.Security.Cryptography
Partial Public Class checksum_lookup
    Inherits System.Windows.Forms.Form


    Private Sub checksum_lookup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim parms As String

        ' The saved sizes are applied before any SizeChanged pass, so later resizes are measured
        ' against these baselines and form_width/form_height.
        ListBox2.Width = listbox2_width
        DataGridView1.Width = grid_width
        DataGridView1.Height = grid_height
        DataGridView3.Width = grid3_width
        DataGridView3.Height = grid3_height
        Me.Width = form_width
        Me.Height = form_height
        ' With first_time_resize at 0, each later SizeChanged takes the stretching branch; only -1
        ' records new baselines.
        first_time_resize = 0
        lb2_size_x = ListBox2.Size.Width
        lb2_size_y = ListBox2.Size.Height
        lb2_pos_x = ListBox2.Location.X
        lb2_pos_y = ListBox2.Location.Y

        ' Row 0 holds the md5 counts (cnt_m_*) and row 1 the st5/ffp counts (cnt_s_*); the
        ' clipboard lookup fills cells 1 to 4 of each row.
        DataGridView2.Rows.Add(New Object() {"md5"})
        DataGridView2.Rows.Add(New Object() {"st5/ffp"})

        load_settings()
        ' If the saved settings leave neither database selected, the lb database is selected.
        If select_db_lb.Checked = False And select_db_gd.Checked = False Then select_db_lb.Checked = True
        If Not File.Exists(history_file) Then history_file = "c:\users\homeuser\documents\checksum_lookup\checksum_lookup_zip_ftp_history.txt"

        ' Each argument must match a switch exactly, including case, and unknown arguments are
        ' ignored; only flags are set here, so the order of the switches does not matter.
        For Each parms In My.Application.CommandLineArgs
            Select Case parms
                Case "-batch" : cmdline_batch = True
                Case "-debug" : in_debug_mode = True
                Case "-update" : in_update_mode = True
                Case "-repair" : cmdline_repair = True
                Case "-verify" : cmdline_verify = True
                Case "-compact" : cmdline_compact = True
                Case "-ignore_start_positions" : ignore_position_mode = True
                Case "-delete" : delete_mode = True
                Case "-test" : cmdline_test = True
            End Select
        Next

        ' The debug folder from settings is used only if it exists; otherwise a fixed folder is
        ' used, and a normal run uses the executable's folder.
        If in_debug_mode = True Then
            work_folder = My.Settings.debug_folder
            If Not Directory.Exists(work_folder) Then work_folder = "c:\Users\homeuser\Documents\checksum_lookup"
        Else
            work_folder = Application.StartupPath
        End If

        ' Update mode runs after the debug choice, so its folder wins when both switches are
        ' given.
        If in_update_mode = True Then
            GroupBox3.Visible = True
            GroupBox3.Enabled = True
            work_folder = My.Settings.update_folder
            If Not Directory.Exists(work_folder) Then work_folder = "c:\Users\homeuser\Documents\Visual Studio 2008\Projects\checksum_lookup\checksum_lookup"
        End If
        If delete_mode = True Then
            del_GroupBox.Visible = True
            del_GroupBox.Enabled = True
        End If
        ' Both database names are prefixed with the chosen folder, so the existence checks below
        ' test paths inside work_folder.
        db_lb = work_folder & "\" & db_lb
        db_gd = work_folder & "\" & db_gd
        ' Connection strings that use |DataDirectory| resolve to work_folder, so the table
        ' adapters open the databases from the same folder that was checked.
        AppDomain.CurrentDomain.SetData("DataDirectory", work_folder & "\")

        ' The batch jobs run in this fixed order, whatever the argument order, and they run before
        ' the database existence checks below.
        If cmdline_batch = True Then batch_load()
        If cmdline_verify = True Then batch_verify()
        If cmdline_repair = True Then batch_repair()
        If cmdline_compact = True Then batch_compact()
        If cmdline_test = True Then dump_to_flat_file()

        ' A missing lb file disables that choice and selects gd; the gd check can then reselect
        ' lb, and the case where both are missing is cleared below.
        If File.Exists(db_lb) Then
        Else
            select_db_lb.Enabled = False
            select_db_gd.Checked = True
        End If
        If File.Exists(db_gd) Then
        Else
            select_db_gd.Enabled = False
            select_db_lb.Checked = True
        End If
        If select_db_lb.Enabled = False And select_db_gd.Enabled = False Then
            select_db_gd.Checked = False
            select_db_lb.Checked = False
            lookup_from_clipboard.Enabled = False
            lookup_from_files.Enabled = False
            Me.Text = caption_prefix & "NO DATABASE FOUND"
            last_id.Text = "NO DATABASE FOUND"
            MsgBox("could not find either database so lookups are disabled:" & vbCrLf & db_lb & vbCrLf & db_gd)
        End If

        ' The switch menu stays visible only when both databases exist.
        If select_db_lb.Enabled And select_db_gd.Enabled Then
        Else
            SwitchDatabasesToolStripMenuItem.Visible = False
        End If
        If select_db_lb.Enabled Or select_db_gd.Enabled Then set_database_character()

        ' Boolean False compares equal to 0 here; the saved location is restored only when a saved
        ' height above zero shows that settings were stored.
        If ignore_position_mode = 0 Then
            If My.Settings.cl_height > 0 Then Me.Location = New System.Drawing.Size(My.Settings.cl_left, My.Settings.cl_top)
        End If

    End Sub

    Private Sub checksum_lookup_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Each control becomes its baseline plus the form's growth since the baseline, e.g.
        ' listbox2_width 300, form_width 800 and a new width of 900 give a list box 400 wide.
        If first_time_resize = 0 Then
            ListBox2.Width = listbox2_width + Me.Width - form_width
            DataGridView1.Width = grid_width + Me.Width - form_width
            DataGridView1.Height = grid_height + Me.Height - form_height
            DataGridView3.Width = grid3_width + Me.Width - form_width
            DataGridView3.Height = grid3_height + Me.Height - form_height

            ' A list box docked at 0,0 instead fills TabPage1 and overrides the width just set.
            If ListBox2.Location.X = 0 And ListBox2.Location.Y = 0 Then
                ListBox2.BringToFront()
                ListBox2.Width = TabPage1.Width
                ListBox2.Height = TabPage1.Height
                ListBox2.Left = 0
                ListBox2.Top = 0
            End If
        ElseIf first_time_resize = -1 Then
            first_time_resize = -2
            ' The current control sizes become the baselines before any saved form size is
            ' applied.
            listbox2_width = ListBox2.Width
            grid_width = DataGridView1.Width
            grid_height = DataGridView1.Height
            grid3_width = DataGridView3.Width
            grid3_height = DataGridView3.Height
            If My.Settings.cl_height > 0 Then
                form_height = My.Settings.cl_height
                form_width = My.Settings.cl_width
                ' Controls are shifted by the saved size minus the current size, e.g. a list box
                ' 300 wide on an 800 form with a saved width of 1000 becomes 500, and that result
                ' becomes the new baseline.
                ListBox2.Width = listbox2_width - Me.Width + form_width
                DataGridView1.Width = grid_width - Me.Width + form_width
                DataGridView1.Height = grid_height - Me.Height + form_height
                DataGridView3.Width = grid3_width - Me.Width + form_width
                DataGridView3.Height = grid3_height - Me.Height + form_height

                listbox2_width = ListBox2.Width
                grid_width = DataGridView1.Width
                grid_height = DataGridView1.Height
                grid3_width = DataGridView3.Width
                grid3_height = DataGridView3.Height
            Else
                ' With no saved size, the current form size becomes the baseline.
                form_width = Me.Width
                form_height = Me.Height
            End If
        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Cancel leaves without loading anything.
        If MsgBox("confirm run batch loader from files-test-1", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
        batch_load()
    End Sub


    Private Sub lookup_from_clipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lookup_from_clipboard.Click
        Dim tdbadapter_lb As checksum_lookup_DataDataSetTableAdapters.lb_checksum1TableAdapter
        Dim tdbadapter_gd As checksum_lookup_DataDataSetTableAdapters.lb_checksum2TableAdapter
        Dim lb_checksumDataTable As DataTable
        Dim cb_data As IDataObject
        Dim checksum As String
        Dim fn As String
        Dim row_type As String
        Dim tmp_line As String

        Try
            ' The wait cursor is reset after the Try block, so it is also restored after a caught
            ' error.
            Me.Cursor = Cursors.WaitCursor
            tdbadapter_lb = New checksum_lookup_DataDataSetTableAdapters.lb_checksum1TableAdapter
            tdbadapter_gd = New checksum_lookup_DataDataSetTableAdapters.lb_checksum2TableAdapter
            cb_data = Clipboard.GetDataObject()
            ' All counters start at zero on each lookup; process_checksum and add_missing_rows add
            ' to them, and the summary grid is built from them at the end.
            err_cnt = 0
            cnt_s_given = 0
            cnt_s_matched = 0
            cnt_s_unmatched = 0
            cnt_s_xref = 0
            cnt_s_dup = 0
            cnt_s_missing = 0
            cnt_m_given = 0
            cnt_m_matched = 0
            cnt_m_unmatched = 0
            cnt_m_xref = 0
            cnt_m_missing = 0
            cnt_m_dup = 0
            checksum = ""
            fn = ""
            row_type = ""
            Dim i As Integer
            Dim x As Integer
            Dim y As Integer
            y = -1
            x = -1
            ' is there any text on the clipboard?
            If cb_data.GetDataPresent(DataFormats.Text) Then
                ' yes, so get the data
                Dim rawdata As String = cb_data.GetData(DataFormats.Text)
                ' Every occurrence of "Checksums " is removed, wherever it appears in the text.
                rawdata = Replace(rawdata, "Checksums ", "")
                lookup_all_etree_ProgressBar.Value = 0

                ' Both result grids and the colours of summary cells 1 to 4 are cleared, so
                ' nothing from a previous lookup remains.
                DataGridView1.Rows.Clear()
                DataGridView3.Rows.Clear()
                Dim col As Integer
                For i = 0 To 1
                    For col = 1 To 4
                        DataGridView2.Rows(i).Cells(col).Style.BackColor = Nothing
                    Next col
                Next i
                ' last_db records which database this lookup used.
                If select_db_lb.Checked = True Then
                    last_db = "lb"
                Else
                    last_db = "gd"
                End If
                ' The line separator is CRLF if present, otherwise CR, otherwise LF; an empty
                ' separator means the whole text is handled as one line.
                Dim effective_crlf As String = vbCrLf
                Dim effective_crlf_len As Integer
                y = InStr(1, rawdata, effective_crlf)
                If y = 0 Then
                    effective_crlf = vbCr
                    y = InStr(1, rawdata, effective_crlf)
                    If y = 0 Then
                        effective_crlf = vbLf
                        y = InStr(1, rawdata, effective_crlf)
                        If y = 0 Then
                            effective_crlf = ""
                        End If
                    End If
                End If
                If Len(rawdata) > 0 Then
                    effective_crlf_len = Len(effective_crlf)
                    ' x marks the previous separator, and starting it at 1 minus the separator
                    ' length makes the first line begin at position 1. For "ab" CRLF "cd": x = -1,
                    ' y = 3, Mid(1, 2) gives "ab"; then x = 3, no separator is found, and Mid(5, 6
                    ' - 3 - 1) gives "cd".
                    x = 1 - effective_crlf_len
                    y = -1
                    While y <> 0
                        ' Without a separator, the loop runs once on the whole text.
                        If effective_crlf_len = 0 Then
                            y = 0
                            tmp_line = rawdata
                        Else
                            y = InStr(x + effective_crlf_len, rawdata, effective_crlf)
                            If y > 0 Then
                                ' Only leading and trailing spaces are trimmed; LTrim and RTrim
                                ' leave tabs in place.
                                tmp_line = RTrim(LTrim(Mid(rawdata, x + effective_crlf_len, y - x - effective_crlf_len)))
                                x = y
                            Else
                                ' This is the text after the last separator, and y = 0 ends the
                                ' loop; a trailing separator yields an empty last line, which is
                                ' skipped.
                                tmp_line = RTrim(LTrim(Mid(rawdata, x + effective_crlf_len, Len(rawdata) - x - (effective_crlf_len - 1))))
                            End If
                        End If
                        ' Empty lines and lines that parse to no checksum are ignored.
                        If tmp_line > "" Then
                            parse_line(tmp_line, checksum, fn, row_type)
                            If checksum > "" Then
                                process_checksum(checksum, fn, row_type, tdbadapter_lb, tdbadapter_gd, lb_checksumDataTable, 0)
                            End If
                        End If
                    End While
                End If
                ' add_missing_rows runs once after all lines and scans from row 0, so the missing
                ' rows follow every matched row.
                add_missing_rows(tdbadapter_lb, tdbadapter_gd, 0)
            Else
                MsgBox("clipboard does not contain delimited text")
            End If

            ' Format with "#" renders zero as an empty string, so zero counts show as blank cells.
            DataGridView2.Rows(0).Cells(1).Value = Format(cnt_m_given, "#")
            DataGridView2.Rows(0).Cells(2).Value = Format(cnt_m_matched, "#")
            DataGridView2.Rows(0).Cells(3).Value = Format(cnt_m_xref, "#")
            DataGridView2.Rows(0).Cells(4).Value = Format(cnt_m_missing, "#")
            DataGridView2.Rows(1).Cells(1).Value = Format(cnt_s_given, "#")
            DataGridView2.Rows(1).Cells(2).Value = Format(cnt_s_matched, "#")
            DataGridView2.Rows(1).Cells(3).Value = Format(cnt_s_xref, "#")
            DataGridView2.Rows(1).Cells(4).Value = Format(cnt_s_missing, "#")
            ' Peach marks unmatched input, green cross-references and pink missing rows; turquoise
            ' marks duplicates only when some rows matched.
            If cnt_m_unmatched > 0 Then DataGridView2.Rows(0).Cells(1).Style.BackColor = Color.PeachPuff
            If cnt_s_unmatched > 0 Then DataGridView2.Rows(1).Cells(1).Style.BackColor = Color.PeachPuff
            If cnt_m_xref > 0 Then DataGridView2.Rows(0).Cells(3).Style.BackColor = Color.PaleGreen
            If cnt_s_xref > 0 Then DataGridView2.Rows(1).Cells(3).Style.BackColor = Color.PaleGreen
            If cnt_m_missing > 0 Then DataGridView2.Rows(0).Cells(4).Style.BackColor = Color.Pink
            If cnt_s_missing > 0 Then DataGridView2.Rows(1).Cells(4).Style.BackColor = Color.Pink
            If cnt_m_dup > 0 And cnt_m_matched > 0 Then DataGridView2.Rows(0).Cells(2).Style.BackColor = Color.PaleTurquoise
            If cnt_s_dup > 0 And cnt_s_matched > 0 Then DataGridView2.Rows(1).Cells(2).Style.BackColor = Color.PaleTurquoise
        Catch ex As Exception
            ' An error skips the rest of the lookup, including the summary update, and only the
            ' message is shown.
            MsgBox("General Error - could not process - " & vbCrLf & ex.Message)
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Lists the distinct recordings that the rows from start_row on matched and adds each
    ''' recording's missing rows. The clipboard lookup passes 0, Lookup Listbox the group's start row.
    ''' </summary>
    Private Sub add_missing_rows(ByVal tdbadapter_lb As checksum_lookup_DataDataSetTableAdapters.lb_checksum1TableAdapter, _
    ByVal tdbadapter_gd As checksum_lookup_DataDataSetTableAdapters.lb_checksum2TableAdapter, ByVal start_row As Integer)
        Dim lb_checksumDataTable As DataTable
        Dim i, x, y, z As Integer
        ' Clears every entry, since Lookup Listbox marks the table empty with -1 before its
        ' first group, then marks it empty.
        For i = 0 To max_lb_tbl
            lb_tbl(i) = 0
            lb_xref_tbl(i) = 0
            lb_type_m(i) = 0
            lb_type_s(i) = 0
        Next
        ' -1 marks the table as empty; the loop below adds one entry for each distinct pair of
        ' column 6 and column 7.
        last_lb_tbl = -1
        For i = start_row To DataGridView1.Rows.Count - 1

            ' Val returns 0 for blank or non-numeric text, so only rows that carry an id in column
            ' 6 are collected.
            If Val(DataGridView1.Rows(i).Cells(6).Value) > 0 Then
                If last_lb_tbl = -1 Then
                    last_lb_tbl = last_lb_tbl + 1
                    lb_tbl(last_lb_tbl) = Val(DataGridView1.Rows(i).Cells(6).Value)
                    lb_xref_tbl(last_lb_tbl) = Val(DataGridView1.Rows(i).Cells(7).Value)
                    ' lb_type_m or lb_type_s records whether the pair matched an "m" row or a row
                    ' of any other type; both flags can be set.
                    If DataGridView1.Rows(i).Cells(2).Value = "m" Then lb_type_m(last_lb_tbl) = True Else lb_type_s(last_lb_tbl) = True
                Else
                    ' x is a found flag; assigning True to this Integer stores -1, which is
                    ' nonzero.
                    x = 0
                    For y = 0 To last_lb_tbl
                        If lb_tbl(y) = Val(DataGridView1.Rows(i).Cells(6).Value) And lb_xref_tbl(y) = Val(DataGridView1.Rows(i).Cells(7).Value) Then
                            Select Case DataGridView1.Rows(i).Cells(2).Value
                                Case "m" : lb_type_m(y) = True
                                Case Else : lb_type_s(y) = True
                            End Select
                            x = True
                            Exit For
                        End If
                    Next y
                    If x = 0 Then
                        last_lb_tbl = last_lb_tbl + 1
                        lb_tbl(last_lb_tbl) = Val(DataGridView1.Rows(i).Cells(6).Value)
                        lb_xref_tbl(last_lb_tbl) = Val(DataGridView1.Rows(i).Cells(7).Value)
                        Select Case DataGridView1.Rows(i).Cells(2).Value
                            Case "m" : lb_type_m(last_lb_tbl) = True
                            Case Else : lb_type_s(last_lb_tbl) = True
                        End Select
                    End If
                End If
            End If
        Next i
        ' Stored rows are fetched for each pair from the database that is currently selected.
        For i = 0 To last_lb_tbl
            ' An error on one pair skips the rest of that pair without a message, and the
            ' remaining pairs still run.
            Try
                If select_db_lb.Checked = True Then
                    lb_checksumDataTable = tdbadapter_lb.GetDataBylbxref(lb_tbl(i), lb_xref_tbl(i))
                Else
                    lb_checksumDataTable = tdbadapter_gd.GetDataBylbxref(lb_tbl(i), lb_xref_tbl(i))
                End If
                If lb_checksumDataTable.Rows.Count > 0 Then
                    For y = 0 To lb_checksumDataTable.Rows.Count - 1
                        x = 0
                        ' Only grid rows from start_row on are searched, so rows that belong to an
                        ' earlier group do not count as present.
                        For z = start_row To DataGridView1.Rows.Count - 1
                            ' A stored row counts as present when its column 0 value
                            ' equals cell 0 of any grid row from start_row on.
                            If DataGridView1.Rows(z).Cells(0).Value = lb_checksumDataTable.Rows(y)(0).ToString Then
                                x = True
                                Exit For
                            End If
                        Next z
                        ' A stored row is added only if its type was among the types matched for
                        ' the pair; for example, if a pair matched only md5 lines, stored st5 rows
                        ' are skipped and unseen "m" rows are added.
                        If x = 0 Then
                            Select Case lb_checksumDataTable.Rows(y)(2).ToString
                                Case "m" : If lb_type_m(i) <> True Then x = True
                                Case Else : If lb_type_s(i) <> True Then x = True
                            End Select
                            If x = 0 Then
                                ' The first three cells stay blank, stored columns 0 to 3 go into
                                ' cells 3 to 6, and column 4 goes into cell 7, which shows blank
                                ' when the value is zero.
                                DataGridView1.Rows.Add( _
                                    "", _
                                    "", _
                                    "", _
                                    lb_checksumDataTable.Rows(y)(0).ToString, _
                                    lb_checksumDataTable.Rows(y)(1).ToString, _
                                    lb_checksumDataTable.Rows(y)(2).ToString, _
                                    lb_checksumDataTable.Rows(y)(3).ToString, _
                                    Format(Val(lb_checksumDataTable.Rows(y)(4).ToString), "#"))
                                If Val(lb_checksumDataTable.Rows(y)(4).ToString) > 0 Then
                                    ' RowCount - 2 is taken as the row just added, which holds
                                    ' when the grid keeps its blank new-row line last.
                                    DataGridView1.Rows(DataGridView1.RowCount - 2).Cells(7).Style.BackColor = Color.PaleGreen
                                End If
                                DataGridView1.Rows(DataGridView1.RowCount - 2).Cells(3).Style.BackColor = Color.Pink
                                Select Case lb_checksumDataTable.Rows(y)(2).ToString
                                    ' The missing counts are split by type to match the two
                                    ' summary rows.
                                    Case "m" : cnt_m_missing = cnt_m_missing + 1
                                    Case Else : cnt_s_missing = cnt_s_missing + 1
                                End Select
                            End If
                        End If
                    Next y
                End If
            Catch ex As Exception
            End Try
        Next i
    End Sub

    Private Sub ListBox2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.DoubleClick
        ' Double-clicking the list box shows the selected entries through
        ' show_listbox_selections_in_notepad.
        show_listbox_selections_in_notepad()
    End Sub


    Private Sub ListBox2_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox2.DragOver
        Try
            ' Only file drops are accepted, as a copy; any other data shows the no-drop cursor.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch
        End Try
    End Sub

    Private Sub ListBox2_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox2.DragDrop
        Dim filesAndFoldersDropped As String()
        Dim filesAndFolders As String
        Dim files_and_folders_n As String
        Dim cnt_added As Integer = 0
        Dim i As Integer
        Dim folder_lvl_0 As String
        Dim file_in_folder_cnt As Integer
        Dim file_lo As String = ""
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            filesAndFoldersDropped = e.Data.GetData(DataFormats.FileDrop, True)
            For Each filesAndFolders In filesAndFoldersDropped
                'check if dropped item is folder. If folder, loop through files.
                If Directory.Exists(filesAndFolders) Then
                    file_in_folder_cnt = 0
                    'queue up files
                    Try
                        For Each files_and_folders_n In My.Computer.FileSystem.GetFiles(filesAndFolders)
                            ' The extension is the text after the last "." of the full path,
                            ' lower-cased, and only md5, st5, ffp, nfo and txt are passed on.
                            i = InStrRev(files_and_folders_n, ".")
                            Select Case LCase(Mid(files_and_folders_n, i + 1, Len(files_and_folders_n) - i))
                                Case "md5", "st5", "ffp", "nfo", "txt"
                                    filter_listbox2_file(files_and_folders_n, cnt_added, file_lo, filesAndFolders)
                                    ' This counts qualifying names, whether or not
                                    ' filter_listbox2_file adds them.
                                    file_in_folder_cnt = file_in_folder_cnt + 1
                            End Select
                        Next
                    Catch ex As Exception
                        ' An error while listing the top folder is reported, and its subfolders
                        ' are still tried.
                        file_lo = file_lo + ex.Message + vbCrLf
                    End Try
                    'queue up files in the subdirectories one level down
                    Try
                        For Each folder_lvl_0 In My.Computer.FileSystem.GetDirectories(filesAndFolders)
                            ' An error inside one subfolder skips that subfolder without a
                            ' message.
                            Try
                                For Each files_and_folders_n In My.Computer.FileSystem.GetFiles(folder_lvl_0)
                                    i = InStrRev(files_and_folders_n, ".")
                                    Select Case LCase(Mid(files_and_folders_n, i + 1, Len(files_and_folders_n) - i))
                                        Case "md5", "st5", "ffp", "nfo", "txt"
                                            filter_listbox2_file(files_and_folders_n, cnt_added, file_lo, filesAndFolders)
                                            file_in_folder_cnt = file_in_folder_cnt + 1
                                    End Select
                                Next
                                For Each files_and_folders_n In My.Computer.FileSystem.GetDirectories(folder_lvl_0)
                                    file_lo = file_lo + "Did not look in this folder as too many levels down: " + files_and_folders_n + vbCrLf
                                Next
                            Catch ex As Exception
                            End Try
                        Next
                    Catch ex As Exception
                    End Try
                    ' This is reported only when neither the folder nor its subfolders held a
                    ' qualifying file.
                    If file_in_folder_cnt <= 0 Then file_lo = file_lo + "No files found to check in: " + filesAndFolders + vbCrLf
                Else
                    ' A dropped file is passed on whatever its extension, with an empty folder
                    ' argument.
                    filter_listbox2_file(filesAndFolders, cnt_added, file_lo, "")
                End If

            Next
        End If
        ' The list is sorted and deduplicated only when cnt_added shows that entries were added.
        If cnt_added > 0 Then
            sort_listbox(ListBox2)
            remove_listbox_duplicates()
        End If
        ' All collected notes and errors are shown together in one message box.
        If file_lo > "" Then MsgBox(file_lo)
    End Sub
End Class
