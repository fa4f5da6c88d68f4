<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Strip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ApriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EsciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.BAR = New System.Windows.Forms.ToolStripProgressBar()
        Me.TS_PERCENTUALE = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LBL_CONFIGURAZIONE_STATO = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LBL_PORTABLE_STATO = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TS_GESTIONE = New System.Windows.Forms.ToolStripMenuItem()
        Me.TS_FORMATTA = New System.Windows.Forms.ToolStripMenuItem()
        Me.TS_SMONTA = New System.Windows.Forms.ToolStripMenuItem()
        Me.TS_CERTIFICATO = New System.Windows.Forms.ToolStripMenuItem()
        Me.TS_REFRESH = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TS_IMPOSTAZIONI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EventiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.BTN_START = New System.Windows.Forms.ToolStripButton()
        Me.BTN_STOP = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BTN_ADD = New System.Windows.Forms.ToolStripButton()
        Me.BTN_IMPOSTAZIONI = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.BTN_REFRESH = New System.Windows.Forms.ToolStripButton()
        Me.LB_LOG = New System.Windows.Forms.ListBox()
        Me.Strip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CancellaLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.PB_LED2 = New System.Windows.Forms.PictureBox()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.LB_DRIVE2 = New System.Windows.Forms.Label()
        Me.PB_DRIVE2 = New System.Windows.Forms.PictureBox()
        Me.LIST_TASK = New System.Windows.Forms.ListView()
        Me.Nome = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CM_BACKUP = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NuovoTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProprietaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IL_EASY = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.LV_PROPRIETA = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BGW_CRYPT = New System.ComponentModel.BackgroundWorker()
        Me.BGW_PING = New System.ComponentModel.BackgroundWorker()
        Me.BGW_BACKUP = New System.ComponentModel.BackgroundWorker()
        Me.BGW_FIND = New System.ComponentModel.BackgroundWorker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Strip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Strip2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.PB_LED2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.PB_DRIVE2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CM_BACKUP.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Strip1
        '
        Me.Strip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApriToolStripMenuItem, Me.ToolStripSeparator1, Me.EsciToolStripMenuItem, Me.ToolStripSeparator2})
        Me.Strip1.Name = "ContextMenuStrip1"
        Me.Strip1.Size = New System.Drawing.Size(97, 60)
        Me.Strip1.Text = "Menu"
        '
        'ApriToolStripMenuItem
        '
        Me.ApriToolStripMenuItem.Image = My.Resources.Resources.folder_ico
        Me.ApriToolStripMenuItem.Name = "ApriToolStripMenuItem"
        Me.ApriToolStripMenuItem.Size = New System.Drawing.Size(96, 22)
        Me.ApriToolStripMenuItem.Text = "Apri"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(93, 6)
        '
        'EsciToolStripMenuItem
        '
        Me.EsciToolStripMenuItem.Image = My.Resources.Resources.esci_ico
        Me.EsciToolStripMenuItem.Name = "EsciToolStripMenuItem"
        Me.EsciToolStripMenuItem.Size = New System.Drawing.Size(96, 22)
        Me.EsciToolStripMenuItem.Text = "Esci"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(93, 6)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Window
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BAR, Me.TS_PERCENTUALE, Me.ToolStripStatusLabel1, Me.LBL_CONFIGURAZIONE_STATO, Me.ToolStripStatusLabel2, Me.LBL_PORTABLE_STATO})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 510)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 18, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'BAR
        '
        Me.BAR.Name = "BAR"
        Me.BAR.Size = New System.Drawing.Size(350, 16)
        '
        'TS_PERCENTUALE
        '
        Me.TS_PERCENTUALE.Name = "TS_PERCENTUALE"
        Me.TS_PERCENTUALE.Size = New System.Drawing.Size(185, 17)
        Me.TS_PERCENTUALE.Spring = True
        Me.TS_PERCENTUALE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(99, 17)
        Me.ToolStripStatusLabel1.Text = "Unità di Sicurezza"
        '
        'LBL_CONFIGURAZIONE_STATO
        '
        Me.LBL_CONFIGURAZIONE_STATO.AutoSize = False
        Me.LBL_CONFIGURAZIONE_STATO.BackColor = System.Drawing.Color.Red
        Me.LBL_CONFIGURAZIONE_STATO.Name = "LBL_CONFIGURAZIONE_STATO"
        Me.LBL_CONFIGURAZIONE_STATO.Size = New System.Drawing.Size(16, 17)
        Me.LBL_CONFIGURAZIONE_STATO.Text = "..."
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(97, 17)
        Me.ToolStripStatusLabel2.Text = "Unità Removibile"
        '
        'LBL_PORTABLE_STATO
        '
        Me.LBL_PORTABLE_STATO.AutoSize = False
        Me.LBL_PORTABLE_STATO.BackColor = System.Drawing.Color.Red
        Me.LBL_PORTABLE_STATO.Name = "LBL_PORTABLE_STATO"
        Me.LBL_PORTABLE_STATO.Size = New System.Drawing.Size(16, 17)
        Me.LBL_PORTABLE_STATO.Text = "..."
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "Opzioni"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem, Me.toolStripSeparator4})
        Me.FileToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(42, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.esci_ico
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.ExitToolStripMenuItem.Text = "Chiudi"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(112, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TS_GESTIONE, Me.TS_FORMATTA, Me.TS_SMONTA, Me.TS_CERTIFICATO, Me.TS_REFRESH, Me.ToolStripSeparator7, Me.TS_IMPOSTAZIONI, Me.ToolStripMenuItem2})
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(84, 20)
        Me.ToolStripMenuItem1.Text = "Strumenti"
        '
        'TS_GESTIONE
        '
        Me.TS_GESTIONE.Image = My.Resources.Resources.lock_ico
        Me.TS_GESTIONE.Name = "TS_GESTIONE"
        Me.TS_GESTIONE.Size = New System.Drawing.Size(207, 22)
        Me.TS_GESTIONE.Text = "Gestione Unità"
        '
        'TS_FORMATTA
        '
        Me.TS_FORMATTA.Image = My.Resources.Resources.hd_ico
        Me.TS_FORMATTA.Name = "TS_FORMATTA"
        Me.TS_FORMATTA.Size = New System.Drawing.Size(207, 22)
        Me.TS_FORMATTA.Text = "Formatta Unità"
        '
        'TS_SMONTA
        '
        Me.TS_SMONTA.Image = My.Resources.Resources.hdrete_ico
        Me.TS_SMONTA.Name = "TS_SMONTA"
        Me.TS_SMONTA.Size = New System.Drawing.Size(207, 22)
        Me.TS_SMONTA.Text = "Esporta Backup"
        '
        'TS_CERTIFICATO
        '
        Me.TS_CERTIFICATO.Image = My.Resources.Resources.chiavi_ico
        Me.TS_CERTIFICATO.Name = "TS_CERTIFICATO"
        Me.TS_CERTIFICATO.Size = New System.Drawing.Size(207, 22)
        Me.TS_CERTIFICATO.Text = "Gestione Certificato"
        '
        'TS_REFRESH
        '
        Me.TS_REFRESH.Image = My.Resources.Resources.refresh_ico
        Me.TS_REFRESH.Name = "TS_REFRESH"
        Me.TS_REFRESH.Size = New System.Drawing.Size(207, 22)
        Me.TS_REFRESH.Text = "Refresh"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(204, 6)
        '
        'TS_IMPOSTAZIONI
        '
        Me.TS_IMPOSTAZIONI.Image = My.Resources.Resources.opzioni_ico
        Me.TS_IMPOSTAZIONI.Name = "TS_IMPOSTAZIONI"
        Me.TS_IMPOSTAZIONI.Size = New System.Drawing.Size(207, 22)
        Me.TS_IMPOSTAZIONI.Text = "Impostazioni"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EventiToolStripMenuItem, Me.BackupToolStripMenuItem})
        Me.ToolStripMenuItem2.Image = My.Resources.Resources.cerca_ico
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(207, 22)
        Me.ToolStripMenuItem2.Text = "Log"
        '
        'EventiToolStripMenuItem
        '
        Me.EventiToolStripMenuItem.Image = My.Resources.Resources.proprieta_ico
        Me.EventiToolStripMenuItem.Name = "EventiToolStripMenuItem"
        Me.EventiToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.EventiToolStripMenuItem.Text = "Eventi"
        '
        'BackupToolStripMenuItem
        '
        Me.BackupToolStripMenuItem.Image = My.Resources.Resources.salva_ico
        Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
        Me.BackupToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.BackupToolStripMenuItem.Text = "Backup"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BTN_START, Me.BTN_STOP, Me.ToolStripSeparator3, Me.BTN_ADD, Me.BTN_IMPOSTAZIONI, Me.ToolStripSeparator5, Me.BTN_REFRESH})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 79)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'BTN_START
        '
        Me.BTN_START.BackColor = System.Drawing.Color.Transparent
        Me.BTN_START.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BTN_START.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_START.Image = My.Resources.Resources.play
        Me.BTN_START.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BTN_START.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_START.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.BTN_START.Name = "BTN_START"
        Me.BTN_START.Size = New System.Drawing.Size(76, 76)
        Me.BTN_START.Text = "Avvia Backup Selezionato"
        '
        'BTN_STOP
        '
        Me.BTN_STOP.BackColor = System.Drawing.Color.Transparent
        Me.BTN_STOP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BTN_STOP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_STOP.Image = My.Resources.Resources.chiudi
        Me.BTN_STOP.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BTN_STOP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_STOP.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.BTN_STOP.Name = "BTN_STOP"
        Me.BTN_STOP.Size = New System.Drawing.Size(76, 76)
        Me.BTN_STOP.Text = "Annulla Operazione in corso"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 79)
        '
        'BTN_ADD
        '
        Me.BTN_ADD.BackColor = System.Drawing.Color.Transparent
        Me.BTN_ADD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_ADD.Image = My.Resources.Resources.add
        Me.BTN_ADD.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BTN_ADD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_ADD.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.BTN_ADD.Name = "BTN_ADD"
        Me.BTN_ADD.Size = New System.Drawing.Size(76, 76)
        Me.BTN_ADD.Text = "Crea nuovo Backup"
        '
        'BTN_IMPOSTAZIONI
        '
        Me.BTN_IMPOSTAZIONI.BackColor = System.Drawing.Color.Transparent
        Me.BTN_IMPOSTAZIONI.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_IMPOSTAZIONI.Image = My.Resources.Resources.impostazioni
        Me.BTN_IMPOSTAZIONI.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BTN_IMPOSTAZIONI.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN_IMPOSTAZIONI.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.BTN_IMPOSTAZIONI.Name = "BTN_IMPOSTAZIONI"
        Me.BTN_IMPOSTAZIONI.Size = New System.Drawing.Size(76, 76)
        Me.BTN_IMPOSTAZIONI.Text = "Visualizza le impostazioni"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 79)
        '
        'BTN_REFRESH
        '
        Me.BTN_REFRESH.BackColor = System.Drawing.Color.Transparent
        Me.BTN_REFRESH.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BTN_REFRESH.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BTN_REFRESH.Image = My.Resources.Resources.refresh
        Me.BTN_REFRESH.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BTN_REFRESH.ImageTransparentColor = System.Drawing.Color.Maroon
        Me.BTN_REFRESH.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.BTN_REFRESH.Name = "BTN_REFRESH"
        Me.BTN_REFRESH.Size = New System.Drawing.Size(76, 76)
        Me.BTN_REFRESH.Text = "Refresh"
        Me.BTN_REFRESH.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'LB_LOG
        '
        Me.LB_LOG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LB_LOG.ContextMenuStrip = Me.Strip2
        Me.LB_LOG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LB_LOG.FormattingEnabled = True
        Me.LB_LOG.HorizontalScrollbar = True
        Me.LB_LOG.ItemHeight = 16
        Me.LB_LOG.Location = New System.Drawing.Point(0, 0)
        Me.LB_LOG.Margin = New System.Windows.Forms.Padding(0)
        Me.LB_LOG.Name = "LB_LOG"
        Me.LB_LOG.Size = New System.Drawing.Size(423, 224)
        Me.LB_LOG.TabIndex = 5
        '
        'Strip2
        '
        Me.Strip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancellaLogToolStripMenuItem})
        Me.Strip2.Name = "ContextMenuStrip2"
        Me.Strip2.Size = New System.Drawing.Size(143, 26)
        '
        'CancellaLogToolStripMenuItem
        '
        Me.CancellaLogToolStripMenuItem.Name = "CancellaLogToolStripMenuItem"
        Me.CancellaLogToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.CancellaLogToolStripMenuItem.Text = "Cancella Log"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 4)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer1.Size = New System.Drawing.Size(778, 399)
        Me.SplitContainer1.SplitterDistance = 350
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 13
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.LIST_TASK)
        Me.SplitContainer2.Panel2.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.SplitContainer2.Size = New System.Drawing.Size(350, 399)
        Me.SplitContainer2.SplitterDistance = 128
        Me.SplitContainer2.SplitterWidth = 5
        Me.SplitContainer2.TabIndex = 1
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer3.Panel1.Controls.Add(Me.PB_LED2)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer3.Size = New System.Drawing.Size(128, 398)
        Me.SplitContainer3.SplitterDistance = 128
        Me.SplitContainer3.SplitterWidth = 5
        Me.SplitContainer3.TabIndex = 0
        '
        'PB_LED2
        '
        Me.PB_LED2.BackColor = System.Drawing.Color.White
        Me.PB_LED2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_LED2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PB_LED2.Location = New System.Drawing.Point(0, 0)
        Me.PB_LED2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_LED2.Name = "PB_LED2"
        Me.PB_LED2.Padding = New System.Windows.Forms.Padding(40)
        Me.PB_LED2.Size = New System.Drawing.Size(128, 128)
        Me.PB_LED2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_LED2.TabIndex = 0
        Me.PB_LED2.TabStop = False
        '
        'SplitContainer4
        '
        Me.SplitContainer4.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.IsSplitterFixed = True
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.BackColor = System.Drawing.Color.Silver
        Me.SplitContainer4.Panel1.Controls.Add(Me.LB_DRIVE2)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer4.Panel2.Controls.Add(Me.PB_DRIVE2)
        Me.SplitContainer4.Size = New System.Drawing.Size(128, 265)
        Me.SplitContainer4.SplitterDistance = 128
        Me.SplitContainer4.SplitterWidth = 5
        Me.SplitContainer4.TabIndex = 0
        '
        'LB_DRIVE2
        '
        Me.LB_DRIVE2.BackColor = System.Drawing.Color.White
        Me.LB_DRIVE2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LB_DRIVE2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_DRIVE2.Location = New System.Drawing.Point(0, 0)
        Me.LB_DRIVE2.Name = "LB_DRIVE2"
        Me.LB_DRIVE2.Size = New System.Drawing.Size(128, 128)
        Me.LB_DRIVE2.TabIndex = 0
        Me.LB_DRIVE2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_DRIVE2
        '
        Me.PB_DRIVE2.BackColor = System.Drawing.Color.White
        Me.PB_DRIVE2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_DRIVE2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PB_DRIVE2.Location = New System.Drawing.Point(0, 0)
        Me.PB_DRIVE2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_DRIVE2.Name = "PB_DRIVE2"
        Me.PB_DRIVE2.Padding = New System.Windows.Forms.Padding(33, 31, 33, 31)
        Me.PB_DRIVE2.Size = New System.Drawing.Size(128, 132)
        Me.PB_DRIVE2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PB_DRIVE2.TabIndex = 1
        Me.PB_DRIVE2.TabStop = False
        '
        'LIST_TASK
        '
        Me.LIST_TASK.BackColor = System.Drawing.SystemColors.Window
        Me.LIST_TASK.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LIST_TASK.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Nome, Me.ColumnHeader1})
        Me.LIST_TASK.ContextMenuStrip = Me.CM_BACKUP
        Me.LIST_TASK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LIST_TASK.Location = New System.Drawing.Point(0, 0)
        Me.LIST_TASK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LIST_TASK.Name = "LIST_TASK"
        Me.LIST_TASK.Size = New System.Drawing.Size(217, 398)
        Me.LIST_TASK.SmallImageList = Me.IL_EASY
        Me.LIST_TASK.TabIndex = 0
        Me.LIST_TASK.UseCompatibleStateImageBehavior = False
        Me.LIST_TASK.View = System.Windows.Forms.View.Details
        '
        'Nome
        '
        Me.Nome.Text = "Nome"
        Me.Nome.Width = 100
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Dimensioni"
        Me.ColumnHeader1.Width = 115
        '
        'CM_BACKUP
        '
        Me.CM_BACKUP.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovoTaskToolStripMenuItem, Me.StartToolStripMenuItem, Me.ProprietaToolStripMenuItem, Me.EliminaToolStripMenuItem})
        Me.CM_BACKUP.Name = "CM_BACKUP"
        Me.CM_BACKUP.Size = New System.Drawing.Size(153, 92)
        '
        'NuovoTaskToolStripMenuItem
        '
        Me.NuovoTaskToolStripMenuItem.Image = My.Resources.Resources.vuoto_ico
        Me.NuovoTaskToolStripMenuItem.Name = "NuovoTaskToolStripMenuItem"
        Me.NuovoTaskToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NuovoTaskToolStripMenuItem.Text = "Nuovo Backup"
        '
        'StartToolStripMenuItem
        '
        Me.StartToolStripMenuItem.Image = My.Resources.Resources.play_ico
        Me.StartToolStripMenuItem.Name = "StartToolStripMenuItem"
        Me.StartToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.StartToolStripMenuItem.Text = "Start"
        '
        'ProprietaToolStripMenuItem
        '
        Me.ProprietaToolStripMenuItem.Image = My.Resources.Resources.proprieta_ico
        Me.ProprietaToolStripMenuItem.Name = "ProprietaToolStripMenuItem"
        Me.ProprietaToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ProprietaToolStripMenuItem.Text = "Proprieta"
        '
        'EliminaToolStripMenuItem
        '
        Me.EliminaToolStripMenuItem.Image = My.Resources.Resources.cestino_ico
        Me.EliminaToolStripMenuItem.Name = "EliminaToolStripMenuItem"
        Me.EliminaToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.EliminaToolStripMenuItem.Text = "Elimina"
        '
        'IL_EASY
        '
        Me.IL_EASY.ImageStream = CType(resources.GetObject("IL_EASY.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL_EASY.TransparentColor = System.Drawing.Color.Transparent
        Me.IL_EASY.Images.SetKeyName(0, "tray_verde.png")
        Me.IL_EASY.Images.SetKeyName(1, "shell32_1.ico")
        Me.IL_EASY.Images.SetKeyName(2, "shell32_1_36.ico")
        Me.IL_EASY.Images.SetKeyName(3, "shell32_4.ico")
        Me.IL_EASY.Images.SetKeyName(4, "shell32_8.ico")
        Me.IL_EASY.Images.SetKeyName(5, "shell32_23.ico")
        Me.IL_EASY.Images.SetKeyName(6, "shell32_36.ico")
        Me.IL_EASY.Images.SetKeyName(7, "shell32_46.ico")
        Me.IL_EASY.Images.SetKeyName(8, "shell32_48.ico")
        Me.IL_EASY.Images.SetKeyName(9, "shell32_142.ico")
        Me.IL_EASY.Images.SetKeyName(10, "shell32_148.ico")
        Me.IL_EASY.Images.SetKeyName(11, "shell32_191.ico")
        Me.IL_EASY.Images.SetKeyName(12, "shell32_194.ico")
        Me.IL_EASY.Images.SetKeyName(13, "shell32_200.ico")
        Me.IL_EASY.Images.SetKeyName(14, "shell32_235.ico")
        Me.IL_EASY.Images.SetKeyName(15, "shell32_240.ico")
        Me.IL_EASY.Images.SetKeyName(16, "shell32_246.ico")
        Me.IL_EASY.Images.SetKeyName(17, "shell32_253.ico")
        Me.IL_EASY.Images.SetKeyName(18, "shell32_255.ico")
        Me.IL_EASY.Images.SetKeyName(19, "shell32_16739.ico")
        Me.IL_EASY.Images.SetKeyName(20, "shell32_16749.ico")
        Me.IL_EASY.Images.SetKeyName(21, "shell32_16750.ico")
        Me.IL_EASY.Images.SetKeyName(22, "shell32_16761.ico")
        Me.IL_EASY.Images.SetKeyName(23, "shell32_16763.ico")
        Me.IL_EASY.Images.SetKeyName(24, "shell32_16771.ico")
        Me.IL_EASY.Images.SetKeyName(25, "shell32_16802.ico")
        Me.IL_EASY.Images.SetKeyName(26, "shell32_16826.ico")
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.LV_PROPRIETA)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer5.Panel2.Controls.Add(Me.LB_LOG)
        Me.SplitContainer5.Size = New System.Drawing.Size(423, 399)
        Me.SplitContainer5.SplitterDistance = 170
        Me.SplitContainer5.SplitterWidth = 5
        Me.SplitContainer5.TabIndex = 6
        '
        'LV_PROPRIETA
        '
        Me.LV_PROPRIETA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LV_PROPRIETA.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3})
        Me.LV_PROPRIETA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LV_PROPRIETA.Location = New System.Drawing.Point(0, 0)
        Me.LV_PROPRIETA.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LV_PROPRIETA.Name = "LV_PROPRIETA"
        Me.LV_PROPRIETA.Size = New System.Drawing.Size(423, 170)
        Me.LV_PROPRIETA.SmallImageList = Me.IL_EASY
        Me.LV_PROPRIETA.TabIndex = 1
        Me.LV_PROPRIETA.UseCompatibleStateImageBehavior = False
        Me.LV_PROPRIETA.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Proprieta"
        Me.ColumnHeader2.Width = 110
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Valore"
        Me.ColumnHeader3.Width = 311
        '
        'BGW_CRYPT
        '
        Me.BGW_CRYPT.WorkerReportsProgress = True
        Me.BGW_CRYPT.WorkerSupportsCancellation = True
        '
        'BGW_PING
        '
        Me.BGW_PING.WorkerReportsProgress = True
        Me.BGW_PING.WorkerSupportsCancellation = True
        '
        'BGW_BACKUP
        '
        Me.BGW_BACKUP.WorkerReportsProgress = True
        Me.BGW_BACKUP.WorkerSupportsCancellation = True
        '
        'BGW_FIND
        '
        Me.BGW_FIND.WorkerReportsProgress = True
        Me.BGW_FIND.WorkerSupportsCancellation = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 103)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Size = New System.Drawing.Size(784, 407)
        Me.Panel1.TabIndex = 14
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(784, 532)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EasyBackup"
        Me.Strip1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Strip2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.PB_LED2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.PB_DRIVE2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CM_BACKUP.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Strip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ApriToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LB_LOG As System.Windows.Forms.ListBox
    Friend WithEvents BTN_START As System.Windows.Forms.ToolStripButton
    Friend WithEvents BTN_STOP As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_GESTIONE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TS_IMPOSTAZIONI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_FORMATTA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_SMONTA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_CERTIFICATO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_REFRESH As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_ADD As System.Windows.Forms.ToolStripButton
    Friend WithEvents BTN_IMPOSTAZIONI As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents PB_DRIVE2 As System.Windows.Forms.PictureBox
    Friend WithEvents LB_DRIVE2 As System.Windows.Forms.Label
    Friend WithEvents PB_LED2 As System.Windows.Forms.PictureBox
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents BGW_CRYPT As System.ComponentModel.BackgroundWorker
    Friend WithEvents BAR As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents BGW_PING As System.ComponentModel.BackgroundWorker
    Friend WithEvents CM_BACKUP As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NuovoTaskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProprietaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BGW_BACKUP As System.ComponentModel.BackgroundWorker
    Friend WithEvents BGW_FIND As System.ComponentModel.BackgroundWorker
    Friend WithEvents StartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LIST_TASK As System.Windows.Forms.ListView
    Friend WithEvents Nome As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents LV_PROPRIETA As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents IL_EASY As System.Windows.Forms.ImageList
    Friend WithEvents Strip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CancellaLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_REFRESH As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EventiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LBL_CONFIGURAZIONE_STATO As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TS_PERCENTUALE As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LBL_PORTABLE_STATO As System.Windows.Forms.ToolStripStatusLabel

End Class
