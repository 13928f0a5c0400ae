Partial Class checksum_lookup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(checksum_lookup))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.clear_all = New System.Windows.Forms.Button()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExpandSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearSelectedItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetAllSubFoldersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterListboxTomychecksumstxtOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowInNotepadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwitchDatabasesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lookup_from_files = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DisplayWebPageForIdInBrowserToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculateNewFilenameToRenameToFromThisRowsIdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JumpToRenameFoldersTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lookup_from_clipboard = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lookup_all_etree_GroupBox = New System.Windows.Forms.GroupBox()
        Me.lookup_all_etree_cancel = New System.Windows.Forms.Button()
        Me.lookup_all_etree_ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.lookup_all_etree = New System.Windows.Forms.Button()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.Column15 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DisplayWebPageForIDInBrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JumpToDetailForFolderGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LookupChecksumAtEtreeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculateNewFolderNameFromIdOfCurrentRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculateNewFolderNameFromIdOfCurrentRowReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.rename_folders = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.save_pos_siz = New System.Windows.Forms.CheckBox()
        Me.show_last_id = New System.Windows.Forms.Button()
        Me.last_id = New System.Windows.Forms.Label()
        Me.version_label = New System.Windows.Forms.Label()
        Me.Help_File = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ovr_suffix = New System.Windows.Forms.TextBox()
        Me.ovr_format = New System.Windows.Forms.TextBox()
        Me.ovr_prefix = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.select_db_gd = New System.Windows.Forms.RadioButton()
        Me.select_db_lb = New System.Windows.Forms.RadioButton()
        Me.reloadfromfile = New System.Windows.Forms.Button()
        Me.savetofile = New System.Windows.Forms.Button()
        Me.cancelsettings = New System.Windows.Forms.Button()
        Me.savesettings = New System.Windows.Forms.Button()
        Me.browse_getfilestart = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.getfilestart = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.del_GroupBox = New System.Windows.Forms.GroupBox()
        Me.del_id = New System.Windows.Forms.TextBox()
        Me.del_xref = New System.Windows.Forms.TextBox()
        Me.del_Button = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.lookup_all_etree_GroupBox.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.del_GroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1173, 443)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.clear_all)
        Me.TabPage1.Controls.Add(Me.ListBox2)
        Me.TabPage1.Controls.Add(Me.lookup_from_files)
        Me.TabPage1.Controls.Add(Me.DataGridView2)
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Controls.Add(Me.lookup_from_clipboard)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1165, 414)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Lookup"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'clear_all
        '
        Me.clear_all.Location = New System.Drawing.Point(403, 57)
        Me.clear_all.Margin = New System.Windows.Forms.Padding(4)
        Me.clear_all.Name = "clear_all"
        Me.clear_all.Size = New System.Drawing.Size(76, 30)
        Me.clear_all.TabIndex = 2
        Me.clear_all.Text = "Clear &All"
        Me.clear_all.UseVisualStyleBackColor = True
        '
        'ListBox2
        '
        Me.ListBox2.AllowDrop = True
        Me.ListBox2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.HorizontalScrollbar = True
        Me.ListBox2.ItemHeight = 16
        Me.ListBox2.Location = New System.Drawing.Point(487, 7)
        Me.ListBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox2.Size = New System.Drawing.Size(664, 84)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 3
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExpandSizeToolStripMenuItem, Me.RestoreSizeToolStripMenuItem, Me.ClearAllToolStripMenuItem, Me.ClearSelectedItemsToolStripMenuItem, Me.GetFileToolStripMenuItem, Me.GetFolderToolStripMenuItem, Me.GetAllSubFoldersToolStripMenuItem, Me.FilterListboxTomychecksumstxtOnlyToolStripMenuItem, Me.ShowInNotepadToolStripMenuItem, Me.SwitchDatabasesToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(327, 224)
        '
        'ExpandSizeToolStripMenuItem
        '
        Me.ExpandSizeToolStripMenuItem.Name = "ExpandSizeToolStripMenuItem"
        Me.ExpandSizeToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.ExpandSizeToolStripMenuItem.Text = "expand listbox size"
        '
        'RestoreSizeToolStripMenuItem
        '
        Me.RestoreSizeToolStripMenuItem.Enabled = False
        Me.RestoreSizeToolStripMenuItem.Name = "RestoreSizeToolStripMenuItem"
        Me.RestoreSizeToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.RestoreSizeToolStripMenuItem.Text = "restore listbox size"
        '
        'ClearAllToolStripMenuItem
        '
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.ClearAllToolStripMenuItem.Text = "clear all items"
        '
        'ClearSelectedItemsToolStripMenuItem
        '
        Me.ClearSelectedItemsToolStripMenuItem.Name = "ClearSelectedItemsToolStripMenuItem"
        Me.ClearSelectedItemsToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.ClearSelectedItemsToolStripMenuItem.Text = "clear selected items"
        '
        'GetFileToolStripMenuItem
        '
        Me.GetFileToolStripMenuItem.Name = "GetFileToolStripMenuItem"
        Me.GetFileToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.GetFileToolStripMenuItem.Text = "get file"
        '
        'GetFolderToolStripMenuItem
        '
        Me.GetFolderToolStripMenuItem.Name = "GetFolderToolStripMenuItem"
        Me.GetFolderToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.GetFolderToolStripMenuItem.Text = "get folder"
        '
        'GetAllSubFoldersToolStripMenuItem
        '
        Me.GetAllSubFoldersToolStripMenuItem.Name = "GetAllSubFoldersToolStripMenuItem"
        Me.GetAllSubFoldersToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.GetAllSubFoldersToolStripMenuItem.Text = "get all sub folders"
        '
        'FilterListboxTomychecksumstxtOnlyToolStripMenuItem
        '
        Me.FilterListboxTomychecksumstxtOnlyToolStripMenuItem.CheckOnClick = True
        Me.FilterListboxTomychecksumstxtOnlyToolStripMenuItem.Name = "FilterListboxTomychecksumstxtOnlyToolStripMenuItem"
        Me.FilterListboxTomychecksumstxtOnlyToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.FilterListboxTomychecksumstxtOnlyToolStripMenuItem.Text = "filter listbox to _mychecksums.txt only"
        '
        'ShowInNotepadToolStripMenuItem
        '
        Me.ShowInNotepadToolStripMenuItem.Name = "ShowInNotepadToolStripMenuItem"
        Me.ShowInNotepadToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.ShowInNotepadToolStripMenuItem.Text = "show in notepad"
        '
        'SwitchDatabasesToolStripMenuItem
        '
        Me.SwitchDatabasesToolStripMenuItem.Name = "SwitchDatabasesToolStripMenuItem"
        Me.SwitchDatabasesToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.SwitchDatabasesToolStripMenuItem.Text = "switch databases"
        '
        'lookup_from_files
        '
        Me.lookup_from_files.Location = New System.Drawing.Point(403, 6)
        Me.lookup_from_files.Margin = New System.Windows.Forms.Padding(4)
        Me.lookup_from_files.Name = "lookup_from_files"
        Me.lookup_from_files.Size = New System.Drawing.Size(76, 43)
        Me.lookup_from_files.TabIndex = 1
        Me.lookup_from_files.Text = "Lookup &Listbox"
        Me.lookup_from_files.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13})
        Me.DataGridView2.Location = New System.Drawing.Point(93, 7)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(301, 79)
        Me.DataGridView2.TabIndex = 4
        Me.DataGridView2.TabStop = False
        '
        'Column9
        '
        Me.Column9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column9.HeaderText = "type"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 41
        '
        'Column10
        '
        Me.Column10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column10.HeaderText = "given  "
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 56
        '
        'Column11
        '
        Me.Column11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column11.HeaderText = "matched"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 68
        '
        'Column12
        '
        Me.Column12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column12.HeaderText = "xref   "
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Width = 49
        '
        'Column13
        '
        Me.Column13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column13.HeaderText = "missing "
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.Width = 65
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip3
        Me.DataGridView1.Location = New System.Drawing.Point(8, 94)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(1145, 310)
        Me.DataGridView1.TabIndex = 4
        '
        'Column1
        '
        Me.Column1.HeaderText = "checksum"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 81
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column2.HeaderText = "filename"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 86
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column3.HeaderText = "type"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "checksum"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 81
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column5.HeaderText = "filename"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 86
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column6.HeaderText = "type"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 60
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column7.HeaderText = "ID"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 46
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column8.HeaderText = "Xref"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 59
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisplayWebPageForIdInBrowserToolStripMenuItem1, Me.CalculateNewFilenameToRenameToFromThisRowsIdToolStripMenuItem, Me.JumpToRenameFoldersTabToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(394, 70)
        '
        'DisplayWebPageForIdInBrowserToolStripMenuItem1
        '
        Me.DisplayWebPageForIdInBrowserToolStripMenuItem1.Name = "DisplayWebPageForIdInBrowserToolStripMenuItem1"
        Me.DisplayWebPageForIdInBrowserToolStripMenuItem1.Size = New System.Drawing.Size(393, 22)
        Me.DisplayWebPageForIdInBrowserToolStripMenuItem1.Text = "display web page for id in browser"
        '
        'CalculateNewFilenameToRenameToFromThisRowsIdToolStripMenuItem
        '
        Me.CalculateNewFilenameToRenameToFromThisRowsIdToolStripMenuItem.Name = "CalculateNewFilenameToRenameToFromThisRowsIdToolStripMenuItem"
        Me.CalculateNewFilenameToRenameToFromThisRowsIdToolStripMenuItem.Size = New System.Drawing.Size(393, 22)
        Me.CalculateNewFilenameToRenameToFromThisRowsIdToolStripMenuItem.Text = "calculate new folder name from id of current row"
        '
        'JumpToRenameFoldersTabToolStripMenuItem
        '
        Me.JumpToRenameFoldersTabToolStripMenuItem.Name = "JumpToRenameFoldersTabToolStripMenuItem"
        Me.JumpToRenameFoldersTabToolStripMenuItem.Size = New System.Drawing.Size(393, 22)
        Me.JumpToRenameFoldersTabToolStripMenuItem.Text = "jump to rename folders tab"
        '
        'lookup_from_clipboard
        '
        Me.lookup_from_clipboard.Location = New System.Drawing.Point(8, 10)
        Me.lookup_from_clipboard.Margin = New System.Windows.Forms.Padding(4)
        Me.lookup_from_clipboard.Name = "lookup_from_clipboard"
        Me.lookup_from_clipboard.Size = New System.Drawing.Size(81, 76)
        Me.lookup_from_clipboard.TabIndex = 0
        Me.lookup_from_clipboard.Text = "Lookup From &Clipboard"
        Me.lookup_from_clipboard.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lookup_all_etree_GroupBox)
        Me.TabPage3.Controls.Add(Me.DataGridView3)
        Me.TabPage3.Controls.Add(Me.rename_folders)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Size = New System.Drawing.Size(1165, 414)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Rename Folders"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lookup_all_etree_GroupBox
        '
        Me.lookup_all_etree_GroupBox.Controls.Add(Me.lookup_all_etree_cancel)
        Me.lookup_all_etree_GroupBox.Controls.Add(Me.lookup_all_etree_ProgressBar)
        Me.lookup_all_etree_GroupBox.Controls.Add(Me.lookup_all_etree)
        Me.lookup_all_etree_GroupBox.Location = New System.Drawing.Point(204, 0)
        Me.lookup_all_etree_GroupBox.Margin = New System.Windows.Forms.Padding(4)
        Me.lookup_all_etree_GroupBox.Name = "lookup_all_etree_GroupBox"
        Me.lookup_all_etree_GroupBox.Padding = New System.Windows.Forms.Padding(4)
        Me.lookup_all_etree_GroupBox.Size = New System.Drawing.Size(636, 41)
        Me.lookup_all_etree_GroupBox.TabIndex = 3
        Me.lookup_all_etree_GroupBox.TabStop = False
        '
        'lookup_all_etree_cancel
        '
        Me.lookup_all_etree_cancel.Location = New System.Drawing.Point(531, 7)
        Me.lookup_all_etree_cancel.Margin = New System.Windows.Forms.Padding(4)
        Me.lookup_all_etree_cancel.Name = "lookup_all_etree_cancel"
        Me.lookup_all_etree_cancel.Size = New System.Drawing.Size(97, 30)
        Me.lookup_all_etree_cancel.TabIndex = 4
        Me.lookup_all_etree_cancel.Text = "Cancel"
        Me.lookup_all_etree_cancel.UseVisualStyleBackColor = True
        '
        'lookup_all_etree_ProgressBar
        '
        Me.lookup_all_etree_ProgressBar.Location = New System.Drawing.Point(257, 11)
        Me.lookup_all_etree_ProgressBar.Margin = New System.Windows.Forms.Padding(4)
        Me.lookup_all_etree_ProgressBar.Name = "lookup_all_etree_ProgressBar"
        Me.lookup_all_etree_ProgressBar.Size = New System.Drawing.Size(265, 22)
        Me.lookup_all_etree_ProgressBar.TabIndex = 3
        '
        'lookup_all_etree
        '
        Me.lookup_all_etree.Location = New System.Drawing.Point(8, 7)
        Me.lookup_all_etree.Margin = New System.Windows.Forms.Padding(4)
        Me.lookup_all_etree.Name = "lookup_all_etree"
        Me.lookup_all_etree.Size = New System.Drawing.Size(241, 30)
        Me.lookup_all_etree.TabIndex = 2
        Me.lookup_all_etree.Text = "Lookup All ""no id found"" at etree"
        Me.lookup_all_etree.UseVisualStyleBackColor = True
        '
        'DataGridView3
        '
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column15, Me.Column24, Me.Column14, Me.Column16, Me.Column17, Me.Column18, Me.Column19, Me.Column20, Me.Column21, Me.Column22, Me.Column23})
        Me.DataGridView3.ContextMenuStrip = Me.ContextMenuStrip2
        Me.DataGridView3.Location = New System.Drawing.Point(4, 44)
        Me.DataGridView3.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.RowTemplate.Height = 24
        Me.DataGridView3.Size = New System.Drawing.Size(1155, 367)
        Me.DataGridView3.TabIndex = 2
        '
        'Column15
        '
        Me.Column15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column15.HeaderText = "Select"
        Me.Column15.Name = "Column15"
        Me.Column15.Width = 53
        '
        'Column24
        '
        Me.Column24.HeaderText = "Full Folder Name"
        Me.Column24.Name = "Column24"
        Me.Column24.Visible = False
        '
        'Column14
        '
        Me.Column14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column14.HeaderText = "Folder Name"
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 114
        '
        'Column16
        '
        Me.Column16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column16.HeaderText = "Rename To"
        Me.Column16.Name = "Column16"
        Me.Column16.Width = 107
        '
        'Column17
        '
        Me.Column17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column17.HeaderText = "ID"
        Me.Column17.Name = "Column17"
        Me.Column17.Width = 46
        '
        'Column18
        '
        Me.Column18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column18.HeaderText = "Xref"
        Me.Column18.Name = "Column18"
        Me.Column18.Width = 59
        '
        'Column19
        '
        Me.Column19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column19.HeaderText = "Reason"
        Me.Column19.Name = "Column19"
        Me.Column19.Width = 82
        '
        'Column20
        '
        Me.Column20.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column20.HeaderText = "given"
        Me.Column20.Name = "Column20"
        Me.Column20.Width = 67
        '
        'Column21
        '
        Me.Column21.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column21.HeaderText = "matched"
        Me.Column21.Name = "Column21"
        Me.Column21.Width = 87
        '
        'Column22
        '
        Me.Column22.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column22.HeaderText = "xref"
        Me.Column22.Name = "Column22"
        Me.Column22.Width = 56
        '
        'Column23
        '
        Me.Column23.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column23.HeaderText = "missing"
        Me.Column23.Name = "Column23"
        Me.Column23.Width = 80
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisplayWebPageForIDInBrowserToolStripMenuItem, Me.JumpToDetailForFolderGroupToolStripMenuItem, Me.LookupChecksumAtEtreeToolStripMenuItem, Me.CalculateNewFolderNameFromIdOfCurrentRowToolStripMenuItem, Me.CalculateNewFolderNameFromIdOfCurrentRowReplaceToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(457, 114)
        '
        'DisplayWebPageForIDInBrowserToolStripMenuItem
        '
        Me.DisplayWebPageForIDInBrowserToolStripMenuItem.Name = "DisplayWebPageForIDInBrowserToolStripMenuItem"
        Me.DisplayWebPageForIDInBrowserToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.DisplayWebPageForIDInBrowserToolStripMenuItem.Text = "display web page for id in browser"
        '
        'JumpToDetailForFolderGroupToolStripMenuItem
        '
        Me.JumpToDetailForFolderGroupToolStripMenuItem.Name = "JumpToDetailForFolderGroupToolStripMenuItem"
        Me.JumpToDetailForFolderGroupToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.JumpToDetailForFolderGroupToolStripMenuItem.Text = "jump to detail for folder group"
        '
        'LookupChecksumAtEtreeToolStripMenuItem
        '
        Me.LookupChecksumAtEtreeToolStripMenuItem.Name = "LookupChecksumAtEtreeToolStripMenuItem"
        Me.LookupChecksumAtEtreeToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.LookupChecksumAtEtreeToolStripMenuItem.Text = "lookup last checksum at etree "
        '
        'CalculateNewFolderNameFromIdOfCurrentRowToolStripMenuItem
        '
        Me.CalculateNewFolderNameFromIdOfCurrentRowToolStripMenuItem.Name = "CalculateNewFolderNameFromIdOfCurrentRowToolStripMenuItem"
        Me.CalculateNewFolderNameFromIdOfCurrentRowToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.CalculateNewFolderNameFromIdOfCurrentRowToolStripMenuItem.Text = "calculate new folder name from id of current row - append"
        '
        'CalculateNewFolderNameFromIdOfCurrentRowReplaceToolStripMenuItem
        '
        Me.CalculateNewFolderNameFromIdOfCurrentRowReplaceToolStripMenuItem.Name = "CalculateNewFolderNameFromIdOfCurrentRowReplaceToolStripMenuItem"
        Me.CalculateNewFolderNameFromIdOfCurrentRowReplaceToolStripMenuItem.Size = New System.Drawing.Size(456, 22)
        Me.CalculateNewFolderNameFromIdOfCurrentRowReplaceToolStripMenuItem.Text = "calculate new folder name from id of current row - replace"
        '
        'rename_folders
        '
        Me.rename_folders.Location = New System.Drawing.Point(11, 7)
        Me.rename_folders.Margin = New System.Windows.Forms.Padding(4)
        Me.rename_folders.Name = "rename_folders"
        Me.rename_folders.Size = New System.Drawing.Size(132, 30)
        Me.rename_folders.TabIndex = 1
        Me.rename_folders.Text = "Rename Folders"
        Me.rename_folders.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.del_GroupBox)
        Me.TabPage2.Controls.Add(Me.save_pos_siz)
        Me.TabPage2.Controls.Add(Me.show_last_id)
        Me.TabPage2.Controls.Add(Me.last_id)
        Me.TabPage2.Controls.Add(Me.version_label)
        Me.TabPage2.Controls.Add(Me.Help_File)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.reloadfromfile)
        Me.TabPage2.Controls.Add(Me.savetofile)
        Me.TabPage2.Controls.Add(Me.cancelsettings)
        Me.TabPage2.Controls.Add(Me.savesettings)
        Me.TabPage2.Controls.Add(Me.browse_getfilestart)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.getfilestart)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1165, 414)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Setup"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'save_pos_siz
        '
        Me.save_pos_siz.AutoSize = True
        Me.save_pos_siz.Location = New System.Drawing.Point(19, 328)
        Me.save_pos_siz.Name = "save_pos_siz"
        Me.save_pos_siz.Size = New System.Drawing.Size(469, 21)
        Me.save_pos_siz.TabIndex = 38
        Me.save_pos_siz.Text = "Save forms positions and sizes when saving (this setting is not saved)"
        Me.save_pos_siz.UseVisualStyleBackColor = True
        '
        'show_last_id
        '
        Me.show_last_id.Location = New System.Drawing.Point(588, 95)
        Me.show_last_id.Margin = New System.Windows.Forms.Padding(4)
        Me.show_last_id.Name = "show_last_id"
        Me.show_last_id.Size = New System.Drawing.Size(120, 23)
        Me.show_last_id.TabIndex = 37
        Me.show_last_id.Text = "Show Last Id"
        Me.show_last_id.UseVisualStyleBackColor = True
        '
        'last_id
        '
        Me.last_id.AutoSize = True
        Me.last_id.Location = New System.Drawing.Point(592, 133)
        Me.last_id.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.last_id.Name = "last_id"
        Me.last_id.Size = New System.Drawing.Size(0, 17)
        Me.last_id.TabIndex = 36
        '
        'version_label
        '
        Me.version_label.AutoSize = True
        Me.version_label.Location = New System.Drawing.Point(591, 64)
        Me.version_label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.version_label.Name = "version_label"
        Me.version_label.Size = New System.Drawing.Size(88, 17)
        Me.version_label.TabIndex = 35
        Me.version_label.Text = "Version 1.08"
        '
        'Help_File
        '
        Me.Help_File.Location = New System.Drawing.Point(588, 15)
        Me.Help_File.Margin = New System.Windows.Forms.Padding(4)
        Me.Help_File.Name = "Help_File"
        Me.Help_File.Size = New System.Drawing.Size(120, 39)
        Me.Help_File.TabIndex = 1
        Me.Help_File.Text = "&Help File"
        Me.Help_File.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Enabled = False
        Me.GroupBox3.Location = New System.Drawing.Point(588, 210)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(484, 178)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        Me.GroupBox3.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(8, 97)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(145, 46)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "LoadAll gd etree from  etree_data"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(192, 31)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(145, 46)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Load compact sql from sql"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 31)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(145, 46)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "LoadAll lbdir from files-test-1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ovr_suffix)
        Me.GroupBox2.Controls.Add(Me.ovr_format)
        Me.GroupBox2.Controls.Add(Me.ovr_prefix)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 144)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(469, 118)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Override Default Destination on Grid DoubleClick for LosslessBob ID"
        '
        'ovr_suffix
        '
        Me.ovr_suffix.Location = New System.Drawing.Point(124, 79)
        Me.ovr_suffix.Margin = New System.Windows.Forms.Padding(4)
        Me.ovr_suffix.Name = "ovr_suffix"
        Me.ovr_suffix.Size = New System.Drawing.Size(324, 22)
        Me.ovr_suffix.TabIndex = 8
        '
        'ovr_format
        '
        Me.ovr_format.Location = New System.Drawing.Point(124, 52)
        Me.ovr_format.Margin = New System.Windows.Forms.Padding(4)
        Me.ovr_format.Name = "ovr_format"
        Me.ovr_format.Size = New System.Drawing.Size(324, 22)
        Me.ovr_format.TabIndex = 7
        '
        'ovr_prefix
        '
        Me.ovr_prefix.Location = New System.Drawing.Point(124, 26)
        Me.ovr_prefix.Margin = New System.Windows.Forms.Padding(4)
        Me.ovr_prefix.Name = "ovr_prefix"
        Me.ovr_prefix.Size = New System.Drawing.Size(324, 22)
        Me.ovr_prefix.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 79)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Suffix"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 52)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 17)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "ID Format (#,0)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 27)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Prefix"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.select_db_gd)
        Me.GroupBox1.Controls.Add(Me.select_db_lb)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 75)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(376, 62)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Database"
        '
        'select_db_gd
        '
        Me.select_db_gd.AutoSize = True
        Me.select_db_gd.Location = New System.Drawing.Point(143, 22)
        Me.select_db_gd.Margin = New System.Windows.Forms.Padding(4)
        Me.select_db_gd.Name = "select_db_gd"
        Me.select_db_gd.Size = New System.Drawing.Size(82, 21)
        Me.select_db_gd.TabIndex = 4
        Me.select_db_gd.TabStop = True
        Me.select_db_gd.Text = "&gd etree"
        Me.select_db_gd.UseVisualStyleBackColor = True
        '
        'select_db_lb
        '
        Me.select_db_lb.AutoSize = True
        Me.select_db_lb.Location = New System.Drawing.Point(8, 23)
        Me.select_db_lb.Margin = New System.Windows.Forms.Padding(4)
        Me.select_db_lb.Name = "select_db_lb"
        Me.select_db_lb.Size = New System.Drawing.Size(109, 21)
        Me.select_db_lb.TabIndex = 3
        Me.select_db_lb.TabStop = True
        Me.select_db_lb.Text = "&LosslessBob"
        Me.select_db_lb.UseVisualStyleBackColor = True
        '
        'reloadfromfile
        '
        Me.reloadfromfile.Location = New System.Drawing.Point(377, 362)
        Me.reloadfromfile.Margin = New System.Windows.Forms.Padding(4)
        Me.reloadfromfile.Name = "reloadfromfile"
        Me.reloadfromfile.Size = New System.Drawing.Size(104, 39)
        Me.reloadfromfile.TabIndex = 12
        Me.reloadfromfile.Text = "Reload File"
        Me.reloadfromfile.UseVisualStyleBackColor = True
        '
        'savetofile
        '
        Me.savetofile.Location = New System.Drawing.Point(271, 362)
        Me.savetofile.Margin = New System.Windows.Forms.Padding(4)
        Me.savetofile.Name = "savetofile"
        Me.savetofile.Size = New System.Drawing.Size(99, 39)
        Me.savetofile.TabIndex = 11
        Me.savetofile.Text = "Save to File"
        Me.savetofile.UseVisualStyleBackColor = True
        '
        'cancelsettings
        '
        Me.cancelsettings.Location = New System.Drawing.Point(143, 362)
        Me.cancelsettings.Margin = New System.Windows.Forms.Padding(4)
        Me.cancelsettings.Name = "cancelsettings"
        Me.cancelsettings.Size = New System.Drawing.Size(120, 39)
        Me.cancelsettings.TabIndex = 10
        Me.cancelsettings.Text = "Cancel Settings"
        Me.cancelsettings.UseVisualStyleBackColor = True
        '
        'savesettings
        '
        Me.savesettings.Location = New System.Drawing.Point(15, 362)
        Me.savesettings.Margin = New System.Windows.Forms.Padding(4)
        Me.savesettings.Name = "savesettings"
        Me.savesettings.Size = New System.Drawing.Size(120, 39)
        Me.savesettings.TabIndex = 9
        Me.savesettings.Text = "Save Settings"
        Me.savesettings.UseVisualStyleBackColor = True
        '
        'browse_getfilestart
        '
        Me.browse_getfilestart.Location = New System.Drawing.Point(416, 23)
        Me.browse_getfilestart.Margin = New System.Windows.Forms.Padding(4)
        Me.browse_getfilestart.Name = "browse_getfilestart"
        Me.browse_getfilestart.Size = New System.Drawing.Size(72, 23)
        Me.browse_getfilestart.TabIndex = 0
        Me.browse_getfilestart.Text = "Browse"
        Me.browse_getfilestart.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(238, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Get Files/Folders for Listbox Start at:"
        '
        'getfilestart
        '
        Me.getfilestart.Cursor = System.Windows.Forms.Cursors.Default
        Me.getfilestart.Location = New System.Drawing.Point(15, 23)
        Me.getfilestart.Margin = New System.Windows.Forms.Padding(4)
        Me.getfilestart.Name = "getfilestart"
        Me.getfilestart.ReadOnly = True
        Me.getfilestart.Size = New System.Drawing.Size(392, 22)
        Me.getfilestart.TabIndex = 7
        Me.getfilestart.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 13000
        '
        'del_GroupBox
        '
        Me.del_GroupBox.Controls.Add(Me.del_Button)
        Me.del_GroupBox.Controls.Add(Me.del_xref)
        Me.del_GroupBox.Controls.Add(Me.del_id)
        Me.del_GroupBox.Enabled = False
        Me.del_GroupBox.Location = New System.Drawing.Point(588, 152)
        Me.del_GroupBox.Name = "del_GroupBox"
        Me.del_GroupBox.Size = New System.Drawing.Size(249, 61)
        Me.del_GroupBox.TabIndex = 39
        Me.del_GroupBox.TabStop = False
        Me.del_GroupBox.Text = "(-delete) LB                   XREF"
        Me.del_GroupBox.Visible = False
        '
        'del_id
        '
        Me.del_id.Location = New System.Drawing.Point(71, 22)
        Me.del_id.Margin = New System.Windows.Forms.Padding(4)
        Me.del_id.Name = "del_id"
        Me.del_id.Size = New System.Drawing.Size(78, 22)
        Me.del_id.TabIndex = 7
        '
        'del_xref
        '
        Me.del_xref.Location = New System.Drawing.Point(157, 22)
        Me.del_xref.Margin = New System.Windows.Forms.Padding(4)
        Me.del_xref.Name = "del_xref"
        Me.del_xref.Size = New System.Drawing.Size(78, 22)
        Me.del_xref.TabIndex = 8
        '
        'del_Button
        '
        Me.del_Button.Location = New System.Drawing.Point(15, 21)
        Me.del_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.del_Button.Name = "del_Button"
        Me.del_Button.Size = New System.Drawing.Size(43, 23)
        Me.del_Button.TabIndex = 9
        Me.del_Button.Text = "Del"
        Me.del_Button.UseVisualStyleBackColor = True
        '
        'checksum_lookup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1173, 443)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "checksum_lookup"
        Me.Text = "Checksum Lookup"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.lookup_all_etree_GroupBox.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.del_GroupBox.ResumeLayout(False)
        Me.del_GroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lookup_from_clipboard As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lookup_from_files As System.Windows.Forms.Button
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExpandSizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreSizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearSelectedItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetAllSubFoldersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents select_db_gd As System.Windows.Forms.RadioButton
    Friend WithEvents select_db_lb As System.Windows.Forms.RadioButton
    Friend WithEvents reloadfromfile As System.Windows.Forms.Button
    Friend WithEvents savetofile As System.Windows.Forms.Button
    Friend WithEvents cancelsettings As System.Windows.Forms.Button
    Friend WithEvents savesettings As System.Windows.Forms.Button
    Friend WithEvents browse_getfilestart As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents getfilestart As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ovr_prefix As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ovr_suffix As System.Windows.Forms.TextBox
    Friend WithEvents ovr_format As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Help_File As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents version_label As System.Windows.Forms.Label
    Friend WithEvents clear_all As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents rename_folders As System.Windows.Forms.Button
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents last_id As System.Windows.Forms.Label
    Friend WithEvents show_last_id As System.Windows.Forms.Button
    Friend WithEvents SwitchDatabasesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LookupChecksumAtEtreeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisplayWebPageForIDInBrowserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
