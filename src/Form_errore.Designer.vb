<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_errore
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.LB_MESSAGGIO = New System.Windows.Forms.Label()
        Me.BTN_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.LB_MESSAGGIO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LB_MESSAGGIO.Name = "LB_MESSAGGIO"
        Me.LB_MESSAGGIO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BTN_OK.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.Text = "OK"
        Me.AcceptButton = Me.BTN_OK
        Me.ClientSize = New System.Drawing.Size(380, 130)
        Me.Controls.Add(Me.LB_MESSAGGIO)
        Me.Controls.Add(Me.BTN_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Form_errore"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EasyBackup - Errore"
        Me.TopMost = True
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents LB_MESSAGGIO As System.Windows.Forms.Label
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
End Class
