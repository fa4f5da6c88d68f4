''' <summary>
''' Shows the caller-supplied TESTO as its prompt on load and copies the typed text into PASSWORD
''' when OK is clicked; set TESTO before showing.
''' </summary>
Public Class Form_P2
    Public TESTO As String = ""
    Public PASSWORD As String = ""
    Private Sub Form_P2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Label1.Text = TESTO
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BTN_OK_Click(sender As System.Object, e As System.EventArgs) Handles BTN_OK.Click
        Try
            PASSWORD = Me.TextBox1.Text
        Catch ex As Exception

        End Try
    End Sub
End Class
