Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: Das Folgende ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.dgv_Output = New System.Windows.Forms.DataGridView()
        Me.DataGridView1 = Me.dgv_Output
        Me.lbl_ImportStatus = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.progStatus = New System.Windows.Forms.ProgressBar()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Btn_Update = New System.Windows.Forms.Button()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ofdMain = New System.Windows.Forms.OpenFileDialog()
        Me.txt_NewEventName = New System.Windows.Forms.TextBox()
        Me.btnAddEvent = New System.Windows.Forms.Button()
        Me.cmb_NewEventCalendar = New System.Windows.Forms.ComboBox()
        Me.btnDeleteDefined = New System.Windows.Forms.Button()
        Me.btn_Imp_sta = New System.Windows.Forms.Button()
        Me.btn_OpenDlg = New System.Windows.Forms.Button()
        Me.lbl_NewEventDateCount = New System.Windows.Forms.DateTimePicker()
        Me.dtp_StartDate = New System.Windows.Forms.DateTimePicker()
        Me.Tt_info = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnDeleteDef = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmb_Calendar = New System.Windows.Forms.ComboBox()
        Me.chk_timed = New System.Windows.Forms.CheckBox()
        Me.chk_fulldate = New System.Windows.Forms.CheckBox()
        Me.lbl_startdate = New System.Windows.Forms.Label()
        Me.Chk_Close = New System.Windows.Forms.CheckBox()
        Me.chk_oldevents = New System.Windows.Forms.CheckBox()
        Me.btn_repu = New System.Windows.Forms.Button()
        Me.btn_rf_2 = New System.Windows.Forms.Button()
        Me.btn_rpd = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmb_repFreq = New System.Windows.Forms.ComboBox()
        Me.chk_repstart = New System.Windows.Forms.CheckBox()
        Me.chk_repend = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Export_Btn = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_PrintPdf = New System.Windows.Forms.ToolStripMenuItem()
        Me.Import_Btn = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_opendef = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_opendata = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicateEventsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_MarkDuplicated = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_MarkOldDuplicated = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_RemoveDuplicateCalendar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_RemoveOldDuplicate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_RemoveAllDuplicates = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_RemoveCustomCalendar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkDuplicatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_AgendaMacher = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_csvtodef = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutodefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AutodefToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_NewEvent = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_NewDefinedEvent = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckIfExportedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_deleteEvents = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_UndoDeleteEvents = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_SearchEventsToDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_MarkForDeletion = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_UnMarkForDeletion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_DeletePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_DeleteData = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_MarkAllForDeletion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_UnmarkAllDeletion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_MarkAllRepeats = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_UnmarkOwnCalendar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_UnmarkAllJunkEvents = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_MarkPregnancyTests = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsm_UnmarkAllSelectedCalendar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_MarkAllSelectedCalendar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_Tools = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_UpdateSync = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_UpdateSyncNextOnly = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_CheckDuplicatesInAgenda = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_DeleteAllNextEvents = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_createQuarterly = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_SwitchEnds = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_MarkEnglish = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_DeleteRepeatEvent = New System.Windows.Forms.ToolStripMenuItem()
        Me.tt_Switch2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lt_SearchEvents = New System.Windows.Forms.ToolStripMenuItem()
        Me.lt_setting_apiimport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ttsearchmultiple = New System.Windows.Forms.ToolStripMenuItem()
        Me.subeditdata = New System.Windows.Forms.ToolStripMenuItem()
        Me.subsidedata = New System.Windows.Forms.ToolStripMenuItem()
        Me.subsearchevents = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts_Btn_Update = New System.Windows.Forms.ToolStripMenuItem()
        Me.bgw_creater = New System.ComponentModel.BackgroundWorker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tsm_openDefinedFromFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm_opendatafromfolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrowseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrowseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dgv_Output, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv_Output
        '
        Me.dgv_Output.AllowUserToAddRows = False
        Me.dgv_Output.AllowUserToDeleteRows = False
        Me.dgv_Output.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_Output.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.None
        Me.dgv_Output.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_Output.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv_Output.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_Output.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgv_Output.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv_Output.Location = New System.Drawing.Point(1, 0)
        Me.dgv_Output.Name = StringTable.GetText(-1880867534)
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_Output.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv_Output.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Output.Size = New System.Drawing.Size(1014, 359)
        Me.dgv_Output.TabIndex = 2
        '
        'lbl_ImportStatus
        '
        Me.lbl_ImportStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_ImportStatus.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ImportStatus.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ImportStatus.Location = New System.Drawing.Point(830, 8)
        Me.lbl_ImportStatus.Name = StringTable.GetText(-1880868475)
        Me.lbl_ImportStatus.Size = New System.Drawing.Size(184, 16)
        Me.lbl_ImportStatus.TabIndex = 6
        Me.lbl_ImportStatus.Text = StringTable.GetText(-1880867403)
        Me.lbl_ImportStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(817, 33)
        Me.Label5.Name = StringTable.GetText(-1880867797)
        Me.Label5.Size = New System.Drawing.Size(195, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = StringTable.GetText(-1880868127)
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnImport
        '
        Me.btnImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImport.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnImport.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.Location = New System.Drawing.Point(828, 141)
        Me.btnImport.Name = StringTable.GetText(-1880868346)
        Me.btnImport.Size = New System.Drawing.Size(185, 27)
        Me.btnImport.TabIndex = 5
        Me.btnImport.Text = StringTable.GetText(-1880867422)
        Me.Tt_info.SetToolTip(Me.btnImport, StringTable.GetText(-1880867363))
        Me.btnImport.UseVisualStyleBackColor = False
        '
        'progStatus
        '
        Me.progStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.progStatus.Location = New System.Drawing.Point(828, 173)
        Me.progStatus.Name = StringTable.GetText(-1880867306)
        Me.progStatus.Size = New System.Drawing.Size(185, 13)
        Me.progStatus.TabIndex = 12
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.dgv_Output)
        Me.Panel2.Location = New System.Drawing.Point(0, 192)
        Me.Panel2.Name = StringTable.GetText(-1880867325)
        Me.Panel2.Size = New System.Drawing.Size(1015, 359)
        Me.Panel2.TabIndex = 14
        '
        'Btn_Update
        '
        Me.Btn_Update.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Update.BackColor = System.Drawing.Color.Red
        Me.Btn_Update.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Update.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Update.ForeColor = System.Drawing.Color.Black
        Me.Btn_Update.Location = New System.Drawing.Point(615, 157)
        Me.Btn_Update.Name = StringTable.GetText(-1880867274)
        Me.Btn_Update.Size = New System.Drawing.Size(185, 27)
        Me.Btn_Update.TabIndex = 19
        Me.Btn_Update.Text = StringTable.GetText(-1880867289)
        Me.Btn_Update.UseVisualStyleBackColor = False
        Me.Btn_Update.Visible = False
        '
        'btn_save
        '
        Me.btn_save.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_save.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btn_save.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_save.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save.Location = New System.Drawing.Point(615, 157)
        Me.btn_save.Name = StringTable.GetText(-1880867241)
        Me.btn_save.Size = New System.Drawing.Size(185, 27)
        Me.btn_save.TabIndex = 18
        Me.btn_save.Text = StringTable.GetText(-1880867239)
        Me.Tt_info.SetToolTip(Me.btn_save, StringTable.GetText(-1880867213))
        Me.btn_save.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(5, 40)
        Me.Button2.Name = StringTable.GetText(-1880867160)
        Me.Button2.Size = New System.Drawing.Size(122, 22)
        Me.Button2.TabIndex = 20
        Me.Button2.Text = StringTable.GetText(-1880867110)
        Me.Tt_info.SetToolTip(Me.Button2, StringTable.GetText(-1880867128))
        Me.Button2.UseVisualStyleBackColor = False
        '
        'ofdMain
        '
        Me.ofdMain.FileName = StringTable.GetText(-1880866996)
        Me.ofdMain.Filter = StringTable.GetText(-1880866970)
        '
        'txt_NewEventName
        '
        Me.txt_NewEventName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txt_NewEventName.Location = New System.Drawing.Point(148, 75)
        Me.txt_NewEventName.Name = StringTable.GetText(-1880866916)
        Me.txt_NewEventName.Size = New System.Drawing.Size(140, 20)
        Me.txt_NewEventName.TabIndex = 21
        '
        'btnAddEvent
        '
        Me.btnAddEvent.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnAddEvent.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnAddEvent.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAddEvent.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddEvent.Location = New System.Drawing.Point(148, 108)
        Me.btnAddEvent.Name = StringTable.GetText(-1880868446)
        Me.btnAddEvent.Size = New System.Drawing.Size(63, 25)
        Me.btnAddEvent.TabIndex = 22
        Me.btnAddEvent.Text = StringTable.GetText(-1880866931)
        Me.Tt_info.SetToolTip(Me.btnAddEvent, StringTable.GetText(-1880866896))
        Me.btnAddEvent.UseVisualStyleBackColor = False
        '
        'cmb_NewEventCalendar
        '
        Me.cmb_NewEventCalendar.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmb_NewEventCalendar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_NewEventCalendar.FormattingEnabled = True
        Me.cmb_NewEventCalendar.Location = New System.Drawing.Point(148, 46)
        Me.cmb_NewEventCalendar.Name = StringTable.GetText(-1880868496)
        Me.cmb_NewEventCalendar.Size = New System.Drawing.Size(140, 21)
        Me.cmb_NewEventCalendar.TabIndex = 23
        '
        'btnDeleteDefined
        '
        Me.btnDeleteDefined.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnDeleteDefined.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDeleteDefined.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDeleteDefined.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteDefined.Location = New System.Drawing.Point(226, 108)
        Me.btnDeleteDefined.Name = StringTable.GetText(-1880868366)
        Me.btnDeleteDefined.Size = New System.Drawing.Size(63, 25)
        Me.btnDeleteDefined.TabIndex = 24
        Me.btnDeleteDefined.Text = StringTable.GetText(-1880866845)
        Me.Tt_info.SetToolTip(Me.btnDeleteDefined, StringTable.GetText(-1880870892))
        Me.btnDeleteDefined.UseVisualStyleBackColor = False
        '
        'btn_Imp_sta
        '
        Me.btn_Imp_sta.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_Imp_sta.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_Imp_sta.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Imp_sta.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Imp_sta.Location = New System.Drawing.Point(8, 13)
        Me.btn_Imp_sta.Name = StringTable.GetText(-1880870721)
        Me.btn_Imp_sta.Size = New System.Drawing.Size(89, 44)
        Me.btn_Imp_sta.TabIndex = 25
        Me.btn_Imp_sta.Text = StringTable.GetText(-1880870751)
        Me.Tt_info.SetToolTip(Me.btn_Imp_sta, StringTable.GetText(-1880870693))
        Me.btn_Imp_sta.UseVisualStyleBackColor = False
        '
        'btn_OpenDlg
        '
        Me.btn_OpenDlg.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_OpenDlg.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_OpenDlg.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_OpenDlg.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OpenDlg.Location = New System.Drawing.Point(8, 69)
        Me.btn_OpenDlg.Name = StringTable.GetText(-1880870617)
        Me.btn_OpenDlg.Size = New System.Drawing.Size(89, 45)
        Me.btn_OpenDlg.TabIndex = 26
        Me.btn_OpenDlg.Text = StringTable.GetText(-1880870615)
        Me.Tt_info.SetToolTip(Me.btn_OpenDlg, StringTable.GetText(-1880870587))
        Me.btn_OpenDlg.UseVisualStyleBackColor = False
        '
        'lbl_NewEventDateCount
        '
        Me.lbl_NewEventDateCount.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lbl_NewEventDateCount.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.lbl_NewEventDateCount.Location = New System.Drawing.Point(9, 46)
        Me.lbl_NewEventDateCount.Name = StringTable.GetText(-1880870504)
        Me.lbl_NewEventDateCount.Size = New System.Drawing.Size(110, 20)
        Me.lbl_NewEventDateCount.TabIndex = 27
        '
        'dtp_StartDate
        '
        Me.dtp_StartDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dtp_StartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_StartDate.Location = New System.Drawing.Point(9, 75)
        Me.dtp_StartDate.Name = StringTable.GetText(-1880870478)
        Me.dtp_StartDate.Size = New System.Drawing.Size(110, 20)
        Me.dtp_StartDate.TabIndex = 28
        '
        'Tt_info
        '
        Me.Tt_info.IsBalloon = True
        '
        'btnDeleteDef
        '
        Me.btnDeleteDef.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDeleteDef.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnDeleteDef.Location = New System.Drawing.Point(5, 104)
        Me.btnDeleteDef.Name = StringTable.GetText(-1880870484)
        Me.btnDeleteDef.Size = New System.Drawing.Size(122, 22)
        Me.btnDeleteDef.TabIndex = 51
        Me.btnDeleteDef.Text = StringTable.GetText(-1880870434)
        Me.Tt_info.SetToolTip(Me.btnDeleteDef, StringTable.GetText(-1880870409))
        Me.btnDeleteDef.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.cmb_Calendar)
        Me.Panel1.Controls.Add(Me.chk_timed)
        Me.Panel1.Controls.Add(Me.chk_fulldate)
        Me.Panel1.Controls.Add(Me.lbl_startdate)
        Me.Panel1.Controls.Add(Me.Chk_Close)
        Me.Panel1.Controls.Add(Me.chk_oldevents)
        Me.Panel1.Location = New System.Drawing.Point(133, 24)
        Me.Panel1.Name = StringTable.GetText(-1880870354)
        Me.Panel1.Size = New System.Drawing.Size(155, 156)
        Me.Panel1.TabIndex = 3
        Me.Tt_info.SetToolTip(Me.Panel1, StringTable.GetText(-1880870319))
        '
        'cmb_Calendar
        '
        Me.cmb_Calendar.FormattingEnabled = True
        Me.cmb_Calendar.Location = New System.Drawing.Point(14, 127)
        Me.cmb_Calendar.Name = StringTable.GetText(-1880870190)
        Me.cmb_Calendar.Size = New System.Drawing.Size(129, 21)
        Me.cmb_Calendar.TabIndex = 51
        Me.Tt_info.SetToolTip(Me.cmb_Calendar, StringTable.GetText(-1880870206))
        '
        'chk_timed
        '
        Me.chk_timed.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chk_timed.BackColor = System.Drawing.Color.Transparent
        Me.chk_timed.Checked = True
        Me.chk_timed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_timed.Location = New System.Drawing.Point(14, 28)
        Me.chk_timed.Name = StringTable.GetText(-1880870163)
        Me.chk_timed.Size = New System.Drawing.Size(91, 17)
        Me.chk_timed.TabIndex = 47
        Me.chk_timed.Text = StringTable.GetText(-1880870137)
        Me.chk_timed.UseVisualStyleBackColor = False
        '
        'chk_fulldate
        '
        Me.chk_fulldate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chk_fulldate.BackColor = System.Drawing.Color.Transparent
        Me.chk_fulldate.Checked = True
        Me.chk_fulldate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_fulldate.Location = New System.Drawing.Point(14, 78)
        Me.chk_fulldate.Name = StringTable.GetText(-1880870093)
        Me.chk_fulldate.Size = New System.Drawing.Size(95, 17)
        Me.chk_fulldate.TabIndex = 50
        Me.chk_fulldate.Text = StringTable.GetText(-1880870098)
        Me.chk_fulldate.UseVisualStyleBackColor = False
        '
        'lbl_startdate
        '
        Me.lbl_startdate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lbl_startdate.AutoSize = True
        Me.lbl_startdate.BackColor = System.Drawing.Color.Transparent
        Me.lbl_startdate.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_startdate.Location = New System.Drawing.Point(20, 4)
        Me.lbl_startdate.Name = StringTable.GetText(-1880870055)
        Me.lbl_startdate.Size = New System.Drawing.Size(112, 16)
        Me.lbl_startdate.TabIndex = 46
        Me.lbl_startdate.Text = StringTable.GetText(-1880870069)
        '
        'Chk_Close
        '
        Me.Chk_Close.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Chk_Close.BackColor = System.Drawing.Color.Transparent
        Me.Chk_Close.Checked = True
        Me.Chk_Close.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Close.Location = New System.Drawing.Point(14, 53)
        Me.Chk_Close.Name = StringTable.GetText(-1880870042)
        Me.Chk_Close.Size = New System.Drawing.Size(97, 17)
        Me.Chk_Close.TabIndex = 48
        Me.Chk_Close.Text = StringTable.GetText(-1880870000)
        Me.Chk_Close.UseVisualStyleBackColor = False
        '
        'chk_oldevents
        '
        Me.chk_oldevents.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chk_oldevents.BackColor = System.Drawing.Color.Transparent
        Me.chk_oldevents.Checked = True
        Me.chk_oldevents.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_oldevents.Location = New System.Drawing.Point(14, 103)
        Me.chk_oldevents.Name = StringTable.GetText(-1880870004)
        Me.chk_oldevents.Size = New System.Drawing.Size(91, 17)
        Me.chk_oldevents.TabIndex = 49
        Me.chk_oldevents.Text = StringTable.GetText(-1880869960)
        Me.chk_oldevents.UseVisualStyleBackColor = False
        '
        'btn_repu
        '
        Me.btn_repu.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_repu.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_repu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_repu.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_repu.Location = New System.Drawing.Point(103, 13)
        Me.btn_repu.Name = StringTable.GetText(-1880869931)
        Me.btn_repu.Size = New System.Drawing.Size(89, 44)
        Me.btn_repu.TabIndex = 46
        Me.btn_repu.Text = StringTable.GetText(-1880869939)
        Me.Tt_info.SetToolTip(Me.btn_repu, StringTable.GetText(-1880869917))
        Me.btn_repu.UseVisualStyleBackColor = False
        '
        'btn_rf_2
        '
        Me.btn_rf_2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_rf_2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_rf_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_rf_2.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_rf_2.Location = New System.Drawing.Point(103, 69)
        Me.btn_rf_2.Name = StringTable.GetText(-1880869846)
        Me.btn_rf_2.Size = New System.Drawing.Size(89, 44)
        Me.btn_rf_2.TabIndex = 47
        Me.btn_rf_2.Text = StringTable.GetText(-1880869820)
        Me.Tt_info.SetToolTip(Me.btn_rf_2, StringTable.GetText(-1880869763))
        Me.btn_rf_2.UseVisualStyleBackColor = False
        '
        'btn_rpd
        '
        Me.btn_rpd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_rpd.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Bold)
        Me.btn_rpd.Location = New System.Drawing.Point(5, 72)
        Me.btn_rpd.Name = StringTable.GetText(-1880869680)
        Me.btn_rpd.Size = New System.Drawing.Size(122, 22)
        Me.btn_rpd.TabIndex = 35
        Me.btn_rpd.Text = StringTable.GetText(-1880869695)
        Me.btn_rpd.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cmb_repFreq)
        Me.GroupBox1.Controls.Add(Me.chk_repstart)
        Me.GroupBox1.Controls.Add(Me.chk_repend)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.dtp_StartDate)
        Me.GroupBox1.Controls.Add(Me.btnDeleteDefined)
        Me.GroupBox1.Controls.Add(Me.lbl_NewEventDateCount)
        Me.GroupBox1.Controls.Add(Me.cmb_NewEventCalendar)
        Me.GroupBox1.Controls.Add(Me.txt_NewEventName)
        Me.GroupBox1.Controls.Add(Me.btnAddEvent)
        Me.GroupBox1.Location = New System.Drawing.Point(293, 27)
        Me.GroupBox1.Name = StringTable.GetText(-1880869634)
        Me.GroupBox1.Size = New System.Drawing.Size(302, 159)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = StringTable.GetText(-1880869650)
        '
        'cmb_repFreq
        '
        Me.cmb_repFreq.FormattingEnabled = True
        Me.cmb_repFreq.Items.AddRange(New Object() {StringTable.GetText(-1880869625), StringTable.GetText(-1880869578)})
        Me.cmb_repFreq.Location = New System.Drawing.Point(9, 108)
        Me.cmb_repFreq.Name = StringTable.GetText(-1880867697)
        Me.cmb_repFreq.Size = New System.Drawing.Size(110, 21)
        Me.cmb_repFreq.TabIndex = 32
        '
        'chk_repstart
        '
        Me.chk_repstart.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chk_repstart.Location = New System.Drawing.Point(148, 23)
        Me.chk_repstart.Name = StringTable.GetText(-1880869597)
        Me.chk_repstart.Size = New System.Drawing.Size(101, 17)
        Me.chk_repstart.TabIndex = 31
        Me.chk_repstart.Text = StringTable.GetText(-1880869552)
        Me.chk_repstart.UseVisualStyleBackColor = True
        '
        'chk_repend
        '
        Me.chk_repend.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chk_repend.Location = New System.Drawing.Point(9, 23)
        Me.chk_repend.Name = StringTable.GetText(-1880869560)
        Me.chk_repend.Size = New System.Drawing.Size(103, 17)
        Me.chk_repend.TabIndex = 30
        Me.chk_repend.Text = StringTable.GetText(-1880869531)
        Me.chk_repend.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 137)
        Me.Label1.Name = StringTable.GetText(-1880869475)
        Me.Label1.Size = New System.Drawing.Size(270, 22)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = StringTable.GetText(-1880869504)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 148)
        Me.Label2.Name = StringTable.GetText(-1880869467)
        Me.Label2.Size = New System.Drawing.Size(111, 16)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = StringTable.GetText(-1880869695)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 168)
        Me.Label3.Name = StringTable.GetText(-1880869464)
        Me.Label3.Size = New System.Drawing.Size(49, 16)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = StringTable.GetText(-1880869464)
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(828, 53)
        Me.Label4.Name = StringTable.GetText(-1880869413)
        Me.Label4.Size = New System.Drawing.Size(184, 16)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = StringTable.GetText(-1880869426)
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(828, 73)
        Me.Label6.Name = StringTable.GetText(-1880869401)
        Me.Label6.Size = New System.Drawing.Size(184, 16)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = StringTable.GetText(-1880869398)
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        Me.DGVstudentstasks = Me.dgv_Output
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Export_Btn, Me.Import_Btn, Me.CheckIfExportedToolStripMenuItem, Me.btn_deleteEvents, Me.tsm_Tools, Me.tt_Switch2, Me.ttsearchmultiple, Me.CopyToClipboardToolStripMenuItem, Me.ts_Btn_Update})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = StringTable.GetText(-1880869374)
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip1.TabIndex = 39
        Me.MenuStrip1.Text = StringTable.GetText(-1880869374)
        '
        'Export_Btn
        '
        Me.Export_Btn.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToToolStripMenuItem, Me.tsm_PrintPdf})
        Me.Export_Btn.Name = StringTable.GetText(-1880869327)
        Me.Export_Btn.Size = New System.Drawing.Size(35, 20)
        Me.Export_Btn.Text = StringTable.GetText(-1880869291)
        '
        'SaveToToolStripMenuItem
        '
        Me.SaveToToolStripMenuItem.Name = StringTable.GetText(-1880869286)
        Me.SaveToToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.SaveToToolStripMenuItem.Text = StringTable.GetText(-1880869273)
        '
        'tsm_PrintPdf
        '
        Me.tsm_PrintPdf.Name = StringTable.GetText(-1880869219)
        Me.tsm_PrintPdf.Size = New System.Drawing.Size(212, 22)
        Me.tsm_PrintPdf.Text = StringTable.GetText(-1880869199)
        '
        'Import_Btn
        '
        Me.Import_Btn.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsm_opendef, Me.tsm_opendata, Me.RefreshToolStripMenuItem, Me.tsm_RemoveOldDuplicate, Me.tsm_csvtodef, Me.AutodefToolStripMenuItem, Me.ToolStripSeparator1, Me.AutodefToolStripMenuItem1, Me.BrowseToolStripMenuItem1, Me.tsm_NewEvent, Me.tsm_NewDefinedEvent, Me.tsm_openDefinedFromFolder, Me.tsm_opendatafromfolder})
        Me.Import_Btn.Name = StringTable.GetText(-1880869210)
        Me.Import_Btn.Size = New System.Drawing.Size(37, 20)
        Me.Import_Btn.Text = StringTable.GetText(-1880869158)
        '
        'tsm_opendef
        '
        Me.tsm_opendef.Name = StringTable.GetText(-1880869169)
        Me.tsm_opendef.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsm_opendef.Size = New System.Drawing.Size(204, 22)
        Me.tsm_opendef.Text = StringTable.GetText(-1880869142)
        Me.tsm_opendef.ToolTipText = StringTable.GetText(-1880869117)
        '
        'tsm_opendata
        '
        Me.tsm_opendata.Name = StringTable.GetText(-1880869017)
        Me.tsm_opendata.Size = New System.Drawing.Size(204, 22)
        Me.tsm_opendata.Text = StringTable.GetText(-1880868989)
        Me.tsm_opendata.ToolTipText = StringTable.GetText(-1880868935)
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DuplicateEventsToolStripMenuItem, Me.tsm_MarkDuplicated, Me.tsm_MarkOldDuplicated, Me.tsm_RemoveDuplicateCalendar})
        Me.RefreshToolStripMenuItem.Name = StringTable.GetText(-1880868915)
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.RefreshToolStripMenuItem.Text = StringTable.GetText(-1880868892)
        '
        'DuplicateEventsToolStripMenuItem
        '
        Me.DuplicateEventsToolStripMenuItem.Name = StringTable.GetText(-1880872956)
        Me.DuplicateEventsToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.DuplicateEventsToolStripMenuItem.Text = StringTable.GetText(-1880872873)
        '
        'tsm_MarkDuplicated
        '
        Me.tsm_MarkDuplicated.Name = StringTable.GetText(-1880872887)
        Me.tsm_MarkDuplicated.Size = New System.Drawing.Size(256, 22)
        Me.tsm_MarkDuplicated.Text = StringTable.GetText(-1880872831)
        '
        'tsm_MarkOldDuplicated
        '
        Me.tsm_MarkOldDuplicated.Name = StringTable.GetText(-1880872746)
        Me.tsm_MarkOldDuplicated.Size = New System.Drawing.Size(256, 22)
        Me.tsm_MarkOldDuplicated.Text = StringTable.GetText(-1880872723)
        '
        'tsm_RemoveDuplicateCalendar
        '
        Me.tsm_RemoveDuplicateCalendar.Name = StringTable.GetText(-1880872655)
        Me.tsm_RemoveDuplicateCalendar.Size = New System.Drawing.Size(256, 22)
        Me.tsm_RemoveDuplicateCalendar.Text = StringTable.GetText(-1880872629)
        '
        'tsm_RemoveOldDuplicate
        '
        Me.tsm_RemoveOldDuplicate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsm_RemoveAllDuplicates, Me.tsm_RemoveCustomCalendar, Me.MarkDuplicatesToolStripMenuItem, Me.tsm_AgendaMacher})
        Me.tsm_RemoveOldDuplicate.Name = StringTable.GetText(-1880872557)
        Me.tsm_RemoveOldDuplicate.Size = New System.Drawing.Size(204, 22)
        Me.tsm_RemoveOldDuplicate.Text = StringTable.GetText(-1880872566)
        '
        'tsm_RemoveAllDuplicates
        '
        Me.tsm_RemoveAllDuplicates.Name = StringTable.GetText(-1880872530)
        Me.tsm_RemoveAllDuplicates.Size = New System.Drawing.Size(232, 22)
        Me.tsm_RemoveAllDuplicates.Text = StringTable.GetText(-1880872459)
        '
        'tsm_RemoveCustomCalendar
        '
        Me.tsm_RemoveCustomCalendar.Name = StringTable.GetText(-1880872469)
        Me.tsm_RemoveCustomCalendar.Size = New System.Drawing.Size(232, 22)
        Me.tsm_RemoveCustomCalendar.Text = StringTable.GetText(-1880872409)
        '
        'MarkDuplicatesToolStripMenuItem
        '
        Me.MarkDuplicatesToolStripMenuItem.Name = StringTable.GetText(-1880872384)
        Me.MarkDuplicatesToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.MarkDuplicatesToolStripMenuItem.Text = StringTable.GetText(-1880872293)
        '
        'tsm_AgendaMacher
        '
        Me.tsm_AgendaMacher.Name = StringTable.GetText(-1880872285)
        Me.tsm_AgendaMacher.Size = New System.Drawing.Size(232, 22)
        Me.tsm_AgendaMacher.Text = StringTable.GetText(-1880872207)
        '
        'tsm_csvtodef
        '
        Me.tsm_csvtodef.Name = StringTable.GetText(-1880872163)
        Me.tsm_csvtodef.Size = New System.Drawing.Size(204, 22)
        Me.tsm_csvtodef.Text = StringTable.GetText(-1880872159)
        Me.tsm_csvtodef.ToolTipText = StringTable.GetText(-1880872125)
        '
        'AutodefToolStripMenuItem
        '
        Me.AutodefToolStripMenuItem.Name = StringTable.GetText(-1880872088)
        Me.AutodefToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.AutodefToolStripMenuItem.Text = StringTable.GetText(-1880872002)
        Me.AutodefToolStripMenuItem.ToolTipText = StringTable.GetText(-1880871980)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = StringTable.GetText(-1880871937)
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(201, 6)
        '
        'AutodefToolStripMenuItem1
        '
        Me.AutodefToolStripMenuItem1.Name = StringTable.GetText(-1880871915)
        Me.AutodefToolStripMenuItem1.Size = New System.Drawing.Size(204, 22)
        Me.AutodefToolStripMenuItem1.Text = StringTable.GetText(-1880871888)
        Me.AutodefToolStripMenuItem1.ToolTipText = StringTable.GetText(-1880871856)
        '
        'tsm_NewEvent
        '
        Me.tsm_NewEvent.Name = StringTable.GetText(-1880871812)
        Me.tsm_NewEvent.Size = New System.Drawing.Size(204, 22)
        Me.tsm_NewEvent.Text = StringTable.GetText(-1880871808)
        Me.tsm_NewEvent.ToolTipText = StringTable.GetText(-1880871773)
        '
        'tsm_NewDefinedEvent
        '
        Me.tsm_NewDefinedEvent.Name = StringTable.GetText(-1880871693)
        Me.tsm_NewDefinedEvent.Size = New System.Drawing.Size(204, 22)
        Me.tsm_NewDefinedEvent.Text = StringTable.GetText(-1880871677)
        Me.tsm_NewDefinedEvent.ToolTipText = StringTable.GetText(-1880871646)
        '
        'CheckIfExportedToolStripMenuItem
        '
        Me.CheckIfExportedToolStripMenuItem.Name = StringTable.GetText(-1880871554)
        Me.CheckIfExportedToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.CheckIfExportedToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.CheckIfExportedToolStripMenuItem.Text = StringTable.GetText(-1880871536)
        '
        'btn_deleteEvents
        '
        Me.btn_deleteEvents.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsm_UndoDeleteEvents, Me.BrowseToolStripMenuItem, Me.DeleteOptionsToolStripMenuItem, Me.tsm_SearchEventsToDelete, Me.btn_MarkForDeletion, Me.btn_UnMarkForDeletion, Me.tsm_DeletePreview, Me.btn_DeleteData, Me.tsm_MarkAllForDeletion, Me.tsm_UnmarkAllDeletion, Me.tsm_MarkAllRepeats, Me.tsm_UnmarkOwnCalendar, Me.tsm_UnmarkAllJunkEvents, Me.tsm_MarkPregnancyTests, Me.ToolStripSeparator2, Me.tsm_UnmarkAllSelectedCalendar, Me.tsm_MarkAllSelectedCalendar})
        Me.btn_deleteEvents.Name = StringTable.GetText(-1880871549)
        Me.btn_deleteEvents.Size = New System.Drawing.Size(41, 20)
        Me.btn_deleteEvents.Text = StringTable.GetText(-1880871513)
        '
        'tsm_UndoDeleteEvents
        '
        Me.tsm_UndoDeleteEvents.Name = StringTable.GetText(-1880871508)
        Me.tsm_UndoDeleteEvents.Size = New System.Drawing.Size(193, 22)
        Me.tsm_UndoDeleteEvents.Text = StringTable.GetText(-1880871436)
        '
        'DeleteOptionsToolStripMenuItem
        '
        Me.DeleteOptionsToolStripMenuItem.Name = StringTable.GetText(-1880871446)
        Me.DeleteOptionsToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.DeleteOptionsToolStripMenuItem.Text = StringTable.GetText(-1880871369)
        '
        'tsm_SearchEventsToDelete
        '
        Me.tsm_SearchEventsToDelete.Name = StringTable.GetText(-1880871388)
        Me.tsm_SearchEventsToDelete.Size = New System.Drawing.Size(193, 22)
        Me.tsm_SearchEventsToDelete.Text = StringTable.GetText(-1880871360)
        '
        'btn_MarkForDeletion
        '
        Me.btn_MarkForDeletion.Name = StringTable.GetText(-1880871300)
        Me.btn_MarkForDeletion.Size = New System.Drawing.Size(193, 22)
        Me.btn_MarkForDeletion.Text = StringTable.GetText(-1880871291)
        '
        'btn_UnMarkForDeletion
        '
        Me.btn_UnMarkForDeletion.Name = StringTable.GetText(-1880871235)
        Me.btn_UnMarkForDeletion.Size = New System.Drawing.Size(193, 22)
        Me.btn_UnMarkForDeletion.Text = StringTable.GetText(-1880871208)
        '
        'tsm_DeletePreview
        '
        Me.tsm_DeletePreview.Name = StringTable.GetText(-1880871182)
        Me.tsm_DeletePreview.Size = New System.Drawing.Size(193, 22)
        Me.tsm_DeletePreview.Text = StringTable.GetText(-1880871137)
        '
        'btn_DeleteData
        '
        Me.btn_DeleteData.Name = StringTable.GetText(-1880871157)
        Me.btn_DeleteData.Size = New System.Drawing.Size(193, 22)
        Me.btn_DeleteData.Text = StringTable.GetText(-1880871088)
        '
        'tsm_MarkAllForDeletion
        '
        Me.tsm_MarkAllForDeletion.Name = StringTable.GetText(-1880871053)
        Me.tsm_MarkAllForDeletion.Size = New System.Drawing.Size(193, 22)
        Me.tsm_MarkAllForDeletion.Text = StringTable.GetText(-1880871021)
        '
        'tsm_UnmarkAllDeletion
        '
        Me.tsm_UnmarkAllDeletion.Name = StringTable.GetText(-1880871026)
        Me.tsm_UnmarkAllDeletion.Size = New System.Drawing.Size(193, 22)
        Me.tsm_UnmarkAllDeletion.Text = StringTable.GetText(-1880870999)
        '
        'tsm_MarkAllRepeats
        '
        Me.tsm_MarkAllRepeats.Name = StringTable.GetText(-1880870972)
        Me.tsm_MarkAllRepeats.Size = New System.Drawing.Size(193, 22)
        Me.tsm_MarkAllRepeats.Text = StringTable.GetText(-1880870942)
        '
        'tsm_UnmarkOwnCalendar
        '
        Me.tsm_UnmarkOwnCalendar.Name = StringTable.GetText(-1880874992)
        Me.tsm_UnmarkOwnCalendar.Size = New System.Drawing.Size(193, 22)
        Me.tsm_UnmarkOwnCalendar.Text = StringTable.GetText(-1880874971)
        '
        'tsm_UnmarkAllJunkEvents
        '
        Me.tsm_UnmarkAllJunkEvents.Name = StringTable.GetText(-1880874919)
        Me.tsm_UnmarkAllJunkEvents.Size = New System.Drawing.Size(193, 22)
        Me.tsm_UnmarkAllJunkEvents.Text = StringTable.GetText(-1880874905)
        '
        'tsm_MarkPregnancyTests
        '
        Me.tsm_MarkPregnancyTests.Name = StringTable.GetText(-1880874859)
        Me.tsm_MarkPregnancyTests.Size = New System.Drawing.Size(193, 22)
        Me.tsm_MarkPregnancyTests.Text = StringTable.GetText(-1880874829)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = StringTable.GetText(-1880874847)
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(190, 6)
        '
        'tsm_UnmarkAllSelectedCalendar
        '
        Me.tsm_UnmarkAllSelectedCalendar.Name = StringTable.GetText(-1880874809)
        Me.tsm_UnmarkAllSelectedCalendar.Size = New System.Drawing.Size(193, 22)
        Me.tsm_UnmarkAllSelectedCalendar.Text = StringTable.GetText(-1880874760)
        '
        'tsm_MarkAllSelectedCalendar
        '
        Me.tsm_MarkAllSelectedCalendar.Name = StringTable.GetText(-1880874722)
        Me.tsm_MarkAllSelectedCalendar.Size = New System.Drawing.Size(193, 22)
        Me.tsm_MarkAllSelectedCalendar.Text = StringTable.GetText(-1880874695)
        '
        'tsm_Tools
        '
        Me.tsm_Tools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsm_UpdateSync, Me.tsm_UpdateSyncNextOnly, Me.tsm_CheckDuplicatesInAgenda, Me.tsm_DeleteAllNextEvents, Me.tsm_createQuarterly, Me.tsm_SwitchEnds, Me.tsm_MarkEnglish, Me.tsm_DeleteRepeatEvent})
        Me.tsm_Tools.Name = StringTable.GetText(-1880874672)
        Me.tsm_Tools.Size = New System.Drawing.Size(56, 20)
        Me.tsm_Tools.Text = StringTable.GetText(-1880874639)
        '
        'tsm_UpdateSync
        '
        Me.tsm_UpdateSync.Name = StringTable.GetText(-1880874653)
        Me.tsm_UpdateSync.Size = New System.Drawing.Size(197, 22)
        Me.tsm_UpdateSync.Text = StringTable.GetText(-1880874610)
        Me.tsm_UpdateSync.ToolTipText = StringTable.GetText(-1880874563)
        '
        'tsm_UpdateSyncNextOnly
        '
        Me.tsm_UpdateSyncNextOnly.Name = StringTable.GetText(-1880874529)
        Me.tsm_UpdateSyncNextOnly.Size = New System.Drawing.Size(197, 22)
        Me.tsm_UpdateSyncNextOnly.Text = StringTable.GetText(-1880874501)
        Me.tsm_UpdateSyncNextOnly.ToolTipText = StringTable.GetText(-1880874473)
        '
        'tsm_CheckDuplicatesInAgenda
        '
        Me.tsm_CheckDuplicatesInAgenda.Name = StringTable.GetText(-1880874481)
        Me.tsm_CheckDuplicatesInAgenda.Size = New System.Drawing.Size(197, 22)
        Me.tsm_CheckDuplicatesInAgenda.Text = StringTable.GetText(-1880874456)
        Me.tsm_CheckDuplicatesInAgenda.ToolTipText = StringTable.GetText(-1880874431)
        '
        'tsm_DeleteAllNextEvents
        '
        Me.tsm_DeleteAllNextEvents.Name = StringTable.GetText(-1880874354)
        Me.tsm_DeleteAllNextEvents.Size = New System.Drawing.Size(197, 22)
        Me.tsm_DeleteAllNextEvents.Text = StringTable.GetText(-1880874287)
        Me.tsm_DeleteAllNextEvents.ToolTipText = StringTable.GetText(-1880874254)
        '
        'tsm_createQuarterly
        '
        Me.tsm_createQuarterly.Name = StringTable.GetText(-1880874213)
        Me.tsm_createQuarterly.Size = New System.Drawing.Size(197, 22)
        Me.tsm_createQuarterly.Text = StringTable.GetText(-1880874206)
        Me.tsm_createQuarterly.ToolTipText = StringTable.GetText(-1880874151)
        '
        'tsm_SwitchEnds
        '
        Me.tsm_SwitchEnds.Name = StringTable.GetText(-1880874137)
        Me.tsm_SwitchEnds.Size = New System.Drawing.Size(197, 22)
        Me.tsm_SwitchEnds.Text = StringTable.GetText(-1880874101)
        Me.tsm_SwitchEnds.ToolTipText = StringTable.GetText(-1880874069)
        '
        'tsm_MarkEnglish
        '
        Me.tsm_MarkEnglish.Name = StringTable.GetText(-1880874004)
        Me.tsm_MarkEnglish.Size = New System.Drawing.Size(197, 22)
        Me.tsm_MarkEnglish.Text = StringTable.GetText(-1880873932)
        Me.tsm_MarkEnglish.ToolTipText = StringTable.GetText(-1880873944)
        '
        'tsm_DeleteRepeatEvent
        '
        Me.tsm_DeleteRepeatEvent.Name = StringTable.GetText(-1880873912)
        Me.tsm_DeleteRepeatEvent.Size = New System.Drawing.Size(197, 22)
        Me.tsm_DeleteRepeatEvent.Text = StringTable.GetText(-1880873829)
        Me.tsm_DeleteRepeatEvent.ToolTipText = StringTable.GetText(-1880873796)
        '
        'tt_Switch2
        '
        Me.tt_Switch2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lt_SearchEvents, Me.lt_setting_apiimport})
        Me.tt_Switch2.Name = StringTable.GetText(-1880873754)
        Me.tt_Switch2.Size = New System.Drawing.Size(54, 20)
        Me.tt_Switch2.Text = StringTable.GetText(-1880873721)
        '
        'lt_SearchEvents
        '
        Me.lt_SearchEvents.Name = StringTable.GetText(-1880873719)
        Me.lt_SearchEvents.Size = New System.Drawing.Size(155, 22)
        Me.lt_SearchEvents.Text = StringTable.GetText(-1880873644)
        '
        'lt_setting_apiimport
        '
        Me.lt_setting_apiimport.Name = StringTable.GetText(-1880873652)
        Me.lt_setting_apiimport.Size = New System.Drawing.Size(155, 22)
        Me.lt_setting_apiimport.Text = StringTable.GetText(-1880873618)
        '
        'ttsearchmultiple
        '
        Me.ttsearchmultiple.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.subeditdata, Me.subsidedata, Me.subsearchevents})
        Me.ttsearchmultiple.Name = StringTable.GetText(-1880873570)
        Me.ttsearchmultiple.Size = New System.Drawing.Size(40, 20)
        Me.ttsearchmultiple.Text = StringTable.GetText(-1880873550)
        '
        'subeditdata
        '
        Me.subeditdata.Name = StringTable.GetText(-1880873561)
        Me.subeditdata.Size = New System.Drawing.Size(153, 22)
        Me.subeditdata.Text = StringTable.GetText(-1880873512)
        '
        'subsidedata
        '
        Me.subsidedata.Name = StringTable.GetText(-1880873526)
        Me.subsidedata.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.subsidedata.Size = New System.Drawing.Size(153, 22)
        Me.subsidedata.Text = StringTable.GetText(-1880873449)
        '
        'subsearchevents
        '
        Me.subsearchevents.Name = StringTable.GetText(-1880873468)
        Me.subsearchevents.Size = New System.Drawing.Size(153, 22)
        Me.subsearchevents.Text = StringTable.GetText(-1880873435)
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = StringTable.GetText(-1880873385)
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.CopyToClipboardToolStripMenuItem.Text = StringTable.GetText(-1880873345)
        '
        'ts_Btn_Update
        '
        Me.ts_Btn_Update.Font = New System.Drawing.Font(StringTable.GetText(-1880873373), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ts_Btn_Update.ForeColor = System.Drawing.Color.Black
        Me.ts_Btn_Update.Name = StringTable.GetText(-1880873322)
        Me.ts_Btn_Update.Size = New System.Drawing.Size(62, 20)
        Me.ts_Btn_Update.Text = StringTable.GetText(-1880873283)
        '
        'bgw_creater
        '
        Me.bgw_creater.WorkerReportsProgress = True
        Me.bgw_creater.WorkerSupportsCancellation = True
        '
        'RemindersToolStripMenuItem
        '
        Me.ResultGridView = Me.DataGridView1
        Me.RemindersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplyDefaultReminderToHighlightedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplyDefaultReminderToVisibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteRemindersFromHighlightedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteRemindersFromVisibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearRemindersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecalculateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FillNotCheckedReminderstoolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FillNotCheckedHourstoolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FillNotCheckedDefaulttoolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FillNotCheckedMinutestoolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReadOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotReadOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReminderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemindersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApplyDefaultReminderToHighlightedToolStripMenuItem, Me.ApplyDefaultReminderToVisibleToolStripMenuItem, Me.DeleteRemindersFromHighlightedToolStripMenuItem, Me.DeleteRemindersFromVisibleToolStripMenuItem, Me.ClearRemindersToolStripMenuItem, Me.RecalculateToolStripMenuItem, Me.FillNotCheckedReminderstoolStripMenuItem, Me.FillNotCheckedHourstoolStripMenuItem, Me.FillNotCheckedDefaulttoolStripMenuItem, Me.FillNotCheckedMinutestoolStripMenuItem, Me.ReadOnlyToolStripMenuItem, Me.NotReadOnlyToolStripMenuItem, Me.ReminderToolStripMenuItem, Me.SelectedToolStripMenuItem})
        Me.RemindersToolStripMenuItem.Text = "Reminders"
        Me.ApplyDefaultReminderToHighlightedToolStripMenuItem.Text = "Apply Default Reminder To Highlighted"
        Me.ApplyDefaultReminderToVisibleToolStripMenuItem.Text = "Apply Default Reminder To Visible"
        Me.DeleteRemindersFromHighlightedToolStripMenuItem.Text = "Delete Reminders From Highlighted"
        Me.DeleteRemindersFromVisibleToolStripMenuItem.Text = "Delete Reminders From Visible"
        Me.ClearRemindersToolStripMenuItem.Text = "Clear Reminders"
        Me.RecalculateToolStripMenuItem.Text = "Recalculate"
        Me.FillNotCheckedReminderstoolStripMenuItem.Text = "Fill Not Checked Reminders"
        Me.FillNotCheckedHourstoolStripMenuItem.Text = "Fill Not Checked Hours"
        Me.FillNotCheckedDefaulttoolStripMenuItem.Text = "Fill Not Checked Default"
        Me.FillNotCheckedMinutestoolStripMenuItem.Text = "Fill Not Checked Minutes"
        Me.ReadOnlyToolStripMenuItem.Text = "Read Only"
        Me.NotReadOnlyToolStripMenuItem.Text = "Not Read Only"
        Me.ReminderToolStripMenuItem.Text = "Reminder"
        Me.SelectedToolStripMenuItem.Text = "Selected"
        AddHandler Me.ApplyDefaultReminderToHighlightedToolStripMenuItem.Click, AddressOf Me.SelectedWithRemindersToolStripMenuItem_Click
        AddHandler Me.ApplyDefaultReminderToVisibleToolStripMenuItem.Click, AddressOf Me.NoSelectedWithRemindersToolStripMenuItem_Click
        AddHandler Me.DeleteRemindersFromHighlightedToolStripMenuItem.Click, AddressOf Me.SelectedNoRemindersToolStripMenuItem_Click
        AddHandler Me.DeleteRemindersFromVisibleToolStripMenuItem.Click, AddressOf Me.NoSelectedNoRemindersToolStripMenuItem_Click
        AddHandler Me.ClearRemindersToolStripMenuItem.Click, AddressOf Me.ClearRemindersToolStripMenuItem_Click
        AddHandler Me.RecalculateToolStripMenuItem.Click, AddressOf Me.RecalculateToolStripMenuItem_Click
        AddHandler Me.FillNotCheckedReminderstoolStripMenuItem.Click, AddressOf Me.FillNotCheckedReminderstoolStripMenuItem_Click
        AddHandler Me.FillNotCheckedHourstoolStripMenuItem.Click, AddressOf Me.FillNotCheckedHourstoolStripMenuItem_Click
        AddHandler Me.FillNotCheckedDefaulttoolStripMenuItem.Click, AddressOf Me.FillNotCheckedDefaulttoolStripMenuItem_Click
        AddHandler Me.FillNotCheckedMinutestoolStripMenuItem.Click, AddressOf Me.FillNotCheckedMinutestoolStripMenuItem_Click
        AddHandler Me.ReadOnlyToolStripMenuItem.Click, AddressOf Me.ReadOnlyToolStripMenuItem_Click
        AddHandler Me.NotReadOnlyToolStripMenuItem.Click, AddressOf Me.NotReadOnlyToolStripMenuItem_Click
        AddHandler Me.ReminderToolStripMenuItem.Click, AddressOf Me.ReminderToolStripMenuItem_Click
        AddHandler Me.SelectedToolStripMenuItem.Click, AddressOf Me.SelectedToolStripMenuItem_Click
        Me.MenuStrip1.Items.Add(Me.RemindersToolStripMenuItem)
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Green
        Me.Label10.Location = New System.Drawing.Point(828, 113)
        Me.Label10.Name = StringTable.GetText(-1880873312)
        Me.Label10.Size = New System.Drawing.Size(184, 16)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = StringTable.GetText(-1880873262)
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip1
        '
        Me.TimeSheet_DataGridView = Me.DataGridView1
        Me.ToolProgressBar = Me.progStatus
        Me.Inputs_GroupBox = Me.GroupBox1
        Me.StartDate_DateTimePicker = Me.dtp_StartDate
        Me.EndDate_DateTimePicker = Me.lbl_NewEventDateCount
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.AddRows_ToolStripButton = New System.Windows.Forms.ToolStripButton("Add Rows")
        Me.EditDuration_ToolStripButton = New System.Windows.Forms.ToolStripButton("Edit Duration")
        Me.GoLast_ToolStripButton = New System.Windows.Forms.ToolStripButton("Go Last")
        Me.SaveChanges_ToolStripButton = New System.Windows.Forms.ToolStripButton("Save Changes")
        Me.UseCustomerSource_ToolStripButton = New System.Windows.Forms.ToolStripButton("Use Customer Source")
        Me.UpdateChanges_ToolStripButton = New System.Windows.Forms.ToolStripButton("Update Changes")
        Me.PublishToFusion_ToolStripButton = New System.Windows.Forms.ToolStripButton("Publish To Fusion")
        Me.MoveToEnd_ToolStripButton = New System.Windows.Forms.ToolStripButton("Move To End")
        Me.AdHoc_ToolStripButton = New System.Windows.Forms.ToolStripButton("Ad Hoc")
        Me.MarkAsCharged_ToolStripButton = New System.Windows.Forms.ToolStripButton("Mark As Charged")
        Me.ReinstatePreviousCharge_ToolStripButton = New System.Windows.Forms.ToolStripButton("Reinstate Previous Charge")
        Me.RemoveRows_ToolStripButton = New System.Windows.Forms.ToolStripButton("Remove Rows")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddRows_ToolStripButton, Me.EditDuration_ToolStripButton, Me.GoLast_ToolStripButton, Me.SaveChanges_ToolStripButton, Me.UseCustomerSource_ToolStripButton, Me.UpdateChanges_ToolStripButton, Me.PublishToFusion_ToolStripButton, Me.MoveToEnd_ToolStripButton, Me.AdHoc_ToolStripButton, Me.MarkAsCharged_ToolStripButton, Me.ReinstatePreviousCharge_ToolStripButton, Me.RemoveRows_ToolStripButton})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.dgv_Output.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        AddHandler Me.TimeSheet_DataGridView.CellPainting, AddressOf Me.TimeSheet_DataGridView_CellPainting
        AddHandler Me.StartDate_DateTimePicker.ValueChanged, AddressOf Me.StartDate_DateTimePicker_ValueChanged
        AddHandler Me.EndDate_DateTimePicker.ValueChanged, AddressOf Me.EndDate_DateTimePicker_ValueChanged
        AddHandler Me.bgw_creater.DoWork, AddressOf Me.Frmreporter_DoWork
        AddHandler Me.bgw_creater.ProgressChanged, AddressOf Me.Frmreporter_ProgressChanged
        AddHandler Me.bgw_creater.RunWorkerCompleted, AddressOf Me.Frmreporter_RunWorkerCompleted
        '
        'CheckBox1
        '
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(830, 92)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(183, 17)
        Me.CheckBox1.Text = "Preview"
        AddHandler Me.CheckBox1.CheckedChanged, AddressOf Me.CheckBox1_CheckedChanged
        Me.Controls.Add(Me.CheckBox1)
        '
        'ReLoadTimeSheet_Button
        '
        Me.ReLoadTimeSheet_Button = New System.Windows.Forms.Button()
        Me.ReLoadTimeSheet_Button.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ReLoadTimeSheet_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ReLoadTimeSheet_Button.Location = New System.Drawing.Point(828, 112)
        Me.ReLoadTimeSheet_Button.Name = "ReLoadTimeSheet_Button"
        Me.ReLoadTimeSheet_Button.Size = New System.Drawing.Size(185, 25)
        Me.ReLoadTimeSheet_Button.Text = "Reload Time Sheet"
        Me.Controls.Add(Me.ReLoadTimeSheet_Button)
        '
        'SpinningImage_Gif_PictureBox
        '
        Me.SpinningImage_Gif_PictureBox = New System.Windows.Forms.PictureBox()
        Me.SpinningImage_Gif_PictureBox.Location = New System.Drawing.Point(428, 90)
        Me.SpinningImage_Gif_PictureBox.Name = "SpinningImage_Gif_PictureBox"
        Me.SpinningImage_Gif_PictureBox.Size = New System.Drawing.Size(32, 32)
        Me.SpinningImage_Gif_PictureBox.Visible = False
        Me.Controls.Add(Me.SpinningImage_Gif_PictureBox)
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.btn_rf_2)
        Me.Panel3.Controls.Add(Me.btn_repu)
        Me.Panel3.Controls.Add(Me.btn_OpenDlg)
        Me.Panel3.Controls.Add(Me.btn_Imp_sta)
        Me.Panel3.Location = New System.Drawing.Point(607, 24)
        Me.Panel3.Name = StringTable.GetText(-1880873274)
        Me.Panel3.Size = New System.Drawing.Size(200, 119)
        Me.Panel3.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font(StringTable.GetText(-1880868512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Green
        Me.Label16.Location = New System.Drawing.Point(828, 94)
        Me.Label16.Name = StringTable.GetText(-1880873271)
        Me.Label16.Size = New System.Drawing.Size(184, 16)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = StringTable.GetText(-1880873220)
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tsm_openDefinedFromFolder
        '
        Me.tsm_openDefinedFromFolder.Name = StringTable.GetText(-1880873233)
        Me.tsm_openDefinedFromFolder.Size = New System.Drawing.Size(204, 22)
        Me.tsm_openDefinedFromFolder.Text = StringTable.GetText(-1880873168)
        Me.tsm_openDefinedFromFolder.ToolTipText = StringTable.GetText(-1880873121)
        '
        'tsm_opendatafromfolder
        '
        Me.tsm_opendatafromfolder.Name = StringTable.GetText(-1880873068)
        Me.tsm_opendatafromfolder.Size = New System.Drawing.Size(204, 22)
        Me.tsm_opendatafromfolder.Text = StringTable.GetText(-1880873030)
        Me.tsm_opendatafromfolder.ToolTipText = StringTable.GetText(-1880872993)
        '
        'BrowseToolStripMenuItem
        '
        Me.BrowseToolStripMenuItem.Name = StringTable.GetText(-1880877028)
        Me.BrowseToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.BrowseToolStripMenuItem.Text = StringTable.GetText(-1880877021)
        '
        'BrowseToolStripMenuItem1
        '
        Me.BrowseToolStripMenuItem1.Name = StringTable.GetText(-1880876967)
        Me.BrowseToolStripMenuItem1.Size = New System.Drawing.Size(204, 22)
        Me.BrowseToolStripMenuItem1.Text = StringTable.GetText(-1880876946)
        '
        'Form1
        '
        '
        'Main window: grid, tooltip and worker names, menus, status strip and filter button
        '
        Me.dgv = Me.dgv_Output
        Me.agendadata = Me.dgv_Output
        Me.ToolTip1 = Me.Tt_info
        Me.BackgroundWorker1 = Me.bgw_creater
        Me.savedselectedrows = New List(Of Integer)
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportAsCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WriteCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelSyncToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.IndividualSharingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpecialSharingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetCalendarShareSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SharingToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CalendarPickerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoVisibleTextEditsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplyColourToVisibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EventPickerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndividualSharingToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarksToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.标记为不在同步ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.撤消标记为不在同步ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.隐藏ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.撤消隐藏ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.永久删除这些事件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.撤消永久删除这些事件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.永久删除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.撤消永久删除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.选择ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColumnsToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem47 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem48 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DynamicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimesToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.EnableTimesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeepDurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShiftDatesToNowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveForwardDaylightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowToolTipsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.隐藏ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndividualSharingToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem14 = Me.ShowToolTipsToolStripMenuItem
        Me.MenuItem33 = Me.KeepDurationToolStripMenuItem
        Me.MenuItem29 = Me.隐藏ToolStripMenuItem1
        Me.MenuItem40 = Me.ShiftDatesToNowToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel8 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel9 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ToolStripMenuItem2, Me.OptionsToolStripMenuItem})
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportAsCSVToolStripMenuItem, Me.WriteCSVToolStripMenuItem, Me.ReloadToolStripMenuItem, Me.CancelSyncToolStripMenuItem, Me.FileToolStripSeparator, Me.IndividualSharingToolStripMenuItem, Me.SpecialSharingToolStripMenuItem, Me.SetCalendarShareSettingsToolStripMenuItem, Me.SharingToolStripSeparator, Me.CalendarPickerToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoVisibleTextEditsToolStripMenuItem, Me.SearchReplaceToolStripMenuItem, Me.FilterToolStripMenuItem, Me.ApplyColourToVisibleToolStripMenuItem, Me.EventPickerToolStripMenuItem, Me.IndividualSharingToolStripMenuItem1, Me.MarksToolStripSeparator, Me.标记为不在同步ToolStripMenuItem1, Me.撤消标记为不在同步ToolStripMenuItem1, Me.隐藏ToolStripMenuItem, Me.撤消隐藏ToolStripMenuItem, Me.永久删除这些事件ToolStripMenuItem, Me.撤消永久删除这些事件ToolStripMenuItem, Me.永久删除ToolStripMenuItem, Me.撤消永久删除ToolStripMenuItem})
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowToolStripMenuItem1, Me.HideToolStripMenuItem, Me.选择ToolStripMenuItem, Me.ColumnsToolStripSeparator, Me.MenuItem23, Me.MenuItem24, Me.MenuItem25, Me.MenuItem26, Me.MenuItem19, Me.MenuItem6, Me.MenuItem30, Me.MenuItem15, Me.MenuItem35, Me.MenuItem32, Me.MenuItem34, Me.MenuItem37, Me.MenuItem36, Me.MenuItem38, Me.MenuItem47, Me.MenuItem48})
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DynamicToolStripMenuItem, Me.StartToolStripMenuItem, Me.EndToolStripMenuItem, Me.DurationToolStripMenuItem, Me.TimesToolStripSeparator, Me.EnableTimesToolStripMenuItem, Me.KeepDurationToolStripMenuItem, Me.ShiftDatesToNowToolStripMenuItem, Me.MoveForwardDaylightToolStripMenuItem})
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowToolTipsToolStripMenuItem, Me.隐藏ToolStripMenuItem1, Me.MenuItem39, Me.MenuItem28, Me.IndividualSharingToolStripMenuItem2})
        Me.FileToolStripMenuItem.Text = "File"
        Me.ExportAsCSVToolStripMenuItem.Text = "Export as CSV"
        Me.WriteCSVToolStripMenuItem.Text = "Write CSV"
        Me.ReloadToolStripMenuItem.Text = "Reload"
        Me.CancelSyncToolStripMenuItem.Text = "Cancel sync"
        Me.IndividualSharingToolStripMenuItem.Text = "Individual sharing"
        Me.SpecialSharingToolStripMenuItem.Text = "Special sharing"
        Me.SetCalendarShareSettingsToolStripMenuItem.Text = "Set calendar share settings"
        Me.CalendarPickerToolStripMenuItem.Text = "Calendar picker"
        Me.ExitToolStripMenuItem.Text = "Exit"
        Me.EditToolStripMenuItem.Text = "Edit"
        Me.UndoVisibleTextEditsToolStripMenuItem.Text = "Undo visible text edits"
        Me.SearchReplaceToolStripMenuItem.Text = "Search and replace"
        Me.FilterToolStripMenuItem.Text = "Filter"
        Me.ApplyColourToVisibleToolStripMenuItem.Text = "Apply colour to visible"
        Me.EventPickerToolStripMenuItem.Text = "Event picker"
        Me.IndividualSharingToolStripMenuItem1.Text = "Individual sharing"
        Me.标记为不在同步ToolStripMenuItem1.Text = "Mark as not in sync"
        Me.撤消标记为不在同步ToolStripMenuItem1.Text = "Undo mark as not in sync"
        Me.隐藏ToolStripMenuItem.Text = "Hide"
        Me.撤消隐藏ToolStripMenuItem.Text = "Undo hide"
        Me.永久删除这些事件ToolStripMenuItem.Text = "Permanently delete these events"
        Me.撤消永久删除这些事件ToolStripMenuItem.Text = "Undo permanently delete these events"
        Me.永久删除ToolStripMenuItem.Text = "Permanently delete"
        Me.撤消永久删除ToolStripMenuItem.Text = "Undo permanently delete"
        Me.ViewToolStripMenuItem.Text = "View"
        Me.ShowToolStripMenuItem1.Text = "Show hidden events"
        Me.HideToolStripMenuItem.Text = "Hide hidden events"
        Me.选择ToolStripMenuItem.Text = "Show private"
        Me.MenuItem23.Text = "Created"
        Me.MenuItem24.Text = "Event iterator id"
        Me.MenuItem25.Text = "Event identifier"
        Me.MenuItem26.Text = "Not end time"
        Me.MenuItem19.Text = "Recurrence"
        Me.MenuItem6.Text = "Last modified"
        Me.MenuItem30.Text = "Organizer"
        Me.MenuItem15.Text = "Read status"
        Me.MenuItem35.Text = "RSVP"
        Me.MenuItem32.Text = "Calendar id"
        Me.MenuItem34.Text = "Event id in full"
        Me.MenuItem37.Text = "Colour (event only)"
        Me.MenuItem36.Text = "Colour"
        Me.MenuItem38.Text = "RSVP (event only)"
        Me.MenuItem47.Text = "Show all"
        Me.MenuItem48.Text = "Hide all"
        Me.ToolStripMenuItem2.Text = "Times"
        Me.DynamicToolStripMenuItem.Text = "Dynamic"
        Me.StartToolStripMenuItem.Text = "Start"
        Me.EndToolStripMenuItem.Text = "End"
        Me.DurationToolStripMenuItem.Text = "Duration"
        Me.EnableTimesToolStripMenuItem.Text = "Enable times"
        Me.KeepDurationToolStripMenuItem.Text = "Keep duration"
        Me.ShiftDatesToNowToolStripMenuItem.Text = "Shift dates to now"
        Me.MoveForwardDaylightToolStripMenuItem.Text = "Move forward daylight"
        Me.OptionsToolStripMenuItem.Text = "Options"
        Me.ShowToolTipsToolStripMenuItem.Text = "Show tooltips"
        Me.隐藏ToolStripMenuItem1.Text = "Hide in sync"
        Me.MenuItem39.Text = "Auto export"
        Me.MenuItem28.Text = "Full event sync"
        Me.IndividualSharingToolStripMenuItem2.Text = "Individual sharing"
        Me.DynamicToolStripMenuItem.CheckOnClick = True
        Me.StartToolStripMenuItem.CheckOnClick = True
        Me.EndToolStripMenuItem.CheckOnClick = True
        Me.DurationToolStripMenuItem.CheckOnClick = True
        Me.StartToolStripMenuItem.Checked = True
        Me.EndToolStripMenuItem.Checked = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel6, Me.ToolStripStatusLabel7, Me.ToolStripStatusLabel8, Me.ToolStripStatusLabel9})
        Me.StatusStrip1.ShowItemToolTips = True
        Me.ToolStripStatusLabel4.ToolTipText = "Hidden events"
        Me.ToolStripStatusLabel5.ToolTipText = "Guests can modify"
        Me.ToolStripStatusLabel6.ToolTipText = "Events on-screen"
        Me.ToolStripStatusLabel7.ToolTipText = "Organizer is self"
        Me.ToolStripStatusLabel8.ToolTipText = "Events changed"
        Me.ToolStripStatusLabel9.ToolTipText = "Marked for deletion"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(5, 136)
        Me.Button1.Size = New System.Drawing.Size(122, 22)
        Me.Button1.Text = "Filter"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Panel2.Size = New System.Drawing.Size(1015, 337)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.KeyPreview = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject(StringTable.GetText(-1880876914)), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1016, 552)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Btn_Update)
        Me.Controls.Add(Me.btn_save)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnDeleteDef)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btn_rpd)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.progStatus)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbl_ImportStatus)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject(StringTable.GetText(-1880876894)), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(1024, 580)
        Me.Name = StringTable.GetText(-1880876847)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = StringTable.GetText(-1880876859)
        CType(Me.dgv_Output, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgv_Output As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_ImportStatus As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend ResultGridView As System.Windows.Forms.DataGridView
    Friend WithEvents RemindersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearRemindersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecalculateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FillNotCheckedReminderstoolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FillNotCheckedHourstoolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FillNotCheckedDefaulttoolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FillNotCheckedMinutestoolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotReadOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReminderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents progStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Btn_Update As System.Windows.Forms.Button
    Friend WithEvents btn_save As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ofdMain As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txt_NewEventName As System.Windows.Forms.TextBox
    Friend WithEvents TimeSheet_DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ToolProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Inputs_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents StartDate_DateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents EndDate_DateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents AddRows_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditDuration_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GoLast_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveChanges_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents UseCustomerSource_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents UpdateChanges_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PublishToFusion_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MoveToEnd_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AdHoc_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MarkAsCharged_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ReinstatePreviousCharge_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveRows_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ReLoadTimeSheet_Button As System.Windows.Forms.Button
    Friend WithEvents SpinningImage_Gif_PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents btnAddEvent As System.Windows.Forms.Button
    Friend WithEvents cmb_NewEventCalendar As System.Windows.Forms.ComboBox
    Friend WithEvents btnDeleteDefined As System.Windows.Forms.Button
    Friend WithEvents btn_Imp_sta As System.Windows.Forms.Button
    Friend WithEvents btn_OpenDlg As System.Windows.Forms.Button
    Friend WithEvents lbl_NewEventDateCount As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_StartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Tt_info As System.Windows.Forms.ToolTip
    Friend WithEvents btnDeleteDef As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmb_Calendar As System.Windows.Forms.ComboBox
    Friend WithEvents chk_timed As System.Windows.Forms.CheckBox
    Friend WithEvents chk_fulldate As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_startdate As System.Windows.Forms.Label
    Friend WithEvents Chk_Close As System.Windows.Forms.CheckBox
    Friend WithEvents chk_oldevents As System.Windows.Forms.CheckBox
    Friend WithEvents btn_repu As System.Windows.Forms.Button
    Friend WithEvents btn_rf_2 As System.Windows.Forms.Button
    Friend WithEvents btn_rpd As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_repFreq As System.Windows.Forms.ComboBox
    Friend WithEvents chk_repstart As System.Windows.Forms.CheckBox
    Friend WithEvents chk_repend As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DGVstudentstasks As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Export_Btn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_PrintPdf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Import_Btn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_opendef As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_opendata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateEventsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_MarkDuplicated As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_MarkOldDuplicated As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_RemoveDuplicateCalendar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_RemoveOldDuplicate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_RemoveAllDuplicates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_RemoveCustomCalendar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarkDuplicatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_AgendaMacher As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_csvtodef As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutodefToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AutodefToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_NewEvent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_NewDefinedEvent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckIfExportedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_deleteEvents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_UndoDeleteEvents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_SearchEventsToDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_MarkForDeletion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_UnMarkForDeletion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_DeletePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_DeleteData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_MarkAllForDeletion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_UnmarkAllDeletion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_MarkAllRepeats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_UnmarkOwnCalendar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_UnmarkAllJunkEvents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_MarkPregnancyTests As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsm_UnmarkAllSelectedCalendar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_MarkAllSelectedCalendar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_Tools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_UpdateSync As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_UpdateSyncNextOnly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_CheckDuplicatesInAgenda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_DeleteAllNextEvents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_createQuarterly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_SwitchEnds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_MarkEnglish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_DeleteRepeatEvent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tt_Switch2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lt_SearchEvents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lt_setting_apiimport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ttsearchmultiple As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents subeditdata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents subsidedata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents subsearchevents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts_Btn_Update As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bgw_creater As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tsm_openDefinedFromFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm_opendatafromfolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrowseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrowseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents agendadata As System.Windows.Forms.DataGridView
    Friend WithEvents WriteCSVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelSyncToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IndividualSharingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpecialSharingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetCalendarShareSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SharingToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CalendarPickerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EventPickerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndividualSharingToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarksToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 标记为不在同步ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 撤消标记为不在同步ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 隐藏ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 撤消隐藏ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 永久删除这些事件ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 撤消永久删除这些事件ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 永久删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 撤消永久删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 选择ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnsToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DynamicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EnableTimesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeepDurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShiftDatesToNowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveForwardDaylightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowToolTipsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 隐藏ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem39 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndividualSharingToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel7 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel8 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel9 As System.Windows.Forms.ToolStripStatusLabel

End Class
