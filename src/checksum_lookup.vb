Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class checksum_lookup
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents JumpToDetailForFolderGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lookup_all_etree_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents lookup_all_etree As System.Windows.Forms.Button
    Friend WithEvents lookup_all_etree_ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lookup_all_etree_cancel As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DisplayWebPageForIdInBrowserToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowInNotepadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalculateNewFilenameToRenameToFromThisRowsIdToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JumpToRenameFoldersTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents save_pos_siz As System.Windows.Forms.CheckBox
    Friend WithEvents FilterListboxTomychecksumstxtOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalculateNewFolderNameFromIdOfCurrentRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalculateNewFolderNameFromIdOfCurrentRowReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents del_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents del_Button As System.Windows.Forms.Button
    Friend WithEvents del_xref As System.Windows.Forms.TextBox
    Friend WithEvents del_id As System.Windows.Forms.TextBox

    '##
    '## VARIABLES
    '##

    Const file_root As String = "Checksum_Lookup" 'allows checksum_lookup to run from 1 folder (for debugging) along with gd_checksum, checksum, and various zip/keepass/phone backup portable programs like 7zip, etc
    Public Const mc_suffix As String = "_mychecksums.txt" 'allow GDC checksum files to have a prefix to the name
    ''' <summary>
    ''' Starts empty until a working folder is chosen.
    ''' </summary>
    Dim work_folder As String = ""
    ''' <summary>
    ''' These are bare file names for SQL Server Compact databases, with no folder part.
    ''' </summary>
    Dim db_lb As String = "checksum_lookup_lb_compact.sdf" 'lb db
    Dim db_gd As String = "checksum_lookup_gd_compact.sdf" 'gd_checksum db
    Const caption_prefix As String = "Checksum Lookup - "
    ''' <summary>
    ''' The show id is appended straight after "shnid=", so this value must keep ending with that
    ''' query key.
    ''' </summary>
    Public etree_shn_page = "http://db.etreedb.org/shninfo_detail.php?shnid=" 'link to appropriate part of etreedb.org website

    'get_disk
    Dim max_fn As Integer = 0 'length of longest filename

    ''' <summary>
    ''' Declared Long, unlike the Integer counters, so large checksum totals do not overflow.
    ''' </summary>
    Dim cs_cnt As Long
    Dim err_cnt As Integer = 0

    'debugging variables
    Dim in_debug_mode = 0   'show various extra debugging messages
    Dim in_update_mode = 0  'skip opening files if set to 1

    ''' <summary>
    ''' 0 means off. Lines are only kept out of the written file while this is set.
    ''' </summary>
    Dim delete_mode As Integer = 0  'flag to allow marking txt lines for deletion and not writing out during update/save/exit

    'resizing
    Dim form_width As Integer
    Dim form_height As Integer
    Dim grid_width As Integer
    Dim grid_height As Integer
    Dim first_time_resize As Integer = -1
    Dim listbox2_width As Integer
    Dim grid3_width As Integer
    Dim grid3_height As Integer

    'save'ed sizes
    Dim lb2_size_x As Integer
    Dim lb2_size_y As Integer
    Dim lb2_pos_x As Integer
    Dim lb2_pos_y As Integer

    'cmd line
    Public cmdline_batch As Integer = 0
    Public cmdline_repair As Integer = 0
    Public cmdline_verify As Integer = 0
    Public cmdline_compact As Integer = 0
    Public cmdline_test As Integer = 0

    'shn file counters
    Dim cnt_s_given As Integer = 0
    Dim cnt_s_matched As Integer = 0
    Dim cnt_s_xref As Integer = 0
    Dim cnt_s_missing As Integer = 0
    Dim cnt_s_dup As Integer = 0
    Dim cnt_s_unmatched As Integer = 0

    'mp3 file counters
    Dim cnt_m_given As Integer = 0
    Dim cnt_m_matched As Integer = 0
    Dim cnt_m_xref As Integer = 0
    Dim cnt_m_missing As Integer = 0
    Dim cnt_m_dup As Integer = 0
    Dim cnt_m_unmatched As Integer = 0

    'lookup_all_etree counters
    Dim etree_all_msg_cnt As String = ""
    Dim etree_all_msg_all As String = ""
    Dim etree_all_msg_multiple As String = ""
    Dim etree_all_multiple As Integer = 0       'if any have a multiple results then set to 1

    Dim etree_all_cnt As Integer = 0        'etree_all_cnt = etree_all_cnt_read_only + etree_all_cnt_found + etree_all_cnt_chg +  etree_all_cnt_already +  etree_all_cnt_multiple +  etree_all_cnt_none
    Dim etree_all_cnt_read_only As Integer = 0 'couldn't update gc_checksum_id/md5_id value until gc_checksum_Update_button was pushed
    Dim etree_all_cnt_found As Integer = 0 'found new id, updated gc_checksum_id/gc_checksum_md5_id value find_y/n = 1 so could be verified
    Dim etree_all_cnt_chg As Integer = 0 'found new id, updated old gc_checksum_id/gc_checksum_md5_id value and set find_y/n = 1 so could be verified
    Dim etree_all_cnt_already As Integer = 0 'already had the correct matching id
    Dim etree_all_cnt_multiple As Integer = 0 'multipe etree id's were found, so didn't do anything
    Dim etree_all_cnt_none As Integer = 0 'no etree id found
    ''' <summary>
    ''' With the total above, etree_all_cnt = etree_all_cnt_tried + etree_all_cnt_read_only +
    ''' etree_all_cnt_already. For example, 10 total with 2 read only and 3 already matched leaves 5
    ''' tried.
    ''' </summary>
    Dim etree_all_cnt_tried As Integer = 0 'etree_all_cnt_tried = etree_all_cnt_found + etree_all_cnt_chg + etree_all_cnt_multiple + etree_all_cnt_none i.e. how many lookups tried (and succeeded) (and didn't hit browser timeout)
    ''' <summary>
    ''' Running position through the rows during a lookup-all pass. It is a field rather than a
    ''' local so it keeps its value between steps.
    ''' </summary>
    Dim etree_all_i As Integer = 0

    '##
    '## update gc_checksum file variables
    '##

    Public ignore_position_mode As Long = 0 'ignore position changes, like adjusting gutter sizes or maximizing/unmaximizing screen

    '##
    '## lb variables
    '##

    'be careful of below: if more than 1000 DBs ever get created want to update db to decrement the order by 1000
    'really should use linked tables, but this was just easier :-).
    Dim last_db As String = "" 'last database viewed
    ''' <summary>
    ''' All lb_ arrays take their bound from this value at construction.
    ''' </summary>
    Dim max_lb_tbl As Integer = 1000 'max number of database tables allowed
    ''' <summary>
    ''' VB sizes arrays by upper bound, so max_lb_tbl = 1000 gives 1001 slots, indexes 0 through
    ''' 1000. The size is fixed when the form is constructed, so changing max_lb_tbl later does not
    ''' resize this or the parallel arrays below.
    ''' </summary>
    Dim lb_tbl(max_lb_tbl) As Long 'matches lb_file, value = 0 is empty 'id num from added_db (row id in added_db)
    'need a cross-reference listing, otherwise ga updates everything as root only, which is wrong
    Dim lb_xref_tbl(max_lb_tbl) As Long 'lb_xref_tbl(), etc = list of all positions pointing to root item
    Dim lb_type_m(max_lb_tbl) As Integer 'type: m = is root 1 = chosen (if two match that do not have same root then trouble)
    Dim lb_type_s(max_lb_tbl) As Integer 's = search found 1 = root item (operates like chosen)
    Dim lb_missing_ffp(max_lb_tbl) As Long 'count of files that do not match
    Dim lb_matched_ffp(max_lb_tbl) As Long 'match counters (by shnid id)
    Dim lb_unmatched_ffp(max_lb_tbl) As Long
    Dim lb_missing_md5(max_lb_tbl) As Long
    Dim lb_matched_md5(max_lb_tbl) As Long
    Dim lb_unmatched_md5(max_lb_tbl) As Long
    Dim lb_msg(max_lb_tbl) As String
    Dim lb_root(max_lb_tbl) As Long 'root shnid i.e. used so all xref == 1 have same found/unfound items
    ''' <summary>
    ''' -1 means no grid row is selected yet, so the first valid index is 0.
    ''' </summary>
    Dim last_lb_tbl As Integer = -1 'set to grid row value (reset to -1 when refresh_grid called so new added db will be the only one at 0)

    '##
    '## other stuff
    '##

    Dim history_file = My.Settings.history_file

    ''' <summary>
    ''' Field initializers, including the lb_ arrays, run before this body. They cannot refer to
    ''' controls, because InitializeComponent has not created them yet.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' components stays Nothing when the designer added no component needing it. When
            ' disposing is False this is the finalizer path, and managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
