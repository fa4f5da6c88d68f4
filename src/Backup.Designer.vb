<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Backup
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
        Me.GB_SORGENTE = New System.Windows.Forms.GroupBox()
        Me.P_LOADING = New System.Windows.Forms.Panel()
        Me.PB_LOADING = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.CH_QUADERNO = New System.Windows.Forms.CheckBox()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.TX_SORGENTE = New System.Windows.Forms.Label()
        Me.BTN_SORGENTE = New System.Windows.Forms.Button()
        Me.LB_SIZE = New System.Windows.Forms.Label()
        Me.GB_DESTINAZIONE = New System.Windows.Forms.GroupBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RB_EASYBACKUP = New System.Windows.Forms.RadioButton()
        Me.RB_PERCORSO = New System.Windows.Forms.RadioButton()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.TX_DESTINAZIONE = New System.Windows.Forms.Label()
        Me.BTN_DESTINAZIONE = New System.Windows.Forms.Button()
        Me.GB_QUANDO = New System.Windows.Forms.GroupBox()
        Me.DT_DATA = New System.Windows.Forms.DateTimePicker()
        Me.DT_ORA = New System.Windows.Forms.DateTimePicker()
        Me.CB_MIR = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.BTN_ESCI = New System.Windows.Forms.Button()
        Me.BTN_ADD = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TX_BACKUP = New System.Windows.Forms.TextBox()
        Me.CH_DEFAULT = New System.Windows.Forms.CheckBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.RB_UNICO = New System.Windows.Forms.RadioButton()
        Me.RB_DAY = New System.Windows.Forms.RadioButton()
        Me.RB_WEEK = New System.Windows.Forms.RadioButton()
        Me.RB_MENSILE = New System.Windows.Forms.RadioButton()
        Me.GB_TIPO = New System.Windows.Forms.GroupBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.P_MENSILE = New System.Windows.Forms.Panel()
        Me.CL_MESE = New System.Windows.Forms.CheckedListBox()
        Me.CB_MESE = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.P_SETTIMANALE = New System.Windows.Forms.Panel()
        Me.CL_SETTIMANALE = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.P_vuoto = New System.Windows.Forms.Panel()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.GB_OPZIONI = New System.Windows.Forms.GroupBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TX_ERRORE = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GB_SORGENTE.SuspendLayout()
        Me.P_LOADING.SuspendLayout()
        CType(Me.PB_LOADING, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.GB_DESTINAZIONE.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.GB_QUANDO.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GB_TIPO.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.P_MENSILE.SuspendLayout()
        Me.P_SETTIMANALE.SuspendLayout()
        Me.GB_OPZIONI.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GB_SORGENTE
        '
        Me.GB_SORGENTE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.GB_SORGENTE.Controls.Add(Me.P_LOADING)
        Me.GB_SORGENTE.Controls.Add(Me.SplitContainer4)
        Me.GB_SORGENTE.Controls.Add(Me.LB_SIZE)
        Me.GB_SORGENTE.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_SORGENTE.Location = New System.Drawing.Point(10, 64)
        Me.GB_SORGENTE.Name = "GB_SORGENTE"
        Me.GB_SORGENTE.Padding = New System.Windows.Forms.Padding(10, 0, 10, 3)
        Me.GB_SORGENTE.Size = New System.Drawing.Size(527, 101)
        Me.GB_SORGENTE.TabIndex = 1
        Me.GB_SORGENTE.TabStop = False
        Me.GB_SORGENTE.Text = "Sorgete Dati"
        '
        'P_LOADING
        '
        Me.P_LOADING.Controls.Add(Me.PB_LOADING)
        Me.P_LOADING.Controls.Add(Me.Label2)
        Me.P_LOADING.Location = New System.Drawing.Point(0, 0)
        Me.P_LOADING.Name = "P_LOADING"
        Me.P_LOADING.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.P_LOADING.Size = New System.Drawing.Size(527, 101)
        Me.P_LOADING.TabIndex = 4
        Me.P_LOADING.Visible = False
        '
        'PB_LOADING
        '
        Me.PB_LOADING.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_LOADING.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PB_LOADING.Image = My.Resources.Resources.loading
        Me.PB_LOADING.Location = New System.Drawing.Point(0, 0)
        Me.PB_LOADING.Name = "PB_LOADING"
        Me.PB_LOADING.Size = New System.Drawing.Size(527, 78)
        Me.PB_LOADING.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_LOADING.TabIndex = 3
        Me.PB_LOADING.TabStop = False
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(0, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(527, 22)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "....Attendere prego..."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.Location = New System.Drawing.Point(10, 13)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.CH_QUADERNO)
        Me.SplitContainer4.Panel1.Padding = New System.Windows.Forms.Padding(10)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer4.Size = New System.Drawing.Size(507, 71)
        Me.SplitContainer4.SplitterDistance = 155
        Me.SplitContainer4.TabIndex = 6
        '
        'CH_QUADERNO
        '
        Me.CH_QUADERNO.AutoSize = True
        Me.CH_QUADERNO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CH_QUADERNO.Location = New System.Drawing.Point(10, 10)
        Me.CH_QUADERNO.Name = "CH_QUADERNO"
        Me.CH_QUADERNO.Size = New System.Drawing.Size(135, 51)
        Me.CH_QUADERNO.TabIndex = 5
        Me.CH_QUADERNO.Text = "Quaderno Elettronico"
        Me.CH_QUADERNO.UseVisualStyleBackColor = True
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.TX_SORGENTE)
        Me.SplitContainer5.Panel1.Padding = New System.Windows.Forms.Padding(10)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.BTN_SORGENTE)
        Me.SplitContainer5.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.SplitContainer5.Size = New System.Drawing.Size(348, 71)
        Me.SplitContainer5.SplitterDistance = 272
        Me.SplitContainer5.TabIndex = 0
        '
        'TX_SORGENTE
        '
        Me.TX_SORGENTE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TX_SORGENTE.Location = New System.Drawing.Point(10, 10)
        Me.TX_SORGENTE.Name = "TX_SORGENTE"
        Me.TX_SORGENTE.Size = New System.Drawing.Size(252, 51)
        Me.TX_SORGENTE.TabIndex = 0
        Me.TX_SORGENTE.Text = "..."
        Me.TX_SORGENTE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTN_SORGENTE
        '
        Me.BTN_SORGENTE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTN_SORGENTE.Location = New System.Drawing.Point(10, 10)
        Me.BTN_SORGENTE.Name = "BTN_SORGENTE"
        Me.BTN_SORGENTE.Size = New System.Drawing.Size(52, 51)
        Me.BTN_SORGENTE.TabIndex = 1
        Me.BTN_SORGENTE.Text = "..."
        Me.BTN_SORGENTE.UseVisualStyleBackColor = True
        '
        'LB_SIZE
        '
        Me.LB_SIZE.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LB_SIZE.ForeColor = System.Drawing.Color.Red
        Me.LB_SIZE.Location = New System.Drawing.Point(10, 84)
        Me.LB_SIZE.Name = "LB_SIZE"
        Me.LB_SIZE.Size = New System.Drawing.Size(507, 14)
        Me.LB_SIZE.TabIndex = 2
        Me.LB_SIZE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GB_DESTINAZIONE
        '
        Me.GB_DESTINAZIONE.Controls.Add(Me.SplitContainer2)
        Me.GB_DESTINAZIONE.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_DESTINAZIONE.Location = New System.Drawing.Point(10, 165)
        Me.GB_DESTINAZIONE.Name = "GB_DESTINAZIONE"
        Me.GB_DESTINAZIONE.Padding = New System.Windows.Forms.Padding(10, 0, 10, 3)
        Me.GB_DESTINAZIONE.Size = New System.Drawing.Size(527, 106)
        Me.GB_DESTINAZIONE.TabIndex = 2
        Me.GB_DESTINAZIONE.TabStop = False
        Me.GB_DESTINAZIONE.Text = "Destinazione"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(10, 13)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(507, 90)
        Me.SplitContainer2.SplitterDistance = 152
        Me.SplitContainer2.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RB_EASYBACKUP)
        Me.GroupBox1.Controls.Add(Me.RB_PERCORSO)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(25, 15, 0, 0)
        Me.GroupBox1.Size = New System.Drawing.Size(152, 90)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'RB_EASYBACKUP
        '
        Me.RB_EASYBACKUP.AutoSize = True
        Me.RB_EASYBACKUP.Dock = System.Windows.Forms.DockStyle.Top
        Me.RB_EASYBACKUP.Location = New System.Drawing.Point(25, 45)
        Me.RB_EASYBACKUP.Name = "RB_EASYBACKUP"
        Me.RB_EASYBACKUP.Size = New System.Drawing.Size(127, 17)
        Me.RB_EASYBACKUP.TabIndex = 3
        Me.RB_EASYBACKUP.Text = "EasyBackup"
        Me.RB_EASYBACKUP.UseVisualStyleBackColor = True
        '
        'RB_PERCORSO
        '
        Me.RB_PERCORSO.AutoSize = True
        Me.RB_PERCORSO.Checked = True
        Me.RB_PERCORSO.Dock = System.Windows.Forms.DockStyle.Top
        Me.RB_PERCORSO.Location = New System.Drawing.Point(25, 28)
        Me.RB_PERCORSO.Name = "RB_PERCORSO"
        Me.RB_PERCORSO.Size = New System.Drawing.Size(127, 17)
        Me.RB_PERCORSO.TabIndex = 2
        Me.RB_PERCORSO.TabStop = True
        Me.RB_PERCORSO.Text = "Seleziona percorso"
        Me.RB_PERCORSO.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.TX_DESTINAZIONE)
        Me.SplitContainer3.Panel1.Padding = New System.Windows.Forms.Padding(10)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.BTN_DESTINAZIONE)
        Me.SplitContainer3.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.SplitContainer3.Size = New System.Drawing.Size(351, 90)
        Me.SplitContainer3.SplitterDistance = 276
        Me.SplitContainer3.TabIndex = 0
        '
        'TX_DESTINAZIONE
        '
        Me.TX_DESTINAZIONE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TX_DESTINAZIONE.Location = New System.Drawing.Point(10, 10)
        Me.TX_DESTINAZIONE.Name = "TX_DESTINAZIONE"
        Me.TX_DESTINAZIONE.Size = New System.Drawing.Size(256, 70)
        Me.TX_DESTINAZIONE.TabIndex = 0
        Me.TX_DESTINAZIONE.Text = "......."
        Me.TX_DESTINAZIONE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTN_DESTINAZIONE
        '
        Me.BTN_DESTINAZIONE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTN_DESTINAZIONE.Location = New System.Drawing.Point(10, 10)
        Me.BTN_DESTINAZIONE.Name = "BTN_DESTINAZIONE"
        Me.BTN_DESTINAZIONE.Size = New System.Drawing.Size(51, 70)
        Me.BTN_DESTINAZIONE.TabIndex = 1
        Me.BTN_DESTINAZIONE.Text = "..."
        Me.BTN_DESTINAZIONE.UseVisualStyleBackColor = True
        '
        'GB_QUANDO
        '
        Me.GB_QUANDO.Controls.Add(Me.DT_DATA)
        Me.GB_QUANDO.Controls.Add(Me.DT_ORA)
        Me.GB_QUANDO.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_QUANDO.Location = New System.Drawing.Point(10, 271)
        Me.GB_QUANDO.Name = "GB_QUANDO"
        Me.GB_QUANDO.Padding = New System.Windows.Forms.Padding(10, 5, 10, 3)
        Me.GB_QUANDO.Size = New System.Drawing.Size(527, 50)
        Me.GB_QUANDO.TabIndex = 3
        Me.GB_QUANDO.TabStop = False
        Me.GB_QUANDO.Text = "Quando"
        '
        'DT_DATA
        '
        Me.DT_DATA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DT_DATA.Location = New System.Drawing.Point(10, 18)
        Me.DT_DATA.Name = "DT_DATA"
        Me.DT_DATA.Size = New System.Drawing.Size(437, 20)
        Me.DT_DATA.TabIndex = 0
        '
        'DT_ORA
        '
        Me.DT_ORA.Dock = System.Windows.Forms.DockStyle.Right
        Me.DT_ORA.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DT_ORA.Location = New System.Drawing.Point(447, 18)
        Me.DT_ORA.Name = "DT_ORA"
        Me.DT_ORA.ShowUpDown = True
        Me.DT_ORA.Size = New System.Drawing.Size(70, 20)
        Me.DT_ORA.TabIndex = 1
        '
        'CB_MIR
        '
        Me.CB_MIR.AutoSize = True
        Me.CB_MIR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CB_MIR.Location = New System.Drawing.Point(10, 13)
        Me.CB_MIR.Name = "CB_MIR"
        Me.CB_MIR.Size = New System.Drawing.Size(507, 32)
        Me.CB_MIR.TabIndex = 2
        Me.CB_MIR.Text = "Elimina il contenuto della destinazione"
        Me.CB_MIR.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.BTN_ESCI)
        Me.GroupBox4.Controls.Add(Me.BTN_ADD)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox4.Location = New System.Drawing.Point(10, 572)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(20, 0, 20, 3)
        Me.GroupBox4.Size = New System.Drawing.Size(527, 53)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        '
        'BTN_ESCI
        '
        Me.BTN_ESCI.Dock = System.Windows.Forms.DockStyle.Left
        Me.BTN_ESCI.Location = New System.Drawing.Point(20, 13)
        Me.BTN_ESCI.Name = "BTN_ESCI"
        Me.BTN_ESCI.Size = New System.Drawing.Size(144, 37)
        Me.BTN_ESCI.TabIndex = 1
        Me.BTN_ESCI.Text = "Annulla"
        Me.BTN_ESCI.UseVisualStyleBackColor = True
        '
        'BTN_ADD
        '
        Me.BTN_ADD.Dock = System.Windows.Forms.DockStyle.Right
        Me.BTN_ADD.Enabled = False
        Me.BTN_ADD.Location = New System.Drawing.Point(363, 13)
        Me.BTN_ADD.Name = "BTN_ADD"
        Me.BTN_ADD.Size = New System.Drawing.Size(144, 37)
        Me.BTN_ADD.TabIndex = 0
        Me.BTN_ADD.Text = "Aggiungi"
        Me.BTN_ADD.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TX_BACKUP)
        Me.GroupBox5.Controls.Add(Me.CH_DEFAULT)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox5.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(50, 10, 50, 3)
        Me.GroupBox5.Size = New System.Drawing.Size(527, 54)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Nome Task"
        '
        'TX_BACKUP
        '
        Me.TX_BACKUP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TX_BACKUP.Location = New System.Drawing.Point(192, 23)
        Me.TX_BACKUP.Name = "TX_BACKUP"
        Me.TX_BACKUP.Size = New System.Drawing.Size(285, 20)
        Me.TX_BACKUP.TabIndex = 0
        Me.TX_BACKUP.Text = "Nuovo"
        '
        'CH_DEFAULT
        '
        Me.CH_DEFAULT.AutoSize = True
        Me.CH_DEFAULT.Dock = System.Windows.Forms.DockStyle.Left
        Me.CH_DEFAULT.Location = New System.Drawing.Point(50, 23)
        Me.CH_DEFAULT.Name = "CH_DEFAULT"
        Me.CH_DEFAULT.Size = New System.Drawing.Size(142, 28)
        Me.CH_DEFAULT.TabIndex = 1
        Me.CH_DEFAULT.Text = "Backup di default           "
        Me.CH_DEFAULT.UseVisualStyleBackColor = True
        '
        'RB_UNICO
        '
        Me.RB_UNICO.AutoSize = True
        Me.RB_UNICO.Checked = True
        Me.RB_UNICO.Dock = System.Windows.Forms.DockStyle.Top
        Me.RB_UNICO.Location = New System.Drawing.Point(40, 5)
        Me.RB_UNICO.Name = "RB_UNICO"
        Me.RB_UNICO.Padding = New System.Windows.Forms.Padding(5)
        Me.RB_UNICO.Size = New System.Drawing.Size(125, 27)
        Me.RB_UNICO.TabIndex = 2
        Me.RB_UNICO.TabStop = True
        Me.RB_UNICO.Text = "Unico"
        Me.RB_UNICO.UseVisualStyleBackColor = True
        '
        'RB_DAY
        '
        Me.RB_DAY.AutoSize = True
        Me.RB_DAY.Dock = System.Windows.Forms.DockStyle.Top
        Me.RB_DAY.Location = New System.Drawing.Point(40, 32)
        Me.RB_DAY.Name = "RB_DAY"
        Me.RB_DAY.Padding = New System.Windows.Forms.Padding(5)
        Me.RB_DAY.Size = New System.Drawing.Size(125, 27)
        Me.RB_DAY.TabIndex = 3
        Me.RB_DAY.Text = "Giornaliero"
        Me.RB_DAY.UseVisualStyleBackColor = True
        '
        'RB_WEEK
        '
        Me.RB_WEEK.AutoSize = True
        Me.RB_WEEK.Dock = System.Windows.Forms.DockStyle.Top
        Me.RB_WEEK.Location = New System.Drawing.Point(40, 59)
        Me.RB_WEEK.Name = "RB_WEEK"
        Me.RB_WEEK.Padding = New System.Windows.Forms.Padding(5)
        Me.RB_WEEK.Size = New System.Drawing.Size(125, 27)
        Me.RB_WEEK.TabIndex = 4
        Me.RB_WEEK.Text = "Settimanale"
        Me.RB_WEEK.UseVisualStyleBackColor = True
        '
        'RB_MENSILE
        '
        Me.RB_MENSILE.AutoSize = True
        Me.RB_MENSILE.Dock = System.Windows.Forms.DockStyle.Top
        Me.RB_MENSILE.Location = New System.Drawing.Point(40, 86)
        Me.RB_MENSILE.Name = "RB_MENSILE"
        Me.RB_MENSILE.Padding = New System.Windows.Forms.Padding(5)
        Me.RB_MENSILE.Size = New System.Drawing.Size(125, 27)
        Me.RB_MENSILE.TabIndex = 5
        Me.RB_MENSILE.Text = "Mensile"
        Me.RB_MENSILE.UseVisualStyleBackColor = True
        '
        'GB_TIPO
        '
        Me.GB_TIPO.Controls.Add(Me.SplitContainer1)
        Me.GB_TIPO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GB_TIPO.Location = New System.Drawing.Point(10, 371)
        Me.GB_TIPO.Name = "GB_TIPO"
        Me.GB_TIPO.Size = New System.Drawing.Size(527, 201)
        Me.GB_TIPO.TabIndex = 6
        Me.GB_TIPO.TabStop = False
        Me.GB_TIPO.Text = "Opzioni"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 16)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.RB_MENSILE)
        Me.SplitContainer1.Panel1.Controls.Add(Me.RB_WEEK)
        Me.SplitContainer1.Panel1.Controls.Add(Me.RB_DAY)
        Me.SplitContainer1.Panel1.Controls.Add(Me.RB_UNICO)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(40, 5, 0, 0)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.P_MENSILE)
        Me.SplitContainer1.Panel2.Controls.Add(Me.P_SETTIMANALE)
        Me.SplitContainer1.Panel2.Controls.Add(Me.P_vuoto)
        Me.SplitContainer1.Size = New System.Drawing.Size(521, 182)
        Me.SplitContainer1.SplitterDistance = 165
        Me.SplitContainer1.TabIndex = 0
        '
        'P_MENSILE
        '
        Me.P_MENSILE.Controls.Add(Me.CL_MESE)
        Me.P_MENSILE.Controls.Add(Me.CB_MESE)
        Me.P_MENSILE.Controls.Add(Me.Label3)
        Me.P_MENSILE.Dock = System.Windows.Forms.DockStyle.Right
        Me.P_MENSILE.Location = New System.Drawing.Point(3, 0)
        Me.P_MENSILE.Name = "P_MENSILE"
        Me.P_MENSILE.Size = New System.Drawing.Size(178, 182)
        Me.P_MENSILE.TabIndex = 2
        Me.P_MENSILE.Visible = False
        '
        'CL_MESE
        '
        Me.CL_MESE.CheckOnClick = True
        Me.CL_MESE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CL_MESE.FormattingEnabled = True
        Me.CL_MESE.Items.AddRange(New Object() {"Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre", "TUTTI"})
        Me.CL_MESE.Location = New System.Drawing.Point(0, 23)
        Me.CL_MESE.Name = "CL_MESE"
        Me.CL_MESE.Size = New System.Drawing.Size(141, 159)
        Me.CL_MESE.TabIndex = 0
        '
        'CB_MESE
        '
        Me.CB_MESE.Dock = System.Windows.Forms.DockStyle.Right
        Me.CB_MESE.FormattingEnabled = True
        Me.CB_MESE.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
        Me.CB_MESE.Location = New System.Drawing.Point(141, 23)
        Me.CB_MESE.Name = "CB_MESE"
        Me.CB_MESE.Size = New System.Drawing.Size(37, 21)
        Me.CB_MESE.TabIndex = 1
        Me.CB_MESE.Text = "1"
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(178, 23)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Seleziona mese e giorno"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_SETTIMANALE
        '
        Me.P_SETTIMANALE.Controls.Add(Me.CL_SETTIMANALE)
        Me.P_SETTIMANALE.Controls.Add(Me.Label1)
        Me.P_SETTIMANALE.Dock = System.Windows.Forms.DockStyle.Right
        Me.P_SETTIMANALE.Location = New System.Drawing.Point(181, 0)
        Me.P_SETTIMANALE.Name = "P_SETTIMANALE"
        Me.P_SETTIMANALE.Size = New System.Drawing.Size(138, 182)
        Me.P_SETTIMANALE.TabIndex = 1
        Me.P_SETTIMANALE.Visible = False
        '
        'CL_SETTIMANALE
        '
        Me.CL_SETTIMANALE.CheckOnClick = True
        Me.CL_SETTIMANALE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CL_SETTIMANALE.FormattingEnabled = True
        Me.CL_SETTIMANALE.Items.AddRange(New Object() {"Lunedì", "Martedì", "Mercoledì", "Giovedì", "Venerdì", "Sabato", "Domenica"})
        Me.CL_SETTIMANALE.Location = New System.Drawing.Point(0, 23)
        Me.CL_SETTIMANALE.Name = "CL_SETTIMANALE"
        Me.CL_SETTIMANALE.Size = New System.Drawing.Size(138, 159)
        Me.CL_SETTIMANALE.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Seleziona un giorno"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_vuoto
        '
        Me.P_vuoto.Dock = System.Windows.Forms.DockStyle.Right
        Me.P_vuoto.Location = New System.Drawing.Point(319, 0)
        Me.P_vuoto.Name = "P_vuoto"
        Me.P_vuoto.Size = New System.Drawing.Size(33, 182)
        Me.P_vuoto.TabIndex = 0
        Me.P_vuoto.Visible = False
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'GB_OPZIONI
        '
        Me.GB_OPZIONI.Controls.Add(Me.CB_MIR)
        Me.GB_OPZIONI.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_OPZIONI.Location = New System.Drawing.Point(10, 321)
        Me.GB_OPZIONI.Name = "GB_OPZIONI"
        Me.GB_OPZIONI.Padding = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.GB_OPZIONI.Size = New System.Drawing.Size(527, 50)
        Me.GB_OPZIONI.TabIndex = 7
        Me.GB_OPZIONI.TabStop = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TX_ERRORE})
        Me.StatusStrip1.Location = New System.Drawing.Point(10, 625)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(527, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TX_ERRORE
        '
        Me.TX_ERRORE.ForeColor = System.Drawing.Color.Red
        Me.TX_ERRORE.Name = "TX_ERRORE"
        Me.TX_ERRORE.Size = New System.Drawing.Size(512, 17)
        Me.TX_ERRORE.Spring = True
        '
        'Backup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(547, 647)
        Me.Controls.Add(Me.GB_TIPO)
        Me.Controls.Add(Me.GB_OPZIONI)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GB_QUANDO)
        Me.Controls.Add(Me.GB_DESTINAZIONE)
        Me.Controls.Add(Me.GB_SORGENTE)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "Backup"
        Me.Padding = New System.Windows.Forms.Padding(10, 10, 10, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nuovo Backup"
        Me.GB_SORGENTE.ResumeLayout(False)
        Me.P_LOADING.ResumeLayout(False)
        CType(Me.PB_LOADING, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.GB_DESTINAZIONE.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.GB_QUANDO.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GB_TIPO.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.P_MENSILE.ResumeLayout(False)
        Me.P_SETTIMANALE.ResumeLayout(False)
        Me.GB_OPZIONI.ResumeLayout(False)
        Me.GB_OPZIONI.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GB_SORGENTE As System.Windows.Forms.GroupBox
    Friend WithEvents BTN_SORGENTE As System.Windows.Forms.Button
    Friend WithEvents TX_SORGENTE As System.Windows.Forms.Label
    Friend WithEvents GB_DESTINAZIONE As System.Windows.Forms.GroupBox
    Friend WithEvents GB_QUANDO As System.Windows.Forms.GroupBox
    Friend WithEvents DT_ORA As System.Windows.Forms.DateTimePicker
    Friend WithEvents DT_DATA As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents BTN_ESCI As System.Windows.Forms.Button
    Friend WithEvents BTN_ADD As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TX_BACKUP As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents RB_MENSILE As System.Windows.Forms.RadioButton
    Friend WithEvents RB_WEEK As System.Windows.Forms.RadioButton
    Friend WithEvents RB_DAY As System.Windows.Forms.RadioButton
    Friend WithEvents RB_UNICO As System.Windows.Forms.RadioButton
    Friend WithEvents GB_TIPO As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents P_MENSILE As System.Windows.Forms.Panel
    Friend WithEvents P_SETTIMANALE As System.Windows.Forms.Panel
    Friend WithEvents P_vuoto As System.Windows.Forms.Panel
    Friend WithEvents CL_MESE As System.Windows.Forms.CheckedListBox
    Friend WithEvents CB_MESE As System.Windows.Forms.ComboBox
    Friend WithEvents CL_SETTIMANALE As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LB_SIZE As System.Windows.Forms.Label
    Friend WithEvents PB_LOADING As System.Windows.Forms.PictureBox
    Friend WithEvents P_LOADING As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents TX_DESTINAZIONE As System.Windows.Forms.Label
    Friend WithEvents BTN_DESTINAZIONE As System.Windows.Forms.Button
    Friend WithEvents CB_MIR As System.Windows.Forms.CheckBox
    Friend WithEvents GB_OPZIONI As System.Windows.Forms.GroupBox
    Friend WithEvents CH_DEFAULT As System.Windows.Forms.CheckBox
    Friend WithEvents CH_QUADERNO As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TX_ERRORE As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RB_PERCORSO As System.Windows.Forms.RadioButton
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_EASYBACKUP As System.Windows.Forms.RadioButton
End Class
