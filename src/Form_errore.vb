''' <summary>
''' Mostra un messaggio di errore con il solo pulsante OK.
''' </summary>
Public Class Form_errore
    Public MESSAGGIO As String = "Operazione non consentita"
    Private Sub Form_errore_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LB_MESSAGGIO.Text = MESSAGGIO
    End Sub
    Private Sub BTN_OK_Click(sender As Object, e As EventArgs) Handles BTN_OK.Click
        Me.Close()
    End Sub
End Class
