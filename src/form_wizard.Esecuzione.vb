' Lets the user pick drives for a configuration volume, an optional backup volume and an optional
' removable volume. It turns those choices into wizardclass steps and encrypts or formats each one
' on a BackgroundWorker. The panels' EnabledChanged handlers cascade: the configuration panel
' drives the backup panel, and the removable checkbox and panel keep each other in step.
' BTN_ESEGUI_Click fills the shared WIZARD list in a fixed order and starts BGW_CRYPTA, whose
' DoWork walks that list and reaches the UI only through ReportProgress codes. When the worker
' finishes, AGGIORNA_INI writes the drive sections, then the drives are dismounted and the panels
' re-enabled.
Partial Public Class form_wizard
    Inherits System.Windows.Forms.Form

    Public Sub MESSAGGIO(TESTO As String)
        Try
            ' The dialog is modal, so the run button and panels are disabled only after the user
            ' dismisses it.
            Dim FORM_MESSAGGIO As New Form_errore
            FORM_MESSAGGIO.MESSAGGIO = TESTO
            FORM_MESSAGGIO.ShowDialog()
            FORM_MESSAGGIO.Close()

            ' Disabling the two panels below raises their EnabledChanged handlers. Those handlers
            ' also disable the sub-panels, the backup panel and CH_REMOVIBILE, so after a message
            ' the wizard is fully locked.
            Me.BTN_ESEGUI.Enabled = False
            Me.P_CONFIGURAZIONE_UNITA.Enabled = False
            Me.P_REMOVIBILE.Enabled = False

        Catch EX As Exception
            LOG(EX)
        End Try
    End Sub
    ''' <summary>
    ''' LOG is the sink for every other Catch in the form, so its own failures are swallowed rather
    ''' than rethrown. Otherwise an error while logging would escape the handler that called it.
    ''' </summary>
    Public Sub LOG(errore As Exception)
        Try
            ' Only the latest message stays on screen, because the label is overwritten rather
            ' than appended to. SCRIVI receives the whole exception.
            Me.LB_ERRORI.Text = errore.Message
            SCRIVI(errore)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' This overload takes text instead of an exception. BGW_CRYPTA_ProgressChanged uses it for
    ''' code -2 messages sent by the worker, which arrive as UserState strings.
    ''' </summary>
    Public Sub LOG(errore As String)
        Try
            Me.LB_ERRORI.Text = errore
            SCRIVI(errore)
        Catch ex As Exception

        End Try
    End Sub

    'PANNELLI
    Private Sub CH_REMOVIBILE_CheckedChanged(sender As Object, e As EventArgs) Handles CH_REMOVIBILE.CheckedChanged
        Try
            ' This handler and P_REMOVIBILE_EnabledChanged feed each other. The loop stops after
            ' one round because each side only assigns the value the other already has, and
            ' CheckedChanged and EnabledChanged fire only on a real change.
            Me.P_REMOVIBILE.Enabled = CH_REMOVIBILE.Checked
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    Private Sub P_REMOVIBILE_EnabledChanged(sender As Object, e As EventArgs) Handles P_REMOVIBILE.EnabledChanged
        Try
            ' Enabling the removable panel also enables BTN_ESEGUI, but disabling it leaves the
            ' button alone. The button's state then depends on the configuration panel handler.
            If Me.P_REMOVIBILE.Enabled = True Then
                Me.P_REMOVIBILE_UNITA.Enabled = True
                Me.P_REMOVIBILE_OPZIONI.Enabled = True
                Me.BTN_ESEGUI.Enabled = True
                Me.CH_REMOVIBILE.Checked = True
            Else
                Me.P_REMOVIBILE_UNITA.Enabled = False
                Me.P_REMOVIBILE_OPZIONI.Enabled = False
                ' Unchecking here is what keeps CH_REMOVIBILE false when MESSAGGIO disables the
                ' panel. BTN_ESEGUI_Click reads the checkbox, not the panel, to decide on the
                ' removable step.
                Me.CH_REMOVIBILE.Checked = False
            End If
        Catch EX As Exception
            LOG(EX)
        End Try
    End Sub

    Private Sub P_CONFIGURAZIONE_UNITA_EnabledChanged(sender As Object, e As EventArgs) Handles P_CONFIGURAZIONE_UNITA.EnabledChanged
        Try
            If Me.P_CONFIGURAZIONE_UNITA.Enabled = True Then
                ' Each time the configuration panel is enabled, the manual radio button is forced
                ' back on. A previous choice of mode is therefore not kept.
                Me.RB_CONFIGURAZIONE_MANUALE.Checked = True
                Me.P_CONFIGURAZIONE_SORGENTE.Enabled = True
                Me.P_CONFIGURAZIONE_DESTINO.Enabled = True
                Me.P_CONFIGURAZIONE_OPZIONI.Enabled = True
                Me.BTN_ESEGUI.Enabled = True
            Else
                Me.P_CONFIGURAZIONE_SORGENTE.Enabled = False
                Me.P_CONFIGURAZIONE_DESTINO.Enabled = False
                Me.P_CONFIGURAZIONE_OPZIONI.Enabled = False
                Me.BTN_ESEGUI.Enabled = False
            End If
            ' The backup panel always follows the configuration panel, so the backup step can be
            ' set up only when a configuration drive can be. Assigning here raises
            ' P_BACKUP_UNITA_EnabledChanged.
            Me.P_BACKUP_UNITA.Enabled = Me.P_CONFIGURAZIONE_UNITA.Enabled
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    Private Sub P_BACKUP_UNITA_EnabledChanged(sender As Object, e As EventArgs) Handles P_BACKUP_UNITA.EnabledChanged
        Try
            If Me.P_BACKUP_UNITA.Enabled = True Then
                ' Both branches check the encrypt and password boxes. Whatever the user set
                ' earlier is reset to True whenever the backup panel is toggled.
                Me.CH_BACKUP_CRIPTA.Checked = True
                Me.CH_BACKUP_PASSWORD.Checked = True
                Me.P_BACKUP_SORGENTE.Enabled = True
                Me.P_BACKUP_SORGENTE.Enabled = True
                Me.P_BACKUP_DESTINO.Enabled = True
                Me.P_BACKUP_OPZIONI.Enabled = True
                ' Only the enabling branch touches BTN_ESEGUI. When the panel is disabled,
                ' P_CONFIGURAZIONE_UNITA_EnabledChanged has already turned the button off.
                Me.BTN_ESEGUI.Enabled = True
            Else
                Me.CH_BACKUP_CRIPTA.Checked = True
                Me.CH_BACKUP_PASSWORD.Checked = True
                Me.P_BACKUP_SORGENTE.Enabled = False
                Me.P_BACKUP_SORGENTE.Enabled = False
                Me.P_BACKUP_DESTINO.Enabled = False
                Me.P_BACKUP_OPZIONI.Enabled = False
            End If
        Catch EX As Exception
            LOG(EX)
        End Try
    End Sub


    'DESCRIZIONI
    Private Sub CB_UNITA_CONFIGURAZIONE_TEXT_Changed() Handles CB_UNITA_CONFIGURAZIONE.TextChanged
        Try
            Dim UNITA As String = Me.CB_UNITA_CONFIGURAZIONE.Text
            ' An empty combo would make Substring throw, so the handler returns early and leaves
            ' the captions unchanged.
            If UNITA = "" Then Exit Sub
            ' Only the first character is kept, upper-cased. For a combo text such as "d (local
            ' disk)", UNITA is "D" and the captions become "D:\WINDAT\" and "D:\".
            UNITA = UNITA.Substring(0, 1).ToUpper
            Me.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE.Text = UNITA & ":\WINDAT\"
            Me.GB_WINDAT_CONFIGURAZIONE_PIXEL.Text = UNITA & ":\"
            Me.GB_WINDENT_BACKUP_SORGENTE.Text = UNITA & ":\WINDAT\"
            Me.GB_WINDENT_BACKUP_PIXEL.Text = UNITA & ":\"
            ' A backup letter is proposed only when the backup panel is on and the letter right
            ' after UNITA is a key in DataSet1.Tables(1). For "D" that means a row keyed "e"; if
            ' it exists the backup combo is set to "E".
            If Me.P_BACKUP_UNITA.Enabled AndAlso PROSSIMA_LETTERA(UNITA, Me.DataSet1.Tables(1)) Then
                Dim BACKUP As String = NEXT_LETTER(UNITA)
                ' Setting CB_UNITA_BACKUP.Text raises CB_UNITA_BACKUP_TEXT_Changed, which
                ' refreshes the backup captions. An empty NEXT_LETTER result falls back to
                ' LOAD_DEFAULT.
                If BACKUP <> "" Then Me.CB_UNITA_BACKUP.Text = BACKUP Else LOAD_DEFAULT()
            End If

        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    Private Sub CB_UNITA_BACKUP_TEXT_Changed() Handles CB_UNITA_BACKUP.TextChanged
        Try
            ' With only Case Else, every text takes the same branch. The full combo text is used,
            ' not its first character, so "E" gives "E:\WINDAT\" and "E:\".
            Select Case Me.CB_UNITA_BACKUP.Text
                Case Else
                    Me.GB_WINDAT_BACKUP_DESTINAZIONE.Text = Me.CB_UNITA_BACKUP.Text & ":\WINDAT\"
                    Me.GB_WINDAT_BACKUP_PIXEL.Text = Me.CB_UNITA_BACKUP.Text & ":\"
            End Select
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub

    'CONTROLLO SORGENTE
    Private Sub CH_USER_CheckedChanged(sender As Object, e As EventArgs) Handles CH_CONFIGURAZIONE_SORGENTE_USER.CheckedChanged
        Try
            ' The three labels for USER are shown or hidden together: the configuration
            ' destination, the backup source and the backup destination. This mirrors whether the
            ' USER folder is part of the copy.
            If Me.CH_CONFIGURAZIONE_SORGENTE_USER.Checked Then
                Me.LB_CONFIGURAZIONE_DESTINO_USER.Visible = True
                Me.LB_BACKUP_SORGENTE_USER.Visible = True
                Me.LB_BACKUP_DESTINO_USER.Visible = True
            Else
                Me.LB_CONFIGURAZIONE_DESTINO_USER.Visible = False
                Me.LB_BACKUP_SORGENTE_USER.Visible = False
                Me.LB_BACKUP_DESTINO_USER.Visible = False
            End If
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    Private Sub CH_DATI_CheckedChanged(sender As Object, e As EventArgs) Handles CH_CONFIGURAZIONE_SORGENTE_DATI.CheckedChanged
        Try
            ' The same mirroring for DATI, across the same three label positions.
            If Me.CH_CONFIGURAZIONE_SORGENTE_DATI.Checked Then
                Me.LB_CONFIGURAZIONE_DESTINO_DATI.Visible = True
                Me.LB_BACKUP_SORGENTE_DATI.Visible = True
                Me.LB_BACKUP_DESTINO_DATI.Visible = True
            Else
                Me.LB_CONFIGURAZIONE_DESTINO_DATI.Visible = False
                Me.LB_BACKUP_SORGENTE_DATI.Visible = False
                Me.LB_BACKUP_DESTINO_DATI.Visible = False
            End If
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    Private Sub CH_PIXEL_CheckedChanged(sender As Object, e As EventArgs) Handles CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.CheckedChanged
        Try
            ' The same mirroring for PIXIMAGE, across the same three label positions.
            If Me.CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.Checked Then
                Me.LB_CONFIGURAZIONE_DESTINO_PIXIMAGE.Visible = True
                Me.LB_BACKUP_SORGENTE_PIXIMAGE.Visible = True
                Me.LB_BACKUP_DESTINO_PIXIMAGE.Visible = True
            Else
                Me.LB_CONFIGURAZIONE_DESTINO_PIXIMAGE.Visible = False
                Me.LB_BACKUP_SORGENTE_PIXIMAGE.Visible = False
                Me.LB_BACKUP_DESTINO_PIXIMAGE.Visible = False
            End If
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub

    'ESECUTIVO
    Private Sub BTN_ESCI_Click(sender As Object, e As EventArgs) Handles BTN_ESCI.Click
        Me.Close()
    End Sub
    Private Sub BTN_ESEGUI_Click(sender As Object, e As EventArgs) Handles BTN_ESEGUI.Click

        Try
            Me.LB_ERRORI.Text = ""
            ' WIZARD is replaced on each click, not cleared. BGW_CRYPTA_DoWork reads this list,
            ' and it is rebuilt only here, before the worker starts.
            WIZARD = New List(Of wizardclass)
            Dim C As New wizardclass
            Dim B As New wizardclass
            Dim R As New wizardclass

            ' The configuration step comes first, and the backup step is tried only when it
            ' passes. W_BACKUP needs C.Unita as the source letter for every backup path.
            If Me.P_CONFIGURAZIONE_UNITA.Enabled Then
                C = W_CONFIGURAZIONE()
                If C.Check Then
                    WIZARD.Add(C)
                    B = W_BACKUP(C.Unita)
                    If B.Check Then
                        WIZARD.Add(B)
                    Else
                        Me.LB_ERRORI.Text &= B.Errore & vbCrLf
                        ' The two-second pause runs on the UI thread, so the form does not respond
                        ' while the error text is shown.
                        System.Threading.Thread.Sleep(2000)
                    End If
                Else
                    Me.LB_ERRORI.Text &= C.Errore & vbCrLf
                    System.Threading.Thread.Sleep(2000)
                End If
            End If

            ' The removable step is decided by the checkbox, independent of the configuration
            ' result. For example, a failed configuration with a valid removable drive still runs
            ' one step.
            If CH_REMOVIBILE.Checked Then
                R = W_REMOVIBILE()
                If R.Check Then
                    WIZARD.Add(R)
                Else
                    Me.LB_ERRORI.Text &= R.Errore & vbCrLf
                    System.Threading.Thread.Sleep(2000)
                End If
            End If

            ' Nothing further runs unless at least one step passed validation. Otherwise only the
            ' error lines are left in LB_ERRORI.
            If WIZARD.Count > 0 Then
                If Me.CH_EASYBROADCAST.Checked Then CREA_SHORTCUT()
                If Me.CH_AVVIO.Checked Then RUN_STARTUP()
                NUOVO_HD()
                PANNELLI(False)
                ' IsBusy guards against a second RunWorkerAsync, which would throw while the
                ' worker runs. The button is disabled before the start, so a second click cannot
                ' queue another run.
                If BGW_CRYPTA.IsBusy = False Then
                    Me.BTN_ESEGUI.Enabled = False
                    BGW_CRYPTA.RunWorkerAsync()
                End If

            End If


        Catch ex As Exception
            LOG(ex)
        End Try


    End Sub
    'SALVATAGGIO DATI 
    Public Function W_CONFIGURAZIONE() As wizardclass
        ' Check is set to False only when an exception occurs. Any other outcome comes from the
        ' wizardclass instance after SALVA_CONFIGURAZIONE.
        Dim CLS As New wizardclass
        Try
            CLS.Tipo = "C"
            ' An empty combo makes Substring(0, 1) throw. The Catch then turns that into Check =
            ' False, with the exception message in Errore.
            CLS.Unita = Me.CB_UNITA_CONFIGURAZIONE.Text.Trim.Substring(0, 1).ToLower
            CLS.Bonifica = Me.CB_BONIFICA_CONFIGURAZIONE.Text.Trim.ToLower

            CLS.Sorgente_Path = Quaderno._WINDENT
            ' Each source is set only when its checkbox is ticked. Unticked sources keep whatever
            ' default wizardclass gives them.
            If Me.CH_CONFIGURAZIONE_SORGENTE_USER.Checked Then CLS.Sorgente_User = Quaderno.USER
            If Me.CH_CONFIGURAZIONE_SORGENTE_DATI.Checked Then CLS.Sorgente_Dati = Quaderno.DATI
            If Me.CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.Checked Then CLS.Sorgente_Pixel = Quaderno.PIXIMAGE
            CLS.Destino_Path = Quaderno.WINDAT

            ' Destination paths are the lower-case letter, a colon, Quaderno.WINDAT, and then
            ' DATI\ or USER\. PIXIMAGE always sits at the drive root.
            CLS.Destino_Dati = CLS.Unita & ":" & CLS.Destino_Path & "DATI\"
            CLS.Destino_User = CLS.Unita & ":" & CLS.Destino_Path & "USER\"
            CLS.Destino_Pixel = CLS.Unita & ":\PIXIMAGE\"
            ' A configuration drive is always encrypted. Only the backup step reads the encrypt
            ' checkbox.
            CLS.Cripta = True
            CLS.Manuale = Me.RB_CONFIGURAZIONE_MANUALE.Checked


            CLS.SALVA_CONFIGURAZIONE()

        Catch ex As Exception
            LOG(ex)
            CLS.Errore = ex.Message
            CLS.Check = False
        End Try

        Return CLS
    End Function
    ''' <summary>
    ''' U is the configuration drive letter. The sources are built on U and the destinations on the
    ''' backup drive, so the backup copies from one drive to the other.
    ''' </summary>
    Public Function W_BACKUP(U As String) As wizardclass
        Dim CLS As New wizardclass
        Try
            CLS.Tipo = "B"
            CLS.Unita = Me.CB_UNITA_BACKUP.Text.Trim.Substring(0, 1).ToLower
            CLS.Bonifica = Me.CB_BONIFICA_BACKUP.Text.Trim.ToLower

            CLS.Sorgente_Path = Quaderno.WINDAT
            ' The source paths have the same shape as the destination paths W_CONFIGURAZIONE built
            ' for the same letter.
            CLS.Sorgente_User = U & ":" & CLS.Sorgente_Path & "USER\"
            CLS.Sorgente_Dati = U & ":" & CLS.Sorgente_Path & "DATI\"
            CLS.Sorgente_Pixel = U & ":\PIXIMAGE\"

            CLS.Destino_Path = Quaderno.WINDAT
            CLS.Destino_Dati = CLS.Unita & ":" & CLS.Destino_Path & "DATI\"
            CLS.Destino_User = CLS.Unita & ":" & CLS.Destino_Path & "USER\"
            CLS.Destino_Pixel = CLS.Unita & ":\PIXIMAGE\"
            ' Cripta here chooses the branch in BGW_CRYPTA_DoWork: encrypt with Partizione_Lavoro,
            ' or just format and label.
            CLS.Cripta = CH_BACKUP_CRIPTA.Checked
            CLS.Password = CH_BACKUP_PASSWORD.Checked
            CLS.SALVA_BACKUP()
        Catch ex As Exception
            LOG(ex)
            CLS.Errore = ex.Message
            CLS.Check = False
        End Try

        Return CLS
    End Function
    Public Function W_REMOVIBILE() As wizardclass
        Dim CLS As New wizardclass
        ' Check starts True and is cleared by a failed test or an exception. When both tests fail,
        ' the bonifica message is the one kept, because it is assigned last.
        CLS.Check = True
        Try
            CLS.Tipo = "R"
            ' An empty combo throws inside Substring before the test below runs. That error
            ' reaches the Catch, and its message becomes Errore.
            CLS.Unita = Me.CB_UNITA_REMOVIBILE.Text.Trim.Substring(0, 1).ToLower
            CLS.Bonifica = Me.CB_BONIFICA_REMOVIBILE.Text.Trim.ToLower
            If CLS.Unita = "" Then
                CLS.Errore = "Seleziona unità"
                CLS.Check = False
            End If
            If CLS.Bonifica = "" Then
                CLS.Errore = "Seleziona livello di bonifica"
                CLS.Check = False
            End If


        Catch ex As Exception
            LOG(ex)
            CLS.Errore = ex.Message
            CLS.Check = False
        End Try

        Return CLS
    End Function

    ''' <summary>
    ''' Runs on the worker thread. It signals the UI only through ReportProgress: -1 is a status
    ''' text that resets the bar, -2 is an error to log, and 0 to 100 is a percentage.
    ''' </summary>
    Private Sub BGW_CRYPTA_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BGW_CRYPTA.DoWork
        Try
            BGW_CRYPTA.ReportProgress(-1, "Inizio cripazione")
            Dim STEP_COMPLETATI As Integer = 0
            Dim TOTALE_PASSI As Integer = WIZARD.Count
            For I As Integer = 0 To TOTALE_PASSI - 1
                ' The inner Try keeps one failed step from stopping the rest. The exception is
                ' reported as -2 and the loop goes on with the next step.
                Try
                    ' The step counter is 1-based for display. For three steps, the second one
                    ' shows "Step 2 di 3".
                    STEP_COMPLETATI = I + 1
                    Dim DATA As wizardclass = WIZARD(I)
                    BGW_CRYPTA.ReportProgress(-1, "Step " & STEP_COMPLETATI.ToString & " di " & TOTALE_PASSI.ToString)
                    Select Case DATA.Tipo.ToLower
                        Case "c"  'CONFIGURAZIONE UNITA
                            ' Each encrypted drive follows the same order: start encryption, wait
                            ' for it to finish, relabel, record the letter, then dismount. A drive
                            ' whose encryption fails is left as it is and the next step runs.
                            Partizione_Configurazione.Crypta(DATA.Unita, DATA.Bonifica)
                            If Not AVANZAMENTO(DATA.Unita) Then Continue For
                            CHANGE_LABEL(DATA.Unita, "Unità di Configurazione")
                            Partizione_Configurazione.Unita = DATA.Unita
                            Partizione_Configurazione.Smonta(False)
                        Case "b" 'BACKUP UNITA
                            If DATA.Cripta Then 'BACKUP CRIPTATO PER I LAVORI
                                Partizione_Lavoro.Crypta(DATA.Unita, DATA.Bonifica)
                                If Not AVANZAMENTO(DATA.Unita) Then Continue For
                                CHANGE_LABEL(DATA.Unita, "Unità di Backup consultabile")
                                Partizione_Lavoro.Unita = DATA.Unita
                                Partizione_Lavoro.Smonta(False)
                            Else 'SEMPLICE FORMATTAZIONE
                                ' The plain-format branch does not wait on AVANZAMENTO. Success
                                ' depends only on the label change, which also stores and saves
                                ' the letter as the backup drive.
                                ENCRYPT.Formatta_unita(DATA.Unita)
                                If EasybackupDll.CHANGE_LABEL(DATA.Unita, "EASYBACKUP") Then
                                    BGW_CRYPTA.ReportProgress(100)
                                    Impostazioni.UNITA_BACKUP = DATA.Unita
                                    Impostazioni.SAVE()
                                Else
                                    BGW_CRYPTA.ReportProgress(-2, "Errore generazione unità di backup consultabile")
                                End If

                            End If
                        Case "r" 'UNITA REMOVIBILE
                            Partizione_Portable.Crypta(DATA.Unita, DATA.Bonifica)
                            If Not AVANZAMENTO(DATA.Unita) Then Continue For
                            CHANGE_LABEL(DATA.Unita, "Unità di Removibile")
                            Partizione_Portable.Unita = DATA.Unita
                            ' An empty file named PATH_BAT is created at the drive root if it does
                            ' not exist. Dispose closes the stream File.Create returns at once, so
                            ' no handle stays open before Smonta.
                            Dim FILE_BAT As String = DATA.Unita & ":\" & PATH_BAT
                            If System.IO.File.Exists(FILE_BAT) = False Then System.IO.File.Create(FILE_BAT).Dispose()
                            Partizione_Portable.Smonta(False)

                    End Select
                    BGW_CRYPTA.ReportProgress(100, "Step " & STEP_COMPLETATI.ToString & " completato")
                    ' SLEEP_CRY pauses between steps as well as between polls in AVANZAMENTO.
                    System.Threading.Thread.Sleep(SLEEP_CRY)
                Catch ex As Exception
                    BGW_CRYPTA.ReportProgress(-2, ex.Message)
                End Try
            Next

            ' Settings are saved once more after all steps, whatever each step's outcome.
            Impostazioni.SAVE()
            BGW_CRYPTA.ReportProgress(100, "Configurazione unita in corso...")


        Catch ex As Exception
            BGW_CRYPTA.ReportProgress(-2, ex.Message)
        End Try
    End Sub

    Private Sub BGW_CRYPTA_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BGW_CRYPTA.ProgressChanged
        Try
            ' This handler runs on the UI thread, so it is the place where worker messages reach
            ' the controls.
            Select Case e.ProgressPercentage

                Case -2
                    If e.UserState IsNot Nothing Then LOG(e.UserState.ToString)

                Case -1
                    If e.UserState IsNot Nothing Then Me.LB_ERRORI.Text = e.UserState.ToString
                    ' A -1 report resets the bar to 0 and clears the percentage. This suits the
                    ' status messages sent before each step and on encryption errors.
                    Me.BAR.Value = 0
                    Me.LB_PERCENTUALE.Text = ""
                Case Else

                    If e.UserState IsNot Nothing Then Me.LB_ERRORI.Text = e.UserState.ToString
                    ' A percentage outside the bar's range throws here. The Catch logs it and
                    ' clears the percentage label. For a report of 45, the bar shows 45 and the
                    ' label "45 %".
                    Me.BAR.Value = e.ProgressPercentage
                    Me.LB_PERCENTUALE.Text = e.ProgressPercentage.ToString & " %"


            End Select

        Catch ex As Exception
            LOG(ex)
            Me.LB_PERCENTUALE.Text = ""
        End Try
    End Sub

    Private Sub BGW_CRYPTA_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGW_CRYPTA.RunWorkerCompleted
        Try
            ' AGGIORNA_INI runs here on the UI thread because it writes to LB_ERRORI. On failure,
            ' the text it left in EasyUSB.Errore is shown.
            If AGGIORNA_INI() Then
                Me.LB_ERRORI.Text = "Criptazione completata"
            Else
                Me.LB_ERRORI.Text = "Errore Aggiornamento Unità: " & EasyUSB.Errore
            End If
            Me.LB_PERCENTUALE.Text = ""
            ' Drives are dismounted and the panels restored even when the file update failed, so
            ' the form can be used again after every run.
            Smonta_All()
            PANNELLI(True)
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Called from the worker thread. It polls Info every SLEEP_CRY ms and has no timeout. The loop
    ''' ends only when Status is False or Encrypt reaches 100; only the latter returns True.
    ''' </summary>
    Public Function AVANZAMENTO(u As String) As Boolean
        Try
            Do
                System.Threading.Thread.Sleep(SLEEP_CRY)
                Application.DoEvents()
                Dim INFO_PARTIZIONE As info = EasybackupDll.Info(u, Impostazioni.ADMIN_USER, Impostazioni.ADMIN_PASSWORD, Impostazioni.DOMINIO)
                ' Status False ends the wait with a -1 report, which puts the message in
                ' LB_ERRORI. The caller then skips relabelling and dismounting for that drive.
                If INFO_PARTIZIONE.Status = False Then
                    BGW_CRYPTA.ReportProgress(-1, "Contattare assistenza , errore criptazione : " & ErroreDLL)
                    Return False
                Else
                    If INFO_PARTIZIONE.Encrypt < 100 Then
                        ' The Encrypt value is passed through as the bar percentage. For example,
                        ' 37 shows as 37 % on the UI thread.
                        BGW_CRYPTA.ReportProgress(INFO_PARTIZIONE.Encrypt)
                    Else
                        BGW_CRYPTA.ReportProgress(100)
                        Application.DoEvents()
                        Return True
                    End If
                End If
            Loop
        Catch ex As Exception
            ' After an exception the function ends with no Return and yields False. The caller
            ' therefore treats it as a failed encryption.
            BGW_CRYPTA.ReportProgress(-2, ex.Message)
        End Try
    End Function

    'LETTERE UNITA
    Public Function PROSSIMA_LETTERA(LETTERA As String, PROSSIMA As String) As Boolean

        Try
            ' The list is filled on first use and shared by all three letter functions, so only
            ' the first call among them builds it.
            If alfabeto.Count < 1 Then
                alfabeto = New List(Of String)
                alfabeto.Add("a")
                alfabeto.Add("b")
                alfabeto.Add("c")
                alfabeto.Add("d")
                alfabeto.Add("e")
                alfabeto.Add("f")
                alfabeto.Add("g")
                alfabeto.Add("h")
                alfabeto.Add("i")
                alfabeto.Add("j")
                alfabeto.Add("k")
                alfabeto.Add("l")
                alfabeto.Add("m")
                alfabeto.Add("n")
                alfabeto.Add("o")
                alfabeto.Add("p")
                alfabeto.Add("q")
                alfabeto.Add("r")
                alfabeto.Add("s")
                alfabeto.Add("t")
                alfabeto.Add("u")
                alfabeto.Add("v")
                alfabeto.Add("w")
                alfabeto.Add("x")
                alfabeto.Add("y")
                alfabeto.Add("z")
            End If

            ' The letter is looked up in lower case, since the drive lists hold upper-case
            ' letters. A value not in the list gives -1, so the letter checked is then "a". "d" is
            ' followed by "e". "z" has no next letter and returns False.
            Dim INDEX As Integer = alfabeto.FindIndex(Function(z) z = LETTERA.ToLower)
            If INDEX < alfabeto.Count - 1 Then
                Dim NEXT_LETTERA As String = alfabeto(INDEX + 1)
                ' The next letter is compared with PROSSIMA in lower case. For example, "D" with
                ' "E" returns True, and "D" with "F" returns False.
                If NEXT_LETTERA = PROSSIMA.ToLower Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            LOG(ex)
            Return False
        End Try

    End Function
    Public Function NEXT_LETTER(LETTERA As String) As String
        Try
            If alfabeto.Count < 1 Then
                alfabeto = New List(Of String)
                alfabeto.Add("a")
                alfabeto.Add("b")
                alfabeto.Add("c")
                alfabeto.Add("d")
                alfabeto.Add("e")
                alfabeto.Add("f")
                alfabeto.Add("g")
                alfabeto.Add("h")
                alfabeto.Add("i")
                alfabeto.Add("j")
                alfabeto.Add("k")
                alfabeto.Add("l")
                alfabeto.Add("m")
                alfabeto.Add("n")
                alfabeto.Add("o")
                alfabeto.Add("p")
                alfabeto.Add("q")
                alfabeto.Add("r")
                alfabeto.Add("s")
                alfabeto.Add("t")
                alfabeto.Add("u")
                alfabeto.Add("v")
                alfabeto.Add("w")
                alfabeto.Add("x")
                alfabeto.Add("y")
                alfabeto.Add("z")
            End If

            ' "d" returns "E", and "z" returns "". A letter not in the list gives index -1, which
            ' returns "A".
            Dim INDEX As Integer = alfabeto.FindIndex(Function(z) z = LETTERA.ToLower)
            If INDEX < alfabeto.Count - 1 Then
                Dim NEXT_LETTERA As String = alfabeto(INDEX + 1)
                ' The result is upper case so it matches what the drive combos display.
                ' CB_UNITA_CONFIGURAZIONE_TEXT_Changed writes it straight into CB_UNITA_BACKUP.
                Return NEXT_LETTERA.ToUpper
            Else
                Return ""
            End If
        Catch ex As Exception
            LOG(ex)
            Return ""
        End Try

    End Function
    Public Function PROSSIMA_LETTERA(LETTERA As String, TABLE As DataTable) As Boolean

        Try
            If alfabeto.Count < 1 Then
                alfabeto = New List(Of String)
                alfabeto.Add("a")
                alfabeto.Add("b")
                alfabeto.Add("c")
                alfabeto.Add("d")
                alfabeto.Add("e")
                alfabeto.Add("f")
                alfabeto.Add("g")
                alfabeto.Add("h")
                alfabeto.Add("i")
                alfabeto.Add("j")
                alfabeto.Add("k")
                alfabeto.Add("l")
                alfabeto.Add("m")
                alfabeto.Add("n")
                alfabeto.Add("o")
                alfabeto.Add("p")
                alfabeto.Add("q")
                alfabeto.Add("r")
                alfabeto.Add("s")
                alfabeto.Add("t")
                alfabeto.Add("u")
                alfabeto.Add("v")
                alfabeto.Add("w")
                alfabeto.Add("x")
                alfabeto.Add("y")
                alfabeto.Add("z")
            End If

            Dim INDEX As Integer = alfabeto.FindIndex(Function(z) z = LETTERA.ToLower)
            If INDEX < alfabeto.Count - 1 Then
                Dim NEXT_LETTERA As String = alfabeto(INDEX + 1)
                ' Rows.Contains searches the table's primary key and throws if the table has none.
                ' The Catch then logs the error and returns False, so no backup letter is
                ' proposed.
                If TABLE.Rows.Contains(NEXT_LETTERA) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            LOG(ex)
            Return False
        End Try

    End Function

    'AGGIORNAMENTO INI
    Public Function AGGIORNA_INI() As Boolean
        Try
            'IMPOSTA DELLA VARIABILE SORGENTE ALLA SORGENTE
            Dim reader As New Get_HardDrives()
            ' Lines are collected here and handed over in one call. A drive whose setting is
            ' empty, or that Get_HD cannot find, adds no section. With none found, EDIT_INI
            ' receives an empty list.
            Dim LISTA_FILE As New List(Of String)


            Me.LB_ERRORI.Text = "Aggiornamento configurazione unità in corso..."

            If Impostazioni.UNITA_CONFIGURAZIONE <> "" Then
                Dim HD_INFO As HardDrive = reader.Get_HD(Impostazioni.UNITA_CONFIGURAZIONE)
                If HD_INFO IsNot Nothing Then
                    LISTA_FILE.Add("; Backup configurazione")
                    ' Each drive role has its own fixed section: 12 for configuration, 13 for
                    ' backup and 14 for removable. Letter1 carries the DeviceID that Get_HD
                    ' reports.
                    LISTA_FILE.Add("[DriveLetters12]")
                    LISTA_FILE.Add("DriveType=FIXED")
                    LISTA_FILE.Add("DeviceType=TrueCrypt")
                    LISTA_FILE.Add("Letter1=" & HD_INFO.DeviceID)
                    LISTA_FILE.Add("PartitionNumber=" & HD_INFO.Partition)
                End If
            End If

            If Impostazioni.UNITA_BACKUP <> "" Then
                Dim HD_INFO As HardDrive = reader.Get_HD(Impostazioni.UNITA_BACKUP)
                If HD_INFO IsNot Nothing Then
                    LISTA_FILE.Add("; Backup consultabile")
                    LISTA_FILE.Add("[DriveLetters13]")
                    LISTA_FILE.Add("DriveType=FIXED")
                    LISTA_FILE.Add("DeviceType=TrueCrypt")
                    LISTA_FILE.Add("Letter1=" & HD_INFO.DeviceID)
                    LISTA_FILE.Add("PartitionNumber=" & HD_INFO.Partition)
                End If
            End If

            If Impostazioni.UNITA_REMOVIBILE <> "" Then
                Dim HD_INFO As HardDrive = reader.Get_HD(Impostazioni.UNITA_REMOVIBILE)
                If HD_INFO IsNot Nothing Then
                    LISTA_FILE.Add("; Backup removibile")
                    ' The removable section has no PartitionNumber line, unlike the other two
                    ' sections.
                    LISTA_FILE.Add("[DriveLetters14]")
                    LISTA_FILE.Add("DriveType=FIXED")
                    LISTA_FILE.Add("DeviceType=TrueCrypt")
                    LISTA_FILE.Add("Letter1=" & HD_INFO.DeviceID)
                End If
            End If

            Return EasyUSB.EDIT_INI(LISTA_FILE)
        Catch ex As Exception
            ' The error goes into EasyUSB.Errore rather than LOG, because
            ' BGW_CRYPTA_RunWorkerCompleted reads that field to build its failure message.
            EasyUSB.Errore = ex.Message
            Return False
        End Try
    End Function


End Class
