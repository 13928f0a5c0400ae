Imports System.IO
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports Microsoft.Win32
Partial Public Class checksum_lookup
    Inherits System.Windows.Forms.Form


#Region " constants and module variables "


#End Region

#Region " general private subs - some used by other than upgrade initial database ...probably should be moved elsewhere "


    Private Sub batch_verify()
        Dim mysqlce As SqlCeEngine           'used if needed
        If MsgBox("confirm verify of lb database: " & db_lb, vbOKCancel) = MsgBoxResult.Cancel Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Try
            mysqlce = New SqlCeEngine("Data Source = " & db_lb)
            If Not mysqlce.Verify() Then
                MessageBox.Show("Database is corrupted.")
            Else
                MessageBox.Show("Database verified ok")
            End If
        Catch ex As Exception
            MsgBox("error in verify: " & ex.Message)
        End Try
        ' This sits after the Try so the cursor is restored even when an error was caught.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub batch_compact()
        Dim mysqlce As SqlCeEngine           'used if needed
        If MsgBox("confirm compact of lb database (BACKUP FIRST): " & db_lb, vbOKCancel) = MsgBoxResult.Cancel Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Try
            mysqlce = New SqlCeEngine("Data Source = " & db_lb)
            ' Passing Nothing compacts the database file in place rather than into a new file.
            mysqlce.Compact(Nothing)
            MessageBox.Show("Database is compacted")
        Catch ex As Exception
            MsgBox("error in compact: " & ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Public Function is_mcs_gen_file(ByVal ff As String) As Long
        is_mcs_gen_file = 0
        ' A name shorter than the suffix cannot match, and it would give Mid a start below 1.
        If Len(ff) >= Len(mc_suffix) Then
            ' Mid is 1-based, so this takes the last Len(mc_suffix) characters. For
            ' "a_mychecksums.txt" (17 characters) that is position 2 onward. The result is -1
            ' (True) on a match and 0 otherwise.
            If Mid(ff, Len(ff) - Len(mc_suffix) + 1, Len(mc_suffix)) = mc_suffix Then 'this is an suffix match test with file length check
                is_mcs_gen_file = -1 'this is my initiated local file web lookup mcs output - may need to move to base04
            End If
        End If
    End Function

#End Region


#Region " the data grid view "

    Private Sub CalculateNewFolderNameFromIdOfCurrentRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculateNewFolderNameFromIdOfCurrentRowToolStripMenuItem.Click
        calc_new_foldername(-2) 'enum use ovr=-2 no replacement - only messages
    End Sub

    Private Sub CalculateNewFolderNameFromIdOfCurrentRowReplaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculateNewFolderNameFromIdOfCurrentRowReplaceToolStripMenuItem.Click
        calc_new_foldername(-1) 'enum def ovr = -1
    End Sub

    Public Sub calc_new_foldername(ByVal ovr As Integer)
        Dim idx As Integer          'the index or key of the current row
        Dim old_id_num, old_xref As Long      'the old id of the current record here
        Dim folder_name As String
        Dim folder_id_str As String           'the new id layer8 based on the id of the current row in the data grid view control - if change cell value to this if needed causes it to save as a record in a row array
        Dim new_folder_str As String
        old_xref = 0
        old_id_num = 0
        Try
            idx = DataGridView3.CurrentRow.Index() 'for row with focus
            ' Val gives 0 for a blank or non-numeric cell, so those rows stop here as well as a
            ' real id of 0.
            If Val(DataGridView3.CurrentRow.Cells(4).Value) = 0 Then
                MsgBox("the current row does not have an id which is required to calculate a new foldername from here")
                Exit Sub
            End If
            ' This is an exact text match on the reason in column 6. Any other wording or casing
            ' is rejected.
            If DataGridView3.CurrentRow.Cells(6).Value <> "folder has different id" Then
                MsgBox("the current row reason must be (folder has different id) to calculate a new foldername from here")
                Exit Sub
            End If
            folder_name = DataGridView3.Rows(idx).Cells(2).Value
            folder_id_str = DataGridView3.CurrentRow.Cells(4).Value
            Dim folder_xref_num As String = DataGridView3.CurrentRow.Cells(5).Value
            new_folder_str = examine_folder(folder_name, old_id_num, old_xref, folder_id_str, folder_xref_num, ovr)
            ' Only when examine_folder reports a positive id whose id and xref both equal this
            ' row's values is the proposal dropped. The row is left blank and unticked instead.
            If old_id_num > 0 And old_id_num = Val(folder_id_str) And old_xref = Val(folder_xref_num) Then
                DataGridView3.Rows(idx).Cells(3).Value = ""  '"this folder has an id with this id and xref"
                DataGridView3.Rows(idx).Cells(0).Value = False
                MsgBox("folder has this id already")
                Exit Sub
            End If
            ' Ticking column 0 marks the row for the proposed name now held in column 3.
            DataGridView3.Rows(idx).Cells(3).Value = new_folder_str
            DataGridView3.Rows(idx).Cells(0).Value = True
        Catch ex As Exception
            MsgBox("error processing calculate new folder name from id of current row - aborted with error message:" & vbCrLf & ex.Message)
        End Try
    End Sub
    Public Sub dump_to_flat_file()
        Dim flat_file_name As String        'where the dump is to be saved to flat ascii file
        Dim idx As Integer          'index to loop ops
        Dim outstr As String = ""   'what to write into the flat tile in tsv (Tab delimited) format to import into spreadsheets
        Dim objWriter As StreamWriter           'write to the file
        Dim lb_checksum_tableAdapter As checksum_lookup_DataDataSetTableAdapters.lb_checksum1TableAdapter
        Dim lb_checksum_table As DataTable

        Try
            flat_file_name = work_folder & "\Checksum_Lookup_lb_flat_file.txt"
            objWriter = System.IO.File.CreateText(flat_file_name)      'this replaces existing file of this name
            lb_checksum_tableAdapter = New checksum_lookup_DataDataSetTableAdapters.lb_checksum1TableAdapter
            lb_checksum_table = lb_checksum_tableAdapter.GetData
            For idx = 0 To lb_checksum_table.Rows.Count - 1
                ' Only the first five columns are written, one record per line with tabs between
                ' them and no header row.
                outstr = lb_checksum_table.Rows(idx).Item(0).ToString & vbTab & lb_checksum_table.Rows(idx).Item(1).ToString _
                & vbTab & lb_checksum_table.Rows(idx).Item(2).ToString & vbTab & lb_checksum_table.Rows(idx).Item(3).ToString & vbTab & lb_checksum_table.Rows(idx).Item(4).ToString
                objWriter.WriteLine(outstr)
            Next
            objWriter.Close()
        Catch ex As Exception
            If objWriter IsNot Nothing Then objWriter.Close()
            MsgBox("error in batch load for dump to flat file: " & ex.Message)
        End Try
    End Sub

    Private Sub del_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles del_Button.Click
        Dim del_id As String = ""
        Dim DeleteLB_TableAdapter As checksum_lookup_DataDataSetTableAdapters.lb_checksum1TableAdapter
        Dim del_xref As String = ""
        DeleteLB_TableAdapter = New checksum_lookup_DataDataSetTableAdapters.lb_checksum1TableAdapter
        If MsgBox("confirm delete LB/xref", vbOKCancel) = MsgBoxResult.Cancel Then Exit Sub
        ' A blank xref is taken as 0 and written back into the box. A blank id is not, and CInt
        ' will then fail and show the delete error.
        If Me.del_xref.Text = "" Then Me.del_xref.Text = "0"
        del_id = Me.del_id.Text
        del_xref = Me.del_xref.Text
        Try
            ' The id must fit an Integer and the xref a Short (-32768 to 32767). Values outside
            ' those ranges or non-numeric text raise an error that is reported here and nothing is
            ' deleted.
            DeleteLB_TableAdapter.DeleteIdQuery(CInt(del_id), CShort(del_xref))
        Catch ex As Exception
            MsgBox("error in delete: " & ex.Message)
        End Try
    End Sub

#End Region

End Class
