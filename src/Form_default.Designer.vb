<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_default
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_default))
        Me.NI_TRAY = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AGGIORNAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CHIUDIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts_info = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LB_CONFIGURAZIONE = New System.Windows.Forms.Label()
        Me.PB_CONFIGURAZIONE = New System.Windows.Forms.PictureBox()
        Me.LB_ERRORE = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LB_BACKUP = New System.Windows.Forms.Label()
        Me.PB_BACKUP = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LB_REMOVIBILE = New System.Windows.Forms.Label()
        Me.PB_REMOVIBILE = New System.Windows.Forms.PictureBox()
        Me.BGW_EASYBACKUP = New System.ComponentModel.BackgroundWorker()
        Me.BGW_UDP = New System.ComponentModel.BackgroundWorker()
        Me.BGW_FINESTRE = New System.ComponentModel.BackgroundWorker()
        Me.BGW_BACKUP = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PB_CONFIGURAZIONE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PB_BACKUP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PB_REMOVIBILE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NI_TRAY
        '
        Me.NI_TRAY.ContextMenuStrip = Me.MenuStrip1
        Me.NI_TRAY.Icon = CType(resources.GetObject("NI_TRAY.Icon"), System.Drawing.Icon)
        Me.NI_TRAY.Text = "EasyBackup"
        Me.NI_TRAY.Visible = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AGGIORNAToolStripMenuItem, Me.CHIUDIToolStripMenuItem, Me.ts_info})
        Me.MenuStrip1.Name = "ContextMenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(135, 70)
        '
        'AGGIORNAToolStripMenuItem
        '
        Me.AGGIORNAToolStripMenuItem.Image = My.Resources.Resources.refresh_ico
        Me.AGGIORNAToolStripMenuItem.Name = "AGGIORNAToolStripMenuItem"
        Me.AGGIORNAToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.AGGIORNAToolStripMenuItem.Text = "AGGIORNA"
        '
        'CHIUDIToolStripMenuItem
        '
        Me.CHIUDIToolStripMenuItem.Image = My.Resources.Resources.esci_ico
        Me.CHIUDIToolStripMenuItem.Name = "CHIUDIToolStripMenuItem"
        Me.CHIUDIToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.CHIUDIToolStripMenuItem.Text = "CHIUDI"
        '
        'ts_info
        '
        Me.ts_info.Image = My.Resources.Resources.proprieta_ico
        Me.ts_info.Name = "ts_info"
        Me.ts_info.Size = New System.Drawing.Size(134, 22)
        Me.ts_info.Text = "INFO"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LB_CONFIGURAZIONE)
        Me.GroupBox1.Controls.Add(Me.PB_CONFIGURAZIONE)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.ForeColor = System.Drawing.Color.Red
        Me.GroupBox1.Location = New System.Drawing.Point(13, 12)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox1.Size = New System.Drawing.Size(401, 69)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Unità di configurazione"
        '
        'LB_CONFIGURAZIONE
        '
        Me.LB_CONFIGURAZIONE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LB_CONFIGURAZIONE.Location = New System.Drawing.Point(107, 17)
        Me.LB_CONFIGURAZIONE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LB_CONFIGURAZIONE.Name = "LB_CONFIGURAZIONE"
        Me.LB_CONFIGURAZIONE.Size = New System.Drawing.Size(290, 49)
        Me.LB_CONFIGURAZIONE.TabIndex = 3
        Me.LB_CONFIGURAZIONE.Text = "Off line"
        Me.LB_CONFIGURAZIONE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_CONFIGURAZIONE
        '
        Me.PB_CONFIGURAZIONE.BackColor = System.Drawing.Color.White
        Me.PB_CONFIGURAZIONE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_CONFIGURAZIONE.Dock = System.Windows.Forms.DockStyle.Left
        Me.PB_CONFIGURAZIONE.Image = My.Resources.Resources.uncheck
        Me.PB_CONFIGURAZIONE.Location = New System.Drawing.Point(4, 17)
        Me.PB_CONFIGURAZIONE.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PB_CONFIGURAZIONE.Name = "PB_CONFIGURAZIONE"
        Me.PB_CONFIGURAZIONE.Size = New System.Drawing.Size(103, 49)
        Me.PB_CONFIGURAZIONE.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_CONFIGURAZIONE.TabIndex = 2
        Me.PB_CONFIGURAZIONE.TabStop = False
        '
        'LB_ERRORE
        '
        Me.LB_ERRORE.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LB_ERRORE.ForeColor = System.Drawing.Color.Red
        Me.LB_ERRORE.Location = New System.Drawing.Point(13, 220)
        Me.LB_ERRORE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LB_ERRORE.Name = "LB_ERRORE"
        Me.LB_ERRORE.Size = New System.Drawing.Size(401, 24)
        Me.LB_ERRORE.TabIndex = 3
        Me.LB_ERRORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LB_BACKUP)
        Me.GroupBox2.Controls.Add(Me.PB_BACKUP)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.ForeColor = System.Drawing.Color.Green
        Me.GroupBox2.Location = New System.Drawing.Point(13, 81)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox2.Size = New System.Drawing.Size(401, 69)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Unità di backup consultabile"
        '
        'LB_BACKUP
        '
        Me.LB_BACKUP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LB_BACKUP.Location = New System.Drawing.Point(107, 17)
        Me.LB_BACKUP.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LB_BACKUP.Name = "LB_BACKUP"
        Me.LB_BACKUP.Size = New System.Drawing.Size(290, 49)
        Me.LB_BACKUP.TabIndex = 4
        Me.LB_BACKUP.Text = "Off line"
        Me.LB_BACKUP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_BACKUP
        '
        Me.PB_BACKUP.BackColor = System.Drawing.Color.White
        Me.PB_BACKUP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_BACKUP.Dock = System.Windows.Forms.DockStyle.Left
        Me.PB_BACKUP.Image = My.Resources.Resources.uncheck
        Me.PB_BACKUP.Location = New System.Drawing.Point(4, 17)
        Me.PB_BACKUP.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PB_BACKUP.Name = "PB_BACKUP"
        Me.PB_BACKUP.Size = New System.Drawing.Size(103, 49)
        Me.PB_BACKUP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_BACKUP.TabIndex = 3
        Me.PB_BACKUP.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LB_REMOVIBILE)
        Me.GroupBox3.Controls.Add(Me.PB_REMOVIBILE)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.ForeColor = System.Drawing.Color.Green
        Me.GroupBox3.Location = New System.Drawing.Point(13, 150)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox3.Size = New System.Drawing.Size(401, 69)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Unità removibile"
        '
        'LB_REMOVIBILE
        '
        Me.LB_REMOVIBILE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LB_REMOVIBILE.Location = New System.Drawing.Point(107, 17)
        Me.LB_REMOVIBILE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LB_REMOVIBILE.Name = "LB_REMOVIBILE"
        Me.LB_REMOVIBILE.Size = New System.Drawing.Size(290, 49)
        Me.LB_REMOVIBILE.TabIndex = 4
        Me.LB_REMOVIBILE.Text = "Off line"
        Me.LB_REMOVIBILE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_REMOVIBILE
        '
        Me.PB_REMOVIBILE.BackColor = System.Drawing.Color.White
        Me.PB_REMOVIBILE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_REMOVIBILE.Dock = System.Windows.Forms.DockStyle.Left
        Me.PB_REMOVIBILE.Image = My.Resources.Resources.uncheck
        Me.PB_REMOVIBILE.Location = New System.Drawing.Point(4, 17)
        Me.PB_REMOVIBILE.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PB_REMOVIBILE.Name = "PB_REMOVIBILE"
        Me.PB_REMOVIBILE.Size = New System.Drawing.Size(103, 49)
        Me.PB_REMOVIBILE.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_REMOVIBILE.TabIndex = 3
        Me.PB_REMOVIBILE.TabStop = False
        '
        'BGW_EASYBACKUP
        '
        Me.BGW_EASYBACKUP.WorkerReportsProgress = True
        Me.BGW_EASYBACKUP.WorkerSupportsCancellation = True
        '
        'BGW_UDP
        '
        Me.BGW_UDP.WorkerSupportsCancellation = True
        '
        'BGW_FINESTRE
        '
        Me.BGW_FINESTRE.WorkerReportsProgress = True
        Me.BGW_FINESTRE.WorkerSupportsCancellation = True
        '
        'BGW_BACKUP
        '
        Me.BGW_BACKUP.WorkerReportsProgress = True
        Me.BGW_BACKUP.WorkerSupportsCancellation = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'Form_default
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(427, 244)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LB_ERRORE)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_default"
        Me.Padding = New System.Windows.Forms.Padding(13, 12, 13, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EASYBACKUP"
        Me.MenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PB_CONFIGURAZIONE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PB_BACKUP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PB_REMOVIBILE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NI_TRAY As System.Windows.Forms.NotifyIcon
    Friend WithEvents MenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AGGIORNAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CHIUDIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LB_ERRORE As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BGW_EASYBACKUP As System.ComponentModel.BackgroundWorker
    Friend WithEvents BGW_UDP As System.ComponentModel.BackgroundWorker
    Friend WithEvents LB_CONFIGURAZIONE As System.Windows.Forms.Label
    Friend WithEvents PB_CONFIGURAZIONE As System.Windows.Forms.PictureBox
    Friend WithEvents LB_BACKUP As System.Windows.Forms.Label
    Friend WithEvents PB_BACKUP As System.Windows.Forms.PictureBox
    Friend WithEvents LB_REMOVIBILE As System.Windows.Forms.Label
    Friend WithEvents PB_REMOVIBILE As System.Windows.Forms.PictureBox
    Friend WithEvents BGW_FINESTRE As System.ComponentModel.BackgroundWorker
    Friend WithEvents BGW_BACKUP As System.ComponentModel.BackgroundWorker
    Friend WithEvents ts_info As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
