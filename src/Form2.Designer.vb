<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TX_ERRORE = New System.Windows.Forms.ToolStripStatusLabel()
        Me.bar = New System.Windows.Forms.ToolStripProgressBar()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.RB_PORTABLE = New System.Windows.Forms.RadioButton()
        Me.RB_CONFIGURAZIONE = New System.Windows.Forms.RadioButton()
        Me.RB_LAVORO = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CB_CERTIFICATO = New System.Windows.Forms.CheckBox()
        Me.BTN_AVVIA = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CB_BONIFICA = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CB_UNITA = New System.Windows.Forms.ComboBox()
        Me.DataSet1 = New System.Data.DataSet()
        Me.DataTable1 = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.BTN_UNMOUNT = New System.Windows.Forms.Button()
        Me.BTN_MOUNT = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.BTN_FORMATTA = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CB_UNITA2 = New System.Windows.Forms.ComboBox()
        Me.DataSet2 = New System.Data.DataSet()
        Me.DataTable2 = New System.Data.DataTable()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BTN_NUOVO = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TX_IMPORTA = New System.Windows.Forms.Label()
        Me.BTN_IMPORTA = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TX_ESPORTA = New System.Windows.Forms.Label()
        Me.BTN_ESPORTA = New System.Windows.Forms.Button()
        Me.IL_EASY = New System.Windows.Forms.ImageList(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DataSet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TX_ERRORE, Me.bar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 311)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(633, 30)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TX_ERRORE
        '
        Me.TX_ERRORE.Name = "TX_ERRORE"
        Me.TX_ERRORE.Size = New System.Drawing.Size(344, 25)
        Me.TX_ERRORE.Spring = True
        '
        'bar
        '
        Me.bar.Name = "bar"
        Me.bar.Size = New System.Drawing.Size(267, 24)
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImageList = Me.IL_EASY
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(633, 311)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Window
        Me.TabPage1.Controls.Add(Me.SplitContainer1)
        Me.TabPage1.ImageIndex = 8
        Me.TabPage1.Location = New System.Drawing.Point(4, 27)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(25, 27, 25, 0)
        Me.TabPage1.Size = New System.Drawing.Size(625, 280)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Gestione Unità"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(25, 27)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(13, 12, 13, 12)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.BTN_UNMOUNT)
        Me.SplitContainer1.Panel2.Controls.Add(Me.BTN_MOUNT)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(40, 3, 40, 3)
        Me.SplitContainer1.Size = New System.Drawing.Size(575, 253)
        Me.SplitContainer1.SplitterDistance = 211
        Me.SplitContainer1.TabIndex = 2
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.RB_PORTABLE)
        Me.GroupBox9.Controls.Add(Me.RB_LAVORO)
        Me.GroupBox9.Controls.Add(Me.RB_CONFIGURAZIONE)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox9.Location = New System.Drawing.Point(13, 116)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(50, 3, 3, 0)
        Me.GroupBox9.Size = New System.Drawing.Size(282, 83)
        Me.GroupBox9.TabIndex = 6
        Me.GroupBox9.TabStop = False
        '
        'RB_PORTABLE
        '
        Me.RB_PORTABLE.AutoSize = True
        Me.RB_PORTABLE.Dock = System.Windows.Forms.DockStyle.Top
        Me.RB_PORTABLE.Location = New System.Drawing.Point(50, 55)
        Me.RB_PORTABLE.Name = "RB_PORTABLE"
        Me.RB_PORTABLE.Size = New System.Drawing.Size(229, 19)
        Me.RB_PORTABLE.TabIndex = 2
        Me.RB_PORTABLE.TabStop = True
        Me.RB_PORTABLE.Text = "Unità Removibile"
        Me.RB_PORTABLE.UseVisualStyleBackColor = True
        '
        'RB_CONFIGURAZIONE
        '
        Me.RB_CONFIGURAZIONE.AutoSize = True
        Me.RB_CONFIGURAZIONE.Dock = System.Windows.Forms.DockStyle.Top
        Me.RB_CONFIGURAZIONE.Location = New System.Drawing.Point(50, 17)
        Me.RB_CONFIGURAZIONE.Name = "RB_CONFIGURAZIONE"
        Me.RB_CONFIGURAZIONE.Size = New System.Drawing.Size(229, 19)
        Me.RB_CONFIGURAZIONE.TabIndex = 1
        Me.RB_CONFIGURAZIONE.TabStop = True
        Me.RB_CONFIGURAZIONE.Text = "Unità di Configurazione"
        Me.RB_CONFIGURAZIONE.UseVisualStyleBackColor = True
        '
        'RB_LAVORO
        '
        Me.RB_LAVORO.AutoSize = True
        Me.RB_LAVORO.Dock = System.Windows.Forms.DockStyle.Top
        Me.RB_LAVORO.Location = New System.Drawing.Point(50, 36)
        Me.RB_LAVORO.Name = "RB_LAVORO"
        Me.RB_LAVORO.Size = New System.Drawing.Size(229, 19)
        Me.RB_LAVORO.TabIndex = 0
        Me.RB_LAVORO.Text = "Unità di Backup"
        Me.RB_LAVORO.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CB_CERTIFICATO)
        Me.GroupBox3.Controls.Add(Me.BTN_AVVIA)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox3.Location = New System.Drawing.Point(295, 116)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(60, 0, 30, 11)
        Me.GroupBox3.Size = New System.Drawing.Size(267, 83)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        '
        'CB_CERTIFICATO
        '
        Me.CB_CERTIFICATO.AutoSize = True
        Me.CB_CERTIFICATO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CB_CERTIFICATO.Location = New System.Drawing.Point(60, 14)
        Me.CB_CERTIFICATO.Name = "CB_CERTIFICATO"
        Me.CB_CERTIFICATO.Size = New System.Drawing.Size(177, 26)
        Me.CB_CERTIFICATO.TabIndex = 3
        Me.CB_CERTIFICATO.Text = "Usa Certificato"
        Me.CB_CERTIFICATO.UseVisualStyleBackColor = True
        '
        'BTN_AVVIA
        '
        Me.BTN_AVVIA.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BTN_AVVIA.Location = New System.Drawing.Point(60, 40)
        Me.BTN_AVVIA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BTN_AVVIA.Name = "BTN_AVVIA"
        Me.BTN_AVVIA.Size = New System.Drawing.Size(177, 32)
        Me.BTN_AVVIA.TabIndex = 2
        Me.BTN_AVVIA.Text = "Avvia"
        Me.BTN_AVVIA.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.CB_BONIFICA)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(13, 64)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(67, 3, 13, 12)
        Me.GroupBox2.Size = New System.Drawing.Size(549, 52)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(67, 17)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "       Livello di Bonifica"
        '
        'CB_BONIFICA
        '
        Me.CB_BONIFICA.Dock = System.Windows.Forms.DockStyle.Right
        Me.CB_BONIFICA.FormattingEnabled = True
        Me.CB_BONIFICA.Items.AddRange(New Object() {"Nessuna", "Completa", "Media", "Bassa"})
        Me.CB_BONIFICA.Location = New System.Drawing.Point(284, 17)
        Me.CB_BONIFICA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CB_BONIFICA.Name = "CB_BONIFICA"
        Me.CB_BONIFICA.Size = New System.Drawing.Size(252, 23)
        Me.CB_BONIFICA.TabIndex = 1
        Me.CB_BONIFICA.Text = "Nessuna"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.CB_UNITA)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(13, 12)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(67, 3, 13, 12)
        Me.GroupBox1.Size = New System.Drawing.Size(549, 52)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(67, 17)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(190, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Seleziona Unita da Cryptare "
        '
        'CB_UNITA
        '
        Me.CB_UNITA.DataSource = Me.DataSet1
        Me.CB_UNITA.DisplayMember = "Table1.nome"
        Me.CB_UNITA.Dock = System.Windows.Forms.DockStyle.Right
        Me.CB_UNITA.FormattingEnabled = True
        Me.CB_UNITA.Location = New System.Drawing.Point(284, 17)
        Me.CB_UNITA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CB_UNITA.Name = "CB_UNITA"
        Me.CB_UNITA.Size = New System.Drawing.Size(252, 23)
        Me.CB_UNITA.TabIndex = 1
        Me.CB_UNITA.ValueMember = "Table1.unita"
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2})
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "unita"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "nome"
        '
        'BTN_UNMOUNT
        '
        Me.BTN_UNMOUNT.Dock = System.Windows.Forms.DockStyle.Left
        Me.BTN_UNMOUNT.Location = New System.Drawing.Point(40, 3)
        Me.BTN_UNMOUNT.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BTN_UNMOUNT.Name = "BTN_UNMOUNT"
        Me.BTN_UNMOUNT.Size = New System.Drawing.Size(180, 32)
        Me.BTN_UNMOUNT.TabIndex = 4
        Me.BTN_UNMOUNT.Text = "Smonta Tutto"
        Me.BTN_UNMOUNT.UseVisualStyleBackColor = True
        '
        'BTN_MOUNT
        '
        Me.BTN_MOUNT.Dock = System.Windows.Forms.DockStyle.Right
        Me.BTN_MOUNT.Location = New System.Drawing.Point(355, 3)
        Me.BTN_MOUNT.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BTN_MOUNT.Name = "BTN_MOUNT"
        Me.BTN_MOUNT.Size = New System.Drawing.Size(180, 32)
        Me.BTN_MOUNT.TabIndex = 3
        Me.BTN_MOUNT.Text = "Monta Unita Sicurezza"
        Me.BTN_MOUNT.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Window
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.ImageIndex = 4
        Me.TabPage2.Location = New System.Drawing.Point(4, 27)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(25, 27, 25, 27)
        Me.TabPage2.Size = New System.Drawing.Size(625, 280)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Formatta Unità"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.BTN_FORMATTA)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.CB_UNITA2)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Location = New System.Drawing.Point(25, 27)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(50, 85, 50, 12)
        Me.GroupBox4.Size = New System.Drawing.Size(575, 226)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        '
        'BTN_FORMATTA
        '
        Me.BTN_FORMATTA.Location = New System.Drawing.Point(359, 180)
        Me.BTN_FORMATTA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BTN_FORMATTA.Name = "BTN_FORMATTA"
        Me.BTN_FORMATTA.Size = New System.Drawing.Size(166, 31)
        Me.BTN_FORMATTA.TabIndex = 2
        Me.BTN_FORMATTA.Text = "Avvia"
        Me.BTN_FORMATTA.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Location = New System.Drawing.Point(50, 99)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(199, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Seleziona Unita da formattare"
        '
        'CB_UNITA2
        '
        Me.CB_UNITA2.DataSource = Me.DataSet2
        Me.CB_UNITA2.DisplayMember = "Table1.nome"
        Me.CB_UNITA2.Dock = System.Windows.Forms.DockStyle.Right
        Me.CB_UNITA2.FormattingEnabled = True
        Me.CB_UNITA2.Location = New System.Drawing.Point(286, 99)
        Me.CB_UNITA2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CB_UNITA2.Name = "CB_UNITA2"
        Me.CB_UNITA2.Size = New System.Drawing.Size(239, 23)
        Me.CB_UNITA2.TabIndex = 1
        Me.CB_UNITA2.ValueMember = "Table1.unita"
        '
        'DataSet2
        '
        Me.DataSet2.DataSetName = "NewDataSet"
        Me.DataSet2.Tables.AddRange(New System.Data.DataTable() {Me.DataTable2})
        '
        'DataTable2
        '
        Me.DataTable2.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn3, Me.DataColumn4})
        Me.DataTable2.TableName = "Table1"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "unita"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "nome"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Window
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        Me.TabPage3.ImageIndex = 12
        Me.TabPage3.Location = New System.Drawing.Point(4, 27)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(25, 27, 25, 27)
        Me.TabPage3.Size = New System.Drawing.Size(625, 280)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Gestione Certificato"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label4)
        Me.GroupBox8.Controls.Add(Me.BTN_NUOVO)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox8.Location = New System.Drawing.Point(25, 167)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(3, 0, 20, 8)
        Me.GroupBox8.Size = New System.Drawing.Size(575, 70)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 14)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(444, 48)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Crea nuova certificazione EasyBackup Portatile"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTN_NUOVO
        '
        Me.BTN_NUOVO.Dock = System.Windows.Forms.DockStyle.Right
        Me.BTN_NUOVO.Location = New System.Drawing.Point(447, 14)
        Me.BTN_NUOVO.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BTN_NUOVO.Name = "BTN_NUOVO"
        Me.BTN_NUOVO.Size = New System.Drawing.Size(108, 48)
        Me.BTN_NUOVO.TabIndex = 5
        Me.BTN_NUOVO.Text = "Nuovo"
        Me.BTN_NUOVO.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TX_IMPORTA)
        Me.GroupBox6.Controls.Add(Me.BTN_IMPORTA)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox6.Location = New System.Drawing.Point(25, 97)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(3, 0, 20, 8)
        Me.GroupBox6.Size = New System.Drawing.Size(575, 70)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        '
        'TX_IMPORTA
        '
        Me.TX_IMPORTA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TX_IMPORTA.Location = New System.Drawing.Point(3, 14)
        Me.TX_IMPORTA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TX_IMPORTA.Name = "TX_IMPORTA"
        Me.TX_IMPORTA.Size = New System.Drawing.Size(444, 48)
        Me.TX_IMPORTA.TabIndex = 0
        Me.TX_IMPORTA.Text = "Importa certificazione EasyBackup Portatile "
        Me.TX_IMPORTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTN_IMPORTA
        '
        Me.BTN_IMPORTA.Dock = System.Windows.Forms.DockStyle.Right
        Me.BTN_IMPORTA.Location = New System.Drawing.Point(447, 14)
        Me.BTN_IMPORTA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BTN_IMPORTA.Name = "BTN_IMPORTA"
        Me.BTN_IMPORTA.Size = New System.Drawing.Size(108, 48)
        Me.BTN_IMPORTA.TabIndex = 2
        Me.BTN_IMPORTA.Text = "Importa"
        Me.BTN_IMPORTA.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TX_ESPORTA)
        Me.GroupBox7.Controls.Add(Me.BTN_ESPORTA)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox7.Location = New System.Drawing.Point(25, 27)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(6, 0, 20, 8)
        Me.GroupBox7.Size = New System.Drawing.Size(575, 70)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        '
        'TX_ESPORTA
        '
        Me.TX_ESPORTA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TX_ESPORTA.Location = New System.Drawing.Point(6, 14)
        Me.TX_ESPORTA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TX_ESPORTA.Name = "TX_ESPORTA"
        Me.TX_ESPORTA.Size = New System.Drawing.Size(441, 48)
        Me.TX_ESPORTA.TabIndex = 3
        Me.TX_ESPORTA.Text = "Esporta certificazione EasyBackup Portatile"
        Me.TX_ESPORTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTN_ESPORTA
        '
        Me.BTN_ESPORTA.Dock = System.Windows.Forms.DockStyle.Right
        Me.BTN_ESPORTA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_ESPORTA.Location = New System.Drawing.Point(447, 14)
        Me.BTN_ESPORTA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BTN_ESPORTA.Name = "BTN_ESPORTA"
        Me.BTN_ESPORTA.Size = New System.Drawing.Size(108, 48)
        Me.BTN_ESPORTA.TabIndex = 5
        Me.BTN_ESPORTA.Text = "Esporta"
        Me.BTN_ESPORTA.UseVisualStyleBackColor = True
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
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "KeyFile|*.key|All FIle |*.*"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(633, 341)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opzioni"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.DataSet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TX_ERRORE As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BTN_AVVIA As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CB_BONIFICA As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CB_UNITA As System.Windows.Forms.ComboBox
    Friend WithEvents BTN_FORMATTA As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CB_UNITA2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents BTN_IMPORTA As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents BTN_ESPORTA As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DataTable1 As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BTN_NUOVO As System.Windows.Forms.Button
    Friend WithEvents TX_IMPORTA As System.Windows.Forms.Label
    Friend WithEvents TX_ESPORTA As System.Windows.Forms.Label
    Friend WithEvents bar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents IL_EASY As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_PORTABLE As System.Windows.Forms.RadioButton
    Friend WithEvents RB_CONFIGURAZIONE As System.Windows.Forms.RadioButton
    Friend WithEvents RB_LAVORO As System.Windows.Forms.RadioButton
    Friend WithEvents CB_CERTIFICATO As System.Windows.Forms.CheckBox
    Friend WithEvents DataSet2 As System.Data.DataSet
    Friend WithEvents DataTable2 As System.Data.DataTable
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents BTN_UNMOUNT As System.Windows.Forms.Button
    Friend WithEvents BTN_MOUNT As System.Windows.Forms.Button
End Class
