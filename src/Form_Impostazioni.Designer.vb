<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Impostazioni
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.TABELLA = New System.Windows.Forms.TableLayoutPanel()
        Me.TX_ADMIN_USER = New System.Windows.Forms.TextBox()
        Me.TX_ADMIN_PASSWORD = New System.Windows.Forms.TextBox()
        Me.TX_DOMINIO = New System.Windows.Forms.TextBox()
        Me.TX_IP = New System.Windows.Forms.TextBox()
        Me.BTN_PWD_BACKUP = New System.Windows.Forms.Button()
        Me.BTN_PWD_CONFIGURAZIONE = New System.Windows.Forms.Button()
        Me.BTN_PWD_DESKTOP = New System.Windows.Forms.Button()
        Me.BTN_SALVA = New System.Windows.Forms.Button()
        Me.BTN_ANNULLA = New System.Windows.Forms.Button()
        Me.LB_ERRORE = New System.Windows.Forms.Label()
        Me.TABELLA.SuspendLayout()
        Me.SuspendLayout()
        Me.TABELLA.ColumnCount = 2
        Me.TABELLA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TABELLA.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Utente amministratore", .AutoSize = True}, 0, 0)
        Me.TABELLA.Controls.Add(Me.TX_ADMIN_USER, 1, 0)
        Me.TABELLA.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Password amministratore", .AutoSize = True}, 0, 1)
        Me.TABELLA.Controls.Add(Me.TX_ADMIN_PASSWORD, 1, 1)
        Me.TABELLA.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Dominio", .AutoSize = True}, 0, 2)
        Me.TABELLA.Controls.Add(Me.TX_DOMINIO, 1, 2)
        Me.TABELLA.Controls.Add(New System.Windows.Forms.Label() With {.Text = "IP", .AutoSize = True}, 0, 3)
        Me.TABELLA.Controls.Add(Me.TX_IP, 1, 3)
        Me.TABELLA.Controls.Add(Me.BTN_PWD_BACKUP, 0, 4)
        Me.TABELLA.Controls.Add(Me.BTN_PWD_CONFIGURAZIONE, 1, 4)
        Me.TABELLA.Controls.Add(Me.BTN_PWD_DESKTOP, 0, 5)
        Me.TABELLA.Controls.Add(Me.BTN_SALVA, 0, 6)
        Me.TABELLA.Controls.Add(Me.BTN_ANNULLA, 1, 6)
        Me.TABELLA.Controls.Add(Me.LB_ERRORE, 0, 7)
        Me.TABELLA.SetColumnSpan(Me.LB_ERRORE, 2)
        Me.TX_ADMIN_USER.Width = 200
        Me.TX_ADMIN_PASSWORD.Width = 200
        Me.TX_ADMIN_PASSWORD.UseSystemPasswordChar = True
        Me.TX_DOMINIO.Width = 200
        Me.TX_IP.Width = 200
        Me.BTN_PWD_BACKUP.AutoSize = True
        Me.BTN_PWD_BACKUP.Tag = "PWD_BACKUP"
        Me.BTN_PWD_BACKUP.Text = "Password backup"
        Me.BTN_PWD_CONFIGURAZIONE.AutoSize = True
        Me.BTN_PWD_CONFIGURAZIONE.Tag = "PWD_CONFIGURAZIONE"
        Me.BTN_PWD_CONFIGURAZIONE.Text = "Password configurazione"
        Me.BTN_PWD_DESKTOP.AutoSize = True
        Me.BTN_PWD_DESKTOP.Tag = "PWD_DESKTOP"
        Me.BTN_PWD_DESKTOP.Text = "Password desktop"
        Me.BTN_SALVA.Text = "Salva"
        Me.BTN_ANNULLA.Text = "Annulla"
        Me.LB_ERRORE.AutoSize = True
        Me.LB_ERRORE.ForeColor = System.Drawing.Color.Red
        Me.ClientSize = New System.Drawing.Size(400, 260)
        Me.Controls.Add(Me.TABELLA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Form_Impostazioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EasyBackup - Impostazioni"
        Me.TABELLA.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents TABELLA As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TX_ADMIN_USER As System.Windows.Forms.TextBox
    Friend WithEvents TX_ADMIN_PASSWORD As System.Windows.Forms.TextBox
    Friend WithEvents TX_DOMINIO As System.Windows.Forms.TextBox
    Friend WithEvents TX_IP As System.Windows.Forms.TextBox
    Friend WithEvents BTN_PWD_BACKUP As System.Windows.Forms.Button
    Friend WithEvents BTN_PWD_CONFIGURAZIONE As System.Windows.Forms.Button
    Friend WithEvents BTN_PWD_DESKTOP As System.Windows.Forms.Button
    Friend WithEvents BTN_SALVA As System.Windows.Forms.Button
    Friend WithEvents BTN_ANNULLA As System.Windows.Forms.Button
    Friend WithEvents LB_ERRORE As System.Windows.Forms.Label
End Class
