<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Password
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.LB_MESSAGGIO = New System.Windows.Forms.Label()
        Me.BTN_SI = New System.Windows.Forms.Button()
        Me.BTN_NO = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.LB_MESSAGGIO.Dock = System.Windows.Forms.DockStyle.Top
        Me.LB_MESSAGGIO.Height = 70
        Me.LB_MESSAGGIO.Text = "Ripristinare la password di backup predefinita?"
        Me.LB_MESSAGGIO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BTN_SI.Location = New System.Drawing.Point(90, 80)
        Me.BTN_SI.Text = "Sì"
        Me.BTN_NO.Location = New System.Drawing.Point(200, 80)
        Me.BTN_NO.Text = "No"
        Me.ClientSize = New System.Drawing.Size(370, 120)
        Me.Controls.Add(Me.LB_MESSAGGIO)
        Me.Controls.Add(Me.BTN_SI)
        Me.Controls.Add(Me.BTN_NO)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Form_Password"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EasyBackup - Reset password"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents LB_MESSAGGIO As System.Windows.Forms.Label
    Friend WithEvents BTN_SI As System.Windows.Forms.Button
    Friend WithEvents BTN_NO As System.Windows.Forms.Button
End Class
