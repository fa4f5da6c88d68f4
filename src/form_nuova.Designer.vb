<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_nuova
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_nuova))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LB_DESCRIZIONE = New System.Windows.Forms.Label()
        Me.TX_PASSWORD2 = New System.Windows.Forms.TextBox()
        Me.TX_PASSWORD = New System.Windows.Forms.TextBox()
        Me.BTN_CAMBIA = New System.Windows.Forms.Button()
        Me.BTN_ANNULLA = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LB_ERRORE = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LB_DESCRIZIONE)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(15, 1)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(346, 71)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'LB_DESCRIZIONE
        '
        Me.LB_DESCRIZIONE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LB_DESCRIZIONE.Location = New System.Drawing.Point(4, 19)
        Me.LB_DESCRIZIONE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LB_DESCRIZIONE.Name = "LB_DESCRIZIONE"
        Me.LB_DESCRIZIONE.Size = New System.Drawing.Size(338, 48)
        Me.LB_DESCRIZIONE.TabIndex = 0
        Me.LB_DESCRIZIONE.Text = "Label1"
        Me.LB_DESCRIZIONE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TX_PASSWORD2
        '
        Me.TX_PASSWORD2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TX_PASSWORD2.Location = New System.Drawing.Point(30, 119)
        Me.TX_PASSWORD2.Margin = New System.Windows.Forms.Padding(4)
        Me.TX_PASSWORD2.Name = "TX_PASSWORD2"
        Me.TX_PASSWORD2.Size = New System.Drawing.Size(286, 22)
        Me.TX_PASSWORD2.TabIndex = 5
        Me.TX_PASSWORD2.UseSystemPasswordChar = True
        '
        'TX_PASSWORD
        '
        Me.TX_PASSWORD.Dock = System.Windows.Forms.DockStyle.Top
        Me.TX_PASSWORD.Location = New System.Drawing.Point(30, 56)
        Me.TX_PASSWORD.Margin = New System.Windows.Forms.Padding(4)
        Me.TX_PASSWORD.Name = "TX_PASSWORD"
        Me.TX_PASSWORD.Size = New System.Drawing.Size(286, 22)
        Me.TX_PASSWORD.TabIndex = 3
        Me.TX_PASSWORD.UseSystemPasswordChar = True
        '
        'BTN_CAMBIA
        '
        Me.BTN_CAMBIA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BTN_CAMBIA.Dock = System.Windows.Forms.DockStyle.Right
        Me.BTN_CAMBIA.Image = Global.easyback.My.Resources.Resources.urlmon_100
        Me.BTN_CAMBIA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_CAMBIA.Location = New System.Drawing.Point(182, 16)
        Me.BTN_CAMBIA.Margin = New System.Windows.Forms.Padding(4)
        Me.BTN_CAMBIA.Name = "BTN_CAMBIA"
        Me.BTN_CAMBIA.Padding = New System.Windows.Forms.Padding(3, 6, 6, 6)
        Me.BTN_CAMBIA.Size = New System.Drawing.Size(144, 38)
        Me.BTN_CAMBIA.TabIndex = 7
        Me.BTN_CAMBIA.Text = "OK"
        Me.BTN_CAMBIA.UseVisualStyleBackColor = True
        '
        'BTN_ANNULLA
        '
        Me.BTN_ANNULLA.Dock = System.Windows.Forms.DockStyle.Left
        Me.BTN_ANNULLA.Image = Global.easyback.My.Resources.Resources.esci_ico
        Me.BTN_ANNULLA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_ANNULLA.Location = New System.Drawing.Point(20, 16)
        Me.BTN_ANNULLA.Margin = New System.Windows.Forms.Padding(4)
        Me.BTN_ANNULLA.Name = "BTN_ANNULLA"
        Me.BTN_ANNULLA.Padding = New System.Windows.Forms.Padding(3, 6, 6, 6)
        Me.BTN_ANNULLA.Size = New System.Drawing.Size(140, 38)
        Me.BTN_ANNULLA.TabIndex = 8
        Me.BTN_ANNULLA.Text = "Annulla"
        Me.BTN_ANNULLA.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LB_ERRORE)
        Me.GroupBox2.Controls.Add(Me.TX_PASSWORD2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TX_PASSWORD)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Location = New System.Drawing.Point(15, 72)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(30, 0, 30, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(346, 172)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'LB_ERRORE
        '
        Me.LB_ERRORE.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LB_ERRORE.ForeColor = System.Drawing.Color.Red
        Me.LB_ERRORE.Location = New System.Drawing.Point(30, 145)
        Me.LB_ERRORE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LB_ERRORE.Name = "LB_ERRORE"
        Me.LB_ERRORE.Size = New System.Drawing.Size(286, 23)
        Me.LB_ERRORE.TabIndex = 6
        Me.LB_ERRORE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(30, 78)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(286, 41)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Conferma password"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(30, 15)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(286, 41)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Nuova password"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.BTN_CAMBIA)
        Me.GroupBox3.Controls.Add(Me.BTN_ANNULLA)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox3.Location = New System.Drawing.Point(15, 244)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(20, 1, 20, 10)
        Me.GroupBox3.Size = New System.Drawing.Size(346, 64)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        '
        'form_nuova
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(376, 320)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "form_nuova"
        Me.Padding = New System.Windows.Forms.Padding(15, 1, 15, 12)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cambia password"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LB_DESCRIZIONE As System.Windows.Forms.Label
    Friend WithEvents TX_PASSWORD2 As System.Windows.Forms.TextBox
    Friend WithEvents TX_PASSWORD As System.Windows.Forms.TextBox
    Friend WithEvents BTN_ANNULLA As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LB_ERRORE As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Private WithEvents BTN_CAMBIA As System.Windows.Forms.Button
End Class
