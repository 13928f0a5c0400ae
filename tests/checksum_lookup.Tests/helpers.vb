Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs the program's form as it runs: made, shown (checksum_lookup_Load) and clicked, with its
' message boxes answered and their texts kept.
Public Module helpers

    ' The program's work folder is the folder of the exe that runs it: here the test host's.
    Public ReadOnly work_folder As String = Application.StartupPath
    Public ReadOnly db_lb As String = Path.Combine(work_folder, "checksum_lookup_lb_compact.sdf")
    Public ReadOnly db_gd As String = Path.Combine(work_folder, "checksum_lookup_gd_compact.sdf")

    ' Both databases made anew from src/lb_checksum.sql, each filled with its rows
    ' (checksum, filename, type, lb, xref).
    Public Sub make_databases(ByVal lb_rows As Object()(), Optional ByVal gd_rows As Object()() = Nothing)
        make_database(db_lb, lb_rows)
        make_database(db_gd, If(gd_rows, New Object()() {}))
    End Sub

    ' Both databases made empty in another folder, as the -debug and -update folders hold them.
    Public Sub make_databases_in(ByVal folder As String)
        make_database(Path.Combine(folder, "checksum_lookup_lb_compact.sdf"), New Object()() {})
        make_database(Path.Combine(folder, "checksum_lookup_gd_compact.sdf"), New Object()() {})
    End Sub

    Public Sub make_database(ByVal db_file As String, ByVal rows As Object()())
        SqliteConnection.ClearAllPools()
        If File.Exists(db_file) Then File.Delete(db_file)
        Using c As New SqliteConnection("Data Source=" & db_file)
            c.Open()
            Call New SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "src", "lb_checksum.sql")), c).ExecuteNonQuery()
            For Each r As Object() In rows
                Dim cmd As New SqliteCommand("INSERT INTO lb_checksum VALUES (@c, @f, @t, @l, @x)", c)
                cmd.Parameters.Add(New SqliteParameter("@c", r(0)))
                cmd.Parameters.Add(New SqliteParameter("@f", r(1)))
                cmd.Parameters.Add(New SqliteParameter("@t", r(2)))
                cmd.Parameters.Add(New SqliteParameter("@l", r(3)))
                cmd.Parameters.Add(New SqliteParameter("@x", r(4)))
                cmd.ExecuteNonQuery()
            Next
        End Using
    End Sub

    Public Function query(ByVal db_file As String, ByVal sql As String) As List(Of String)
        Dim rows As New List(Of String)
        Using c As New SqliteConnection("Data Source=" & db_file)
            c.Open()
            Using r As SqliteDataReader = New SqliteCommand(sql, c).ExecuteReader()
                While r.Read()
                    Dim cells As New List(Of String)
                    For i As Integer = 0 To r.FieldCount - 1
                        cells.Add(CStr(r.GetValue(i)))
                    Next
                    rows.Add(Join(cells.ToArray(), "|"))
                End While
            End Using
        End Using
        Return rows
    End Function

    ' What the program writes into its work folder, removed after each test.
    Public Sub clean_work_folder()
        SqliteConnection.ClearAllPools()
        For Each name As String In New String() {db_lb, db_gd, Path.Combine(work_folder, "Checksum_Lookup_lb_flat_file.txt")}
            If File.Exists(name) Then File.Delete(name)
        Next
        If Directory.Exists(Path.Combine(work_folder, "settings")) Then Directory.Delete(Path.Combine(work_folder, "settings"), True)
    End Sub

    ' A form made and shown as the program starts it, with the given private fields set first
    ' (as the command-line flags set them) and the message boxes of its start answered.
    Public Function start_form(ByRef boxes As List(Of String), ByVal answer As DialogResult, ParamArray ByVal flags() As String) As Global.checksum_lookup.checksum_lookup
        Dim f As New Global.checksum_lookup.checksum_lookup()
        For Each flag As String In flags
            Dim t As Type = f.GetType().GetField(flag, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).FieldType
            field(f, flag, If(t Is GetType(Object), CObj(True), Convert.ChangeType(-1, t)))
        Next
        boxes = answer_boxes(answer, Sub() f.Show())
        Return f
    End Function

    ' A checksum of 32 lowercase hex characters ending in n's two digits.
    Public Function cs(ByVal n As Integer) As String
        Return StrDup(30, "a") & Format(n, "00")
    End Function

    Public Sub field(ByVal f As Object, ByVal name As String, ByVal value As Object)
        f.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).SetValue(f, value)
    End Sub

    Public Function field(ByVal f As Object, ByVal name As String) As Object
        Return f.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f)
    End Function

    ' Runs action; every message box it shows is answered with answer (a box without that button
    ' returns it all the same) and its text is returned. Another dialog (a folder browser) is
    ' answered OK as it stands.
    Public Function answer_boxes(ByVal answer As DialogResult, ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Timer()
        timer.Interval = 50
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                           texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                           f.DialogResult = answer
                                       ElseIf f.Modal AndAlso f.Visible Then
                                           f.DialogResult = DialogResult.OK
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return texts
    End Function

    ' A menu item or button clicked with its message boxes answered OK.
    Public Function click(ByVal item As Object, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        show_tab_of(item)
        Return answer_boxes(answer, Sub() item.PerformClick())
    End Function

    ' A control is clicked on the tab it stands on.
    Public Sub show_tab_of(ByVal item As Object)
        Dim c As Control = TryCast(item, Control)
        While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
    End Sub

    ' A control's protected On... method called, as Windows Forms calls it for a user's action.
    Public Function raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        show_tab_of(control)
        Return answer_boxes(answer, Sub() control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {e}))
    End Function

    ' Files and folders dropped on the list box.
    Public Function drop(ByVal f As Global.checksum_lookup.checksum_lookup, ByVal ParamArray paths() As String) As List(Of String)
        Return raise(f.ListBox2, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, paths), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Function

    ' A path as the list box holds it.
    Public Function windows_path(ByVal p As String) As String
        Return Replace(p, "/", "\")
    End Function

    ' Files made with their lines, folders made as needed.
    Public Sub write_files(ByVal root As String, ByVal ParamArray name_and_text() As String)
        For i As Integer = 0 To UBound(name_and_text) Step 2
            Dim file_name As String = Path.Combine(root, name_and_text(i))
            Directory.CreateDirectory(Path.GetDirectoryName(file_name))
            File.WriteAllText(file_name, name_and_text(i + 1))
        Next
    End Sub

    ' Messages handled, as the program's message loop handles them, until condition holds.
    Public Sub wait_until(ByVal condition As Func(Of Boolean), ByVal seconds As Integer)
        Dim until As Date = Now.AddSeconds(seconds)
        While Not condition() And Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ' A grid's current cell set, as a click on it sets it.
    Public Sub select_cell(ByVal grid As DataGridView, ByVal row As Integer, ByVal col As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(col)
    End Sub

    Public Function cells(ByVal grid As DataGridView, ByVal row As Integer) As String
        Dim values As New List(Of String)
        For Each c As DataGridViewCell In grid.Rows(row).Cells
            values.Add(CStr(c.Value))
        Next
        Return Join(values.ToArray(), "|")
    End Function

    Public Function temp_folder() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "cl_test_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

End Module
