''' <summary>
''' Modifica le impostazioni che nessun'altra finestra modifica e apre form_nuova per cambiare
''' le password.
''' </summary>
Public Class Form_Impostazioni
    ''' <summary>
    ''' Created in Load. Impostazioni is shared, so edits here change the same object every other
    ''' window uses.
    ''' </summary>
    Private ENCRYPT As EasybackupDll

    Private Sub Form_Impostazioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Constructing loads the settings file on first use only. Later forms reuse the object
            ' already in memory.
            ENCRYPT = New EasybackupDll
            With ENCRYPT.Impostazioni
                TX_ADMIN_USER.Text = .ADMIN_USER
                TX_ADMIN_PASSWORD.Text = .ADMIN_PASSWORD
                TX_DOMINIO.Text = .DOMINIO
                TX_IP.Text = .IP
            End With
        Catch ex As Exception
            LB_ERRORE.Text = ex.Message
        End Try
    End Sub

    Private Sub BTN_SALVA_Click(sender As Object, e As EventArgs) Handles BTN_SALVA.Click
        Try
            With ENCRYPT.Impostazioni
                ' User, domain and IP are trimmed, while the password is stored exactly as typed.
                ' SAVE then rewrites the whole settings file.
                .ADMIN_USER = TX_ADMIN_USER.Text.Trim
                .ADMIN_PASSWORD = TX_ADMIN_PASSWORD.Text
                .DOMINIO = TX_DOMINIO.Text.Trim
                .IP = TX_IP.Text.Trim
                .SAVE()
            End With
            Me.Close()
        Catch ex As Exception
            LB_ERRORE.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves three buttons. The clicked button's Tag becomes form_nuova's tipo,
    ''' choosing which password it changes.
    ''' </summary>
    Private Sub BTN_PASSWORD_Click(sender As Object, e As EventArgs) Handles BTN_PWD_BACKUP.Click, BTN_PWD_CONFIGURAZIONE.Click, BTN_PWD_DESKTOP.Click
        Try
            Dim form As New form_nuova
            form.tipo = CType(sender, Button).Tag
            form.ShowDialog()
        Catch ex As Exception
            LB_ERRORE.Text = ex.Message
        End Try
    End Sub

    Private Sub BTN_ANNULLA_Click(sender As Object, e As EventArgs) Handles BTN_ANNULLA.Click
        Me.Close()
    End Sub
End Class
