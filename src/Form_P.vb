''' <summary>
''' Collects a backup password and exposes it through the public password field, which the caller
''' reads after the form closes. IMP must be assigned before the form is shown, because Load reads
''' it. Load then colours the form and sets the warning label from IMP's values. OK and the Enter
''' key store the typed text, the cancel button stores an empty string, and both close the form.
''' </summary>
Public Class Form_P
    Public IMP As EasybackupDll.UTENTE
    Public password As String
    Private Sub BTN_OK_Click(sender As System.Object, e As System.EventArgs) Handles BTN_OK.Click
        Try
            password = TextBox1.Text
        Catch ex As Exception
            Exit Sub
        Finally
            ' Runs even after Exit Sub in the Catch, so the form closes whether or not reading the
            ' text succeeded.
            Me.Close()
        End Try
    End Sub

    Private Sub BTN_ANNULLA_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Try
            ' The caller receives the same empty string here as from an empty entry confirmed with
            ' OK.
            password = ""
        Catch ex As Exception
            Exit Sub
        Finally
            Me.Close()
        End Try
    End Sub

    Private Sub Form_P_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Both sides are lowercased, so a default password differing only in letter case still
            ' triggers the change-password warning.
            If IMP.PWD_BACKUP.ToLower = IMP._PWD_BACKUP.ToLower Then
                Me.Label1.Text = "     Inserisci la password di backup consultabile / removibile di default        "
                Me.LB_TENTATIVI.Text = "Attenzione! Cambiare password"
                Me.BackColor = Color.Yellow
                Me.LB_TENTATIVI.ForeColor = Color.Red
            Else
                Me.Label1.Text = "     Inserisci la password di backup consultabile / removibile       "
                ' Values 0, 1 and 2 escalate from green to red; for example, 1 shows orange with
                ' two attempts left. Any other value, including 3 or more, shows the violet "wrong
                ' password" state.
                Select Case IMP.TENTATIVI
                    Case 0
                        Me.BackColor = Color.ForestGreen
                        Me.LB_TENTATIVI.Text = ""
                    Case 1
                        Me.BackColor = Color.Orange
                        Me.LB_TENTATIVI.ForeColor = Color.Orange
                        Me.LB_TENTATIVI.Text = "Attenzione! hai ancora 2 tentativi"
                    Case 2
                        Me.BackColor = Color.Red
                        Me.LB_TENTATIVI.ForeColor = Color.Red
                        Me.LB_TENTATIVI.Text = "Attenzione! ultimo tentativo"
                    Case Else
                        Me.BackColor = Color.Violet
                        Me.LB_TENTATIVI.ForeColor = Color.Red
                        Me.LB_TENTATIVI.Text = "Password errata"
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Passing Nothing is harmless because the OK handler never reads sender or e.
                BTN_OK_Click(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
