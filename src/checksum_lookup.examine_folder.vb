Imports System.Data.SqlServerCe
Imports System.Math
Imports System.IO

Partial Public Class checksum_lookup
    Inherits System.Windows.Forms.Form

    Public Function examine_folder(ByVal fld As String, ByRef existing_id As Long, ByRef existing_xref As Long, ByVal id As String, ByVal xref As String, ByVal overwrite As Integer) As String
        Dim pos_start As Integer = 0
        Dim pos_start_num As Integer = 0
        Dim marker As Integer = 0
        Dim separator_counter As Integer = 0
        Dim digitcounter As Integer = 0
        Dim fix_string As String = ""
        Dim date_text As String
        Dim formats() As String
        Dim formats_pos As Integer
        Dim formats_max As Integer
        Dim pos_free_text As Integer
        Dim pos_free_no As Integer
        Dim prev_char_ok As Integer
        Dim current_filename_ext As String
        Dim last_level_pos As Integer
        Dim existing_id_text As String = ""
        Dim existing_xref_text As String = ""
        Dim xref_start As Integer = 0
        date_text = ""
        current_filename_ext = ""
        pos_free_text = -1
        prev_char_ok = -1 ' we cannot tell yet so set status to unknown
        last_level_pos = 0
        formats_max = 15
        ReDim formats(formats_max)
        formats(0) = ".shn"
        formats(1) = ".shnf"
        formats(2) = ".flac"
        formats(3) = ".flacf"
        formats(4) = ".flac16"
        formats(5) = ".flac1644"
        formats(6) = ".flac48"
        formats(7) = ".flac1648"
        formats(8) = ".flac24"
        formats(9) = ".flac2448"
        formats(10) = ".flac2496"
        formats(11) = ".flac16_44"
        formats(12) = ".flac16_48"
        formats(13) = ".flac24_48"
        formats(14) = ".flac24_96"
        formats(15) = ".flac16f"
        ' extract the extension accepting a likely extension ending on f
        For formats_pos = 0 To formats_max
            Try
                ' The comparison lowercases only the folder name, so a match ignores case, but the
                ' extension is later put back in the lowercase form from this list. A name shorter
                ' than the format makes Mid get a start below 1 and throw, and that case is
                ' skipped as no match.
                If LCase(Mid(fld, Len(fld) - Len(formats(formats_pos)) + 1, Len(formats(formats_pos)))) = formats(formats_pos) Then
                    current_filename_ext = formats(formats_pos)
                    Exit For
                End If
            Catch ex As Exception
                ' nothing to do
            End Try
        Next
        ' if this is gd then rules for digit extraction are more stringent
        Dim pos_free_text2 As Integer
        If last_db = "gd" Then
            ' ".motb." is six characters, so a number starting exactly six places after this
            ' position is treated as the motb number rather than the id.
            pos_free_text2 = InStr(1, fld, ".motb.", CompareMethod.Binary)
            If pos_free_text2 > 0 Then
                last_level_pos = pos_free_text2
            End If
            ' watch out for xrefs
        End If
        ' get last number in filename (not extension)
        Dim xref_exists As Integer
        pos_free_text = -1
        xref_exists = InStr(1, fld, "-xref", CompareMethod.Binary)
        ' InStr gives the position of the dash, so the scan starts on the "f". Only the first run
        ' of digits after "-xref" is kept: once a non-digit follows it, later digits are ignored.
        ' The extension is never scanned.
        If xref_exists <> 0 Then
            ' there is an xref so record it
            xref_start = xref_exists
            ' get the xref number and then remove the xref
            For pos_free_no = xref_exists + 4 To Len(fld) - Len(current_filename_ext)
                If Mid(fld, pos_free_no, 1) >= "0" And Mid(fld, pos_free_no, 1) <= "9" Then
                    If pos_free_text = -1 Then
                        existing_xref_text = existing_xref_text + Mid(fld, pos_free_no, 1)
                    End If
                Else
                    If existing_xref_text > "" Then
                        pos_free_text = 0
                    End If
                End If
            Next
        End If
        ' Val of an empty string is 0, so no xref digits means existing_xref is 0.
        existing_xref = Val(existing_xref_text)


        pos_free_text = -1
        If xref_exists = 0 Then
            ' The backward id search starts at the "-xref" dash or, with no xref, at the last
            ' character before the extension.
            xref_exists = Len(fld) - Len(current_filename_ext)
        End If

        ' get first id in filename (not extension)
        For pos_free_no = xref_exists To 1 Step -1
            ' A digit run is only collected if the character after it is ".", "-" or "_" or it
            ' ends the scanned range. prev_char_ok goes to 0 on any other non-digit, and only one
            ' of those three separators sets it back.
            If Mid(fld, pos_free_no, 1) >= "0" And Mid(fld, pos_free_no, 1) <= "9" Then
                If pos_free_text = -1 And prev_char_ok = -1 Then
                    existing_id_text = Mid(fld, pos_free_no, 1) + existing_id_text
                    pos_start_num = pos_free_no
                End If
            Else
                If existing_id_text > "" Then

                    ' For "gd", the number straight after ".motb." is dropped and the scan goes on
                    ' further left; any other run ends the search.
                    If last_level_pos > 0 Then
                        ' this is gd and this could be the motb number so ignore it
                        If last_level_pos + 6 = pos_start_num Then
                            ' this is not the id potentially
                            existing_id_text = ""
                            pos_start_num = 0
                        Else
                            pos_free_text = 0
                        End If
                    Else
                        pos_free_text = 0
                    End If
                End If
                Select Case Mid(fld, pos_free_no, 1)
                    Case ".", "-", "_" ' characters expected before the id
                        prev_char_ok = -1
                    Case Else
                        prev_char_ok = 0
                End Select
            End If
        Next

        ' find out if there is a next level number
        If pos_start_num > 1 Then
            ' The character before the id must be a separator. Otherwise "lb" requires "LB"
            ' directly in front, and other sources look for an earlier separated number.
            Select Case Mid(fld, pos_start_num - 1, 1)
                Case ".", "-", "_" ' characters expected before the id

                Case Else
                    ' if this is lb then disregard other checks on preceding chars
                    If last_db = "lb" Then
                        If pos_start_num < 3 OrElse Mid(fld, pos_start_num - 2, 2) <> "LB" Then
                            pos_start_num = 0
                        End If
                    Else
                        ' This rescan reuses prev_char_ok as left by the first scan, and
                        ' pos_start_num is zeroed if the number it finds is not preceded by a
                        ' separator either.
                        pos_free_text = -1
                        xref_exists = pos_start_num - 1
                        existing_id_text = ""
                        For pos_free_no = xref_exists To 1 Step -1
                            If Mid(fld, pos_free_no, 1) >= "0" And Mid(fld, pos_free_no, 1) <= "9" Then
                                If pos_free_text = -1 And prev_char_ok = -1 Then
                                    existing_id_text = Mid(fld, pos_free_no, 1) + existing_id_text
                                    pos_start_num = pos_free_no
                                End If
                            Else
                                If existing_id_text > "" Then
                                    pos_free_text = 0
                                End If
                                Select Case Mid(fld, pos_free_no, 1)
                                    Case ".", "-", "_" ' characters expected before the id
                                        prev_char_ok = -1
                                    Case Else
                                        prev_char_ok = 0
                                End Select
                            End If
                        Next
                        ' now check that previous character is ok
                        If pos_start_num > 1 Then

                            Select Case Mid(fld, pos_start_num - 1, 1)
                                Case ".", "-", "_" ' characters expected before the id

                                Case Else
                                    pos_start_num = 0
                            End Select
                        End If

                    End If
            End Select
        End If

        ' find pos_start - the start of the date
        pos_free_text = -1
        ' pos_start ends up at the last character of the date. In "gd1977-05-08.flac" the runs
        ' 1977, 05 and 08 join into "19770508", and at eight digits pos_start is 12, the final
        ' "8". In "x77-05-08" the six digits "770508" do not start with 19 or 20, so the scan
        ' stops there.
        For pos_free_no = 1 To Len(fld) - Len(current_filename_ext)
            Select Case Mid(fld, pos_free_no, 1)
                Case "0" To "9"
                    If pos_free_text = -1 Then
                        digitcounter = digitcounter + 1
                        ' if only a 4 digit number check if 19/20 - if not then exit as that is the last number (probably)
                        If digitcounter = 3 Then
                            ' On the third digit of a run, its first two digits must be 19 or 20.
                            ' Otherwise this run is not a year, and the date is taken to end just
                            ' before the separator in front of it.
                            Select Case Mid(date_text, Len(date_text) - 1, 2)
                                Case "19", "20" ' this is a year
                                Case Else
                                    pos_start = marker - 1
                                    Exit For ' only exit for if not the existing year
                            End Select
                        End If
                        date_text = date_text + Mid(fld, pos_free_no, 1)
                        pos_start = pos_free_no
                        If Len(date_text) = 6 Then ' older format of yyyymmdd with dashes in between
                            ' Six digits not starting with 19 or 20 are read as a yymmdd date and
                            ' the scan stops. If the last run carries on into a further digit, the
                            ' date ends before that run.
                            Select Case Mid(date_text, 1, 2)
                                Case "19", "20" ' this is a year
                                Case Else
                                    If digitcounter = 2 Then
                                        If pos_free_no < Len(fld) Then
                                            Select Case Mid(fld, pos_free_no + 1, 1)
                                                Case "0" To "9"
                                                    pos_start = marker - 1
                                            End Select
                                        End If
                                    End If
                                    Exit For
                            End Select
                        End If

                        If Len(date_text) = 8 Then ' nn-yyyymmdd<.x>
                            If digitcounter = 2 Then
                                If pos_free_no < Len(fld) Then
                                    Select Case Mid(fld, pos_free_no + 1, 1)
                                        Case "0" To "9"
                                            pos_start = marker - 1
                                    End Select
                                End If
                            End If
                            Exit For
                        End If


                    End If
                    separator_counter = 0
                Case Else
                    If date_text > "" Then
                        marker = pos_free_no
                        digitcounter = 0 ' did not find yyyymmdd so restart
                        separator_counter = separator_counter + 1
                        ' Two non-digits in a row after the date has started end the date scan.
                        If separator_counter > 1 Then
                            Exit For
                        End If
                    End If
            End Select

        Next
        ' An id at or before the end of the date is part of the date, not an id. A rejected id
        ' (pos_start_num 0) is cleared here too.
        If pos_start_num <= pos_start Then
            existing_id_text = ""
        End If

        ' The name is rewritten when no id was found after the date, or when overwrite is -1 or
        ' -2. An id found after the date with overwrite 0 leaves the name unchanged.
        If pos_start_num <= pos_start Or overwrite = -1 Or overwrite = -2 Then
            ' either an id number exists either in the filename or xref or we are forcing overwrite - 0 = overwrite old data, -1 = delete existing id but keep for now, -2 = do not delete or write
            If overwrite = 0 Then
                ' With overwrite 0, both ByRef outputs are returned as 0.
                existing_id = 0
                existing_xref = 0
            End If

            If last_db = "lb" Then
                If xref > "" Then
                    fix_string = "-LB-" + id + "-xref" + xref
                Else
                    fix_string = "-LB-" + id
                End If
                Select Case overwrite
                    Case -1
                        ' delete existing xref if it was there and set to return it
                        If existing_xref > 0 Then
                            ' remove xref and number
                            fld = Mid(fld, 1, xref_start - 1) + Replace(fld, existing_xref_text, "", xref_start, 1, CompareMethod.Binary)
                            ' remove -xref
                            fld = Mid(fld, 1, xref_start - 2) + Replace(fld, "-xref", "", xref_start - 1, -1, CompareMethod.Binary)
                        End If
                        ' delete any existing id number because this is going to be replaced and then return this id
                        existing_id = Val(existing_id_text)
                        If existing_id_text > "" And pos_start_num > 0 Then
                            ' remove id number
                            fld = Mid(fld, 1, pos_start_num - 1) + Replace(fld, existing_id_text, "", pos_start_num, 1, CompareMethod.Binary)
                            ' remove -LB-
                            fld = Mid(fld, 1, pos_start_num - 5) + Replace(fld, "-LB-", "", pos_start_num - 4, -1, CompareMethod.Binary)
                            ' remove " LB-"
                            fld = Mid(fld, 1, pos_start_num - 5) + Replace(fld, " LB-", "", pos_start_num - 4, -1, CompareMethod.Binary)
                            'now check for a "-LB"
                            fld = Mid(fld, 1, pos_start_num - 4) + Replace(fld, "-LB", "", pos_start_num - 3, -1, CompareMethod.Binary)
                            'now check for a " LB"
                            fld = Mid(fld, 1, pos_start_num - 4) + Replace(fld, " LB", "", pos_start_num - 3, -1, CompareMethod.Binary)
                        End If
                        examine_folder = Mid(fld, 1, Len(fld) - Len(current_filename_ext)) + fix_string + current_filename_ext
                        Exit Function
                    Case -2
                        examine_folder = Mid(fld, 1, Len(fld) - Len(current_filename_ext)) + fix_string + current_filename_ext
                        Exit Function
                    Case 0
                        ' delete existing xref if it was there
                        If existing_xref > 0 Then
                            ' remove xref and number
                            fld = Mid(fld, 1, xref_start - 1) + Replace(fld, existing_xref_text, "", xref_start, 1, CompareMethod.Binary)
                            ' remove -xref
                            fld = Mid(fld, 1, xref_start - 2) + Replace(fld, "-xref", "", xref_start - 1, -1, CompareMethod.Binary)
                        End If
                        examine_folder = Mid(fld, 1, Len(fld) - Len(current_filename_ext)) + fix_string + current_filename_ext
                        Exit Function
                End Select


            Else
                fix_string = "." + id
                ' Longest placeholder first, since removing ".xxxx" first would leave the
                ' remaining "x" characters of the longer ones behind.
                fld = Replace(fld, ".xxxxxxx", "", 1, -1, CompareMethod.Binary)
                fld = Replace(fld, ".xxxxxx", "", 1, -1, CompareMethod.Binary)
                fld = Replace(fld, ".xxxxx", "", 1, -1, CompareMethod.Binary)

                fld = Replace(fld, ".xxxx", "", 1, -1, CompareMethod.Binary)
                Select Case overwrite
                    Case -1
                        'create new only if id <> id in filename and then delete filename id
                        ' if there is a next level id that will not be deleted
                        If existing_id_text <> id Then
                            ' if pos_start_num > pos_start then the id number that was found was later on in the string i.e. in the file section not the folder section so do not delete (except xref)
                            If pos_start_num > pos_start And pos_start_num > 0 Then
                                existing_id = Val(existing_id_text)
                                If existing_id_text > "" Then
                                    ' Replace with a start position returns only the text from
                                    ' that position on, so the part before it is added back with
                                    ' Mid.
                                    fld = Mid(fld, 1, pos_start_num - 1) + Replace(fld, existing_id_text, "", pos_start_num, 1, CompareMethod.Binary)
                                    ' if there are two periods then remove one (rare case happens twice so far when the id is suffixed by a period, 7" single with a track number at the end i.e. ABC- another way to fix a similar issue is to disallow the id to be suffixed by period a bit more complicated - maybe do later if ever an issue
                                    fld = Mid(fld, 1, pos_start_num - 2) + Replace(fld, "..", ".", pos_start_num - 1, -1, CompareMethod.Binary)
                                End If
                            End If
                        Else
                            existing_id = Val(existing_id_text)
                            ' The id already in the name matches the new one, so the name is
                            ' returned without appending it again.
                            examine_folder = fld
                            Exit Function
                        End If
                    Case -2

                        examine_folder = Mid(fld, 1, Len(fld) - Len(current_filename_ext)) + fix_string + current_filename_ext
                    Case 0 ' overwrite

                End Select
                ' Overwrite 0 and -1 reach here and get ".id" inserted before the extension.
                examine_folder = Mid(fld, 1, Len(fld) - Len(current_filename_ext)) + fix_string + current_filename_ext
            End If
        Else
            ' An id after the date with overwrite 0 is kept: its value is returned and the name is
            ' left as it is.
            existing_id = Val(existing_id_text)
            examine_folder = fld
        End If

    End Function


    Public Function get_group(ByVal s As String) As String
        Dim xposgroup As Integer = 0
        ' The VB literal is three backslashes; the group is the text before the first such
        ' sequence, or empty when there is none.
        xposgroup = InStr(1, s, "\\\", CompareMethod.Binary)
        If xposgroup > 0 Then
            get_group = Mid(s, 1, xposgroup - 1)
        Else
            get_group = ""
        End If
    End Function

    Private Sub ExpandSizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpandSizeToolStripMenuItem.Click
        ' BringToFront keeps the enlarged list above the other controls on the tab page.
        ListBox2.BringToFront()
        ListBox2.Width = TabPage1.Width
        ListBox2.Height = TabPage1.Height
        ListBox2.Left = 0
        ListBox2.Top = 0
        RestoreSizeToolStripMenuItem.Enabled = True
        ExpandSizeToolStripMenuItem.Enabled = False
    End Sub

    Private Sub RestoreSizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreSizeToolStripMenuItem.Click

        ' Restores the bounds held in the lb2_ fields.
        ListBox2.Width = lb2_size_x
        ListBox2.Height = lb2_size_y
        ListBox2.Left = lb2_pos_x
        ListBox2.Top = lb2_pos_y
        RestoreSizeToolStripMenuItem.Enabled = False
        ExpandSizeToolStripMenuItem.Enabled = True
    End Sub


    Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click
        ListBox2.Items.Clear()
    End Sub

    Private Sub ClearSelectedItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearSelectedItemsToolStripMenuItem.Click
        ' Removes the highest selected index each time and recounts, so removal never shifts an
        ' index that is still to be removed.
        Dim i As Integer = ListBox2.SelectedItems.Count - 1
        Do While i <> -1
            ListBox2.Items.RemoveAt(ListBox2.SelectedIndices(i))
            i = ListBox2.SelectedItems.Count - 1
        Loop
    End Sub

    Private Sub GetFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetFileToolStripMenuItem.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim s As String
        Dim counteradded As Integer
        Dim file_name As String
        s = ""
        counteradded = 0
        file_name = ""

        If getfilestart.Text = "" Then
            ' An empty start path falls back to the desktop.
            OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Else
            OpenFileDialog1.InitialDirectory = getfilestart.Text
        End If
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            For Each file_name In OpenFileDialog1.FileNames
                filter_listbox2_file(file_name, counteradded, s, "")
            Next
        End If
        If counteradded > 0 Then
            ' Sorting runs before duplicate removal, and both only when counteradded is above
            ' zero.
            sort_listbox(ListBox2)
            remove_listbox_duplicates()
        End If
        If s > "" Then
            MsgBox(s)
        End If

    End Sub

    Private Sub GetFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetFolderToolStripMenuItem.Click
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        Dim s As String
        Dim counter As Integer
        Dim counteradded As Integer
        Dim folder_name As String
        s = ""
        counter = 0
        counteradded = 0

        If getfilestart.Text = "" Then
            FolderBrowserDialog1.SelectedPath = 0
        Else
            FolderBrowserDialog1.SelectedPath = getfilestart.Text
        End If
        If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            folder_name = FolderBrowserDialog1.SelectedPath
            Dim dot_pos As Integer
            ' do top folder files
            Try
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(folder_name)
                    ' With no dot, InStrRev gives 0 and the whole path is compared, so the file is
                    ' not picked. A dot in a folder name only matches if the text after it is one
                    ' of these extensions.
                    dot_pos = InStrRev(foundFile, ".")
                    Select Case LCase(Mid(foundFile, dot_pos + 1, Len(foundFile) - dot_pos))
                        Case "md5", "st5", "ffp", "nfo", "txt"
                            ' Files from the top folder and from subfolders are all passed the
                            ' chosen top folder, not their own folder.
                            filter_listbox2_file(foundFile, counteradded, s, folder_name)
                            counter = counter + 1
                    End Select
                Next
            Catch ex As Exception
                s = s + ex.Message + vbCrLf
            End Try
            ' do all others
            Try
                ' Only the chosen folder and one level below are scanned.
                For Each foundFiledir As String In My.Computer.FileSystem.GetDirectories(folder_name)
                    Try
                        ' A subfolder that fails to list is skipped and the next one is tried; a
                        ' failure listing the top folder's subfolders skips them all.
                        For Each foundFile As String In My.Computer.FileSystem.GetFiles(foundFiledir)
                            dot_pos = InStrRev(foundFile, ".")
                            Select Case LCase(Mid(foundFile, dot_pos + 1, Len(foundFile) - dot_pos))
                                Case "md5", "st5", "ffp", "nfo", "txt"
                                    filter_listbox2_file(foundFile, counteradded, s, folder_name)
                                    counter = counter + 1
                            End Select
                        Next
                        For Each foundFile As String In My.Computer.FileSystem.GetDirectories(foundFiledir)
                            ' Folders two levels down are only reported in the message, not
                            ' scanned.
                            s = s + "Did not look in this folder as too many levels down: " + foundFile + vbCrLf
                        Next
                    Catch ex As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
            ' counter counts matching files found, whether or not they were added to the list.
            If counter <= 0 Then
                s = s + "No files found to check in: " + folder_name + vbCrLf
            End If
        End If
        If counteradded > 0 Then
            sort_listbox(ListBox2)
            remove_listbox_duplicates()
        End If
        If s > "" Then
            MsgBox(s)
        End If
    End Sub

End Class
