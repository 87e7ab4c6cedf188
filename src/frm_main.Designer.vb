<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_main
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_main))
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerbindungTrennenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinstellungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FTPServerHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FTPServerBearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FTPServerLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SFDLDateiErstellenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FTPServerPrüfenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuickConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActiveModusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PassiveModusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜberSFDLNETCreatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.bgw_get_dir_list = New System.ComponentModel.BackgroundWorker()
        Me.CMS_Tree = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VerbindenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UmbennenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.rtb_log = New System.Windows.Forms.RichTextBox()
        Me.CMS_Log = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BenutzerdefiniertenFTPBefehlSendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainerMain = New System.Windows.Forms.SplitContainer()
        Me.tree_ftp_server = New System.Windows.Forms.TreeView()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.cmd_change_dir = New System.Windows.Forms.Button()
        Me.txt_current_ftp_path = New System.Windows.Forms.TextBox()
        Me.lv_ftp_server_items = New System.Windows.Forms.ListView()
        Me.clh_filename = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clh_filesize = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clh_last_mod = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clh_rights = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CMS_list_ftp_items = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ZuSFDLContainerHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_directory_root = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lv_sfdl_container = New System.Windows.Forms.ListView()
        Me.clh_datei = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clh_size = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clh_hash = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CMS_SFDL_Container = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DateiEntfernenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MD5HashHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeerenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChecksummeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bgw_checkftp_server = New System.ComponentModel.BackgroundWorker()
        Me.MainMenu.SuspendLayout()
        Me.CMS_Tree.SuspendLayout()
        Me.MainTableLayoutPanel.SuspendLayout()
        Me.CMS_Log.SuspendLayout()
        Me.SplitContainerMain.Panel1.SuspendLayout()
        Me.SplitContainerMain.Panel2.SuspendLayout()
        Me.SplitContainerMain.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.CMS_list_ftp_items.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.CMS_SFDL_Container.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.BearbeitenToolStripMenuItem, Me.ExtrasToolStripMenuItem, Me.QuickConnectToolStripMenuItem, Me.HilfeToolStripMenuItem})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(1128, 24)
        Me.MainMenu.TabIndex = 0
        Me.MainMenu.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerbindungTrennenToolStripMenuItem, Me.EinstellungenToolStripMenuItem, Me.BeendenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'VerbindungTrennenToolStripMenuItem
        '
        Me.VerbindungTrennenToolStripMenuItem.Image = CType(resources.GetObject("VerbindungTrennenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VerbindungTrennenToolStripMenuItem.Name = "VerbindungTrennenToolStripMenuItem"
        Me.VerbindungTrennenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.VerbindungTrennenToolStripMenuItem.Text = "Verbindung trennen"
        '
        'EinstellungenToolStripMenuItem
        '
        Me.EinstellungenToolStripMenuItem.Image = CType(resources.GetObject("EinstellungenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EinstellungenToolStripMenuItem.Name = "EinstellungenToolStripMenuItem"
        Me.EinstellungenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EinstellungenToolStripMenuItem.Text = "Einstellungen"
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Image = CType(resources.GetObject("BeendenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'BearbeitenToolStripMenuItem
        '
        Me.BearbeitenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FTPServerHinzufügenToolStripMenuItem, Me.FTPServerBearbeitenToolStripMenuItem, Me.FTPServerLöschenToolStripMenuItem})
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        Me.BearbeitenToolStripMenuItem.Size = New System.Drawing.Size(75, 20)
        Me.BearbeitenToolStripMenuItem.Text = "Bearbeiten"
        '
        'FTPServerHinzufügenToolStripMenuItem
        '
        Me.FTPServerHinzufügenToolStripMenuItem.Image = CType(resources.GetObject("FTPServerHinzufügenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FTPServerHinzufügenToolStripMenuItem.Name = "FTPServerHinzufügenToolStripMenuItem"
        Me.FTPServerHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.FTPServerHinzufügenToolStripMenuItem.Text = "FTP Server hinzufügen"
        '
        'FTPServerBearbeitenToolStripMenuItem
        '
        Me.FTPServerBearbeitenToolStripMenuItem.Image = CType(resources.GetObject("FTPServerBearbeitenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FTPServerBearbeitenToolStripMenuItem.Name = "FTPServerBearbeitenToolStripMenuItem"
        Me.FTPServerBearbeitenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.FTPServerBearbeitenToolStripMenuItem.Text = "FTP Server bearbeiten"
        '
        'FTPServerLöschenToolStripMenuItem
        '
        Me.FTPServerLöschenToolStripMenuItem.Image = CType(resources.GetObject("FTPServerLöschenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FTPServerLöschenToolStripMenuItem.Name = "FTPServerLöschenToolStripMenuItem"
        Me.FTPServerLöschenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.FTPServerLöschenToolStripMenuItem.Text = "FTP Server löschen"
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SFDLDateiErstellenToolStripMenuItem, Me.FTPServerPrüfenToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.ExtrasToolStripMenuItem.Text = "Extras"
        '
        'SFDLDateiErstellenToolStripMenuItem
        '
        Me.SFDLDateiErstellenToolStripMenuItem.Image = CType(resources.GetObject("SFDLDateiErstellenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SFDLDateiErstellenToolStripMenuItem.Name = "SFDLDateiErstellenToolStripMenuItem"
        Me.SFDLDateiErstellenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SFDLDateiErstellenToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.SFDLDateiErstellenToolStripMenuItem.Text = "SFDL Datei erstellen"
        '
        'FTPServerPrüfenToolStripMenuItem
        '
        Me.FTPServerPrüfenToolStripMenuItem.Image = CType(resources.GetObject("FTPServerPrüfenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FTPServerPrüfenToolStripMenuItem.Name = "FTPServerPrüfenToolStripMenuItem"
        Me.FTPServerPrüfenToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.FTPServerPrüfenToolStripMenuItem.Text = "FTP Server prüfen"
        '
        'QuickConnectToolStripMenuItem
        '
        Me.QuickConnectToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActiveModusToolStripMenuItem, Me.PassiveModusToolStripMenuItem})
        Me.QuickConnectToolStripMenuItem.Image = CType(resources.GetObject("QuickConnectToolStripMenuItem.Image"), System.Drawing.Image)
        Me.QuickConnectToolStripMenuItem.Name = "QuickConnectToolStripMenuItem"
        Me.QuickConnectToolStripMenuItem.Size = New System.Drawing.Size(114, 20)
        Me.QuickConnectToolStripMenuItem.Text = "Quick Connect"
        '
        'ActiveModusToolStripMenuItem
        '
        Me.ActiveModusToolStripMenuItem.Image = CType(resources.GetObject("ActiveModusToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ActiveModusToolStripMenuItem.Name = "ActiveModusToolStripMenuItem"
        Me.ActiveModusToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ActiveModusToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ActiveModusToolStripMenuItem.Text = "Active Modus"
        '
        'PassiveModusToolStripMenuItem
        '
        Me.PassiveModusToolStripMenuItem.Image = CType(resources.GetObject("PassiveModusToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PassiveModusToolStripMenuItem.Name = "PassiveModusToolStripMenuItem"
        Me.PassiveModusToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PassiveModusToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.PassiveModusToolStripMenuItem.Text = "Passive Modus"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÜberSFDLNETCreatorToolStripMenuItem})
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HilfeToolStripMenuItem.Text = "Hilfe"
        '
        'ÜberSFDLNETCreatorToolStripMenuItem
        '
        Me.ÜberSFDLNETCreatorToolStripMenuItem.Image = CType(resources.GetObject("ÜberSFDLNETCreatorToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ÜberSFDLNETCreatorToolStripMenuItem.Name = "ÜberSFDLNETCreatorToolStripMenuItem"
        Me.ÜberSFDLNETCreatorToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ÜberSFDLNETCreatorToolStripMenuItem.Text = "Über SFDL.NET Creator"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "Folder")
        Me.ImageList.Images.SetKeyName(1, "page.png")
        Me.ImageList.Images.SetKeyName(2, "arrow_undo.png")
        Me.ImageList.Images.SetKeyName(3, "server.png")
        Me.ImageList.Images.SetKeyName(4, "network-status.png")
        Me.ImageList.Images.SetKeyName(5, "network-status-away.png")
        Me.ImageList.Images.SetKeyName(6, "network-status-busy.png")
        '
        'bgw_get_dir_list
        '
        Me.bgw_get_dir_list.WorkerReportsProgress = True
        Me.bgw_get_dir_list.WorkerSupportsCancellation = True
        '
        'CMS_Tree
        '
        Me.CMS_Tree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerbindenToolStripMenuItem, Me.BearbeitenToolStripMenuItem1, Me.LöschenToolStripMenuItem, Me.UmbennenToolStripMenuItem})
        Me.CMS_Tree.Name = "CMS_Tree"
        Me.CMS_Tree.Size = New System.Drawing.Size(153, 114)
        '
        'VerbindenToolStripMenuItem
        '
        Me.VerbindenToolStripMenuItem.Image = CType(resources.GetObject("VerbindenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VerbindenToolStripMenuItem.Name = "VerbindenToolStripMenuItem"
        Me.VerbindenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.VerbindenToolStripMenuItem.Text = "Verbinden"
        '
        'BearbeitenToolStripMenuItem1
        '
        Me.BearbeitenToolStripMenuItem1.Image = CType(resources.GetObject("BearbeitenToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.BearbeitenToolStripMenuItem1.Name = "BearbeitenToolStripMenuItem1"
        Me.BearbeitenToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.BearbeitenToolStripMenuItem1.Text = "Bearbeiten"
        '
        'LöschenToolStripMenuItem
        '
        Me.LöschenToolStripMenuItem.Image = CType(resources.GetObject("LöschenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LöschenToolStripMenuItem.Name = "LöschenToolStripMenuItem"
        Me.LöschenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.LöschenToolStripMenuItem.Text = "Löschen"
        '
        'UmbennenToolStripMenuItem
        '
        Me.UmbennenToolStripMenuItem.Image = CType(resources.GetObject("UmbennenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UmbennenToolStripMenuItem.Name = "UmbennenToolStripMenuItem"
        Me.UmbennenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.UmbennenToolStripMenuItem.Text = "Umbennen"
        '
        'MainTableLayoutPanel
        '
        Me.MainTableLayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MainTableLayoutPanel.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.MainTableLayoutPanel.ColumnCount = 1
        Me.MainTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.88372!))
        Me.MainTableLayoutPanel.Controls.Add(Me.rtb_log, 0, 0)
        Me.MainTableLayoutPanel.Controls.Add(Me.SplitContainerMain, 0, 1)
        Me.MainTableLayoutPanel.Controls.Add(Me.Panel1, 0, 2)
        Me.MainTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTableLayoutPanel.Location = New System.Drawing.Point(0, 24)
        Me.MainTableLayoutPanel.Name = "MainTableLayoutPanel"
        Me.MainTableLayoutPanel.RowCount = 3
        Me.MainTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.14672!))
        Me.MainTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 81.85328!))
        Me.MainTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 142.0!))
        Me.MainTableLayoutPanel.Size = New System.Drawing.Size(1128, 663)
        Me.MainTableLayoutPanel.TabIndex = 1
        '
        'rtb_log
        '
        Me.rtb_log.ContextMenuStrip = Me.CMS_Log
        Me.rtb_log.DetectUrls = False
        Me.rtb_log.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtb_log.Location = New System.Drawing.Point(4, 4)
        Me.rtb_log.Name = "rtb_log"
        Me.rtb_log.ReadOnly = True
        Me.rtb_log.Size = New System.Drawing.Size(1120, 87)
        Me.rtb_log.TabIndex = 4
        Me.rtb_log.Text = ""
        '
        'CMS_Log
        '
        Me.CMS_Log.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BenutzerdefiniertenFTPBefehlSendenToolStripMenuItem})
        Me.CMS_Log.Name = "CMS_Log"
        Me.CMS_Log.Size = New System.Drawing.Size(255, 26)
        '
        'BenutzerdefiniertenFTPBefehlSendenToolStripMenuItem
        '
        Me.BenutzerdefiniertenFTPBefehlSendenToolStripMenuItem.Image = CType(resources.GetObject("BenutzerdefiniertenFTPBefehlSendenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BenutzerdefiniertenFTPBefehlSendenToolStripMenuItem.Name = "BenutzerdefiniertenFTPBefehlSendenToolStripMenuItem"
        Me.BenutzerdefiniertenFTPBefehlSendenToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.BenutzerdefiniertenFTPBefehlSendenToolStripMenuItem.Text = "Benutzerdefinierten Befehl senden"
        '
        'SplitContainerMain
        '
        Me.SplitContainerMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerMain.Location = New System.Drawing.Point(4, 98)
        Me.SplitContainerMain.Name = "SplitContainerMain"
        '
        'SplitContainerMain.Panel1
        '
        Me.SplitContainerMain.Panel1.Controls.Add(Me.tree_ftp_server)
        '
        'SplitContainerMain.Panel2
        '
        Me.SplitContainerMain.Panel2.Controls.Add(Me.SplitContainer1)
        Me.SplitContainerMain.Size = New System.Drawing.Size(1120, 417)
        Me.SplitContainerMain.SplitterDistance = 217
        Me.SplitContainerMain.TabIndex = 0
        '
        'tree_ftp_server
        '
        Me.tree_ftp_server.ContextMenuStrip = Me.CMS_Tree
        Me.tree_ftp_server.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tree_ftp_server.ImageIndex = 3
        Me.tree_ftp_server.ImageList = Me.ImageList
        Me.tree_ftp_server.Location = New System.Drawing.Point(0, 0)
        Me.tree_ftp_server.Name = "tree_ftp_server"
        Me.tree_ftp_server.SelectedImageKey = "server.png"
        Me.tree_ftp_server.Size = New System.Drawing.Size(217, 417)
        Me.tree_ftp_server.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmd_change_dir)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txt_current_ftp_path)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lv_ftp_server_items)
        Me.SplitContainer1.Size = New System.Drawing.Size(899, 417)
        Me.SplitContainer1.SplitterDistance = 39
        Me.SplitContainer1.TabIndex = 0
        '
        'cmd_change_dir
        '
        Me.cmd_change_dir.Image = CType(resources.GetObject("cmd_change_dir.Image"), System.Drawing.Image)
        Me.cmd_change_dir.Location = New System.Drawing.Point(703, 8)
        Me.cmd_change_dir.Name = "cmd_change_dir"
        Me.cmd_change_dir.Size = New System.Drawing.Size(145, 23)
        Me.cmd_change_dir.TabIndex = 1
        Me.cmd_change_dir.Text = "Verzeichnis wechseln"
        Me.cmd_change_dir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_change_dir.UseVisualStyleBackColor = True
        '
        'txt_current_ftp_path
        '
        Me.txt_current_ftp_path.Location = New System.Drawing.Point(3, 10)
        Me.txt_current_ftp_path.Name = "txt_current_ftp_path"
        Me.txt_current_ftp_path.Size = New System.Drawing.Size(694, 20)
        Me.txt_current_ftp_path.TabIndex = 0
        '
        'lv_ftp_server_items
        '
        Me.lv_ftp_server_items.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clh_filename, Me.clh_filesize, Me.clh_last_mod, Me.clh_rights})
        Me.lv_ftp_server_items.ContextMenuStrip = Me.CMS_list_ftp_items
        Me.lv_ftp_server_items.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_ftp_server_items.FullRowSelect = True
        Me.lv_ftp_server_items.GridLines = True
        Me.lv_ftp_server_items.Location = New System.Drawing.Point(0, 0)
        Me.lv_ftp_server_items.Name = "lv_ftp_server_items"
        Me.lv_ftp_server_items.Size = New System.Drawing.Size(899, 374)
        Me.lv_ftp_server_items.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lv_ftp_server_items.StateImageList = Me.ImageList
        Me.lv_ftp_server_items.TabIndex = 1
        Me.lv_ftp_server_items.UseCompatibleStateImageBehavior = False
        Me.lv_ftp_server_items.View = System.Windows.Forms.View.Details
        '
        'clh_filename
        '
        Me.clh_filename.Text = "Dateiname"
        Me.clh_filename.Width = 392
        '
        'clh_filesize
        '
        Me.clh_filesize.Text = "Dateigröße"
        Me.clh_filesize.Width = 125
        '
        'clh_last_mod
        '
        Me.clh_last_mod.Text = "Zuletzt geändert"
        Me.clh_last_mod.Width = 187
        '
        'clh_rights
        '
        Me.clh_rights.Text = "Rechte"
        Me.clh_rights.Width = 136
        '
        'CMS_list_ftp_items
        '
        Me.CMS_list_ftp_items.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZuSFDLContainerHinzufügenToolStripMenuItem})
        Me.CMS_list_ftp_items.Name = "CMS_list_ftp_items"
        Me.CMS_list_ftp_items.Size = New System.Drawing.Size(236, 26)
        '
        'ZuSFDLContainerHinzufügenToolStripMenuItem
        '
        Me.ZuSFDLContainerHinzufügenToolStripMenuItem.Image = CType(resources.GetObject("ZuSFDLContainerHinzufügenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZuSFDLContainerHinzufügenToolStripMenuItem.Name = "ZuSFDLContainerHinzufügenToolStripMenuItem"
        Me.ZuSFDLContainerHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.ZuSFDLContainerHinzufügenToolStripMenuItem.Text = "Zu SFDL Container hinzufügen"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.StatusStrip1)
        Me.Panel1.Controls.Add(Me.lv_sfdl_container)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(4, 522)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1120, 137)
        Me.Panel1.TabIndex = 3
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lbl_directory_root})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 115)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1120, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(154, 17)
        Me.ToolStripStatusLabel1.Text = "Root Download Verzeichnis:"
        '
        'lbl_directory_root
        '
        Me.lbl_directory_root.IsLink = True
        Me.lbl_directory_root.Name = "lbl_directory_root"
        Me.lbl_directory_root.Size = New System.Drawing.Size(0, 17)
        '
        'lv_sfdl_container
        '
        Me.lv_sfdl_container.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clh_datei, Me.clh_size, Me.clh_hash})
        Me.lv_sfdl_container.ContextMenuStrip = Me.CMS_SFDL_Container
        Me.lv_sfdl_container.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_sfdl_container.FullRowSelect = True
        Me.lv_sfdl_container.GridLines = True
        Me.lv_sfdl_container.Location = New System.Drawing.Point(0, 0)
        Me.lv_sfdl_container.Name = "lv_sfdl_container"
        Me.lv_sfdl_container.Size = New System.Drawing.Size(1120, 137)
        Me.lv_sfdl_container.TabIndex = 2
        Me.lv_sfdl_container.UseCompatibleStateImageBehavior = False
        Me.lv_sfdl_container.View = System.Windows.Forms.View.Details
        '
        'clh_datei
        '
        Me.clh_datei.Text = "Dateiname"
        Me.clh_datei.Width = 587
        '
        'clh_size
        '
        Me.clh_size.Text = "Dateigröße"
        Me.clh_size.Width = 158
        '
        'clh_hash
        '
        Me.clh_hash.Text = "MD5 Hash"
        Me.clh_hash.Width = 311
        '
        'CMS_SFDL_Container
        '
        Me.CMS_SFDL_Container.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiEntfernenToolStripMenuItem, Me.MD5HashHinzufügenToolStripMenuItem, Me.LeerenToolStripMenuItem})
        Me.CMS_SFDL_Container.Name = "CMS_SFDL_Container"
        Me.CMS_SFDL_Container.Size = New System.Drawing.Size(193, 70)
        '
        'DateiEntfernenToolStripMenuItem
        '
        Me.DateiEntfernenToolStripMenuItem.Image = CType(resources.GetObject("DateiEntfernenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DateiEntfernenToolStripMenuItem.Name = "DateiEntfernenToolStripMenuItem"
        Me.DateiEntfernenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.DateiEntfernenToolStripMenuItem.Text = "Datei entfernen"
        '
        'MD5HashHinzufügenToolStripMenuItem
        '
        Me.MD5HashHinzufügenToolStripMenuItem.Image = CType(resources.GetObject("MD5HashHinzufügenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MD5HashHinzufügenToolStripMenuItem.Name = "MD5HashHinzufügenToolStripMenuItem"
        Me.MD5HashHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.MD5HashHinzufügenToolStripMenuItem.Text = "MD5 Hash hinzufügen"
        '
        'LeerenToolStripMenuItem
        '
        Me.LeerenToolStripMenuItem.Image = CType(resources.GetObject("LeerenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LeerenToolStripMenuItem.Name = "LeerenToolStripMenuItem"
        Me.LeerenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.LeerenToolStripMenuItem.Text = "Queue leeren"
        '
        'ChecksummeToolStripMenuItem
        '
        Me.ChecksummeToolStripMenuItem.Name = "ChecksummeToolStripMenuItem"
        Me.ChecksummeToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.ChecksummeToolStripMenuItem.Text = "Checksumme"
        '
        'bgw_checkftp_server
        '
        Me.bgw_checkftp_server.WorkerReportsProgress = True
        Me.bgw_checkftp_server.WorkerSupportsCancellation = True
        '
        'frm_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1128, 687)
        Me.Controls.Add(Me.MainTableLayoutPanel)
        Me.Controls.Add(Me.MainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "frm_main"
        Me.Text = "SFDL.NET Creator"
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.CMS_Tree.ResumeLayout(False)
        Me.MainTableLayoutPanel.ResumeLayout(False)
        Me.CMS_Log.ResumeLayout(False)
        Me.SplitContainerMain.Panel1.ResumeLayout(False)
        Me.SplitContainerMain.Panel2.ResumeLayout(False)
        Me.SplitContainerMain.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.CMS_list_ftp_items.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.CMS_SFDL_Container.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents bgw_get_dir_list As System.ComponentModel.BackgroundWorker
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FTPServerHinzufügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FTPServerBearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FTPServerLöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Tree As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VerbindenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainerMain As System.Windows.Forms.SplitContainer
    Friend WithEvents tree_ftp_server As System.Windows.Forms.TreeView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lv_ftp_server_items As System.Windows.Forms.ListView
    Friend WithEvents clh_filename As System.Windows.Forms.ColumnHeader
    Friend WithEvents clh_filesize As System.Windows.Forms.ColumnHeader
    Friend WithEvents clh_last_mod As System.Windows.Forms.ColumnHeader
    Friend WithEvents clh_rights As System.Windows.Forms.ColumnHeader
    Friend WithEvents txt_current_ftp_path As System.Windows.Forms.TextBox
    Friend WithEvents cmd_change_dir As System.Windows.Forms.Button
    Friend WithEvents BearbeitenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_list_ftp_items As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ZuSFDLContainerHinzufügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChecksummeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_SFDL_Container As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DateiEntfernenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MD5HashHinzufügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SFDLDateiErstellenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerbindungTrennenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Log As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BenutzerdefiniertenFTPBefehlSendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LeerenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lv_sfdl_container As System.Windows.Forms.ListView
    Friend WithEvents clh_datei As System.Windows.Forms.ColumnHeader
    Friend WithEvents clh_size As System.Windows.Forms.ColumnHeader
    Friend WithEvents clh_hash As System.Windows.Forms.ColumnHeader
    Friend WithEvents lbl_directory_root As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents EinstellungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UmbennenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtb_log As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents QuickConnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActiveModusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PassiveModusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÜberSFDLNETCreatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FTPServerPrüfenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bgw_checkftp_server As System.ComponentModel.BackgroundWorker

End Class
