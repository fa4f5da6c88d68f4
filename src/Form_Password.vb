''' <summary>
''' Dopo la conferma rimette la password di backup a quella predefinita e azzera i tentativi.
''' </summary>
Public Class Form_Password
    Private Sub BTN_SI_Click(sender As Object, e As EventArgs) Handles BTN_SI.Click
        Try
            Dim ENCRYPT As New EasybackupDll
            ENCRYPT.Impostazioni.PWD_BACKUP = ENCRYPT.Impostazioni._PWD_BACKUP
            ENCRYPT.Impostazioni.TENTATIVI = 0
            ENCRYPT.Impostazioni.SAVE()
            Me.Close()
        Catch ex As Exception
            LB_MESSAGGIO.Text = ex.Message
        End Try
    End Sub
    Private Sub BTN_NO_Click(sender As Object, e As EventArgs) Handles BTN_NO.Click
        Me.Close()
    End Sub
End Class
