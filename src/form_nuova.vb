''' <summary>
''' Lets the user set a new backup, configuration or desktop password, chosen by the caller through
''' tipo. On Load, CHECK_INIZIALI creates the EasybackupDll instance and runs the admin and
''' CHECK_DDCON checks. The form closes if a check fails. On Shown, an unknown tipo closes the form.
''' BTN_CAMBIA (or Enter in the confirm box) validates the input, stores it in the matching
''' impostazioni field, resets TENTATIVI and saves.
''' </summary>
Public Class form_nuova
    ''' <summary>
    ''' Must be set before the form is shown; it is compared upper-cased, so "pwd_desktop" also
    ''' matches.
    ''' </summary>
    Public tipo As String = ""
    ''' <summary>
    ''' Created only in CHECK_INIZIALI during Load; BTN_CAMBIA_Click reads it afterwards.
    ''' </summary>
    Dim encrypt As EasybackupDll
    Private Sub form_nuova_shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            Select Case tipo.ToUpper
                Case "PWD_BACKUP"
                    LB_DESCRIZIONE.Text = "Cambia password backup consultabile"
                Case "PWD_CONFIGURAZIONE"
                    LB_DESCRIZIONE.Text = "Cambia password di configurazione"
                Case "PWD_DESKTOP"
                    LB_DESCRIZIONE.Text = "Cambia password desktop"
                Case Else
                    Me.Close()
            End Select
        Catch ex As Exception
            Me.Close()
        End Try
    End Sub
    Private Sub BTN_ANNULLA_Click(sender As Object, e As EventArgs) Handles BTN_ANNULLA.Click
        Me.Close()
    End Sub

    Private Sub BTN_CAMBIA_Click(sender As Object, e As EventArgs) Handles BTN_CAMBIA.Click
        Try
            Dim tx1 As String = TX_PASSWORD.Text.Trim
            Dim tx2 As String = TX_PASSWORD2.Text.Trim

            ' Both inputs are trimmed first, so a password of only spaces counts as empty.
            If tx1 = "" Then
                LB_ERRORE.Text = "Inserisci una password"
                TX_PASSWORD.Text = ""
                TX_PASSWORD2.Text = ""
                Exit Sub
            End If
            If tx1 <> tx2 Then
                LB_ERRORE.Text = "Conferma password errata"
                TX_PASSWORD.Text = ""
                TX_PASSWORD2.Text = ""
                Exit Sub
            End If
            ' Case values are the current stored passwords, so the new one is rejected if it
            ' equals either. For example, with PWD_BACKUP "abc", typing "abc" fails. PWD_DESKTOP
            ' is not compared here.
            Select Case tx1
                Case encrypt.impostazioni.PWD_BACKUP
                    LB_ERRORE.Text = "Password già utilizata"
                    TX_PASSWORD.Text = ""
                    TX_PASSWORD2.Text = ""
                    Exit Sub
                Case encrypt.impostazioni.PWD_CONFIGURAZIONE
                    LB_ERRORE.Text = "Password già utilizata"
                    TX_PASSWORD.Text = ""
                    TX_PASSWORD2.Text = ""
                    Exit Sub
            End Select
            ' Nothing is written to impostazioni unless gestione_password returns True.
            If encrypt.gestione_password = False Then
                LB_ERRORE.Text = "Password errata"
                TX_PASSWORD.Text = ""
                TX_PASSWORD2.Text = ""
                Exit Sub
            Else
                Select Case tipo.ToUpper

                    Case "PWD_BACKUP"
                        encrypt.Impostazioni.PWD_BACKUP = tx1
                    Case "PWD_CONFIGURAZIONE"
                        encrypt.Impostazioni.PWD_CONFIGURAZIONE = tx1
                    Case "PWD_DESKTOP"
                        encrypt.Impostazioni.PWD_DESKTOP = tx1
                End Select
                ' The counter is reset before save() so the zero is persisted together with the
                ' new password.
                encrypt.impostazioni.TENTATIVI = 0
                encrypt.impostazioni.save()
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
            LB_ERRORE.Text = ex.Message
            TX_PASSWORD.Text = ""
            TX_PASSWORD2.Text = ""
        End Try
    End Sub

    Private Sub form_nuova_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' A False result closes the form before Shown runs.
            If CHECK_INIZIALI() = False Then
                Me.Close()
            End If
        Catch ex As Exception
            LB_ERRORE.Text = ex.Message
        End Try
    End Sub

    Private Function CHECK_INIZIALI() As Boolean
        ' Starts True; only a failed check sets it to False.
        CHECK_INIZIALI = True
        Try
            encrypt = New EasybackupDll


            ' When CHECK_ADMIN fails, the function sets False but does not return, so the
            ' CHECK_DDCON check below still runs.
            If EasybackupDll.ISADMIN = False Then
                If EasybackupDll.CHECK_ADMIN(encrypt.impostazioni.ADMIN_USER, encrypt.impostazioni.ADMIN_PASSWORD, encrypt.impostazioni.DOMINIO) = False Then
                    EasybackupDll.MESSAGGIO_ERRORE("Avviare EasyBackup con credenziali amministrative")
                    Me.Close()
                    CHECK_INIZIALI = False
                End If
            End If
            If EasybackupDll.CHECK_DDCON(encrypt.impostazioni.ADMIN_USER, encrypt.impostazioni.ADMIN_PASSWORD, encrypt.Impostazioni.DOMINIO) = False Then
                EasybackupDll.MESSAGGIO_ERRORE("Contattare assistenza , driver non installati")
                Me.Close()
                Return False
            End If
        Catch ex As Exception
            EasybackupDll.MESSAGGIO_ERRORE(ex.Message)
            Me.Close()
            Return False
        End Try
    End Function


    Private Sub TX_PASSWORD2_KeyDown(sender As Object, e As KeyEventArgs) Handles TX_PASSWORD2.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Pressing Enter in the confirmation box runs the same handler as the button.
                BTN_CAMBIA_Click(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
