' These form handlers collect checksum list files from a folder tree into ListBox2, keep user
' settings, parse checksum lines into a database table, rename folders listed in a grid and open
' detail pages for grid rows. Settings move between the controls and My.Settings through
' save_settings and load_settings. An ini file under work_folder mirrors them: savetofile writes
' key=value lines that reloadfromfile reads back before calling load_settings. process_etree reads
' one checksum file and inserts each checksum and audio file name through the table adapter it is
' given. Double-clicks on DataGridView1 and DataGridView3 go to grid_doubleclick, which picks the
' page from last_db.
Imports System.IO
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

Partial Public Class checksum_lookup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans each immediate subfolder of the chosen folder, and the level below it, for files
    ''' ending md5, st5, ffp, nfo or txt. Each match goes to filter_listbox2_file with the immediate
    ''' subfolder as its folder, so files one level deeper are grouped under their parent. Folders
    ''' two levels down are listed in the summary but not read. Exceptions at each level are
    ''' swallowed, so an unreadable folder just contributes nothing.
    ''' </summary>
    Private Sub GetAllSubFoldersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetAllSubFoldersToolStripMenuItem.Click
        Dim myFolderBrowserDialog As New FolderBrowserDialog
        Dim fileExtension As String
        Dim sum_msg As String = ""
        ' cs_cnt counts matched files for one immediate subfolder, including its children, and is
        ' reset for each subfolder; q is handed to filter_listbox2_file and tested after the scan.
        Dim q, cs_cnt, j As Integer
        Dim folder As String
        Dim folder2 As String
        cs_cnt = 0
        q = 0
        folder = ""
        If getfilestart.Text = "" Then
            myFolderBrowserDialog.SelectedPath = 0
        Else
            myFolderBrowserDialog.SelectedPath = getfilestart.Text
        End If

        If myFolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            folder = myFolderBrowserDialog.SelectedPath

            Try
                For Each folder2 In My.Computer.FileSystem.GetDirectories(folder)
                    cs_cnt = 0
                    Try
                        For Each FileName As String In My.Computer.FileSystem.GetFiles(folder2)
                            ' The extension is the text after the last dot, lowercased:
                            ' "D:\x\show.MD5" gives j=10 and Mid(11,3)="MD5", so "md5". A name
                            ' with no dot gives j=0 and the whole lowercased path, which matches
                            ' none of the accepted extensions.
                            j = InStrRev(FileName, ".")
                            fileExtension = LCase(Mid(FileName, j + 1, Len(FileName) - j))
                            If Not (fileExtension = "md5" OrElse fileExtension = "st5" OrElse fileExtension = "ffp" OrElse fileExtension = "nfo" OrElse fileExtension = "txt") Then Continue For
                            filter_listbox2_file(FileName, q, sum_msg, folder2)
                            cs_cnt = cs_cnt + 1
                        Next
                    Catch ex As Exception
                    End Try
                    Try
                        For Each FileName As String In My.Computer.FileSystem.GetDirectories(folder2)
                            Try
                                For Each FileName2 As String In My.Computer.FileSystem.GetFiles(FileName)
                                    j = InStrRev(FileName2, ".")
                                    fileExtension = LCase(Mid(FileName2, j + 1, Len(FileName2) - j))
                                    If Not (fileExtension = "md5" OrElse fileExtension = "st5" OrElse fileExtension = "ffp" OrElse fileExtension = "nfo" OrElse fileExtension = "txt") Then Continue For
                                    filter_listbox2_file(FileName2, q, sum_msg, folder2)
                                    cs_cnt = cs_cnt + 1
                                Next
                                For Each FileName2 As String In My.Computer.FileSystem.GetDirectories(FileName)
                                    sum_msg = sum_msg & "Did not look in this folder as too many levels down: " & FileName2 & vbCrLf
                                Next
                            Catch ex As Exception
                            End Try
                        Next
                    Catch ex As Exception
                    End Try
                    ' A subfolder is reported when neither it nor its direct children held a
                    ' matching file.
                    If cs_cnt <= 0 Then
                        sum_msg = sum_msg & "No files found to check in: " & folder2 & vbCrLf
                    End If
                Next
            Catch ex As Exception
            End Try


        End If
        ' Sorting and duplicate removal run only when filter_listbox2_file raised q during the
        ' scan.
        If q > 0 Then
            sort_listbox(ListBox2)
            remove_listbox_duplicates()
        End If
        ' Any non-empty summary compares greater than "", so the message box appears only when
        ' something was recorded.
        If sum_msg > "" Then
            MsgBox(sum_msg)
        End If


    End Sub

    Private Sub browse_getfilestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles browse_getfilestart.Click
        Dim myFolderBrowserDialog As New FolderBrowserDialog
        myFolderBrowserDialog.RootFolder = System.Environment.SpecialFolder.Desktop

        If myFolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            getfilestart.Text = myFolderBrowserDialog.SelectedPath
        End If

    End Sub

    Private Sub savesettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savesettings.Click
        save_settings()

    End Sub

    Private Sub reloadfromfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles reloadfromfile.Click
        Dim filename, settingname, settingvalue As String
        Dim i As Integer
        filename = work_folder & "\\settings\Checksum_Lookup.ini"
        If Not My.Computer.FileSystem.FileExists(filename) Then
            MsgBox("could not find file to load: " & filename)
            Exit Sub
        End If
        Try
            Dim oReader As New System.IO.StreamReader(filename)
            Do While oReader.EndOfStream = False
                Dim lineOfText As String = oReader.ReadLine()
                ' Splits at the first "=", so a value may itself contain "=": "ovr_format=0=0"
                ' gives name "ovr_format" and value "0=0". Lines without "=" and names not listed
                ' below are ignored.
                i = InStr(lineOfText, "=")
                If i > 0 Then
                    settingname = Mid(lineOfText, 1, i - 1)
                    settingvalue = Mid(lineOfText, i + 1, Len(lineOfText) - i)
                    Select Case settingname
                        Case "getfilestart"
                            My.Settings.getfilestart = settingvalue
                        Case "ovr_prefix"
                            My.Settings.ovr_prefix = settingvalue
                        Case "ovr_format"
                            My.Settings.ovr_format = settingvalue
                        Case "ovr_suffix"
                            My.Settings.ovr_suffix = settingvalue
                        Case "select_db"
                            My.Settings.select_db = settingvalue
                        Case "cl_height"
                            ' Val reads the leading number, so "640px" gives 640 and non-numeric
                            ' text gives 0.
                            My.Settings.cl_height = Val(settingvalue)
                        Case "cl_width"
                            My.Settings.cl_width = Val(settingvalue)
                        Case "cl_top"
                            My.Settings.cl_top = Val(settingvalue)
                        Case "cl_left"
                            My.Settings.cl_left = Val(settingvalue)
                    End Select
                End If
            Loop
            oReader.Close()
            ' load_settings pushes the text fields and database choice back into the controls, and
            ' the size and position values stay only in My.Settings.
            load_settings()
            My.Settings.Save()
        Catch ex As Exception
            ' Any read error reports the file name and skips load_settings and the save.
            MsgBox("error on file: " & filename)
        End Try

    End Sub
    ''' <summary>
    ''' Copies control values into My.Settings and persists them; savesettings and savetofile both
    ''' rely on this.
    ''' </summary>
    Sub save_settings()
        My.Settings.getfilestart = getfilestart.Text
        My.Settings.ovr_prefix = ovr_prefix.Text
        My.Settings.ovr_format = ovr_format.Text
        My.Settings.ovr_suffix = ovr_suffix.Text
        ' If neither option is checked, the earlier select_db value is kept; if both were checked,
        ' "gd" wins because it is assigned last.
        If select_db_lb.Checked Then My.Settings.select_db = "lb"
        If select_db_gd.Checked Then My.Settings.select_db = "gd"
        ' The saved window size and position are overwritten only while this box is checked.
        If save_pos_siz.Checked Then
            My.Settings.cl_height = Me.Height
            My.Settings.cl_width = Me.Width
            My.Settings.cl_top = Me.Location.Y
            My.Settings.cl_left = Me.Location.X
        End If

        My.Settings.Save()
    End Sub
    Sub load_settings()
        getfilestart.Text = My.Settings.getfilestart
        ovr_prefix.Text = My.Settings.ovr_prefix
        ovr_format.Text = My.Settings.ovr_format
        ovr_suffix.Text = My.Settings.ovr_suffix
        ' Values other than "lb" or "gd" leave both option buttons as they are.
        Select Case My.Settings.select_db
            Case "lb"
                select_db_lb.Checked = True
            Case "gd"
                select_db_gd.Checked = True
        End Select
        set_database_character()

    End Sub

    Private Sub cancelsettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelsettings.Click
        ' Discards unsaved edits by reloading the controls from My.Settings.
        load_settings()
    End Sub

    Private Sub savetofile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savetofile.Click
        Dim filename As String
        Dim objWriter As System.IO.StreamWriter
        ' Saves first, so the file matches what the controls currently show.
        save_settings()

        make_directory("settings")

        filename = work_folder & "\settings\Checksum_Lookup.ini"
        ' CreateText replaces any existing file; the key names written match those reloadfromfile
        ' recognises.
        objWriter = System.IO.File.CreateText(filename)
        objWriter.WriteLine("getfilestart=" & My.Settings.getfilestart)
        objWriter.WriteLine("ovr_prefix=" & My.Settings.ovr_prefix)
        objWriter.WriteLine("ovr_format=" & My.Settings.ovr_format)
        objWriter.WriteLine("ovr_suffix=" & My.Settings.ovr_suffix)
        objWriter.WriteLine("select_db=" & My.Settings.select_db)
        objWriter.WriteLine("cl_height=" & Format(My.Settings.cl_height, ""), "0")
        objWriter.WriteLine("cl_width=" & Format(My.Settings.cl_width, ""), "0")
        objWriter.WriteLine("cl_top=" & Format(My.Settings.cl_top, ""), "0")
        objWriter.WriteLine("cl_left=" & Format(My.Settings.cl_left, ""), "0")
        objWriter.Close()

    End Sub
    ''' <summary>
    ''' Makes work_folder the current directory so the relative name s is created beneath it. Both
    ''' steps ignore failures, and CreateDirectory does nothing when the folder already exists.
    ''' </summary>
    Sub make_directory(ByVal s As String)

        Try
            System.IO.Directory.SetCurrentDirectory(work_folder)
        Catch ex As Exception
        End Try
        Try
            System.IO.Directory.CreateDirectory(s)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        ' Cell 6 supplies the id and cell 0 the checksum.
        grid_doubleclick(DataGridView1.CurrentRow.Cells(6).Value, DataGridView1.CurrentRow.Cells(0).Value)
    End Sub


    Private Sub select_db_lb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles select_db_lb.CheckedChanged
        ' The etree menu item and group box are hidden first and shown again only for "gd", and
        ' the caption suffix names the checked database.
        LookupChecksumAtEtreeToolStripMenuItem.Visible = False
        lookup_all_etree_GroupBox.Visible = False
        If select_db_lb.Checked Then
            Me.Text = caption_prefix & "LB"
        ElseIf select_db_gd.Checked Then
            Me.Text = caption_prefix & "GD"
            LookupChecksumAtEtreeToolStripMenuItem.Visible = True
            lookup_all_etree_GroupBox.Visible = True
            lookup_all_etree_cancel.Enabled = False
        End If

    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MsgBox("obsolete - run checksum_loader")
        Exit Sub   ' this code moved to checksum loader

    End Sub
    ''' <summary>
    ''' Reads foundfile line by line and inserts each checksum with its file name, a format letter,
    ''' lb and xref. The letters are "s" for shntool layouts, "m" for a checksum at the start of the
    ''' line and "f" for a checksum at the end. Only lines naming .wav, .flac or .shn files are
    ''' inserted, and max_fn and cs_cnt, declared outside this method, are updated for each one.
    ''' </summary>
    Function process_etree(ByVal foundfile As String, ByVal lb As Integer, ByVal xref As Integer, ByVal lb_checksum2TableAdapter1 As checksum_lookup_DataDataSetTableAdapters.lb_checksum2TableAdapter) As Integer
        Using f1r As New System.IO.StreamReader(foundfile)
            Dim j, c1, cnt_cs, liner, p, fn_start As Integer
            Dim cs, csf, ft As String
            Do While f1r.EndOfStream = False
                Dim lineOfText As String = f1r.ReadLine()
                cnt_cs = 0
                c1 = 0
                j = 0
                ' remove any shntool characters at start of line
                p = 0
                ' Strips leading characters whose codes fall outside 30 to 122, such as control
                ' characters, "|", "~" or non-ASCII bytes.
                While p <> -1
                    ' A line that is empty, or becomes empty after stripping, is skipped.
                    If lineOfText = "" Then Continue Do
                    liner = Asc(Mid(lineOfText, 1, 1))
                    If liner >= 30 And liner <= 122 Then ' ascii characters 30-122, remove chaging characters
                        p = -1
                    Else
                        lineOfText = Mid(lineOfText, 2, Len(lineOfText) - 1)
                    End If
                End While
                ' remove any shntool characters at end of line

                p = 0
                ' The same stripping is applied to the end of the line.
                While p <> -1
                    If lineOfText = "" Then Exit Function
                    liner = Asc(Mid(lineOfText, Len(lineOfText), 1))
                    If liner >= 30 And liner <= 122 Then ' ascii characters 30-122, remove chaging characters
                        p = -1
                    Else
                        lineOfText = Mid(lineOfText, 1, Len(lineOfText) - 1)
                    End If
                End While
                ' Looks for the first run of 32 consecutive characters from a-f and 0-9. Any other
                ' character, uppercase hex included, resets the count, and c1 records where the
                ' current run began. For "x d41d8cd98f00b204e9800998ecf8427e y" the run starts at
                ' c1=3, and j becomes -1 at its 32nd character, ending the loop.
                For liner = 1 To Len(lineOfText)
                    Select Case Mid(lineOfText, liner, 1)
                        Case "a" To "f"
                        Case "0" To "9"
                        Case Else
                            cnt_cs = 0
                            GoTo endloop1
                    End Select
                    cnt_cs = cnt_cs + 1
                    If cnt_cs = 1 Then c1 = liner
                    If cnt_cs = 32 Then j = -1
endloop1:
                    If j = -1 Then Exit For
                Next liner


                ' Lines with no such run produce no insert.
                If j = -1 Then
                    ft = ""
                    cs = Mid(lineOfText, c1, 32) ' get checksum
                    fn_start = InStr(1, lineOfText, "  [shntool]  ") ' get filename 1
                    If fn_start > 0 Then
                        csf = "s"
                        ' shntool lines put the file name at a fixed column: 46 after the
                        ' two-space marker, or 44 after the single-space one.
                        ft = Mid(lineOfText, 46, Len(lineOfText) - 45)
                    Else
                        ' another version for same checksumtool
                        fn_start = InStr(1, lineOfText, " [shntool] ") ' get filename 2
                        If fn_start > 0 Then
                            csf = "s"
                            ft = Mid(lineOfText, 44, Len(lineOfText) - 43)

                        Else
                            ' With the checksum at column 1, as in "<32 hex> *name", the name
                            ' starts at column 35, after the checksum and two separator
                            ' characters. Otherwise the name is everything but the last 33
                            ' characters, so "t01.flac:<32 hex>" (41 characters) gives "t01.flac".
                            If c1 = 1 Then
                                csf = "m"
                                ft = Mid(lineOfText, 35)
                            Else
                                csf = "f"
                                ft = Mid(lineOfText, 1, Len(lineOfText) - 33)
                            End If
                        End If
                    End If
                    ' Compares the last four characters, so "flac" matches ".flac". Lines naming other
                    ' file types, or a name shorter than four characters, are skipped and not counted.
                    If Len(ft) < 4 Then Continue Do
                    Select Case LCase(Mid(ft, Len(ft) - 3, 4))
                        Case ".wav", "flac", ".shn"
                        Case Else
                            Continue Do
                    End Select
                    ' max_fn records the longest stored name and cs_cnt counts accepted lines.
                    ft = Mid(ft, 1, 200) ' max 200 characters
                    If max_fn < Len(ft) Then max_fn = Len(ft)
                    cs_cnt = cs_cnt + 1
                    Try
                        ' An insert failure is skipped silently, and the line has already been
                        ' counted.
                        lb_checksum2TableAdapter1.InsertQuery(cs, ft, csf, lb, xref)
                    Catch ex As Exception
                    End Try
                End If
            Loop
        End Using
    End Function


    Private Sub Help_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_File.Click
        Process.Start(work_folder & "\checksum_lookup_help.htm")
    End Sub

    Private Sub clear_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear_all.Click
        ListBox2.Items.Clear()
    End Sub

    ''' <summary>
    ''' Works in two passes. The first counts rows with a nonzero cell 0 and a non-empty cell 2, and
    ''' checks that the folder in cell 1 exists; any missing folder stops everything with a list.
    ''' After confirmation, the second pass renames each row with a nonzero cell 0 to the name in
    ''' cell 3. It reports rows with no new name and rows whose move failed.
    ''' </summary>
    Private Sub rename_folders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rename_folders.Click
        Dim newfn As String
        Dim i, j, cnt_marked, cnt_failed, cnt_renamed As Integer
        Dim rf_msg As String = ""
        cnt_marked = 0
        cnt_failed = 0
        cnt_renamed = 0
        For i = 0 To DataGridView3.Rows.Count - 1
            If DataGridView3.Rows(i).Cells(0).Value <> 0 Then
                If DataGridView3.Rows(i).Cells(2).Value > "" Then
                    cnt_marked = cnt_marked + 1
                    If Not IO.Directory.Exists(DataGridView3.Rows(i).Cells(1).Value) Then
                        cnt_failed = cnt_failed + 1
                        rf_msg = rf_msg + vbCrLf + DataGridView3.Rows(i).Cells(1).Value
                    End If
                End If
            End If
        Next i
        If cnt_failed > 0 Then
            MsgBox("Cannot run folder rename as " & Format(cnt_failed, "0") & " out of " & Format(cnt_marked, "0") & " have been renamed already, moved, or deleted:" & rf_msg)
            Exit Sub
        End If

        If MsgBox("Confirm folder rename " & Format(cnt_marked, "0") & " out of " & Format(DataGridView3.Rows.Count - 1, "0"), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then


            For i = 0 To DataGridView3.Rows.Count - 1
                If DataGridView3.Rows(i).Cells(0).Value <> 0 Then
                    If DataGridView3.Rows(i).Cells(3).Value > "" Then
                        If Not IO.Directory.Exists(DataGridView3.Rows(i).Cells(1).Value) Then
                            cnt_failed = cnt_failed + 1
                            rf_msg = rf_msg + vbCrLf + "not found: " + DataGridView3.Rows(i).Cells(1).Value
                        End If
                        Try
                            ' The new path keeps the parent folder: "D:\music\old" with cell 3
                            ' "new" gives j=9 and "D:\music\new". Directory.Move throws when the
                            ' source is missing or the target exists, and that error is added to
                            ' the report.
                            j = InStrRev(DataGridView3.Rows(i).Cells(1).Value, "\")
                            newfn = Mid(DataGridView3.Rows(i).Cells(1).Value, 1, j) + DataGridView3.Rows(i).Cells(3).Value
                            IO.Directory.Move(DataGridView3.Rows(i).Cells(1).Value, newfn)
                            cnt_renamed = cnt_renamed + 1
                        Catch ex As Exception
                            cnt_failed = cnt_failed + 1
                            rf_msg = rf_msg + vbCrLf + "rename error: " + ex.Message + " for: " + vbCrLf + DataGridView3.Rows(i).Cells(1).Value
                        End Try
                    Else
                        cnt_failed = cnt_failed + 1
                        rf_msg = rf_msg + vbCrLf + "nothing to rename to for: " + vbCrLf + DataGridView3.Rows(i).Cells(1).Value

                    End If
                End If
            Next i
            ' The renamed count is shown against the number marked in the first pass.
            MsgBox("Renamed " & Format(cnt_renamed, "0") & " out of " & Format(cnt_marked, "0") & rf_msg)
        End If
    End Sub


    ''' <summary>
    ''' Opens a web page for a row, chosen by last_db. For "lb" with a positive id, a set ovr_prefix
    ''' builds prefix + id formatted with ovr_format + suffix, so id "7" with format "00000" gives
    ''' prefix &amp; "00007" &amp; suffix. Without a prefix, the built-in page is used with the id
    ''' padded to five digits. For "gd", a positive id opens etree_shn_page with the plain integer.
    ''' Otherwise a 32-character checksum opens an md5 lookup. Any other input opens nothing.
    ''' </summary>
    Sub grid_doubleclick(ByVal id As String, ByVal checksum As String)
        If last_db = "lb" Then
            If Val(id) > 0 Then
                If ovr_prefix.Text > "" Then
                    Process.Start(ovr_prefix.Text & Format(Val(id), ovr_format.Text) & ovr_suffix.Text, 1)
                Else
                    Process.Start("http://lb-archive.example/lb/detail/LB-" & Format(Val(id), "00000") & ".html", 1)
                End If
            End If
        End If
        If last_db = "gd" Then
            If Val(id) > 0 Then
                Process.Start(etree_shn_page & Format(Val(id), "#"), 1)
            Else
                If Len(checksum) = 32 Then
                    Process.Start("http://db.etreedb.org/md5_lookup.php?md5=" & checksum)
                End If
            End If

        End If
    End Sub
    Sub detail_grid_display_web_page()

    End Sub

    ''' <summary>
    ''' A double-click in column 6 of a data row (RowIndex above -1 excludes the header) scrolls
    ''' DataGridView1 to the "start of" row whose cell 1 matches this row's cell 1, and switches to
    ''' TabPage1. If setting FirstDisplayedCell throws, the search moves on to later rows. Any other
    ''' cell opens the page for the id in cell 4, with no checksum.
    ''' </summary>
    Private Sub DataGridView3_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellDoubleClick
        Dim i As Long
        If e.ColumnIndex = 6 And e.RowIndex > -1 Then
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
        Else
            grid_doubleclick(DataGridView3.CurrentRow.Cells(4).Value, "")
        End If
    End Sub


End Class
