' Loads checksum listing files from a configured folder into a database table and records each
' successful run in a history file. batch_load scans for two families of listing files and reads
' the lb and xref numbers from each file name. It then passes each file to process_lbdir, which
' keeps lines holding a 32-digit hex checksum and an audio file name and inserts them through one
' shared table adapter. parse_line applies nearly the same line rules to a single string and
' returns the parts through ByRef parameters instead of inserting. Both add to the form's cs_cnt
' and max_fn counters, which batch_load reports at the end.
Partial Public Class checksum_lookup
    Inherits System.Windows.Forms.Form



    'private
    Private Sub batch_load()
        ' Counts every listing file handed to process_lbdir across both scans; it appears in error
        ' messages and in the final summary.
        Dim cnt_f As Integer
        ' Any failed scan raises cnterr above zero, which suppresses the history line.
        Dim cnterr As Integer = 0
        Dim len1 As Integer
        Dim filename_for_error As String

        Me.Cursor = Cursors.WaitCursor

        ' One adapter serves every file, so all inserts and the later maxQuery go through the same
        ' instance.
        Dim lb_checksum1TableAdapter1 As New checksum_lookup_DataDataSetTableAdapters.lb_checksum1TableAdapter

        'for lbdir
        Try
            ' First scan: top-level names starting "LBF-", five characters, then "-lbdir-". The
            ' ".md5.txt" test below drops companion files that match the same pattern.
            For Each foundLBdir In My.Computer.FileSystem.GetFiles(My.Settings.lbdir_folder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "LBF-?????-lbdir-*")
                ' Slashes become backslashes so the last separator found ends the path; the file
                ' name is everything after it.
                len1 = InStrRev(Replace(foundLBdir, "/", "\"), "\")

                filename_for_error = Mid(foundLBdir, len1 + 1, Len(foundLBdir) - len1)
                If Mid(filename_for_error, Len(filename_for_error) - 8 + 1, 8) = ".md5.txt" Then
                Else
                    cnt_f = cnt_f + 1
                    Dim lb As Integer

                    ' Characters 5 to 9 of the name hold lb, e.g. "LBF-01234-lbdir-a.txt" gives
                    ' Val("01234") = 1234; this family has no cross-reference, so xref stays 0.
                    lb = Val(Mid(filename_for_error, 5, 5))
                    Dim xref As Integer = 0

                    process_lbdir(foundLBdir, lb, xref, lb_checksum1TableAdapter1)
                End If
            Next foundLBdir
        Catch ex As Exception
            ' An exception ends the whole scan rather than just the current file; cnt_f in the
            ' message shows how many files had been started.
            Me.Cursor = Cursors.Default
            MsgBox("error: " & Format(cnt_f, "#0") & " " & ex.ToString)
            cnterr = cnterr + 1
        End Try

        'for lbdir
        Try
            For Each foundLBdir In My.Computer.FileSystem.GetFiles(My.Settings.lbdir_folder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "LBF-?????-xref-?????-lbdir.txt")
                len1 = InStrRev(Replace(foundLBdir, "/", "\"), "\")

                filename_for_error = Mid(foundLBdir, len1 + 1, Len(foundLBdir) - len1)
                If Mid(filename_for_error, Len(filename_for_error) - 8 + 1, 8) = ".md5.txt" Then
                Else
                    cnt_f = cnt_f + 1
                    Dim lb As Integer
                    Dim xref As Integer

                    lb = Val(Mid(filename_for_error, 5, 5))
                    ' Second family, e.g. "LBF-01234-xref-05678-lbdir.txt": characters 16 to 20
                    ' give xref = 5678.
                    xref = Val(Mid(filename_for_error, 16, 5))

                    process_lbdir(foundLBdir, lb, xref, lb_checksum1TableAdapter1)
                End If
            Next foundLBdir
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("error: " & Format(cnt_f, "#0") & " " & ex.ToString)
            cnterr = cnterr + 1
        End Try


        Me.Cursor = Cursors.Default

        '==================history file
        If cnterr = 0 Then
            ' Runs only when both scans finished. The history line joins the digits of
            ' version_label ("v1.2.3" gives "123"), the maxQuery result and the current time with
            ' "=", and is prepended, so the newest run comes first; a missing history file is
            ' reported by the Catch.
            Try

                Dim i As Integer
                Dim ch As String
                Dim txt, hline As String

                txt = ""
                hline = ""
                For i = 1 To Len(version_label.Text)
                    ch = Mid(version_label.Text, i, 1)
                    If ch >= "0" And ch <= "9" Then
                        hline = hline & Mid(version_label.Text, i, 1)
                    End If
                Next i

                hline = hline & "=" & Format(lb_checksum1TableAdapter1.maxQuery, "0")
                hline = hline & "=" & Format(Now)

                txt = System.IO.File.ReadAllText(history_file)
                txt = hline & vbNewLine & txt
                System.IO.File.WriteAllText(history_file, txt)

            Catch ex As Exception
                MsgBox("error on history file: " & ex.ToString)
            End Try
        End If

        '=================================================

        dump_to_flat_file()

        ' These summaries follow dump_to_flat_file, which runs even when a scan failed.
        MsgBox("found: " & Format(cnt_f, "#0"))
        MsgBox("checksums: " & Format(cs_cnt, "#0"))
        MsgBox("max_fn: " & Format(max_fn, "#0"))
    End Sub

    ''' <summary>
    ''' Inserts one row per accepted line, tagged with lb and xref; a line is accepted when it holds
    ''' 32 consecutive lowercase hex digits and yields a name ending in ".wav", "flac" or ".shn".
    ''' </summary>
    Function process_lbdir(foundfile As String, lb As Integer, xref As Integer, lb_checksum1TableAdapter1 As checksum_lookup_DataDataSetTableAdapters.lb_checksum1TableAdapter) As Integer

        Dim cv_checksum, cv_type As String

        Dim i_start, shntool_pos, cnt, getout, i As Integer
        Dim wline As String
        Dim fn As String

        Using reader As New System.IO.StreamReader(foundfile)

            ' Loop through each line in file. 
            Do While reader.EndOfStream <> True

                wline = reader.ReadLine
                cnt = 0
                i_start = 0
                getout = 0
                ' Finds the first run of 32 characters from 0-9 and a-f; any other character
                ' resets the run, so uppercase hex breaks it here, unlike in parse_line. A longer
                ' run matches on its first 32 characters.
                For i = 1 To Len(wline)
                    Dim q1 As String
                    q1 = Mid(wline, i, 1)
                    If q1 >= "a" And q1 <= "f" Then
                    ElseIf q1 >= "0" And q1 <= "9" Then
                    Else
                        cnt = 0
                        GoTo continue1
                    End If
                    cnt = cnt + 1
                    If cnt = 1 Then i_start = i
                    If cnt = 32 Then
                        getout = -1
                        Exit For
                    End If
continue1:
                Next i
                If getout = -1 Then
                    fn = ""
                    cv_checksum = Mid(wline, i_start, 32)
                    ' The shntool marker fixes where the name starts: column 46 with the
                    ' double-spaced marker, column 44 with the single-spaced one.
                    shntool_pos = InStr(1, wline, "  [shntool]  ", CompareMethod.Binary)
                    If shntool_pos > 0 Then
                        cv_type = "s"
                        fn = Mid(wline, 46, Len(wline) - 45)
                    Else
                        shntool_pos = InStr(1, wline, " [shntool] ", CompareMethod.Binary)
                        If shntool_pos > 0 Then
                            cv_type = "s"    ' best guess
                            fn = Mid(wline, 44, Len(wline) - 43)
                        Else
                            ' A checksum at column 1 is followed by two separator characters, so
                            ' "0123456789abcdef0123456789abcdef  t01.flac" gives "t01.flac".
                            ' Otherwise the checksum must end the line after one separator:
                            ' "t01.wav:" plus 32 digits is 40 characters, and keeping Len - 33 = 7
                            ' gives "t01.wav".
                            If i_start = 1 Then
                                cv_type = "m"
                                fn = Mid(wline, 35)
                            Else
                                cv_type = "f"
                                fn = Mid(wline, 1, Len(wline) - 33)
                            End If

                        End If
                    End If
                    ' "flac" also matches ".flac". Any other ending, or a name shorter than four
                    ' characters, skips the line without inserting.
                    If Len(fn) < 4 Then Continue Do
                    Select Case LCase(Mid(fn, Len(fn) - 3, 4))
                        Case ".wav", "flac", ".shn"
                        Case Else
                            Continue Do
                    End Select
                    ' make up to 200 chars for fn
                    fn = Mid(fn, 1, 200)
                    ' max_fn is measured after the 200-character cut, so it never exceeds 200;
                    ' cs_cnt counts the line even if the insert below fails.
                    If max_fn < Len(fn) Then
                        max_fn = Len(fn)
                    End If
                    cs_cnt = cs_cnt + 1

                    ' Insert errors are swallowed, so one rejected row does not stop the rest of
                    ' the file.
                    Try
                        lb_checksum1TableAdapter1.InsertQuery(cv_checksum, fn, cv_type, lb, xref)
                    Catch ex As Exception
                    End Try
                End If

            Loop

        End Using
    End Function
    ''' <summary>
    ''' Rejects a line by leaving checksum empty on return; fn and type may still hold values in
    ''' that case.
    ''' </summary>
    Sub parse_line(ByVal s As String, ByRef checksum As String, ByRef fn As String, ByRef type As String)


        Dim i As Integer = 0
        checksum = ""
        fn = ""
        type = ""

        Dim cnt_c As Integer = 0
        Dim i_start As Integer = 0
        Dim linea As Integer = 0
        i = 0
        ' Strips leading characters with codes outside 30 to 122, such as tabs and line breaks,
        ' while keeping spaces; an empty string exits with all outputs empty. The next loop strips
        ' trailing characters by the same rule.
        While i <> -1
            If s = "" Then Exit Sub
            Dim a As Integer = Asc(Mid(s, 1, 1))
            If a >= 30 AndAlso a <= 122 Then
                i = -1
            Else
                s = Mid(s, 2, Len(s) - 1)
            End If
        End While

        i = 0
        While i <> -1
            If s = "" Then Exit Sub
            Dim a As Integer = Asc(Mid(s, Len(s), 1))
            If a >= 30 AndAlso a <= 122 Then
                i = -1
            Else
                s = Mid(s, 1, Len(s) - 1)
            End If
        End While

        ' For strings under six characters Mid gets a start below 1 and throws; the empty Catch
        ' leaves s unchanged.
        Try
            If Mid(s, Len(s) - 6 + 1, 6) = "<br />" Then
                s = Mid(s, 1, Len(s) - 6)
            End If
        Catch ex As Exception
        End Try

        ' Each character is lowercased before the hex test, so uppercase digits count, but the
        ' checksum is copied from s in its original case.
        For i = 1 To Len(s)
            Dim q1 As String
            q1 = LCase(Mid(s, i, 1))
            If q1 >= "a" And q1 <= "f" Then
            ElseIf q1 >= "0" And q1 <= "9" Then
            Else
                cnt_c = 0
                GoTo continue1
            End If
            cnt_c = cnt_c + 1
            If cnt_c = 1 Then i_start = i
            If cnt_c = 32 Then
                linea = -1
                GoTo gotcs
            End If
continue1:
        Next

gotcs:
        If linea = -1 Then
            fn = ""
            checksum = Mid(s, i_start, 32)
            Dim shntool_pos As Integer
            shntool_pos = InStr(1, s, "  [shntool]  ", CompareMethod.Binary)
            If shntool_pos > 0 Then
                type = "s"
                fn = Mid(s, 46, Len(s) - 45)
            Else
                shntool_pos = InStr(1, s, " [shntool] ", CompareMethod.Binary)
                If shntool_pos > 0 Then
                    type = "s"    ' best guess
                    fn = Mid(s, 44, Len(s) - 43)
                Else
                    ' A column-1 checksum needs more than 34 characters to carry a name; otherwise
                    ' fn stays empty and the length check clears the checksum. In the other branch
                    ' the name is the text before the checksum minus one separator, i_start - 2
                    ' characters.
                    If i_start = 1 Then
                        If Len(s) > 34 Then
                            type = "m"
                            fn = Mid(s, 35, Len(s) - 34)
                        Else
                            fn = ""
                        End If
                    Else
                        type = "f"
                        fn = Mid(s, 1, i_start - 2)
                    End If
                End If
            End If

            If Len(fn) < 4 Then
                checksum = ""
            Else
                Select Case LCase(Mid(fn, Len(fn) - 3, 4))
                    ' A ".wav" name is kept only if "shntool" appears anywhere in the line, while
                    ' "flac" and ".shn" names are kept unconditionally; kept names are cut to 200
                    ' characters and counted as in process_lbdir.
                    Case ".wav"
                        shntool_pos = InStr(1, s, "shntool", CompareMethod.Binary)
                        If shntool_pos > 0 Then
                            fn = Mid(fn, 1, 200)
                            If max_fn < Len(fn) Then
                                max_fn = Len(fn)
                            End If
                            cs_cnt = cs_cnt + 1
                        Else
                            checksum = ""
                        End If
                    Case "flac", ".shn"

                        fn = Mid(fn, 1, 200)
                        If max_fn < Len(fn) Then
                            max_fn = Len(fn)
                        End If

                        cs_cnt = cs_cnt + 1

                    Case Else
                        checksum = ""
                End Select
            End If
        End If
        End Sub
End Class
