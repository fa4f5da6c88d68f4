' Runs the setup wizard window for encrypted backup partitions: it checks prerequisites on load,
' finds which drives hold the configuration, backup and removable partitions, and fills the
' wizard's controls from saved settings or from defaults. REFRESH_WIZARD is the central path. It
' calls REFRESH_DRIVER, which unmounts everything, test-mounts each drive through the ENCRYPT
' object and rebuilds the three drive tables in DataSet1, then picks a LOAD_* routine based on the
' EASY_* flags that detection set. Device arrival and removal messages re-run that path once
' AVVIA_WIZARD has started it. Meanwhile BGW_FINESTRE keeps closing popup windows until the form
' closes.
Imports System.IO
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Partial Public Class form_wizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Background worker for encryption work; WndProc reads its IsBusy state to skip drive
    ''' refreshes while it runs.
    ''' </summary>
    Public WithEvents BGW_CRYPTA As System.ComponentModel.BackgroundWorker

#Region "EVENTI"


    ''' <summary>
    ''' The checks run in order: administrator rights, then the driver check, then Robocopy.exe in
    ''' the 32-bit system folder. Each failure shows a message and closes the form before
    ''' AVVIA_WIZARD runs. ENCRYPT is created only after the driver check passes.
    ''' </summary>
    Private Sub form_wizard_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            If EasybackupDll.ISADMIN Then
                If (Not EasybackupDll.CHECK_DDCON("", "", "")) Then
                    MESSAGGIO("Contattare assistenza , driver non installati")
                    Me.Close()
                    Return
                End If
                ENCRYPT = New EasybackupDll

                Dim WinDir As String

                WinDir = System.Environment.GetFolderPath(Environment.SpecialFolder.SystemX86)
                If Not File.Exists(WinDir & "\Robocopy.exe") Then

                    MESSAGGIO("Contattare assistenza , tool backup non trovato")
                    Me.Close()
                    Return

                End If

                AVVIA_WIZARD()

            Else

                MESSAGGIO("Contattare assistenza , il wizard deve essere eseguito con credenziali amministrative")
                Me.Close()

            End If

        Catch EX As Exception
            MESSAGGIO(EX.Message)
            Me.Close()

        End Try
    End Sub



    ''' <summary>
    ''' Unmounts every partition and saves settings before the window goes away, then asks the
    ''' popup-closing worker to stop its loop.
    ''' </summary>
    Private Sub form_wizard_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        Try
            ENCRYPT.Smonta_All()
            ENCRYPT.Impostazioni.SAVE()
            BGW_FINESTRE.CancelAsync()

        Catch ex As Exception
            LOG(ex)

        End Try
    End Sub


    Private Sub form_wizard_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
        Catch ex As Exception
            LOG(ex)

        End Try
    End Sub

#End Region

#Region "HELPER"
    ''' <summary>
    ''' AVVIATO must be set before the first refresh so that later WM_DEVICECHANGE messages are
    ''' handled. The popup watcher starts after the drive state is built.
    ''' </summary>
    Private Sub AVVIA_WIZARD()

        Try

            AVVIATO = True
            REFRESH_WIZARD()
            BGW_FINESTRE.RunWorkerAsync()
        Catch ex As Exception
            LOG(ex)

        End Try

    End Sub


    ''' <summary>
    ''' Disables both panels and the execute button after REFRESH_DRIVER has run, so they stay
    ''' disabled unless a LOAD_* step below turns them back on. Only LOAD_DEFAULT and
    ''' LOAD_REMOVIBILE_DEFAULT do that.
    ''' </summary>
    Public Sub REFRESH_WIZARD()
        Try
            REFRESH_DRIVER()

            P_CONFIGURAZIONE_UNITA.Enabled = False
            P_REMOVIBILE.Enabled = False
            BTN_ESEGUI.Enabled = False
            CH_NUOVOHD.Checked = ENCRYPT.Impostazioni.NUOVOHD

            ' Both partitions found means an existing setup, so saved values are loaded. Exactly
            ' one found is a partial state that only gets a warning, with the panels left
            ' disabled. Neither found means a fresh setup that gets the defaults.
            If EASY_CONFIGURAZIONE And EASY_BACKUP Then
                LOAD_CONFIGURAZIONE()
                LOAD_BACKUP()
                If EASY_REMOVIBILE Then
                    LOAD_REMOVIBILE()

                Else
                    LOAD_REMOVIBILE_DEFAULT()
                End If


            ElseIf EASY_CONFIGURAZIONE And Not EASY_BACKUP Then
                MESSAGGIO("Attenzione , partizione di Configurazione già presente nel sistema.")
            ElseIf EASY_BACKUP And Not EASY_CONFIGURAZIONE Then
                MESSAGGIO("Attenzione , partizione di Backup consultabile già presente nel sistema.")
            Else
                LOAD_DEFAULT()
                LOAD_REMOVIBILE_DEFAULT()

            End If


        Catch ex As Exception
            LOG(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Detection state is reset only when Smonta_All reports success. Otherwise the EASY_* flags
    ''' from the previous pass stay set, and the MONTA_* functions then return True without probing
    ''' again.
    ''' </summary>
    Public Sub REFRESH_DRIVER()
        Try
            If ENCRYPT.Smonta_All Then
                EASY_CONFIGURAZIONE_UNITA = ""
                EASY_BACKUP_UNITA = ""
                EASY_REMOVIBILE_UNITA = ""

                EASY_CONFIGURAZIONE = False
                EASY_BACKUP = False
                EASY_REMOVIBILE = False
                P_CONFIGURAZIONE_UNITA.Enabled = True
                P_REMOVIBILE.Enabled = True
            End If
            'SMONTARE TUTTO


            Dim Dt_BACKUP As DataTable
            Dim Dt_CONFIGURAZIONE As DataTable
            Dim Dt_REMOVIBILE As DataTable

            ' Tables 0, 1 and 2 hold the backup, configuration and removable drive choices. They
            ' are cleared on every refresh so that rows never pile up across device events.
            Dt_BACKUP = DataSet1.Tables(0)
            Dt_CONFIGURAZIONE = DataSet1.Tables(1)
            Dt_REMOVIBILE = DataSet1.Tables(2)
            Dt_REMOVIBILE.Rows.Clear()
            Dt_BACKUP.Rows.Clear()
            Dt_CONFIGURAZIONE.Rows.Clear()
            For Each drive As DriveInfo In DriveInfo.GetDrives()
                Try
                    ' Drive C is never probed for wizard partitions. Every other drive is offered
                    ' to all three probes, and each probe stops looking once its partition has
                    ' been found.
                    If Not drive.Name.Substring(0, 1).ToLower = "c" Then
                        MONTA_BACKUP(drive)
                        MONTA_CONFIGURAZIONE(drive)
                        MONTA_REMOVIBILE(drive)

                    End If
                    If drive.IsReady Then

                        Dim Drive_TYPE As IO.DriveType
                        Dim Drive_NAME As String
                        Dim Drive_LETTER As String

                        Drive_TYPE = drive.DriveType


                        Drive_NAME = drive.Name

                        ' The letter is stored in uppercase in the tables but compared in
                        ' lowercase, matching the lowercase letters the MONTA_* functions record.
                        ' A drive recognised as a wizard partition, or drive C, is therefore left
                        ' out of the lists.
                        Drive_LETTER = Drive_NAME.Substring(0, 1).ToUpper
                        Select Case Drive_LETTER.ToLower
                            Case EASY_CONFIGURAZIONE_UNITA

                            Case EASY_BACKUP_UNITA

                            Case EASY_REMOVIBILE_UNITA

                            Case "c"

                            Case Else
                                ' A fixed drive goes into both the backup and configuration
                                ' tables, so those two tables always have the same rows in the
                                ' same order. Example: a fixed "E:\" labelled DATI becomes row
                                ' ("E", "E:\DATI") in both. Other drive types are not listed.
                                Select Case Drive_TYPE

                                    Case IO.DriveType.Removable
                                        Dt_REMOVIBILE.Rows.Add(Drive_LETTER, Drive_NAME & drive.VolumeLabel)


                                    Case IO.DriveType.Fixed

                                        Dt_BACKUP.Rows.Add(Drive_LETTER, Drive_NAME & drive.VolumeLabel)
                                        Dt_CONFIGURAZIONE.Rows.Add(Drive_LETTER, Drive_NAME & drive.VolumeLabel)


                                End Select


                        End Select

                    End If
                Catch exx As Exception
                    ' A failure on one drive, such as reading the label of a drive that is not
                    ' ready, is logged, and the loop moves on to the next drive.
                    LOG(exx)
                End Try

            Next

        Catch EX As Exception
            LOG(EX)

        End Try

    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Try
            ' Nothing refreshes before AVVIA_WIZARD sets AVVIATO, or while BGW_CRYPTA is busy,
            ' because a refresh calls Smonta_All and mounts and unmounts every drive.
            If AVVIATO AndAlso m.Msg = WM_DEVICECHANGE Then
                Select Case m.WParam.ToInt32

                    Case DBT_DEVICEARRIVAL
                        If BGW_CRYPTA.IsBusy = False Then
                            REFRESH_WIZARD()
                        End If

                    Case DBT_DEVICEREMOVECOMPLETE
                        If BGW_CRYPTA.IsBusy = False Then
                            REFRESH_WIZARD()
                        End If

                End Select
            End If
            ' The message is passed on to the base window procedure after any refresh, so normal
            ' form handling still happens.
            MyBase.WndProc(m)

        Catch ex As Exception
            LOG(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Polls for top-level windows titled "Microsoft Windows" and posts WM_CLOSE (&amp;H10) to each
    ''' one it finds, waiting SLEEP_CRY milliseconds between checks. The loop ends only when
    ''' cancellation is requested from FormClosing. Any exception ends the worker without logging.
    ''' </summary>
    Private Sub BGW_FINESTRE_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGW_FINESTRE.DoWork
        Try
            Dim WM_CLOSE As UInteger = &H10
            Dim handle As Integer
            handle = 0
            Threading.Thread.Sleep(SLEEP_CRY)
            System.Windows.Forms.Application.DoEvents()

            Do
                If sender.CancellationPending Then
                    Exit Do
                End If
                handle = FindWindowEx(0&, 0&, vbNullString, "Microsoft Windows")

                Threading.Thread.Sleep(SLEEP_CRY)
                System.Windows.Forms.Application.DoEvents()
                If handle > 0 Then
                    ' Cancellation is checked again after the sleep, so that no window is closed
                    ' once shutdown has started.
                    If sender.CancellationPending Then
                        Exit Do
                    End If
                    PostMessage(handle, WM_CLOSE, 0&, 0&)
                    System.Windows.Forms.Application.DoEvents()
                End If
            Loop
            System.Windows.Forms.Application.DoEvents()
        Catch EX As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sets the default options, then looks for a pair of adjacent rows in the drive list to use as
    ''' configuration and backup drives. Fewer than two fixed drives cannot supply a pair, so the
    ''' panel stays disabled.
    ''' </summary>
    Public Sub LOAD_DEFAULT()
        Try

            LOAD_QUADERNO_DEFAULT()


            RB_CONFIGURAZIONE_MANUALE.Checked = True
            CH_BACKUP_CRIPTA.Checked = True
            CH_BACKUP_PASSWORD.Checked = True
            CB_BONIFICA_CONFIGURAZIONE.SelectedIndex = 0
            CB_BONIFICA_BACKUP.SelectedIndex = 0

            CB_BONIFICA_REMOVIBILE.SelectedIndex = 0


            Dim DT_BACKUP As DataTable
            Dim DT_CONFIGURAZIONE As DataTable

            DT_BACKUP = DataSet1.Tables(0)
            DT_CONFIGURAZIONE = DataSet1.Tables(1)

            Dim COUNT_DRIVE As Integer = DT_BACKUP.Rows.Count

            Select Case COUNT_DRIVE
                Case 0, 1
                    P_CONFIGURAZIONE_UNITA.Enabled = False
                    MESSAGGIO("Errore Unità, per la configurazione di default è necessario avere almeno due unità disponibili")
                    Return
                Case Else
                    Try


                        For I As Integer = 0 To DT_BACKUP.Rows.Count - 2

                            Try
                                Dim Lettera_Configurazione As String
                                Dim Lettera_Backup As String
                                Lettera_Configurazione = DT_BACKUP.Rows(I)("drive").ToString
                                Lettera_Backup = DT_CONFIGURAZIONE.Rows(I + 1)("drive").ToString
                                If PROSSIMA_LETTERA(Lettera_Configurazione, Lettera_Backup) Then

                                    CB_UNITA_CONFIGURAZIONE.Text = Lettera_Configurazione
                                    CB_UNITA_BACKUP.Text = Lettera_Backup
                                    P_CONFIGURAZIONE_UNITA.Enabled = True
                                    Return
                                End If
                            Catch exx As Exception
                            End Try

                        Next
                    Catch EXx As Exception

                    End Try


                    ' Reached only when no pair was accepted. The user is sent to a dialog that
                    ' points to disk management so the drive letters can be changed.
                    P_CONFIGURAZIONE_UNITA.Enabled = False
                    MESSAGGIO("Errore Unità, per la configurazione default le unità devono essere sequenziali es. D - E")
                    Dim form_unita As New form_unita

                    form_unita.messaggio = "Apri gestione dischi per correggere le unità"
                    form_unita.ShowDialog()
            End Select

        Catch ex As Exception
            LOG(ex)
            P_CONFIGURAZIONE_UNITA.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Needs the backup drive letter already in CB_UNITA_BACKUP and accepts the first removable
    ''' drive that PROSSIMA_LETTERA accepts against it. With no removable drives the panel stays
    ''' disabled and no message is shown.
    ''' </summary>
    Public Sub LOAD_REMOVIBILE_DEFAULT()
        Try
            Dim DT_REMOVIBILE As DataTable

            DT_REMOVIBILE = DataSet1.Tables(2)
            P_REMOVIBILE.Enabled = False

            Dim COUNT_DRIVE As Integer = DT_REMOVIBILE.Rows.Count
            If COUNT_DRIVE = 0 Then
                Exit Sub
            End If

            Dim UNITA_BACKUP As String
            UNITA_BACKUP = CB_UNITA_BACKUP.Text
            If UNITA_BACKUP <> "" Then
                For Each RW As DataRow In DT_REMOVIBILE.Rows
                    Try
                        Dim PROSSIMA As String
                        PROSSIMA = RW("drive").ToString
                        If PROSSIMA_LETTERA(UNITA_BACKUP, PROSSIMA) Then
                            P_REMOVIBILE.Enabled = True
                            Exit Sub
                        End If
                    Catch EXx As Exception

                    End Try
                Next
                MESSAGGIO("Errore Unità, per la configurazione del backup removibile l' unità deve essere consecutiva a quella di backup consultabile")

                Dim lettera_consigliata As String
                ' When no removable drive fits, the suggested letter comes from NEXT_LETTER
                ' applied to the backup letter and is shown in the disk-management dialog.
                lettera_consigliata = NEXT_LETTER(UNITA_BACKUP)
                Dim form_unita As New form_unita
                form_unita.messaggio = "Apri gestione dischi per correggere l' unità removibile, lettera consigliata " & lettera_consigliata
                form_unita.ShowDialog()
            Else
                MESSAGGIO("Errore Unità, per la configurazione del backup removibile deve essere presente o schedulata l'unita di backup cosultabile")
                Exit Sub
            End If

        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the source group boxes from the paths in ENCRYPT.Quaderno. The USER and DATI
    ''' checkboxes reflect whether their folders exist only when the WINDENT folder exists;
    ''' otherwise both are cleared. The PIXIMAGE checkbox can only be ticked when its folder exists.
    ''' </summary>
    Public Sub LOAD_QUADERNO_DEFAULT()
        Try


            If Directory.Exists(ENCRYPT.Quaderno.WINDENT) Then
                GB_WINDENT_CONFIGURAZIONE_SORGENTE.Text = ENCRYPT.Quaderno.WINDENT

                If Directory.Exists(ENCRYPT.Quaderno.USER) Then
                    CH_CONFIGURAZIONE_SORGENTE_USER.Checked = True

                Else
                    CH_CONFIGURAZIONE_SORGENTE_USER.Checked = False
                End If


                If Directory.Exists(ENCRYPT.Quaderno.DATI) Then
                    CH_CONFIGURAZIONE_SORGENTE_DATI.Checked = True
                Else
                    CH_CONFIGURAZIONE_SORGENTE_DATI.Checked = False

                End If
            Else


                GB_WINDENT_CONFIGURAZIONE_SORGENTE.Text = "WINDENT"
                CH_CONFIGURAZIONE_SORGENTE_DATI.Checked = False
                CH_CONFIGURAZIONE_SORGENTE_USER.Checked = False
            End If


            If Directory.Exists(ENCRYPT.Quaderno.PIXIMAGE) Then
                GB_WINDENT_CONFIGURAZIONE_PIXEL.Text = ENCRYPT.Quaderno.PIXIMAGE

                CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.Enabled = True
                CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.Checked = True
            Else
                GB_WINDENT_CONFIGURAZIONE_PIXEL.Text = ""
                CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.Checked = False
                CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.Enabled = False
            End If

        Catch ex As Exception
            LOG(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Shows the folder defaults first, then replaces the three source checkboxes with the saved
    ''' configuration. A non-empty saved source path means that source is ticked. If loading fails,
    ''' the error text from wizardclass is shown and the defaults stay.
    ''' </summary>
    Public Sub LOAD_CONFIGURAZIONE()
        Try

            Dim CONFIGURAZIONE_WIZARD As New wizardclass

            LOAD_QUADERNO_DEFAULT()
            If CONFIGURAZIONE_WIZARD.LOAD_CONFIGURAZIONE() Then
                CB_UNITA_CONFIGURAZIONE.Text = CONFIGURAZIONE_WIZARD.Unita.ToUpper
                CB_BONIFICA_CONFIGURAZIONE.Text = CONFIGURAZIONE_WIZARD.Bonifica
                RB_CONFIGURAZIONE_MANUALE.Checked = CONFIGURAZIONE_WIZARD.Manuale

                If Not CONFIGURAZIONE_WIZARD.Sorgente_User = "" Then
                    CH_CONFIGURAZIONE_SORGENTE_USER.Checked = True
                Else
                    CH_CONFIGURAZIONE_SORGENTE_USER.Checked = False

                End If
                If Not CONFIGURAZIONE_WIZARD.Sorgente_Dati = "" Then
                    CH_CONFIGURAZIONE_SORGENTE_DATI.Checked = True
                Else
                    CH_CONFIGURAZIONE_SORGENTE_DATI.Checked = False

                End If
                If Not CONFIGURAZIONE_WIZARD.Sorgente_Pixel = "" Then
                    CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.Checked = True
                Else
                    CH_CONFIGURAZIONE_SORGENTE_PIXIMAGE.Checked = False

                End If

            Else
                MESSAGGIO(CONFIGURAZIONE_WIZARD.Errore)

            End If
        Catch ex As Exception
            LOG(ex)

        End Try
    End Sub


    ''' <summary>
    ''' Copies the saved backup settings (drive, wipe option, encryption and password flags) into
    ''' the controls, or shows the load error and keeps what is already there.
    ''' </summary>
    Public Sub LOAD_BACKUP()
        Try
            Dim BACKUP_WIZARD As New wizardclass

            If BACKUP_WIZARD.LOAD_BACKUP() Then
                CB_UNITA_BACKUP.Text = BACKUP_WIZARD.Unita.ToUpper
                CB_BONIFICA_BACKUP.Text = BACKUP_WIZARD.Bonifica
                CH_BACKUP_CRIPTA.Checked = BACKUP_WIZARD.Cripta
                CH_BACKUP_PASSWORD.Checked = BACKUP_WIZARD.Password
            Else
                MESSAGGIO(BACKUP_WIZARD.Errore)

            End If

        Catch ex As Exception
            LOG(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Shows the removable partition's detected letter, stored in lowercase by MONTA_REMOVIBILE, in
    ''' uppercase.
    ''' </summary>
    Public Sub LOAD_REMOVIBILE()
        Try

            CB_UNITA_REMOVIBILE.Text = EASY_REMOVIBILE_UNITA.ToUpper


        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Showing the panels means a full refresh, which unmounts and test-mounts every drive again.
    ''' Hiding them only disables the controls.
    ''' </summary>
    Public Sub PANNELLI(ByVal SHOW As Boolean)
        Try


            If SHOW = True Then
                REFRESH_WIZARD()
            Else
                P_CONFIGURAZIONE_UNITA.Enabled = False
                P_REMOVIBILE.Enabled = False
                BTN_ESEGUI.Enabled = False
            End If

        Catch ex As Exception
            LOG(ex)
        End Try


    End Sub

    ''' <summary>
    ''' An unencrypted backup partition is recognised by the volume label EASYBACKUP. Otherwise a
    ''' successful test mount of the work partition marks it as encrypted. The mount is undone at
    ''' once, so the probe only records the drive letter. Once a backup has been found, later calls
    ''' return True without touching the drive.
    ''' </summary>
    Public Function MONTA_BACKUP(ByVal drive As DriveInfo) As Boolean
        Try
            Dim UNITA As String = drive.Name.Substring(0, 1).ToLower
            If Not EASY_BACKUP Then
                If drive.IsReady AndAlso drive.VolumeLabel = "EASYBACKUP" Then
                    EASY_BACKUP = True
                    EASY_BACKUP_UNITA = UNITA
                    EASY_BACKUP_CRIPTATA = False
                    Return True
                End If
                If ENCRYPT.Partizione_Lavoro.Monta(UNITA) Then
                    EASY_BACKUP = True
                    EASY_BACKUP_UNITA = UNITA
                    EASY_BACKUP_CRIPTATA = True
                    ENCRYPT.Smonta_unita(UNITA)
                    Return True
                End If
                Return False
            End If
            Return True
        Catch ex As Exception
            LOG(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Test-mounts the configuration partition on this drive letter. On success it records the
    ''' letter and unmounts it right away. The first drive that succeeds keeps the flag until
    ''' REFRESH_DRIVER resets it.
    ''' </summary>
    Public Function MONTA_CONFIGURAZIONE(ByVal drive As DriveInfo) As Boolean
        Try
            Dim UNITA As String = drive.Name.Substring(0, 1).ToLower
            If Not EASY_CONFIGURAZIONE Then
                If ENCRYPT.Partizione_Configurazione.Monta(UNITA) Then
                    EASY_CONFIGURAZIONE_UNITA = UNITA
                    EASY_CONFIGURAZIONE = True
                    ENCRYPT.Smonta_unita(UNITA)
                    Return True
                End If
                Return False
            End If
            Return True
        Catch ex As Exception
            LOG(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same probe for the portable partition: a successful mount records the lowercase letter, sets
    ''' EASY_REMOVIBILE and unmounts again. LOAD_REMOVIBILE later shows that letter.
    ''' </summary>
    Public Function MONTA_REMOVIBILE(ByVal drive As DriveInfo) As Boolean
        Try
            Dim UNITA As String = drive.Name.Substring(0, 1).ToLower
            If Not EASY_REMOVIBILE Then
                If ENCRYPT.Partizione_Portable.Monta(UNITA) Then
                    EASY_REMOVIBILE_UNITA = UNITA
                    EASY_REMOVIBILE = True
                    ENCRYPT.Smonta_unita(UNITA)
                    Return True
                End If
                Return False
            End If
            Return True
        Catch ex As Exception
            LOG(ex)
            Return False
        End Try
    End Function

#End Region

End Class
