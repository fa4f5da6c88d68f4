Partial Class form_wizard
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_wizard))
        Me.GB_CONFIGURAZIONE = New System.Windows.Forms.GroupBox
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.P_CONFIGURAZIONE_OPZIONI = New System.Windows.Forms.Panel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.RB_CONFIGURAZIONE_MANUALE = New System.Windows.Forms.RadioButton
        Me.RB_CONFIGURAZIONE_BACKUP = New System.Windows.Forms.RadioButton
        Me.Label17 = New System.Windows.Forms.Label
        Me.P_CONFIGURAZIONE_DESTINO = New System.Windows.Forms.Panel
        Me.GB_WINDAT_CONFIGURAZIONE_PIXEL = New System.Windows.Forms.GroupBox
        Me.LB_CONFIGURAZIONE_DESTINO_PIXIMAGE = New System.Windows.Forms.Label
        Me.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE = New System.Windows.Forms.GroupBox
        Me.LB_CONFIGURAZIONE_DESTINO_DATI = New System.Windows.Forms.Label
        Me.LB_CONFIGURAZIONE_DESTINO_USER = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.P_CONFIGURAZIONE_SORGENTE = New System.Windows.Forms.Panel
        Me.GB_WINDENT_CONFIGURAZIONE_PIXEL = New System.Windows.Forms.GroupBox
        Me.CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE = New System.Windows.Forms.CheckBox
        Me.GB_WINDENT_CONFIGURAZIONE_SORGENTE = New System.Windows.Forms.GroupBox
        Me.CH_CONFIGURAZIONE_SORGENTE_DATI = New System.Windows.Forms.CheckBox
        Me.CH_CONFIGURAZIONE_SORGENTE_USER = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.P_CONFIGURAZIONE_UNITA = New System.Windows.Forms.Panel
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.CB_BONIFICA_CONFIGURAZIONE = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CB_UNITA_CONFIGURAZIONE = New System.Windows.Forms.ComboBox
        Me.DataSet1 = New System.Data.DataSet
        Me.DataTable1 = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataColumn2 = New System.Data.DataColumn
        Me.DataTable2 = New System.Data.DataTable
        Me.DataColumn3 = New System.Data.DataColumn
        Me.DataColumn4 = New System.Data.DataColumn
        Me.DataTable3 = New System.Data.DataTable
        Me.DataColumn5 = New System.Data.DataColumn
        Me.DataColumn6 = New System.Data.DataColumn
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GB_OPZIONI = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CH_NUOVOHD = New System.Windows.Forms.CheckBox
        Me.CH_EASYBROADCAST = New System.Windows.Forms.CheckBox
        Me.CH_AVVIO = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.GB_BTN = New System.Windows.Forms.GroupBox
        Me.BTN_ESCI = New System.Windows.Forms.Button
        Me.BTN_ESEGUI = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.LB_ERRORI = New System.Windows.Forms.ToolStripStatusLabel
        Me.LB_PERCENTUALE = New System.Windows.Forms.ToolStripStatusLabel
        Me.BAR = New System.Windows.Forms.ToolStripProgressBar
        Me.GB_BACKUP = New System.Windows.Forms.GroupBox
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.P_BACKUP_OPZIONI = New System.Windows.Forms.Panel
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.CH_BACKUP_PASSWORD = New System.Windows.Forms.CheckBox
        Me.CH_BACKUP_CRIPTA = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.P_BACKUP_DESTINO = New System.Windows.Forms.Panel
        Me.GB_WINDAT_BACKUP_PIXEL = New System.Windows.Forms.GroupBox
        Me.LB_BACKUP_DESTINO_PIXIMAGE = New System.Windows.Forms.Label
        Me.GB_WINDAT_BACKUP_DESTINAZIONE = New System.Windows.Forms.GroupBox
        Me.LB_BACKUP_DESTINO_DATI = New System.Windows.Forms.Label
        Me.LB_BACKUP_DESTINO_USER = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.P_BACKUP_SORGENTE = New System.Windows.Forms.Panel
        Me.GB_WINDENT_BACKUP_PIXEL = New System.Windows.Forms.GroupBox
        Me.LB_BACKUP_SORGENTE_PIXIMAGE = New System.Windows.Forms.Label
        Me.GB_WINDENT_BACKUP_SORGENTE = New System.Windows.Forms.GroupBox
        Me.LB_BACKUP_SORGENTE_DATI = New System.Windows.Forms.Label
        Me.LB_BACKUP_SORGENTE_USER = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.P_BACKUP_UNITA = New System.Windows.Forms.Panel
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.CB_BONIFICA_BACKUP = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.CB_UNITA_BACKUP = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.GB_REMOVIBILE = New System.Windows.Forms.GroupBox
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.P_REMOVIBILE_OPZIONI = New System.Windows.Forms.Panel
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.P_REMOVIBILE_UNITA = New System.Windows.Forms.Panel
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.CB_BONIFICA_REMOVIBILE = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.CB_UNITA_REMOVIBILE = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.P_REMOVIBILE = New System.Windows.Forms.Panel
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.CH_REMOVIBILE = New System.Windows.Forms.CheckBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.BGW_CRYPTA = New System.ComponentModel.BackgroundWorker
        Me.BGW_FINESTRE = New System.ComponentModel.BackgroundWorker
        Me.GB_CONFIGURAZIONE.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.P_CONFIGURAZIONE_OPZIONI.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.P_CONFIGURAZIONE_DESTINO.SuspendLayout()
        Me.GB_WINDAT_CONFIGURAZIONE_PIXEL.SuspendLayout()
        Me.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE.SuspendLayout()
        Me.P_CONFIGURAZIONE_SORGENTE.SuspendLayout()
        Me.GB_WINDENT_CONFIGURAZIONE_PIXEL.SuspendLayout()
        Me.GB_WINDENT_CONFIGURAZIONE_SORGENTE.SuspendLayout()
        Me.P_CONFIGURAZIONE_UNITA.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GB_OPZIONI.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GB_BTN.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GB_BACKUP.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.P_BACKUP_OPZIONI.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.P_BACKUP_DESTINO.SuspendLayout()
        Me.GB_WINDAT_BACKUP_PIXEL.SuspendLayout()
        Me.GB_WINDAT_BACKUP_DESTINAZIONE.SuspendLayout()
        Me.P_BACKUP_SORGENTE.SuspendLayout()
        Me.GB_WINDENT_BACKUP_PIXEL.SuspendLayout()
        Me.GB_WINDENT_BACKUP_SORGENTE.SuspendLayout()
        Me.P_BACKUP_UNITA.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GB_REMOVIBILE.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.P_REMOVIBILE_OPZIONI.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.P_REMOVIBILE_UNITA.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.P_REMOVIBILE.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.SuspendLayout()
        '
        'GB_CONFIGURAZIONE
        '
        Me.GB_CONFIGURAZIONE.BackColor = System.Drawing.Color.Transparent
        Me.GB_CONFIGURAZIONE.Controls.Add(Me.SplitContainer1)
        Me.GB_CONFIGURAZIONE.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_CONFIGURAZIONE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_CONFIGURAZIONE.ForeColor = System.Drawing.Color.Red
        Me.GB_CONFIGURAZIONE.Location = New System.Drawing.Point(10, 10)
        Me.GB_CONFIGURAZIONE.Name = "GB_CONFIGURAZIONE"
        Me.GB_CONFIGURAZIONE.Padding = New System.Windows.Forms.Padding(12, 0, 3, 3)
        Me.GB_CONFIGURAZIONE.Size = New System.Drawing.Size(875, 150)
        Me.GB_CONFIGURAZIONE.TabIndex = 0
        Me.GB_CONFIGURAZIONE.TabStop = False
        Me.GB_CONFIGURAZIONE.Text = "Unità di Configurazione"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 15)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.P_CONFIGURAZIONE_OPZIONI)
        Me.SplitContainer1.Panel1.Controls.Add(Me.P_CONFIGURAZIONE_DESTINO)
        Me.SplitContainer1.Panel1.Controls.Add(Me.P_CONFIGURAZIONE_SORGENTE)
        Me.SplitContainer1.Panel1.Controls.Add(Me.P_CONFIGURAZIONE_UNITA)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox9)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainer1.Panel2.ForeColor = System.Drawing.Color.Black
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(6, 3, 6, 5)
        Me.SplitContainer1.Size = New System.Drawing.Size(860, 132)
        Me.SplitContainer1.SplitterDistance = 728
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 0
        '
        'P_CONFIGURAZIONE_OPZIONI
        '
        Me.P_CONFIGURAZIONE_OPZIONI.BackColor = System.Drawing.Color.Transparent
        Me.P_CONFIGURAZIONE_OPZIONI.Controls.Add(Me.GroupBox5)
        Me.P_CONFIGURAZIONE_OPZIONI.Controls.Add(Me.Label17)
        Me.P_CONFIGURAZIONE_OPZIONI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.P_CONFIGURAZIONE_OPZIONI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_CONFIGURAZIONE_OPZIONI.ForeColor = System.Drawing.Color.Black
        Me.P_CONFIGURAZIONE_OPZIONI.Location = New System.Drawing.Point(453, 0)
        Me.P_CONFIGURAZIONE_OPZIONI.Name = "P_CONFIGURAZIONE_OPZIONI"
        Me.P_CONFIGURAZIONE_OPZIONI.Padding = New System.Windows.Forms.Padding(6, 3, 6, 5)
        Me.P_CONFIGURAZIONE_OPZIONI.Size = New System.Drawing.Size(275, 132)
        Me.P_CONFIGURAZIONE_OPZIONI.TabIndex = 15
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RB_CONFIGURAZIONE_MANUALE)
        Me.GroupBox5.Controls.Add(Me.RB_CONFIGURAZIONE_BACKUP)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(6, 33)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(6, 3, 6, 3)
        Me.GroupBox5.Size = New System.Drawing.Size(263, 94)
        Me.GroupBox5.TabIndex = 13
        Me.GroupBox5.TabStop = False
        '
        'RB_CONFIGURAZIONE_MANUALE
        '
        Me.RB_CONFIGURAZIONE_MANUALE.Checked = True
        Me.RB_CONFIGURAZIONE_MANUALE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RB_CONFIGURAZIONE_MANUALE.Location = New System.Drawing.Point(6, 60)
        Me.RB_CONFIGURAZIONE_MANUALE.Name = "RB_CONFIGURAZIONE_MANUALE"
        Me.RB_CONFIGURAZIONE_MANUALE.Size = New System.Drawing.Size(251, 31)
        Me.RB_CONFIGURAZIONE_MANUALE.TabIndex = 9
        Me.RB_CONFIGURAZIONE_MANUALE.TabStop = True
        Me.RB_CONFIGURAZIONE_MANUALE.Text = "Copia manuale attraverso Quaderno"
        Me.RB_CONFIGURAZIONE_MANUALE.UseVisualStyleBackColor = True
        '
        'RB_CONFIGURAZIONE_BACKUP
        '
        Me.RB_CONFIGURAZIONE_BACKUP.Dock = System.Windows.Forms.DockStyle.Top
        Me.RB_CONFIGURAZIONE_BACKUP.Location = New System.Drawing.Point(6, 16)
        Me.RB_CONFIGURAZIONE_BACKUP.Name = "RB_CONFIGURAZIONE_BACKUP"
        Me.RB_CONFIGURAZIONE_BACKUP.Size = New System.Drawing.Size(251, 44)
        Me.RB_CONFIGURAZIONE_BACKUP.TabIndex = 8
        Me.RB_CONFIGURAZIONE_BACKUP.Text = "Copia i dati e riversali su unità di backup consultabile"
        Me.RB_CONFIGURAZIONE_BACKUP.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.Location = New System.Drawing.Point(6, 3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(263, 30)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "Opzioni"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_CONFIGURAZIONE_DESTINO
        '
        Me.P_CONFIGURAZIONE_DESTINO.BackColor = System.Drawing.Color.Transparent
        Me.P_CONFIGURAZIONE_DESTINO.Controls.Add(Me.GB_WINDAT_CONFIGURAZIONE_PIXEL)
        Me.P_CONFIGURAZIONE_DESTINO.Controls.Add(Me.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE)
        Me.P_CONFIGURAZIONE_DESTINO.Controls.Add(Me.Label12)
        Me.P_CONFIGURAZIONE_DESTINO.Dock = System.Windows.Forms.DockStyle.Left
        Me.P_CONFIGURAZIONE_DESTINO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_CONFIGURAZIONE_DESTINO.ForeColor = System.Drawing.Color.Black
        Me.P_CONFIGURAZIONE_DESTINO.Location = New System.Drawing.Point(312, 0)
        Me.P_CONFIGURAZIONE_DESTINO.Name = "P_CONFIGURAZIONE_DESTINO"
        Me.P_CONFIGURAZIONE_DESTINO.Padding = New System.Windows.Forms.Padding(6, 3, 6, 5)
        Me.P_CONFIGURAZIONE_DESTINO.Size = New System.Drawing.Size(141, 132)
        Me.P_CONFIGURAZIONE_DESTINO.TabIndex = 16
        '
        'GB_WINDAT_CONFIGURAZIONE_PIXEL
        '
        Me.GB_WINDAT_CONFIGURAZIONE_PIXEL.Controls.Add(Me.LB_CONFIGURAZIONE_DESTINO_PIXIMAGE)
        Me.GB_WINDAT_CONFIGURAZIONE_PIXEL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GB_WINDAT_CONFIGURAZIONE_PIXEL.Location = New System.Drawing.Point(6, 88)
        Me.GB_WINDAT_CONFIGURAZIONE_PIXEL.Name = "GB_WINDAT_CONFIGURAZIONE_PIXEL"
        Me.GB_WINDAT_CONFIGURAZIONE_PIXEL.Padding = New System.Windows.Forms.Padding(23, 5, 3, 3)
        Me.GB_WINDAT_CONFIGURAZIONE_PIXEL.Size = New System.Drawing.Size(129, 39)
        Me.GB_WINDAT_CONFIGURAZIONE_PIXEL.TabIndex = 10
        Me.GB_WINDAT_CONFIGURAZIONE_PIXEL.TabStop = False
        Me.GB_WINDAT_CONFIGURAZIONE_PIXEL.Text = "C:\"
        '
        'LB_CONFIGURAZIONE_DESTINO_PIXIMAGE
        '
        Me.LB_CONFIGURAZIONE_DESTINO_PIXIMAGE.Dock = System.Windows.Forms.DockStyle.Top
        Me.LB_CONFIGURAZIONE_DESTINO_PIXIMAGE.Location = New System.Drawing.Point(23, 18)
        Me.LB_CONFIGURAZIONE_DESTINO_PIXIMAGE.Name = "LB_CONFIGURAZIONE_DESTINO_PIXIMAGE"
        Me.LB_CONFIGURAZIONE_DESTINO_PIXIMAGE.Size = New System.Drawing.Size(103, 17)
        Me.LB_CONFIGURAZIONE_DESTINO_PIXIMAGE.TabIndex = 2
        Me.LB_CONFIGURAZIONE_DESTINO_PIXIMAGE.Text = "PIXIMAGE"
        '
        'GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE
        '
        Me.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE.Controls.Add(Me.LB_CONFIGURAZIONE_DESTINO_DATI)
        Me.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE.Controls.Add(Me.LB_CONFIGURAZIONE_DESTINO_USER)
        Me.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE.Location = New System.Drawing.Point(6, 33)
        Me.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE.Name = "GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE"
        Me.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE.Padding = New System.Windows.Forms.Padding(23, 5, 3, 3)
        Me.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE.Size = New System.Drawing.Size(129, 55)
        Me.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE.TabIndex = 9
        Me.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE.TabStop = False
        Me.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE.Text = "C:\WINDAT"
        '
        'LB_CONFIGURAZIONE_DESTINO_DATI
        '
        Me.LB_CONFIGURAZIONE_DESTINO_DATI.Dock = System.Windows.Forms.DockStyle.Top
        Me.LB_CONFIGURAZIONE_DESTINO_DATI.Location = New System.Drawing.Point(23, 31)
        Me.LB_CONFIGURAZIONE_DESTINO_DATI.Name = "LB_CONFIGURAZIONE_DESTINO_DATI"
        Me.LB_CONFIGURAZIONE_DESTINO_DATI.Size = New System.Drawing.Size(103, 17)
        Me.LB_CONFIGURAZIONE_DESTINO_DATI.TabIndex = 1
        Me.LB_CONFIGURAZIONE_DESTINO_DATI.Text = "DATI"
        '
        'LB_CONFIGURAZIONE_DESTINO_USER
        '
        Me.LB_CONFIGURAZIONE_DESTINO_USER.Dock = System.Windows.Forms.DockStyle.Top
        Me.LB_CONFIGURAZIONE_DESTINO_USER.Location = New System.Drawing.Point(23, 18)
        Me.LB_CONFIGURAZIONE_DESTINO_USER.Name = "LB_CONFIGURAZIONE_DESTINO_USER"
        Me.LB_CONFIGURAZIONE_DESTINO_USER.Size = New System.Drawing.Size(103, 13)
        Me.LB_CONFIGURAZIONE_DESTINO_USER.TabIndex = 0
        Me.LB_CONFIGURAZIONE_DESTINO_USER.Text = "USER"
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.Location = New System.Drawing.Point(6, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(129, 30)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Destinazione"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_CONFIGURAZIONE_SORGENTE
        '
        Me.P_CONFIGURAZIONE_SORGENTE.BackColor = System.Drawing.Color.Transparent
        Me.P_CONFIGURAZIONE_SORGENTE.Controls.Add(Me.GB_WINDENT_CONFIGURAZIONE_PIXEL)
        Me.P_CONFIGURAZIONE_SORGENTE.Controls.Add(Me.GB_WINDENT_CONFIGURAZIONE_SORGENTE)
        Me.P_CONFIGURAZIONE_SORGENTE.Controls.Add(Me.Label4)
        Me.P_CONFIGURAZIONE_SORGENTE.Dock = System.Windows.Forms.DockStyle.Left
        Me.P_CONFIGURAZIONE_SORGENTE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_CONFIGURAZIONE_SORGENTE.ForeColor = System.Drawing.Color.Black
        Me.P_CONFIGURAZIONE_SORGENTE.Location = New System.Drawing.Point(164, 0)
        Me.P_CONFIGURAZIONE_SORGENTE.Name = "P_CONFIGURAZIONE_SORGENTE"
        Me.P_CONFIGURAZIONE_SORGENTE.Padding = New System.Windows.Forms.Padding(6, 3, 6, 5)
        Me.P_CONFIGURAZIONE_SORGENTE.Size = New System.Drawing.Size(148, 132)
        Me.P_CONFIGURAZIONE_SORGENTE.TabIndex = 10
        '
        'GB_WINDENT_CONFIGURAZIONE_PIXEL
        '
        Me.GB_WINDENT_CONFIGURAZIONE_PIXEL.Controls.Add(Me.CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE)
        Me.GB_WINDENT_CONFIGURAZIONE_PIXEL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GB_WINDENT_CONFIGURAZIONE_PIXEL.Location = New System.Drawing.Point(6, 88)
        Me.GB_WINDENT_CONFIGURAZIONE_PIXEL.Name = "GB_WINDENT_CONFIGURAZIONE_PIXEL"
        Me.GB_WINDENT_CONFIGURAZIONE_PIXEL.Padding = New System.Windows.Forms.Padding(23, 5, 3, 3)
        Me.GB_WINDENT_CONFIGURAZIONE_PIXEL.Size = New System.Drawing.Size(136, 39)
        Me.GB_WINDENT_CONFIGURAZIONE_PIXEL.TabIndex = 7
        Me.GB_WINDENT_CONFIGURAZIONE_PIXEL.TabStop = False
        Me.GB_WINDENT_CONFIGURAZIONE_PIXEL.Text = "C:\"
        '
        'CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE
        '
        Me.CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.AutoSize = True
        Me.CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.Checked = True
        Me.CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.Dock = System.Windows.Forms.DockStyle.Top
        Me.CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.Location = New System.Drawing.Point(23, 18)
        Me.CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.Name = "CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE"
        Me.CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.Size = New System.Drawing.Size(110, 17)
        Me.CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.TabIndex = 7
        Me.CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.Text = "PIXIMAGE"
        Me.CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.UseVisualStyleBackColor = True
        '
        'GB_WINDENT_CONFIGURAZIONE_SORGENTE
        '
        Me.GB_WINDENT_CONFIGURAZIONE_SORGENTE.Controls.Add(Me.CH_CONFIGURAZIONE_SORGENTE_DATI)
        Me.GB_WINDENT_CONFIGURAZIONE_SORGENTE.Controls.Add(Me.CH_CONFIGURAZIONE_SORGENTE_USER)
        Me.GB_WINDENT_CONFIGURAZIONE_SORGENTE.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_WINDENT_CONFIGURAZIONE_SORGENTE.Location = New System.Drawing.Point(6, 33)
        Me.GB_WINDENT_CONFIGURAZIONE_SORGENTE.Name = "GB_WINDENT_CONFIGURAZIONE_SORGENTE"
        Me.GB_WINDENT_CONFIGURAZIONE_SORGENTE.Padding = New System.Windows.Forms.Padding(23, 5, 3, 3)
        Me.GB_WINDENT_CONFIGURAZIONE_SORGENTE.Size = New System.Drawing.Size(136, 55)
        Me.GB_WINDENT_CONFIGURAZIONE_SORGENTE.TabIndex = 6
        Me.GB_WINDENT_CONFIGURAZIONE_SORGENTE.TabStop = False
        Me.GB_WINDENT_CONFIGURAZIONE_SORGENTE.Text = "C:\WINDENT"
        '
        'CH_CONFIGURAZIONE_SORGENTE_DATI
        '
        Me.CH_CONFIGURAZIONE_SORGENTE_DATI.AutoSize = True
        Me.CH_CONFIGURAZIONE_SORGENTE_DATI.Checked = True
        Me.CH_CONFIGURAZIONE_SORGENTE_DATI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CH_CONFIGURAZIONE_SORGENTE_DATI.Dock = System.Windows.Forms.DockStyle.Top
        Me.CH_CONFIGURAZIONE_SORGENTE_DATI.Enabled = False
        Me.CH_CONFIGURAZIONE_SORGENTE_DATI.Location = New System.Drawing.Point(23, 35)
        Me.CH_CONFIGURAZIONE_SORGENTE_DATI.Name = "CH_CONFIGURAZIONE_SORGENTE_DATI"
        Me.CH_CONFIGURAZIONE_SORGENTE_DATI.Size = New System.Drawing.Size(110, 17)
        Me.CH_CONFIGURAZIONE_SORGENTE_DATI.TabIndex = 6
        Me.CH_CONFIGURAZIONE_SORGENTE_DATI.Text = "DATI"
        Me.CH_CONFIGURAZIONE_SORGENTE_DATI.UseVisualStyleBackColor = True
        '
        'CH_CONFIGURAZIONE_SORGENTE_USER
        '
        Me.CH_CONFIGURAZIONE_SORGENTE_USER.AutoSize = True
        Me.CH_CONFIGURAZIONE_SORGENTE_USER.Checked = True
        Me.CH_CONFIGURAZIONE_SORGENTE_USER.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CH_CONFIGURAZIONE_SORGENTE_USER.Dock = System.Windows.Forms.DockStyle.Top
        Me.CH_CONFIGURAZIONE_SORGENTE_USER.Enabled = False
        Me.CH_CONFIGURAZIONE_SORGENTE_USER.Location = New System.Drawing.Point(23, 18)
        Me.CH_CONFIGURAZIONE_SORGENTE_USER.Name = "CH_CONFIGURAZIONE_SORGENTE_USER"
        Me.CH_CONFIGURAZIONE_SORGENTE_USER.Size = New System.Drawing.Size(110, 17)
        Me.CH_CONFIGURAZIONE_SORGENTE_USER.TabIndex = 5
        Me.CH_CONFIGURAZIONE_SORGENTE_USER.Text = "USER"
        Me.CH_CONFIGURAZIONE_SORGENTE_USER.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(6, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 30)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Sorgente"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_CONFIGURAZIONE_UNITA
        '
        Me.P_CONFIGURAZIONE_UNITA.BackColor = System.Drawing.Color.Transparent
        Me.P_CONFIGURAZIONE_UNITA.Controls.Add(Me.GroupBox10)
        Me.P_CONFIGURAZIONE_UNITA.Controls.Add(Me.Label2)
        Me.P_CONFIGURAZIONE_UNITA.Dock = System.Windows.Forms.DockStyle.Left
        Me.P_CONFIGURAZIONE_UNITA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_CONFIGURAZIONE_UNITA.ForeColor = System.Drawing.Color.Black
        Me.P_CONFIGURAZIONE_UNITA.Location = New System.Drawing.Point(0, 0)
        Me.P_CONFIGURAZIONE_UNITA.Name = "P_CONFIGURAZIONE_UNITA"
        Me.P_CONFIGURAZIONE_UNITA.Padding = New System.Windows.Forms.Padding(6, 3, 6, 5)
        Me.P_CONFIGURAZIONE_UNITA.Size = New System.Drawing.Size(164, 132)
        Me.P_CONFIGURAZIONE_UNITA.TabIndex = 12
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox10.Controls.Add(Me.CB_BONIFICA_CONFIGURAZIONE)
        Me.GroupBox10.Controls.Add(Me.Label3)
        Me.GroupBox10.Controls.Add(Me.CB_UNITA_CONFIGURAZIONE)
        Me.GroupBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox10.Location = New System.Drawing.Point(6, 33)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Padding = New System.Windows.Forms.Padding(12, 3, 12, 3)
        Me.GroupBox10.Size = New System.Drawing.Size(152, 94)
        Me.GroupBox10.TabIndex = 8
        Me.GroupBox10.TabStop = False
        '
        'CB_BONIFICA_CONFIGURAZIONE
        '
        Me.CB_BONIFICA_CONFIGURAZIONE.Dock = System.Windows.Forms.DockStyle.Top
        Me.CB_BONIFICA_CONFIGURAZIONE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_BONIFICA_CONFIGURAZIONE.FormattingEnabled = True
        Me.CB_BONIFICA_CONFIGURAZIONE.Items.AddRange(New Object() {"nussuna", "completa"})
        Me.CB_BONIFICA_CONFIGURAZIONE.Location = New System.Drawing.Point(12, 67)
        Me.CB_BONIFICA_CONFIGURAZIONE.Name = "CB_BONIFICA_CONFIGURAZIONE"
        Me.CB_BONIFICA_CONFIGURAZIONE.Size = New System.Drawing.Size(128, 21)
        Me.CB_BONIFICA_CONFIGURAZIONE.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(12, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 30)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Livello di Bonifica"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_UNITA_CONFIGURAZIONE
        '
        Me.CB_UNITA_CONFIGURAZIONE.DataSource = Me.DataSet1
        Me.CB_UNITA_CONFIGURAZIONE.DisplayMember = "Table1.drive"
        Me.CB_UNITA_CONFIGURAZIONE.Dock = System.Windows.Forms.DockStyle.Top
        Me.CB_UNITA_CONFIGURAZIONE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_UNITA_CONFIGURAZIONE.FormattingEnabled = True
        Me.CB_UNITA_CONFIGURAZIONE.Location = New System.Drawing.Point(12, 16)
        Me.CB_UNITA_CONFIGURAZIONE.Name = "CB_UNITA_CONFIGURAZIONE"
        Me.CB_UNITA_CONFIGURAZIONE.Size = New System.Drawing.Size(128, 21)
        Me.CB_UNITA_CONFIGURAZIONE.TabIndex = 4
        Me.CB_UNITA_CONFIGURAZIONE.ValueMember = "Table1.drive"
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1, Me.DataTable2, Me.DataTable3})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2})
        Me.DataTable1.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"drive"}, True)})
        Me.DataTable1.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1}
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.Caption = "drive"
        Me.DataColumn1.ColumnName = "drive"
        '
        'DataColumn2
        '
        Me.DataColumn2.AllowDBNull = False
        Me.DataColumn2.Caption = "label"
        Me.DataColumn2.ColumnName = "label"
        '
        'DataTable2
        '
        Me.DataTable2.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn3, Me.DataColumn4})
        Me.DataTable2.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"drive"}, True)})
        Me.DataTable2.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn3}
        Me.DataTable2.TableName = "Table2"
        '
        'DataColumn3
        '
        Me.DataColumn3.AllowDBNull = False
        Me.DataColumn3.Caption = "drive"
        Me.DataColumn3.ColumnName = "drive"
        '
        'DataColumn4
        '
        Me.DataColumn4.AllowDBNull = False
        Me.DataColumn4.Caption = "label"
        Me.DataColumn4.ColumnName = "label"
        '
        'DataTable3
        '
        Me.DataTable3.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn5, Me.DataColumn6})
        Me.DataTable3.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"drive"}, True)})
        Me.DataTable3.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn5}
        Me.DataTable3.TableName = "Table3"
        '
        'DataColumn5
        '
        Me.DataColumn5.AllowDBNull = False
        Me.DataColumn5.Caption = "drive"
        Me.DataColumn5.ColumnName = "drive"
        '
        'DataColumn6
        '
        Me.DataColumn6.AllowDBNull = False
        Me.DataColumn6.Caption = "label"
        Me.DataColumn6.ColumnName = "label"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(6, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 30)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Seleziona unità"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label18)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox9.Location = New System.Drawing.Point(6, 33)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(115, 94)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        '
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(3, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(109, 75)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "C"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(6, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Password di Default "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GB_OPZIONI
        '
        Me.GB_OPZIONI.BackColor = System.Drawing.Color.Transparent
        Me.GB_OPZIONI.Controls.Add(Me.GroupBox2)
        Me.GB_OPZIONI.Controls.Add(Me.Label13)
        Me.GB_OPZIONI.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_OPZIONI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_OPZIONI.ForeColor = System.Drawing.Color.Orange
        Me.GB_OPZIONI.Location = New System.Drawing.Point(10, 460)
        Me.GB_OPZIONI.Name = "GB_OPZIONI"
        Me.GB_OPZIONI.Padding = New System.Windows.Forms.Padding(18, 0, 9, 3)
        Me.GB_OPZIONI.Size = New System.Drawing.Size(875, 108)
        Me.GB_OPZIONI.TabIndex = 1
        Me.GB_OPZIONI.TabStop = False
        Me.GB_OPZIONI.Text = "Backup desktop"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CH_NUOVOHD)
        Me.GroupBox2.Controls.Add(Me.CH_EASYBROADCAST)
        Me.GroupBox2.Controls.Add(Me.CH_AVVIO)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(18, 45)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.Size = New System.Drawing.Size(848, 60)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        '
        'CH_NUOVOHD
        '
        Me.CH_NUOVOHD.AutoSize = True
        Me.CH_NUOVOHD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CH_NUOVOHD.Location = New System.Drawing.Point(338, 29)
        Me.CH_NUOVOHD.Name = "CH_NUOVOHD"
        Me.CH_NUOVOHD.Size = New System.Drawing.Size(213, 17)
        Me.CH_NUOVOHD.TabIndex = 2
        Me.CH_NUOVOHD.Text = "Chiedi password nuovo hardware"
        Me.CH_NUOVOHD.UseVisualStyleBackColor = True
        '
        'CH_EASYBROADCAST
        '
        Me.CH_EASYBROADCAST.AutoSize = True
        Me.CH_EASYBROADCAST.Checked = True
        Me.CH_EASYBROADCAST.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CH_EASYBROADCAST.Dock = System.Windows.Forms.DockStyle.Left
        Me.CH_EASYBROADCAST.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CH_EASYBROADCAST.Location = New System.Drawing.Point(0, 15)
        Me.CH_EASYBROADCAST.Name = "CH_EASYBROADCAST"
        Me.CH_EASYBROADCAST.Size = New System.Drawing.Size(246, 45)
        Me.CH_EASYBROADCAST.TabIndex = 0
        Me.CH_EASYBROADCAST.Text = "Crea collegamento backup sul desktop"
        Me.CH_EASYBROADCAST.UseVisualStyleBackColor = True
        '
        'CH_AVVIO
        '
        Me.CH_AVVIO.AutoSize = True
        Me.CH_AVVIO.Checked = True
        Me.CH_AVVIO.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CH_AVVIO.Dock = System.Windows.Forms.DockStyle.Right
        Me.CH_AVVIO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CH_AVVIO.Location = New System.Drawing.Point(592, 15)
        Me.CH_AVVIO.Name = "CH_AVVIO"
        Me.CH_AVVIO.Size = New System.Drawing.Size(256, 45)
        Me.CH_AVVIO.TabIndex = 1
        Me.CH_AVVIO.Text = "Avvia EasyBackup all'accensione del pc"
        Me.CH_AVVIO.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(18, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(848, 30)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Opzioni"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GB_BTN
        '
        Me.GB_BTN.Controls.Add(Me.BTN_ESCI)
        Me.GB_BTN.Controls.Add(Me.BTN_ESEGUI)
        Me.GB_BTN.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GB_BTN.Location = New System.Drawing.Point(10, 574)
        Me.GB_BTN.Name = "GB_BTN"
        Me.GB_BTN.Padding = New System.Windows.Forms.Padding(117, 3, 117, 10)
        Me.GB_BTN.Size = New System.Drawing.Size(875, 64)
        Me.GB_BTN.TabIndex = 4
        Me.GB_BTN.TabStop = False
        '
        'BTN_ESCI
        '
        Me.BTN_ESCI.Dock = System.Windows.Forms.DockStyle.Left
        Me.BTN_ESCI.Location = New System.Drawing.Point(117, 16)
        Me.BTN_ESCI.Name = "BTN_ESCI"
        Me.BTN_ESCI.Size = New System.Drawing.Size(87, 38)
        Me.BTN_ESCI.TabIndex = 1
        Me.BTN_ESCI.Text = "Esci"
        Me.BTN_ESCI.UseVisualStyleBackColor = True
        '
        'BTN_ESEGUI
        '
        Me.BTN_ESEGUI.Dock = System.Windows.Forms.DockStyle.Right
        Me.BTN_ESEGUI.Enabled = False
        Me.BTN_ESEGUI.Location = New System.Drawing.Point(671, 16)
        Me.BTN_ESEGUI.Name = "BTN_ESEGUI"
        Me.BTN_ESEGUI.Size = New System.Drawing.Size(87, 38)
        Me.BTN_ESEGUI.TabIndex = 0
        Me.BTN_ESEGUI.Text = "Esegui"
        Me.BTN_ESEGUI.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LB_ERRORI, Me.LB_PERCENTUALE, Me.BAR})
        Me.StatusStrip1.Location = New System.Drawing.Point(10, 638)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(875, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'LB_ERRORI
        '
        Me.LB_ERRORI.ForeColor = System.Drawing.Color.Red
        Me.LB_ERRORI.Name = "LB_ERRORI"
        Me.LB_ERRORI.Size = New System.Drawing.Size(556, 17)
        Me.LB_ERRORI.Spring = True
        '
        'LB_PERCENTUALE
        '
        Me.LB_PERCENTUALE.Name = "LB_PERCENTUALE"
        Me.LB_PERCENTUALE.Size = New System.Drawing.Size(0, 17)
        '
        'BAR
        '
        Me.BAR.Name = "BAR"
        Me.BAR.Size = New System.Drawing.Size(300, 16)
        '
        'GB_BACKUP
        '
        Me.GB_BACKUP.BackColor = System.Drawing.Color.Transparent
        Me.GB_BACKUP.Controls.Add(Me.SplitContainer2)
        Me.GB_BACKUP.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_BACKUP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_BACKUP.ForeColor = System.Drawing.Color.YellowGreen
        Me.GB_BACKUP.Location = New System.Drawing.Point(10, 160)
        Me.GB_BACKUP.Name = "GB_BACKUP"
        Me.GB_BACKUP.Padding = New System.Windows.Forms.Padding(12, 0, 3, 3)
        Me.GB_BACKUP.Size = New System.Drawing.Size(875, 150)
        Me.GB_BACKUP.TabIndex = 6
        Me.GB_BACKUP.TabStop = False
        Me.GB_BACKUP.Text = "Unità di backup consultabile"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(12, 15)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.P_BACKUP_OPZIONI)
        Me.SplitContainer2.Panel1.Controls.Add(Me.P_BACKUP_DESTINO)
        Me.SplitContainer2.Panel1.Controls.Add(Me.P_BACKUP_SORGENTE)
        Me.SplitContainer2.Panel1.Controls.Add(Me.P_BACKUP_UNITA)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.GroupBox19)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label22)
        Me.SplitContainer2.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainer2.Panel2.ForeColor = System.Drawing.Color.Black
        Me.SplitContainer2.Panel2.Padding = New System.Windows.Forms.Padding(6, 3, 6, 5)
        Me.SplitContainer2.Size = New System.Drawing.Size(860, 132)
        Me.SplitContainer2.SplitterDistance = 728
        Me.SplitContainer2.SplitterWidth = 5
        Me.SplitContainer2.TabIndex = 0
        '
        'P_BACKUP_OPZIONI
        '
        Me.P_BACKUP_OPZIONI.Controls.Add(Me.GroupBox12)
        Me.P_BACKUP_OPZIONI.Controls.Add(Me.Label5)
        Me.P_BACKUP_OPZIONI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.P_BACKUP_OPZIONI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_BACKUP_OPZIONI.ForeColor = System.Drawing.Color.Black
        Me.P_BACKUP_OPZIONI.Location = New System.Drawing.Point(453, 0)
        Me.P_BACKUP_OPZIONI.Name = "P_BACKUP_OPZIONI"
        Me.P_BACKUP_OPZIONI.Padding = New System.Windows.Forms.Padding(6, 3, 6, 5)
        Me.P_BACKUP_OPZIONI.Size = New System.Drawing.Size(275, 132)
        Me.P_BACKUP_OPZIONI.TabIndex = 15
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.CH_BACKUP_PASSWORD)
        Me.GroupBox12.Controls.Add(Me.CH_BACKUP_CRIPTA)
        Me.GroupBox12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox12.Location = New System.Drawing.Point(6, 33)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Padding = New System.Windows.Forms.Padding(9, 3, 6, 3)
        Me.GroupBox12.Size = New System.Drawing.Size(263, 94)
        Me.GroupBox12.TabIndex = 13
        Me.GroupBox12.TabStop = False
        '
        'CH_BACKUP_PASSWORD
        '
        Me.CH_BACKUP_PASSWORD.AutoSize = True
        Me.CH_BACKUP_PASSWORD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CH_BACKUP_PASSWORD.Location = New System.Drawing.Point(9, 33)
        Me.CH_BACKUP_PASSWORD.Name = "CH_BACKUP_PASSWORD"
        Me.CH_BACKUP_PASSWORD.Size = New System.Drawing.Size(248, 58)
        Me.CH_BACKUP_PASSWORD.TabIndex = 0
        Me.CH_BACKUP_PASSWORD.Text = "Se  non ricordi la password rendi comunque accessibile lunità"
        Me.CH_BACKUP_PASSWORD.UseVisualStyleBackColor = True
        '
        'CH_BACKUP_CRIPTA
        '
        Me.CH_BACKUP_CRIPTA.AutoSize = True
        Me.CH_BACKUP_CRIPTA.Dock = System.Windows.Forms.DockStyle.Top
        Me.CH_BACKUP_CRIPTA.Location = New System.Drawing.Point(9, 16)
        Me.CH_BACKUP_CRIPTA.Name = "CH_BACKUP_CRIPTA"
        Me.CH_BACKUP_CRIPTA.Size = New System.Drawing.Size(248, 17)
        Me.CH_BACKUP_CRIPTA.TabIndex = 1
        Me.CH_BACKUP_CRIPTA.Text = "Cripta unità"
        Me.CH_BACKUP_CRIPTA.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Location = New System.Drawing.Point(6, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(263, 30)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Opzioni"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_BACKUP_DESTINO
        '
        Me.P_BACKUP_DESTINO.Controls.Add(Me.GB_WINDAT_BACKUP_PIXEL)
        Me.P_BACKUP_DESTINO.Controls.Add(Me.GB_WINDAT_BACKUP_DESTINAZIONE)
        Me.P_BACKUP_DESTINO.Controls.Add(Me.Label9)
        Me.P_BACKUP_DESTINO.Dock = System.Windows.Forms.DockStyle.Left
        Me.P_BACKUP_DESTINO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_BACKUP_DESTINO.ForeColor = System.Drawing.Color.Black
        Me.P_BACKUP_DESTINO.Location = New System.Drawing.Point(312, 0)
        Me.P_BACKUP_DESTINO.Name = "P_BACKUP_DESTINO"
        Me.P_BACKUP_DESTINO.Padding = New System.Windows.Forms.Padding(6, 3, 6, 5)
        Me.P_BACKUP_DESTINO.Size = New System.Drawing.Size(141, 132)
        Me.P_BACKUP_DESTINO.TabIndex = 16
        '
        'GB_WINDAT_BACKUP_PIXEL
        '
        Me.GB_WINDAT_BACKUP_PIXEL.Controls.Add(Me.LB_BACKUP_DESTINO_PIXIMAGE)
        Me.GB_WINDAT_BACKUP_PIXEL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GB_WINDAT_BACKUP_PIXEL.Location = New System.Drawing.Point(6, 88)
        Me.GB_WINDAT_BACKUP_PIXEL.Name = "GB_WINDAT_BACKUP_PIXEL"
        Me.GB_WINDAT_BACKUP_PIXEL.Padding = New System.Windows.Forms.Padding(23, 5, 3, 3)
        Me.GB_WINDAT_BACKUP_PIXEL.Size = New System.Drawing.Size(129, 39)
        Me.GB_WINDAT_BACKUP_PIXEL.TabIndex = 10
        Me.GB_WINDAT_BACKUP_PIXEL.TabStop = False
        Me.GB_WINDAT_BACKUP_PIXEL.Text = "C:\"
        '
        'LB_BACKUP_DESTINO_PIXIMAGE
        '
        Me.LB_BACKUP_DESTINO_PIXIMAGE.Dock = System.Windows.Forms.DockStyle.Top
        Me.LB_BACKUP_DESTINO_PIXIMAGE.Location = New System.Drawing.Point(23, 18)
        Me.LB_BACKUP_DESTINO_PIXIMAGE.Name = "LB_BACKUP_DESTINO_PIXIMAGE"
        Me.LB_BACKUP_DESTINO_PIXIMAGE.Size = New System.Drawing.Size(103, 17)
        Me.LB_BACKUP_DESTINO_PIXIMAGE.TabIndex = 2
        Me.LB_BACKUP_DESTINO_PIXIMAGE.Text = "PIXIMAGE"
        '
        'GB_WINDAT_BACKUP_DESTINAZIONE
        '
        Me.GB_WINDAT_BACKUP_DESTINAZIONE.Controls.Add(Me.LB_BACKUP_DESTINO_DATI)
        Me.GB_WINDAT_BACKUP_DESTINAZIONE.Controls.Add(Me.LB_BACKUP_DESTINO_USER)
        Me.GB_WINDAT_BACKUP_DESTINAZIONE.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_WINDAT_BACKUP_DESTINAZIONE.Location = New System.Drawing.Point(6, 33)
        Me.GB_WINDAT_BACKUP_DESTINAZIONE.Name = "GB_WINDAT_BACKUP_DESTINAZIONE"
        Me.GB_WINDAT_BACKUP_DESTINAZIONE.Padding = New System.Windows.Forms.Padding(23, 5, 3, 3)
        Me.GB_WINDAT_BACKUP_DESTINAZIONE.Size = New System.Drawing.Size(129, 55)
        Me.GB_WINDAT_BACKUP_DESTINAZIONE.TabIndex = 9
        Me.GB_WINDAT_BACKUP_DESTINAZIONE.TabStop = False
        Me.GB_WINDAT_BACKUP_DESTINAZIONE.Text = "C:\WINDAT"
        '
        'LB_BACKUP_DESTINO_DATI
        '
        Me.LB_BACKUP_DESTINO_DATI.Dock = System.Windows.Forms.DockStyle.Top
        Me.LB_BACKUP_DESTINO_DATI.Location = New System.Drawing.Point(23, 31)
        Me.LB_BACKUP_DESTINO_DATI.Name = "LB_BACKUP_DESTINO_DATI"
        Me.LB_BACKUP_DESTINO_DATI.Size = New System.Drawing.Size(103, 17)
        Me.LB_BACKUP_DESTINO_DATI.TabIndex = 1
        Me.LB_BACKUP_DESTINO_DATI.Text = "DATI"
        '
        'LB_BACKUP_DESTINO_USER
        '
        Me.LB_BACKUP_DESTINO_USER.Dock = System.Windows.Forms.DockStyle.Top
        Me.LB_BACKUP_DESTINO_USER.Location = New System.Drawing.Point(23, 18)
        Me.LB_BACKUP_DESTINO_USER.Name = "LB_BACKUP_DESTINO_USER"
        Me.LB_BACKUP_DESTINO_USER.Size = New System.Drawing.Size(103, 13)
        Me.LB_BACKUP_DESTINO_USER.TabIndex = 0
        Me.LB_BACKUP_DESTINO_USER.Text = "USER"
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.Location = New System.Drawing.Point(6, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(129, 30)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Destinazione"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_BACKUP_SORGENTE
        '
        Me.P_BACKUP_SORGENTE.BackColor = System.Drawing.Color.Transparent
        Me.P_BACKUP_SORGENTE.Controls.Add(Me.GB_WINDENT_BACKUP_PIXEL)
        Me.P_BACKUP_SORGENTE.Controls.Add(Me.GB_WINDENT_BACKUP_SORGENTE)
        Me.P_BACKUP_SORGENTE.Controls.Add(Me.Label10)
        Me.P_BACKUP_SORGENTE.Dock = System.Windows.Forms.DockStyle.Left
        Me.P_BACKUP_SORGENTE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_BACKUP_SORGENTE.ForeColor = System.Drawing.Color.Black
        Me.P_BACKUP_SORGENTE.Location = New System.Drawing.Point(164, 0)
        Me.P_BACKUP_SORGENTE.Name = "P_BACKUP_SORGENTE"
        Me.P_BACKUP_SORGENTE.Padding = New System.Windows.Forms.Padding(6, 3, 6, 5)
        Me.P_BACKUP_SORGENTE.Size = New System.Drawing.Size(148, 132)
        Me.P_BACKUP_SORGENTE.TabIndex = 10
        '
        'GB_WINDENT_BACKUP_PIXEL
        '
        Me.GB_WINDENT_BACKUP_PIXEL.Controls.Add(Me.LB_BACKUP_SORGENTE_PIXIMAGE)
        Me.GB_WINDENT_BACKUP_PIXEL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GB_WINDENT_BACKUP_PIXEL.Location = New System.Drawing.Point(6, 88)
        Me.GB_WINDENT_BACKUP_PIXEL.Name = "GB_WINDENT_BACKUP_PIXEL"
        Me.GB_WINDENT_BACKUP_PIXEL.Padding = New System.Windows.Forms.Padding(23, 5, 3, 3)
        Me.GB_WINDENT_BACKUP_PIXEL.Size = New System.Drawing.Size(136, 39)
        Me.GB_WINDENT_BACKUP_PIXEL.TabIndex = 7
        Me.GB_WINDENT_BACKUP_PIXEL.TabStop = False
        Me.GB_WINDENT_BACKUP_PIXEL.Text = "C:\"
        '
        'LB_BACKUP_SORGENTE_PIXIMAGE
        '
        Me.LB_BACKUP_SORGENTE_PIXIMAGE.Dock = System.Windows.Forms.DockStyle.Top
        Me.LB_BACKUP_SORGENTE_PIXIMAGE.Location = New System.Drawing.Point(23, 18)
        Me.LB_BACKUP_SORGENTE_PIXIMAGE.Name = "LB_BACKUP_SORGENTE_PIXIMAGE"
        Me.LB_BACKUP_SORGENTE_PIXIMAGE.Size = New System.Drawing.Size(110, 17)
        Me.LB_BACKUP_SORGENTE_PIXIMAGE.TabIndex = 3
        Me.LB_BACKUP_SORGENTE_PIXIMAGE.Text = "PIXIMAGE"
        '
        'GB_WINDENT_BACKUP_SORGENTE
        '
        Me.GB_WINDENT_BACKUP_SORGENTE.Controls.Add(Me.LB_BACKUP_SORGENTE_DATI)
        Me.GB_WINDENT_BACKUP_SORGENTE.Controls.Add(Me.LB_BACKUP_SORGENTE_USER)
        Me.GB_WINDENT_BACKUP_SORGENTE.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_WINDENT_BACKUP_SORGENTE.Location = New System.Drawing.Point(6, 33)
        Me.GB_WINDENT_BACKUP_SORGENTE.Name = "GB_WINDENT_BACKUP_SORGENTE"
        Me.GB_WINDENT_BACKUP_SORGENTE.Padding = New System.Windows.Forms.Padding(23, 5, 3, 3)
        Me.GB_WINDENT_BACKUP_SORGENTE.Size = New System.Drawing.Size(136, 55)
        Me.GB_WINDENT_BACKUP_SORGENTE.TabIndex = 6
        Me.GB_WINDENT_BACKUP_SORGENTE.TabStop = False
        Me.GB_WINDENT_BACKUP_SORGENTE.Text = "C:\WINDENT"
        '
        'LB_BACKUP_SORGENTE_DATI
        '
        Me.LB_BACKUP_SORGENTE_DATI.Dock = System.Windows.Forms.DockStyle.Top
        Me.LB_BACKUP_SORGENTE_DATI.Location = New System.Drawing.Point(23, 31)
        Me.LB_BACKUP_SORGENTE_DATI.Name = "LB_BACKUP_SORGENTE_DATI"
        Me.LB_BACKUP_SORGENTE_DATI.Size = New System.Drawing.Size(110, 17)
        Me.LB_BACKUP_SORGENTE_DATI.TabIndex = 3
        Me.LB_BACKUP_SORGENTE_DATI.Text = "DATI"
        '
        'LB_BACKUP_SORGENTE_USER
        '
        Me.LB_BACKUP_SORGENTE_USER.Dock = System.Windows.Forms.DockStyle.Top
        Me.LB_BACKUP_SORGENTE_USER.Location = New System.Drawing.Point(23, 18)
        Me.LB_BACKUP_SORGENTE_USER.Name = "LB_BACKUP_SORGENTE_USER"
        Me.LB_BACKUP_SORGENTE_USER.Size = New System.Drawing.Size(110, 13)
        Me.LB_BACKUP_SORGENTE_USER.TabIndex = 2
        Me.LB_BACKUP_SORGENTE_USER.Text = "USER"
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.Location = New System.Drawing.Point(6, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(136, 30)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Sorgente"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_BACKUP_UNITA
        '
        Me.P_BACKUP_UNITA.Controls.Add(Me.GroupBox17)
        Me.P_BACKUP_UNITA.Controls.Add(Me.Label14)
        Me.P_BACKUP_UNITA.Dock = System.Windows.Forms.DockStyle.Left
        Me.P_BACKUP_UNITA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_BACKUP_UNITA.ForeColor = System.Drawing.Color.Black
        Me.P_BACKUP_UNITA.Location = New System.Drawing.Point(0, 0)
        Me.P_BACKUP_UNITA.Name = "P_BACKUP_UNITA"
        Me.P_BACKUP_UNITA.Padding = New System.Windows.Forms.Padding(6, 3, 6, 5)
        Me.P_BACKUP_UNITA.Size = New System.Drawing.Size(164, 132)
        Me.P_BACKUP_UNITA.TabIndex = 12
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.CB_BONIFICA_BACKUP)
        Me.GroupBox17.Controls.Add(Me.Label11)
        Me.GroupBox17.Controls.Add(Me.CB_UNITA_BACKUP)
        Me.GroupBox17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox17.Location = New System.Drawing.Point(6, 33)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Padding = New System.Windows.Forms.Padding(12, 3, 12, 3)
        Me.GroupBox17.Size = New System.Drawing.Size(152, 94)
        Me.GroupBox17.TabIndex = 8
        Me.GroupBox17.TabStop = False
        '
        'CB_BONIFICA_BACKUP
        '
        Me.CB_BONIFICA_BACKUP.Dock = System.Windows.Forms.DockStyle.Top
        Me.CB_BONIFICA_BACKUP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_BONIFICA_BACKUP.FormattingEnabled = True
        Me.CB_BONIFICA_BACKUP.Items.AddRange(New Object() {"nussuna", "completa"})
        Me.CB_BONIFICA_BACKUP.Location = New System.Drawing.Point(12, 67)
        Me.CB_BONIFICA_BACKUP.Name = "CB_BONIFICA_BACKUP"
        Me.CB_BONIFICA_BACKUP.Size = New System.Drawing.Size(128, 21)
        Me.CB_BONIFICA_BACKUP.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label11.Location = New System.Drawing.Point(12, 37)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 30)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Livello di Bonifica"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_UNITA_BACKUP
        '
        Me.CB_UNITA_BACKUP.DataSource = Me.DataSet1
        Me.CB_UNITA_BACKUP.DisplayMember = "Table2.drive"
        Me.CB_UNITA_BACKUP.Dock = System.Windows.Forms.DockStyle.Top
        Me.CB_UNITA_BACKUP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_UNITA_BACKUP.Enabled = False
        Me.CB_UNITA_BACKUP.FormattingEnabled = True
        Me.CB_UNITA_BACKUP.Location = New System.Drawing.Point(12, 16)
        Me.CB_UNITA_BACKUP.Name = "CB_UNITA_BACKUP"
        Me.CB_UNITA_BACKUP.Size = New System.Drawing.Size(128, 21)
        Me.CB_UNITA_BACKUP.TabIndex = 4
        Me.CB_UNITA_BACKUP.ValueMember = "Table2.drive"
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label14.Location = New System.Drawing.Point(6, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(152, 30)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Seleziona unità"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label21)
        Me.GroupBox19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox19.Location = New System.Drawing.Point(6, 33)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(115, 94)
        Me.GroupBox19.TabIndex = 2
        Me.GroupBox19.TabStop = False
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.ForeColor = System.Drawing.Color.Green
        Me.Label21.Location = New System.Drawing.Point(3, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(109, 75)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "B"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label22.Location = New System.Drawing.Point(6, 3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(115, 30)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Password di Default "
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GB_REMOVIBILE
        '
        Me.GB_REMOVIBILE.BackColor = System.Drawing.Color.Transparent
        Me.GB_REMOVIBILE.Controls.Add(Me.SplitContainer3)
        Me.GB_REMOVIBILE.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_REMOVIBILE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_REMOVIBILE.ForeColor = System.Drawing.Color.YellowGreen
        Me.GB_REMOVIBILE.Location = New System.Drawing.Point(10, 310)
        Me.GB_REMOVIBILE.Name = "GB_REMOVIBILE"
        Me.GB_REMOVIBILE.Padding = New System.Windows.Forms.Padding(12, 0, 3, 3)
        Me.GB_REMOVIBILE.Size = New System.Drawing.Size(875, 150)
        Me.GB_REMOVIBILE.TabIndex = 7
        Me.GB_REMOVIBILE.TabStop = False
        Me.GB_REMOVIBILE.Text = "Unità di backup removibile"
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(12, 15)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.P_REMOVIBILE_OPZIONI)
        Me.SplitContainer3.Panel1.Controls.Add(Me.P_REMOVIBILE_UNITA)
        Me.SplitContainer3.Panel1.Controls.Add(Me.P_REMOVIBILE)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.GroupBox28)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label39)
        Me.SplitContainer3.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainer3.Panel2.ForeColor = System.Drawing.Color.Black
        Me.SplitContainer3.Panel2.Padding = New System.Windows.Forms.Padding(6, 3, 6, 5)
        Me.SplitContainer3.Size = New System.Drawing.Size(860, 132)
        Me.SplitContainer3.SplitterDistance = 728
        Me.SplitContainer3.SplitterWidth = 5
        Me.SplitContainer3.TabIndex = 0
        '
        'P_REMOVIBILE_OPZIONI
        '
        Me.P_REMOVIBILE_OPZIONI.Controls.Add(Me.GroupBox21)
        Me.P_REMOVIBILE_OPZIONI.Controls.Add(Me.Label26)
        Me.P_REMOVIBILE_OPZIONI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.P_REMOVIBILE_OPZIONI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_REMOVIBILE_OPZIONI.ForeColor = System.Drawing.Color.Black
        Me.P_REMOVIBILE_OPZIONI.Location = New System.Drawing.Point(242, 0)
        Me.P_REMOVIBILE_OPZIONI.Name = "P_REMOVIBILE_OPZIONI"
        Me.P_REMOVIBILE_OPZIONI.Padding = New System.Windows.Forms.Padding(6, 3, 6, 5)
        Me.P_REMOVIBILE_OPZIONI.Size = New System.Drawing.Size(486, 132)
        Me.P_REMOVIBILE_OPZIONI.TabIndex = 15
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label27)
        Me.GroupBox21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox21.Location = New System.Drawing.Point(6, 33)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Padding = New System.Windows.Forms.Padding(9, 3, 6, 3)
        Me.GroupBox21.Size = New System.Drawing.Size(474, 94)
        Me.GroupBox21.TabIndex = 13
        Me.GroupBox21.TabStop = False
        '
        'Label27
        '
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.Location = New System.Drawing.Point(9, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Padding = New System.Windows.Forms.Padding(20, 0, 20, 0)
        Me.Label27.Size = New System.Drawing.Size(459, 75)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Per effettuare il backup avvia il file easycopy.bat presente sull'unità removibil" & _
            "e"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label26.Location = New System.Drawing.Point(6, 3)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(474, 30)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "Opzioni"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_REMOVIBILE_UNITA
        '
        Me.P_REMOVIBILE_UNITA.Controls.Add(Me.GroupBox26)
        Me.P_REMOVIBILE_UNITA.Controls.Add(Me.Label36)
        Me.P_REMOVIBILE_UNITA.Dock = System.Windows.Forms.DockStyle.Left
        Me.P_REMOVIBILE_UNITA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_REMOVIBILE_UNITA.ForeColor = System.Drawing.Color.Black
        Me.P_REMOVIBILE_UNITA.Location = New System.Drawing.Point(78, 0)
        Me.P_REMOVIBILE_UNITA.Name = "P_REMOVIBILE_UNITA"
        Me.P_REMOVIBILE_UNITA.Padding = New System.Windows.Forms.Padding(6, 3, 6, 5)
        Me.P_REMOVIBILE_UNITA.Size = New System.Drawing.Size(164, 132)
        Me.P_REMOVIBILE_UNITA.TabIndex = 12
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.CB_BONIFICA_REMOVIBILE)
        Me.GroupBox26.Controls.Add(Me.Label35)
        Me.GroupBox26.Controls.Add(Me.CB_UNITA_REMOVIBILE)
        Me.GroupBox26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox26.Location = New System.Drawing.Point(6, 33)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Padding = New System.Windows.Forms.Padding(12, 3, 12, 3)
        Me.GroupBox26.Size = New System.Drawing.Size(152, 94)
        Me.GroupBox26.TabIndex = 8
        Me.GroupBox26.TabStop = False
        '
        'CB_BONIFICA_REMOVIBILE
        '
        Me.CB_BONIFICA_REMOVIBILE.Dock = System.Windows.Forms.DockStyle.Top
        Me.CB_BONIFICA_REMOVIBILE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_BONIFICA_REMOVIBILE.FormattingEnabled = True
        Me.CB_BONIFICA_REMOVIBILE.Items.AddRange(New Object() {"nussuna", "completa"})
        Me.CB_BONIFICA_REMOVIBILE.Location = New System.Drawing.Point(12, 67)
        Me.CB_BONIFICA_REMOVIBILE.Name = "CB_BONIFICA_REMOVIBILE"
        Me.CB_BONIFICA_REMOVIBILE.Size = New System.Drawing.Size(128, 21)
        Me.CB_BONIFICA_REMOVIBILE.TabIndex = 6
        '
        'Label35
        '
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label35.Location = New System.Drawing.Point(12, 37)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(128, 30)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = "Livello di Bonifica"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_UNITA_REMOVIBILE
        '
        Me.CB_UNITA_REMOVIBILE.DataSource = Me.DataSet1
        Me.CB_UNITA_REMOVIBILE.DisplayMember = "Table3.drive"
        Me.CB_UNITA_REMOVIBILE.Dock = System.Windows.Forms.DockStyle.Top
        Me.CB_UNITA_REMOVIBILE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_UNITA_REMOVIBILE.FormattingEnabled = True
        Me.CB_UNITA_REMOVIBILE.Location = New System.Drawing.Point(12, 16)
        Me.CB_UNITA_REMOVIBILE.Name = "CB_UNITA_REMOVIBILE"
        Me.CB_UNITA_REMOVIBILE.Size = New System.Drawing.Size(128, 21)
        Me.CB_UNITA_REMOVIBILE.TabIndex = 4
        Me.CB_UNITA_REMOVIBILE.ValueMember = "Table3.drive"
        '
        'Label36
        '
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label36.Location = New System.Drawing.Point(6, 3)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(152, 30)
        Me.Label36.TabIndex = 5
        Me.Label36.Text = "Seleziona unità"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_REMOVIBILE
        '
        Me.P_REMOVIBILE.Controls.Add(Me.GroupBox27)
        Me.P_REMOVIBILE.Controls.Add(Me.Label37)
        Me.P_REMOVIBILE.Dock = System.Windows.Forms.DockStyle.Left
        Me.P_REMOVIBILE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_REMOVIBILE.ForeColor = System.Drawing.Color.Black
        Me.P_REMOVIBILE.Location = New System.Drawing.Point(0, 0)
        Me.P_REMOVIBILE.Name = "P_REMOVIBILE"
        Me.P_REMOVIBILE.Padding = New System.Windows.Forms.Padding(6, 3, 6, 5)
        Me.P_REMOVIBILE.Size = New System.Drawing.Size(78, 132)
        Me.P_REMOVIBILE.TabIndex = 18
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.CH_REMOVIBILE)
        Me.GroupBox27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox27.Location = New System.Drawing.Point(6, 33)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Padding = New System.Windows.Forms.Padding(26, 3, 3, 3)
        Me.GroupBox27.Size = New System.Drawing.Size(66, 94)
        Me.GroupBox27.TabIndex = 17
        Me.GroupBox27.TabStop = False
        '
        'CH_REMOVIBILE
        '
        Me.CH_REMOVIBILE.AutoSize = True
        Me.CH_REMOVIBILE.Checked = True
        Me.CH_REMOVIBILE.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.CH_REMOVIBILE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CH_REMOVIBILE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CH_REMOVIBILE.ForeColor = System.Drawing.Color.Transparent
        Me.CH_REMOVIBILE.Location = New System.Drawing.Point(26, 16)
        Me.CH_REMOVIBILE.Name = "CH_REMOVIBILE"
        Me.CH_REMOVIBILE.Size = New System.Drawing.Size(37, 75)
        Me.CH_REMOVIBILE.TabIndex = 1
        Me.CH_REMOVIBILE.Tag = "R"
        Me.CH_REMOVIBILE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CH_REMOVIBILE.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label37.Location = New System.Drawing.Point(6, 3)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(66, 30)
        Me.Label37.TabIndex = 18
        Me.Label37.Text = "Seleziona"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.Label38)
        Me.GroupBox28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox28.Location = New System.Drawing.Point(6, 33)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(115, 94)
        Me.GroupBox28.TabIndex = 2
        Me.GroupBox28.TabStop = False
        '
        'Label38
        '
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label38.ForeColor = System.Drawing.Color.Green
        Me.Label38.Location = New System.Drawing.Point(3, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(109, 75)
        Me.Label38.TabIndex = 1
        Me.Label38.Text = "B"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label39.Location = New System.Drawing.Point(6, 3)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(115, 30)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "Password di Default "
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BGW_CRYPTA
        '
        Me.BGW_CRYPTA.WorkerReportsProgress = True
        Me.BGW_CRYPTA.WorkerSupportsCancellation = True
        '
        'BGW_FINESTRE
        '
        Me.BGW_FINESTRE.WorkerReportsProgress = True
        Me.BGW_FINESTRE.WorkerSupportsCancellation = True
        '
        'form_wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(895, 663)
        Me.Controls.Add(Me.GB_OPZIONI)
        Me.Controls.Add(Me.GB_REMOVIBILE)
        Me.Controls.Add(Me.GB_BACKUP)
        Me.Controls.Add(Me.GB_CONFIGURAZIONE)
        Me.Controls.Add(Me.GB_BTN)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "form_wizard"
        Me.Padding = New System.Windows.Forms.Padding(10, 10, 10, 3)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wizard"
        Me.GB_CONFIGURAZIONE.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.P_CONFIGURAZIONE_OPZIONI.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.P_CONFIGURAZIONE_DESTINO.ResumeLayout(False)
        Me.GB_WINDAT_CONFIGURAZIONE_PIXEL.ResumeLayout(False)
        Me.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE.ResumeLayout(False)
        Me.P_CONFIGURAZIONE_SORGENTE.ResumeLayout(False)
        Me.GB_WINDENT_CONFIGURAZIONE_PIXEL.ResumeLayout(False)
        Me.GB_WINDENT_CONFIGURAZIONE_PIXEL.PerformLayout()
        Me.GB_WINDENT_CONFIGURAZIONE_SORGENTE.ResumeLayout(False)
        Me.GB_WINDENT_CONFIGURAZIONE_SORGENTE.PerformLayout()
        Me.P_CONFIGURAZIONE_UNITA.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GB_OPZIONI.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GB_BTN.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GB_BACKUP.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.P_BACKUP_OPZIONI.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.P_BACKUP_DESTINO.ResumeLayout(False)
        Me.GB_WINDAT_BACKUP_PIXEL.ResumeLayout(False)
        Me.GB_WINDAT_BACKUP_DESTINAZIONE.ResumeLayout(False)
        Me.P_BACKUP_SORGENTE.ResumeLayout(False)
        Me.GB_WINDENT_BACKUP_PIXEL.ResumeLayout(False)
        Me.GB_WINDENT_BACKUP_SORGENTE.ResumeLayout(False)
        Me.P_BACKUP_UNITA.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GB_REMOVIBILE.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.P_REMOVIBILE_OPZIONI.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.P_REMOVIBILE_UNITA.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.P_REMOVIBILE.ResumeLayout(False)
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
