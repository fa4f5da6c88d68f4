Imports System.IO
Imports System.Threading
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports Edanmo.TaskScheduler

Public Class Form_default
    ''' <summary>
    ''' PROCEDURA_AVVIATA hides on-screen messages: the string LOG overload shows text only while it
    ''' is False. CHIUDI is the shared stop flag. Each worker loop ends on it, and FormClosing reads
    ''' it to choose between really closing and hiding to the tray.
    ''' </summary>
    Public PROCEDURA_AVVIATA As Boolean = False, CHIUDI As Boolean = False
    ''' <summary>
    ''' Created in CHECK_INIZIALI and used by almost every other member, so nothing that reads
    ''' settings, partitions or paths can run before that call. Until then, LOG silently writes
    ''' nothing because its own failure is caught.
    ''' </summary>
    Public ENCRYPT As EasybackupDll
    ''' <summary>
    ''' UDP port the command listener in BGW_UDP binds on every local address; replies from
    ''' Broadcast go out on port 12346 instead.
    ''' </summary>
    Public LISTENPORT As Integer = 12345
#Region "Costanti"
    ''' <summary>
    ''' Pause lengths in milliseconds used by the worker loops; SLEEP_TXT (10000 ms) is how long an
    ''' error message stays in LB_ERRORE before Timer1 clears it.
    ''' </summary>
    Private Const SLEEP_FIN As Integer = 1000
    Private Const SLEEP_PIN As Integer = 1000
    Private Const SLEEP_BAR As Integer = 1000
    Private Const SLEEP_PRO As Integer = 1000
    Private Const SLEEP_FIND As Integer = 1000
    Private Const SLEEP_BKP As Integer = 1000
    Private Const SLEEP_TXT As Integer = 10000
    Private Const N_PING As Integer = 3
    '--------------------------------------GESTIONE WINDOWS MESSAGE
    Const WM_DEVICECHANGE As Integer = 537
    ''' <summary>
    ''' WM_DEVICECHANGE (537, i.e. 0x219) is the Win32 device-change message; DBT_DEVICEARRIVAL and
    ''' DBT_DEVICEREMOVECOMPLETE are its wParam values and DBT_DEVTYP_VOLUME marks a volume payload
    ''' in lParam.
    ''' </summary>
    Const DBT_DEVICEARRIVAL As Int32 = &H8000
    Const DBT_DEVTYP_VOLUME As Int32 = 2
    Const DBT_DEVICEREMOVECOMPLETE As Int32 = &H8004
    Private Const WM_QUERYENDSESSION As Integer = &H11
    Private Const SC_CLOSE As Integer = &HF060&
    Private Const WM_SYSCOMMAND As Integer = &H112
#End Region
#Region "Variabili"
    ''' <summary>
    ''' WndProc ignores device messages until AVVIA_SERVIZI sets this, so a drive plugged in before
    ''' ENCRYPT exists and the workers run is not handled.
    ''' </summary>
    Public AVVIATO As Boolean = False
    ''' <summary>
    ''' Set by the command-line mode "4"; PROCEDURA then only shows a message box and sends the test
    ''' mail instead of formatting and copying.
    ''' </summary>
    Public TEST As Boolean = False
    ''' <summary>
    ''' Written to ENCRYPT.PATH_VERSIONE by VERSIONE_PIX and shown by the info menu item.
    ''' </summary>
    Private VERSIONE As String = "2017-03-06"
    Private systemShutdown As Boolean = False
    ''' <summary>
    ''' Holds the thread started by PROCEDURA for CRIPTA_PORTATILE; it is never joined.
    ''' </summary>
    Private th As Threading.Thread
    ''' <summary>
    ''' Backup queue shared by two threads: GET_TASK adds to it on the BGW_EASYBACKUP thread, and
    ''' BGW_BACKUP_DoWork removes from it on its own thread.
    ''' </summary>
    Private LIST_BACKUP As New List(Of BackupCLASS)
    ''' <summary>
    ''' Message left by the last failing ADD_BACKUP call, which GET_TASK logs when the task is
    ''' rejected.
    ''' </summary>
    Private ERROREBK As String
#End Region
#Region "API"
    ''' <summary>
    ''' Posts without waiting for the target window; BGW_FINESTRE uses it to send WM_CLOSE to a
    ''' window handle found by FindWindowEx.
    ''' </summary>
    Private Declare Auto Function PostMessage Lib "user32" (ByVal hwnd As Integer, ByVal message As UInteger, ByVal wParam As Integer, ByVal lParam As Integer) As Boolean
    ''' <summary>
    ''' With parent and childAfter 0 and class Nothing, this searches top-level windows for an exact
    ''' title match and returns 0 when none exists.
    ''' </summary>
    Private Declare Auto Function FindWindowEx Lib "user32" (ByVal parentHandle As Integer, ByVal childAfter As Integer, ByVal lclassName As String, ByVal windowTitle As String) As Integer
#End Region
    '''''''''''GESTIONE EVENTI'''''''''''
    Private Sub Form_default_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Only the first command-line argument is considered. With no arguments, startup goes
        ' straight to FORM_SHOWN without the EasybackupDll.gino check.
        Try
            If My.Application.CommandLineArgs.Count > 0 Then
                Dim arg As String = My.Application.CommandLineArgs.Item(0)
                '''''''''''''''BLOCCO ARGOMENTI SICUREZZA''''''''''''''
                If Not EasybackupDll.gino(arg) Then
                    ' Reached when EasybackupDll.gino rejects the argument. CHIUDI is set before
                    ' Close so FormClosing treats this as a real exit rather than a hide.
                    Dim form As New Form_errore
                    form.ShowDialog()
                    form.Close()
                    CHIUDI = True
                    Me.Close()
                    Exit Sub
                End If
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '''''''''''''''''GESTIONE WIZARD MANUTENZIONE AVVIO'''''''''''''''''''
                Dim val As String = arg.Substring(0, 1)
                ' The mode is the first character only: "1" opens the wizard, "2" Form1, "3" the
                ' password form, "4" test mode. Any other character changes nothing. In every case
                ' FORM_SHOWN runs afterwards, so the services start once the modal form is
                ' dismissed.
                Select Case val
                    Case "1" 'chiamata winzard
                        Dim form As New form_wizard
                        form.ShowDialog()
                        form.Close()
                    Case "2" 'chiamata modifica utente
                        Dim form As New Form1
                        form.ShowDialog()
                        form.Close()
                    Case "3"    'reset password
                        Dim form As New Form_Password
                        form.ShowDialog()
                        form.Close()
                    Case "4"
                        TEST = True
                        Me.Text = "Modalita TEST"
                End Select
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                FORM_SHOWN()
            Else
                FORM_SHOWN()
            End If
        Catch ex As Exception
            LOG(ex, True, True)
        End Try
    End Sub
    Private Sub Form_default_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try


        Catch ex As Exception
            LOG(ex, True, True)
        End Try

    End Sub
    ''' <summary>
    ''' Three outcomes. On a Windows shutdown the workers are stopped without unmounting. When
    ''' CHIUDI is set, all partitions are unmounted, the settings are saved and the workers are
    ''' stopped. Any other close is cancelled and the window is only hidden.
    ''' </summary>
    Private Sub Form_default_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' On a shutdown the partitions are not unmounted and the settings are not saved here;
            ' only the workers are told to stop.
            If e.CloseReason = CloseReason.WindowsShutDown Then
                CHIUDI_SERVIZI()
            ElseIf CHIUDI Then
                ENCRYPT.Smonta_All()
                ENCRYPT.Impostazioni.SAVE()
                CHIUDI_SERVIZI()
            Else
                ' Anything that must really exit the program has to set CHIUDI before calling
                ' Close, otherwise this branch keeps it running in the tray.
                e.Cancel = True
                Me.Visible = False
            End If
        Catch ex As Exception
            LOG(ex, True, True)
        End Try
    End Sub
    Public Delegate Sub chiudiform()
    ''' <summary>
    ''' Called from the BGW_UDP thread; when off the UI thread it calls itself again through Invoke
    ''' so Close runs on the form's own thread. Callers set CHIUDI first so the close is not turned
    ''' into a hide.
    ''' </summary>
    Private Sub Chiudi_Form()
        Try
            If Me.InvokeRequired Then
                Dim d As New chiudiform(AddressOf Chiudi_Form)
                Me.Invoke(d)
            Else
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs three startup checks in order: administrator rights (directly or through the stored
    ''' credentials), the DDCON driver check, and Robocopy.exe in the system folder. A failed check
    ''' does not stop the later ones, so several error messages can appear, and the result is False
    ''' if any failed.
    ''' </summary>
    Private Function CHECK_INIZIALI() As Boolean
        CHECK_INIZIALI = True
        Try
            ' ENCRYPT is created here, so this function must run before anything else touches the
            ' partitions or settings.
            ENCRYPT = New EasybackupDll
            ' Without elevation, the stored ADMIN_USER/ADMIN_PASSWORD/DOMINIO are tried through
            ' CHECK_ADMIN; only if that also fails is the check considered failed.
            If ENCRYPT.ISADMIN() = False Then
                If Not ENCRYPT.CHECK_ADMIN(ENCRYPT.Impostazioni.ADMIN_USER, ENCRYPT.Impostazioni.ADMIN_PASSWORD, ENCRYPT.Impostazioni.DOMINIO) Then
                    ENCRYPT.MESSAGGIO_ERRORE("Avviare EasyBackup con credenziali amministrative")
                    ' CHIUDI is still False here, so this Close is turned into a hide by
                    ' FormClosing; the real exit happens when FORM_SHOWN sees the False result and
                    ' closes again with CHIUDI set.
                    Me.Close()
                    CHECK_INIZIALI = False
                End If
            End If
            If Not ENCRYPT.CHECK_DDCON(ENCRYPT.Impostazioni.ADMIN_USER, ENCRYPT.Impostazioni.ADMIN_PASSWORD, ENCRYPT.Impostazioni.DOMINIO) Then
                ENCRYPT.MESSAGGIO_ERRORE("Contattare assistenza , driver non installati")
                Me.Close()
                CHECK_INIZIALI = False
            End If
            ' SystemX86 is the 32-bit system folder (SysWOW64 on 64-bit Windows, System32 on
            ' 32-bit), so Robocopy.exe is looked up there.
            Dim x86 As String = Environment.GetFolderPath(Environment.SpecialFolder.SystemX86)
            If Not System.IO.File.Exists(x86 & "\" & "Robocopy.exe") Then
                ENCRYPT.MESSAGGIO_ERRORE("Contattare assistenza , tool backup non trovato")
                Me.Close()
                CHECK_INIZIALI = False
            End If
        Catch ex As Exception
            ENCRYPT.MESSAGGIO_ERRORE(ex.Message)
            Me.Close()
            CHECK_INIZIALI = False
        End Try
    End Function
    ''' <summary>
    ''' Entry point after argument handling: if the startup checks pass, the version file is written
    ''' and the services start; otherwise CHIUDI is set so the following Close really exits.
    ''' </summary>
    Private Sub FORM_SHOWN()
        Try
            If CHECK_INIZIALI() Then
                VERSIONE_PIX()
                AVVIA_SERVIZI()
            Else
                CHIUDI = True
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Drive detection runs once, synchronously, before any worker starts. The IsBusy guards stop
    ''' RunWorkerAsync from throwing on a worker that is already running. AVVIATO is set last, which
    ''' enables device handling in WndProc, and the Finally hides the window even if something
    ''' failed.
    ''' </summary>
    Private Sub AVVIA_SERVIZI()
        Try
            FIND_EASYBACKUP()   'Main------MONTA / SMONTA EASYBACKUP
            If Not BGW_EASYBACKUP.IsBusy Then BGW_EASYBACKUP.RunWorkerAsync()
            If Not BGW_UDP.IsBusy Then BGW_UDP.RunWorkerAsync()
            If Not BGW_BACKUP.IsBusy Then BGW_BACKUP.RunWorkerAsync()
            If Not BGW_FINESTRE.IsBusy Then BGW_FINESTRE.RunWorkerAsync()
            AVVIATO = True
        Catch ex As Exception
            LOG(ex, True, True)
        Finally
            Me.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Only requests cancellation and does not wait: each worker notices CancellationPending or
    ''' CHIUDI on its next pass. DoEvents pumps pending messages once before returning.
    ''' </summary>
    Private Sub CHIUDI_SERVIZI()
        Try
            CHIUDI = True
            If BGW_EASYBACKUP.IsBusy Then BGW_EASYBACKUP.CancelAsync()
            If BGW_UDP.IsBusy Then BGW_UDP.CancelAsync()
            If BGW_BACKUP.IsBusy Then BGW_BACKUP.CancelAsync()
            If BGW_FINESTRE.IsBusy Then BGW_FINESTRE.CancelAsync()
            Application.DoEvents()
        Catch ex As Exception
            LOG(ex, True, True)
        End Try
    End Sub
    ''' <summary>
    ''' Creates the version file if it is missing, then overwrites its whole content with VERSIONE
    ''' (append is False).
    ''' </summary>
    Public Sub VERSIONE_PIX()
        Try
            If Not System.IO.File.Exists(ENCRYPT.PATH_VERSIONE) Then
                Using x As FileStream = File.Create(ENCRYPT.PATH_VERSIONE)
                End Using
            End If
            My.Computer.FileSystem.WriteAllText(ENCRYPT.PATH_VERSIONE, VERSIONE, False)
        Catch ex As Exception
            LOG(ex, True, True)
        End Try
    End Sub

    Private Sub AGGIORNAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AGGIORNAToolStripMenuItem.Click
        Try
            ' Manual refresh: the same full unmount and redetect that runs at startup.
            FIND_EASYBACKUP()
        Catch ex As Exception
            LOG(ex, True, True)
        End Try
    End Sub
    Private Sub CHIUDIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CHIUDIToolStripMenuItem.Click
        Try
            ' Setting CHIUDI turns the following Close into a real exit that unmounts, saves and
            ' stops the workers.
            CHIUDI = True
            Me.Close()
        Catch ex As Exception
            LOG(ex, True, True)
        End Try
    End Sub
    Private Sub NI_TRAY_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles NI_TRAY.MouseDoubleClick
        Try
            ' Brings the hidden window back when the tray icon is double-clicked.
            Me.Visible = True
        Catch ex As Exception
            LOG(ex, True, True)
        End Try
    End Sub

    ''''''''''GESTIONE EASYBACKUP'''''''''''
#Region "GESTIONE EASYBACKUP"
    ''' <summary>
    ''' Full redetection. Everything is unmounted first so stale or half-mounted partitions are
    ''' cleared. Then, only if ENCRYPT.gestione_password succeeds, every fixed and removable drive
    ''' is tried and the three letters are checked against the settings. The tray icon is refreshed
    ''' whether or not the password step passed.
    ''' </summary>
    Public Sub FIND_EASYBACKUP()
        Try
            Smonta_Easybackup() 'SMONTO EVENTUALI UNITA IN STATO INCONSISTENTE O OFFLINE
            If ENCRYPT.gestione_password() Then  'GESTIONE PASSWORD PER MONTAGGIO DISCHI
                Monta_Easybackup(lista_driver()) ' MONTO EASYBACKUP
                check_unita("L")    'VERIFICO VALIDITA POSIZIONE SU UNITA BACKUP
                check_unita("C")    'VERIFICO VALIDITA POSIZIONE SU UNITA CONFIGURATIONE
                check_unita("R")    'VERIFICO VALIDITA POSIZIONE SU UNITA PORTATILE
                ' The configuration partition is left mounted only when both the work and the
                ' portable partitions are present.
                If ENCRYPT.Partizione_Lavoro.Montata AndAlso ENCRYPT.Partizione_Portable.Montata Then
                    ENCRYPT.Partizione_Configurazione.Monta("")
                End If
            End If
            Refresh_icon()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Compares the detected letter of one partition ("L" work, "C" configuration, "R" portable)
    ''' with its configured letter, ignoring case. On a mismatch it opens form_unita and returns
    ''' False. For example, work found on "E" with UNITA_BACKUP "f" shows the form with "e" and "f"
    ''' and returns False. An empty letter, a match or an unknown tipo all end at the final Return
    ''' True.
    ''' </summary>
    Public Function check_unita(ByVal tipo As String) As Boolean
        Try
            Select Case tipo
                Case "L"
                    If ENCRYPT.Partizione_Lavoro.Unita <> "" Then
                        If ENCRYPT.Partizione_Lavoro.Unita.ToLower <> ENCRYPT.Impostazioni.UNITA_BACKUP.ToLower Then
                            Dim form As New form_unita
                            form.tipo = "L"
                            form.unita_easybackup = ENCRYPT.Partizione_Lavoro.Unita.ToLower
                            form.unita_quaderno = ENCRYPT.Impostazioni.UNITA_BACKUP.ToLower
                            form.ShowDialog()
                            Return False
                        Else
                            Return True
                        End If
                    End If
                Case "C"
                    If ENCRYPT.Partizione_Configurazione.Unita <> "" Then
                        If ENCRYPT.Partizione_Configurazione.Unita.ToLower <> ENCRYPT.Impostazioni.UNITA_CONFIGURAZIONE.ToLower Then
                            Dim form As New form_unita
                            form.tipo = "C"
                            form.unita_easybackup = ENCRYPT.Partizione_Configurazione.Unita.ToLower
                            form.unita_quaderno = ENCRYPT.Impostazioni.UNITA_CONFIGURAZIONE.ToLower
                            form.ShowDialog()
                            Return False
                        Else
                            Return True
                        End If
                    End If
                Case "R"
                    If ENCRYPT.Partizione_Portable.Unita <> "" Then
                        If ENCRYPT.Partizione_Portable.Unita.ToLower <> ENCRYPT.Impostazioni.UNITA_REMOVIBILE.ToLower Then
                            Dim form As New form_unita
                            form.tipo = "R"
                            form.unita_easybackup = ENCRYPT.Partizione_Portable.Unita.ToLower
                            form.unita_quaderno = ENCRYPT.Impostazioni.UNITA_REMOVIBILE.ToLower
                            form.ShowDialog()
                            Return False
                        End If
                    End If
            End Select

        Catch ex As Exception
            LOG(ex, True, True)
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Keeps only Fixed and Removable drives, so network, optical and RAM drives are never probed.
    ''' Reading DriveType sits in its own Try, so a drive that throws is skipped instead of ending
    ''' the scan.
    ''' </summary>
    Public Function lista_driver() As List(Of DriveInfo)
        lista_driver = New List(Of DriveInfo)
        Dim DI As DriveInfo
        For Each DI In DriveInfo.GetDrives
            Try
                Select Case DI.DriveType
                    Case DriveType.Fixed, DriveType.Removable
                        lista_driver.Add(DI)
                End Select
            Catch ex As Exception

            End Try
        Next
    End Function
    ''' <summary>
    ''' Each drive is offered first as the work partition, then configuration, then portable. The
    ''' ElseIf chain stops at the first role that accepts it, so a drive claimed as work is never
    ''' tried for the other roles. A failure on one drive is logged to file only and the loop
    ''' continues.
    ''' </summary>
    Public Sub Monta_Easybackup(ByVal ul As List(Of DriveInfo))
        Try
            For Each DRV As DriveInfo In ul
                Try
                    If MONTA_LAVORO(DRV.Name) Then
                    ElseIf MONTA_CONFIGURAZIONE(DRV.Name) Then

                    ElseIf MONTA_PORTABLE(DRV.Name) Then

                    End If
                Catch ex As Exception
                    LOG(ex.Message, False, True)
                End Try
            Next
        Catch ex As Exception
            LOG(ex.Message, False, True)
        End Try
    End Sub
    ''' <summary>
    ''' Passes on the result of ENCRYPT.Smonta_All; any exception is reported as False rather than
    ''' thrown.
    ''' </summary>
    Public Function Smonta_Easybackup() As Boolean
        Try
            If ENCRYPT.Smonta_All() Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Updates the three labels and images from the partitions' drive letters. The tray icon is
    ''' green only when both the work and the configuration partitions have a letter. A missing
    ''' portable partition shows "Off line" but does not turn the icon red.
    ''' </summary>
    Public Sub Refresh_icon()
        Try
            Dim RES As Boolean = True
            Dim info As info
            If ENCRYPT.Partizione_Lavoro.Unita <> "" Then
                ' The work partition is read through status while the other two use Info; both
                ' yield an info with Unita, Capacity and Tipo.
                info = ENCRYPT.Partizione_Lavoro.status
                LB_BACKUP.Text = "Unità : " & info.Unita.ToUpper & "   " & info.Capacity
                ' Tipo is compared to "removable" ignoring case; any other type, including fixed
                ' disks, gets the hard-disk image.
                If info.Tipo.ToLower = "removable" Then
                    PB_BACKUP.Image = My.Resources.usb
                Else
                    PB_BACKUP.Image = My.Resources.hd
                End If
            Else
                RES = False
                PB_BACKUP.Image = My.Resources.uncheck
                LB_BACKUP.Text = "Off line"
            End If
            If ENCRYPT.Partizione_Configurazione.Unita <> "" Then
                info = ENCRYPT.Partizione_Configurazione.Info
                LB_CONFIGURAZIONE.Text = "Unità : " & info.Unita.ToUpper & "   " & info.Capacity
                If info.Tipo.ToLower = "removable" Then
                    PB_CONFIGURAZIONE.Image = My.Resources.usb
                Else
                    PB_CONFIGURAZIONE.Image = My.Resources.hd
                End If
            Else
                RES = False
                PB_CONFIGURAZIONE.Image = My.Resources.uncheck
                LB_CONFIGURAZIONE.Text = "Off line"
            End If
            If ENCRYPT.Partizione_Portable.Unita <> "" Then
                info = ENCRYPT.Partizione_Portable.Info
                LB_REMOVIBILE.Text = "Unità : " & info.Unita.ToUpper & "   " & info.Capacity
                If info.Tipo.ToLower = "removable" Then
                    PB_REMOVIBILE.Image = My.Resources.usb
                Else
                    PB_REMOVIBILE.Image = My.Resources.hd
                End If
            Else
                PB_REMOVIBILE.Image = My.Resources.uncheck
                LB_REMOVIBILE.Text = "Off line"
            End If
            If RES Then
                NI_TRAY.Icon = My.Resources.tray_verde
            Else
                NI_TRAY.Icon = My.Resources.tray_rosso
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Decides whether the drive (e.g. "E:\", giving letter "E") is the work partition. A volume
    ''' labelled EASYBACKUP is readable as is, so it is recorded as mounted and not encrypted, then
    ''' shared. Otherwise, if the letter is already the known work letter, it is mounted again at
    ''' that letter. If no work partition is mounted yet, mounting at this letter is tried. If
    ''' another work partition is already mounted, the result is False so the caller tries the next
    ''' role.
    ''' </summary>
    Public Function MONTA_LAVORO(ByVal drive As String) As Boolean
        Try
            Dim DRV As New DriveInfo(drive)
            Dim unita As String = DRV.Name.Substring(0, 1)
            Dim label As String = ""
            ' VolumeLabel throws on volumes Windows cannot read; the empty label then sends the
            ' drive down the mount branches instead of aborting.
            Try
                label = DRV.VolumeLabel
            Catch ex As Exception

            End Try
            If label = "EASYBACKUP" Then
                ENCRYPT.Partizione_Lavoro.Unita = unita
                ENCRYPT.Partizione_Lavoro.Montata = True
                ' criptata False is what later makes PROCEDURA choose PROCEDURA2 over PROCEDURA1.
                ENCRYPT.Partizione_Lavoro.criptata = False
                CONDIVIDI()
                Return True
            Else
                If ENCRYPT.Partizione_Lavoro.Unita = unita Then
                    If ENCRYPT.Partizione_Lavoro.Montata = True Then
                        Return True
                    Else
                        ' An empty argument to Monta mounts at the letter the partition already
                        ' holds; the non-empty form below passes the new letter.
                        If ENCRYPT.Partizione_Lavoro.Monta("") Then
                            CONDIVIDI()
                            Return True
                        Else
                            Return False
                        End If
                    End If
                Else
                    If ENCRYPT.Partizione_Lavoro.Montata = False Then
                        If ENCRYPT.Partizione_Lavoro.Monta(unita) Then
                            CONDIVIDI()
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return False
                    End If
                End If
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same decision shape as MONTA_LAVORO but without the label test. After any successful mount
    ''' it unmounts straight away with Smonta(False), so identifying the configuration partition
    ''' records its letter but leaves it closed. Only the first character of drive is used, so both
    ''' "E:\" and "E" work.
    ''' </summary>
    Public Function MONTA_CONFIGURAZIONE(ByVal drive As String) As Boolean
        Try
            Dim unita As String = drive.Substring(0, 1)
            If ENCRYPT.Partizione_Configurazione.Unita = unita Then
                If ENCRYPT.Partizione_Configurazione.Montata = True Then
                    Return True
                Else
                    If ENCRYPT.Partizione_Configurazione.Monta("") Then
                        ENCRYPT.Partizione_Configurazione.Smonta(False)
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                If ENCRYPT.Partizione_Configurazione.Montata = False Then
                    If ENCRYPT.Partizione_Configurazione.Monta(unita) Then
                        ENCRYPT.Partizione_Configurazione.Smonta(False)
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Same decision shape as MONTA_CONFIGURAZIONE, but a newly mounted portable partition stays
    ''' mounted and its root (unitaSTR) is opened in Explorer through Process.Start.
    ''' </summary>
    Public Function MONTA_PORTABLE(ByVal drive As String) As Boolean
        Try
            Dim unita As String = drive.Substring(0, 1)
            If ENCRYPT.Partizione_Portable.Unita = unita Then
                If ENCRYPT.Partizione_Portable.Montata = True Then
                    Return True
                Else
                    If ENCRYPT.Partizione_Portable.Monta("") Then
                        System.Diagnostics.Process.Start(ENCRYPT.Partizione_Portable.unitaSTR)
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                If ENCRYPT.Partizione_Portable.Montata = False Then
                    If ENCRYPT.Partizione_Portable.Monta(unita) Then
                        System.Diagnostics.Process.Start(ENCRYPT.Partizione_Portable.unitaSTR)
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Shares the work partition root under the name in UNITA_BACKUP using net share, run with the
    ''' stored admin credentials. For example, letter "E" with share name "backup" gives "net share
    ''' backup=E:\". The letter is trimmed and the share name lower-cased before use.
    ''' </summary>
    Public Function CONDIVIDI() As Boolean
        Try
            Dim unita As String = ENCRYPT.Partizione_Lavoro.Unita.Trim
            Dim condivisa As String = ENCRYPT.Impostazioni.UNITA_BACKUP.ToLower
            Dim s As String
            If unita <> "" Then
                Dim vietati() As Char = "&|<>^""".ToCharArray
                ' Both values are pasted into a command line, so a share name or letter containing
                ' & | < > ^ or a double quote stops here with False before anything runs.
                If condivisa.IndexOfAny(vietati) >= 0 OrElse unita.IndexOfAny(vietati) >= 0 Then
                    LOG("Nome condivisione non valido : " & condivisa, True, True)
                    Return False
                End If
                s = ""
                ' On systems ISXP reports as pre-Vista the command is sent without the /GRANT
                ' clause; on later ones it grants Everyone full access.
                If ISXP() Then
                    s = ENCRYPT.RunCMD("net share " & condivisa & "=" & unita & ":\", ENCRYPT.Impostazioni.ADMIN_USER, ENCRYPT.Impostazioni.ADMIN_PASSWORD, ENCRYPT.Impostazioni.DOMINIO, False)
                Else
                    s = ENCRYPT.RunCMD("net share " & condivisa & "=" & unita & ":\" & " /GRANT:EVERYONE,FULL", ENCRYPT.Impostazioni.ADMIN_USER, ENCRYPT.Impostazioni.ADMIN_PASSWORD, ENCRYPT.Impostazioni.DOMINIO, False)
                End If
                ' Success is recognised by the exact Italian text of net share's output: the
                ' "shared successfully" line for this name, "already shared", or empty output. Any
                ' other output, including the same messages in another language, is logged and
                ' gives False.
                Select Case s.Trim
                    Case "Condivisione di " & condivisa & " riuscita."
                        Return True
                    Case "Il nome è già stato condiviso."
                        Return True
                    Case "" 'xp and
                        Return True
                    Case " " 'xp and
                        Return True
                    Case Else
                        LOG("Errore condivisione Unità : " & unita & " ," & s.Trim, False, True)
                        LOG("Condivisione unità " & unita & " non riscita, contattare assistenza", True, False)
                        Return False
                End Select
            Else
                LOG("EasyBackup non trovata, contattare assistenza", True, True)
                Return False
            End If
        Catch ex As Exception
            LOG("Condivisione unità non riuscita, contattare assistenza", True, False)
            LOG(ex.Message, False, True)
            GoTo err
        End Try

        Exit Function
' Reached only from the Catch above through GoTo, so an exception also ends in False.
err:
        Return False
    End Function
    ''' <summary>
    ''' Returns True for Win32s, Windows 9x, NT 3 and 4, and NT 5.0 to 5.2; False for 6.0 to 6.3,
    ''' majors above 6 and Windows CE. For example, version 5.1 gives True and 6.1 gives False.
    ''' Combinations not listed, such as 6.4 or a non-Windows platform, fall out of the Select and
    ''' return the default False.
    ''' </summary>
    Public Function ISXP() As Boolean
        Try
            ' Get the operating system information.
            Select Case Environment.OSVersion.Platform
                Case PlatformID.Win32S
                    ' This version is Win32s on Windows 3.1.
                    Return True
                Case PlatformID.Win32Windows
                    ' This version is Win32 on Windows 95, 98, or Me.
                    Return True
                Case PlatformID.Win32NT
                    ' This version is Win32 on Windows NT 3.51,4, 2000, XP, or Server 2003/2012.
                    Select Case Environment.OSVersion.Version.Major
                        Case 3
                            Return True
                        Case 4
                            Return True
                        Case 5
                            Select Case Environment.OSVersion.Version.Minor
                                Case 0 'WIN_2000
                                    Return True
                                Case 1 'WIN_XP
                                    Return True
                                Case 2 'WIN_2003
                                    Return True
                            End Select
                        Case 6
                            Select Case Environment.OSVersion.Version.Minor
                                Case 0 'WIN_VISTA
                                    Return False
                                Case 1 'WIN_7
                                    Return False
                                Case 2 'WIN_8
                                    Return False
                                Case 3 'WIN_BLUE
                                    Return False
                            End Select
                        Case Else
                            Return False
                    End Select
                Case PlatformID.WinCE
                    ' This version is Windows CE.
                    Return False
            End Select
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

    ''''''''''''""""""""GESTIONE WINDOWS MESSAGE"""""""""
#Region "GESTIONE MESSAGGI"
    ''' <summary>
    ''' Handles volume arrival and removal, but only once AVVIATO is set. Arrival mounts the new
    ''' volumes in their roles, or runs a full redetection when NUOVOHD is set. Removal unmounts
    ''' whichever partition owned the removed letter. Each branch refreshes the tray icon in its
    ''' Finally.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Try
            If AVVIATO Then
                If m.Msg = WM_DEVICECHANGE Then
                    Select Case m.WParam.ToInt32
                        Case DBT_DEVICEARRIVAL
                            Try
                                ' The window-closing worker is restarted if it has stopped, both
                                ' before and after mounting, since mounting can bring up system
                                ' prompts.
                                If BGW_FINESTRE.IsBusy = False Then BGW_FINESTRE.RunWorkerAsync()
                                ' With NUOVOHD set, the arrival is handled by a full unmount and
                                ' redetect. The base WndProc is called here because Exit Sub skips
                                ' the call at the end of this method.
                                If ENCRYPT.Impostazioni.NUOVOHD = True Then
                                    FIND_EASYBACKUP()
                                    MyBase.WndProc(m)
                                    Exit Sub
                                End If
                                ' Only the common header is read first, to check that the payload
                                ' is a volume (type 2) before reading it as the larger
                                ' DEV_BROADCAST_VOLUME.
                                Dim dbh As DEV_BROADCAST_HDR = CType(Marshal.PtrToStructure(m.LParam, GetType(DEV_BROADCAST_HDR)), DEV_BROADCAST_HDR)
                                If dbh.DeviceType = DBT_DEVTYP_VOLUME Then
                                    Dim driveLetters As New List(Of String)()
                                    Dim vol As DEV_BROADCAST_VOLUME = CType(Marshal.PtrToStructure(m.LParam, GetType(DEV_BROADCAST_VOLUME)), DEV_BROADCAST_VOLUME)
                                    driveLetters = GetDriveLettersFromUnitMask(vol.Unitmask)
                                    For Each drive As String In driveLetters   'MONTO EASYBACKUP - WINDATI - PORTABILE
                                        Try
                                            If Not ENCRYPT.Partizione_Lavoro.Montata Then
                                                ' If the password step fails, the remaining new
                                                ' letters are not processed at all.
                                                If ENCRYPT.gestione_password() = False Then Exit For
                                                ' On a single-line If, every colon-separated
                                                ' statement belongs to Then, so check_unita and
                                                ' Continue For run only when the drive was taken as
                                                ' the work partition.
                                                If MONTA_LAVORO(drive) Then check_unita("L") : Continue For
                                            End If
                                            ' A drive recognised as the configuration partition is
                                            ' left unmounted and its letter checked; the portable
                                            ' attempt is skipped for it.
                                            If MONTA_CONFIGURAZIONE(drive) Then ENCRYPT.Partizione_Configurazione.Smonta(False) : check_unita("C") : Continue For
                                            If Not ENCRYPT.Partizione_Portable.Montata Then
                                                If ENCRYPT.gestione_password() = False Then Exit For
                                                If MONTA_PORTABLE(drive) Then check_unita("R")
                                            End If
                                        Catch ex As Exception

                                        End Try
                                    Next
                                    ' AndAlso evaluation order means the password step is only
                                    ' reached when both the work and the portable partitions are
                                    ' mounted.
                                    If ENCRYPT.Partizione_Lavoro.Montata AndAlso ENCRYPT.Partizione_Portable.Montata AndAlso ENCRYPT.gestione_password() Then
                                        ENCRYPT.Partizione_Configurazione.Monta("")
                                    End If
                                    If BGW_FINESTRE.IsBusy = False Then BGW_FINESTRE.RunWorkerAsync()
                                End If
                            Catch ex As Exception
                            Finally
                                Refresh_icon()
                            End Try

                        Case DBT_DEVICEREMOVECOMPLETE ' MODIFICA

                            Try
                                ' The payload is read as a volume structure first and its type
                                ' checked afterwards; Exit Select leaves the Case, and the Finally
                                ' still refreshes the icon.
                                Dim unm As DEV_BROADCAST_VOLUME = CType(Marshal.PtrToStructure(m.LParam, GetType(DEV_BROADCAST_VOLUME)), DEV_BROADCAST_VOLUME)
                                If unm.DeviceType <> DBT_DEVTYP_VOLUME Then Exit Select
                                Dim lista As List(Of String) = GetDriveLettersFromUnitMask(unm.Unitmask)
                                For Each unita As String In lista
                                    ' Each removed letter is matched against the three partitions'
                                    ' letters; removing the portable partition also closes the
                                    ' configuration partition.
                                    Select Case unita
                                        Case ENCRYPT.Partizione_Lavoro.Unita
                                            ENCRYPT.Partizione_Lavoro.Smonta(True)
                                        Case ENCRYPT.Partizione_Configurazione.Unita
                                            ENCRYPT.Partizione_Configurazione.Smonta(True)
                                        Case ENCRYPT.Partizione_Portable.Unita
                                            ENCRYPT.Partizione_Portable.Smonta(True)
                                            ENCRYPT.Partizione_Configurazione.Smonta(False)
                                    End Select
                                Next
                                Exit Select
                            Catch ex As Exception

                            Finally
                                Refresh_icon()
                            End Try
                        Case Else

                    End Select
                End If
            End If
        Catch ex As Exception
        End Try
        ' Every message reaches the default window procedure here, except the NUOVOHD arrival
        ' path, which already called it and returned.
        Try
            MyBase.WndProc(m)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Bit n of the mask stands for drive letter n counted from "A" (character 65). For example, a
    ''' mask of 0x14 (binary 10100) has bits 2 and 4 set and gives "C" and "E". The loop shifts
    ''' right until the mask is zero, so the highest set bit decides the last letter.
    ''' </summary>
    Public Function GetDriveLettersFromUnitMask(ByVal Mask As UInt32) As List(Of String)
        GetDriveLettersFromUnitMask = New List(Of String)
        Dim Index As Integer

        While Mask
            If ((Mask And 1) > 0) Then
                GetDriveLettersFromUnitMask.Add(Convert.ToChar(65 + Index))
            End If

            Mask >>= 1
            Index += 1
        End While
    End Function
#End Region

    ''''''''''''""""""""GESTIONE LOG"""""""""
#Region "GESTIONE LOG"
    ''' <summary>
    ''' Adds the exception, with timestamp and separator, at the top of the log file by reading the
    ''' whole file and rewriting it, so the newest entry comes first. Nothing is written unless the
    ''' log file already exists. With SHOW, only the message text is passed to the string overload
    ''' for display, with writing off, so the entry is not written twice.
    ''' </summary>
    Public Sub LOG(ByVal ERR As System.Exception, Optional ByVal SHOW As Boolean = True, Optional ByVal SCRIVI As Boolean = True)
        Try
            If SCRIVI Then
                If System.IO.File.Exists(ENCRYPT.PATH_LOG) Then
                    Dim _LOG As String = ""
                    Using sr As StreamReader = New StreamReader(ENCRYPT.PATH_LOG)
                        _LOG &= "DATA : " & Now.ToString & vbNewLine
                        _LOG &= "LOG : " & ERR.ToString & vbNewLine
                        _LOG &= "-----------------------------------------------------------------------------------------------" & vbNewLine
                        _LOG &= sr.ReadToEnd & vbNewLine
                    End Using
                    Using sw As StreamWriter = New StreamWriter(ENCRYPT.PATH_LOG)
                        sw.Write(_LOG)
                    End Using
                End If
            End If
            If SHOW = True Then LOG(ERR.Message, SHOW, False)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Same newest-first rewrite as the exception overload. Display goes through SetText and is
    ''' skipped while PROCEDURA_AVVIATA is True. Every failure, including ENCRYPT not yet existing,
    ''' is swallowed.
    ''' </summary>
    Public Sub LOG(ByVal LOG As String, Optional ByVal SHOW As Boolean = True, Optional ByVal SCRIVI As Boolean = True)
        Try
            If SCRIVI Then
                If System.IO.File.Exists(ENCRYPT.PATH_LOG) Then
                    Dim _LOG As String = ""
                    Using sr As StreamReader = New StreamReader(ENCRYPT.PATH_LOG)
                        _LOG &= "DATA : " & Now.ToString & vbNewLine
                        _LOG &= "LOG : " & LOG & vbNewLine
                        _LOG &= "-----------------------------------------------------------------------------------------------" & vbNewLine
                        _LOG &= sr.ReadToEnd & vbNewLine
                    End Using
                    Using sw As StreamWriter = New StreamWriter(ENCRYPT.PATH_LOG)
                        sw.Write(_LOG)
                    End Using
                End If
            End If
            If SHOW AndAlso PROCEDURA_AVVIATA = False Then SetText(LOG)
        Catch ex As Exception

        End Try
    End Sub
    Public Delegate Sub SetTextCallback(ByVal TEXT As String)
    ''' <summary>
    ''' Safe to call from worker threads: off the UI thread it calls itself again through Invoke.
    ''' Non-empty text also makes the form visible; empty text only clears the label.
    ''' </summary>
    Private Sub SetText(ByVal [TEXT] As String)
        Try
            If Me.LB_ERRORE.InvokeRequired Then
                Dim d As New SetTextCallback(AddressOf SetText)
                Me.Invoke(d, New Object() {[TEXT]})
            Else
                Me.LB_ERRORE.Text = [TEXT]
                If [TEXT] <> "" Then Me.Visible = True
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub LB_ERRORE_TextChanged(sender As Object, e As EventArgs) Handles LB_ERRORE.TextChanged
        Try
            ' Each change of the label, including the clear done by the timer, restarts the
            ' SLEEP_TXT countdown, so a message stays about 10 s after its latest change.
            Timer1.Interval = SLEEP_TXT
            Timer1.Enabled = True
            Timer1.Start()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            Timer1.Enabled = False
            Timer1.Stop()
            ' Clearing the label does not hide the form again; it stays visible until closed or
            ' hidden by the user.
            SetText("")
        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''''''''''BACKGROUND WORKER ESTERNO WINDOWS ACTION'''''''''''
#Region "BACKGROUND WORKER"
    ''' <summary>
    ''' Main loop. When the PROCEDURA flag is set, the procedure runs, the flag is cleared and
    ''' saved, and progress -1 asks the UI thread to redetect the drives. Otherwise the loop waits
    ''' SLEEP_PRO, pings and then checks the task folder. It ends on cancellation or when CHIUDI is
    ''' set, and errors are logged without leaving the loop.
    ''' </summary>
    Private Sub BGW_EASYBACKUP_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BGW_EASYBACKUP.DoWork 'PING + TASK
        Do
            Try
                ' sender is typed Object, so CancellationPending is resolved by late binding at
                ' run time.
                If sender.CancellationPending Then Exit Do
                If ENCRYPT.Impostazioni.PROCEDURA = True Then
                    PROCEDURA()
                    ' The flag is cleared and saved only after PROCEDURA returns, so a flag set
                    ' during the run is overwritten here.
                    ENCRYPT.Impostazioni.PROCEDURA = False
                    ENCRYPT.Impostazioni.SAVE()
                    BGW_EASYBACKUP.ReportProgress(-1)
                    Continue Do
                End If
                If sender.CancellationPending Then Exit Do
                Thread.Sleep(SLEEP_PRO)
                GET_PING()
                If sender.CancellationPending Then Exit Do
                GET_TASK()
            Catch ex As Exception
                LOG(ex, True, True)
            End Try
        Loop Until CHIUDI
    End Sub
    ''' <summary>
    ''' Command listener. Messages are read as ASCII in the form "mess/command[/password]". CHIUDI,
    ''' MONTA and SMONTA need mess plus "0" to pass EasybackupDll.gino. EASYBACKUP needs the
    ''' password to equal PWD_CONFIGURAZIONE, ignoring case. Each handled command sends its answer
    ''' through Broadcast.
    ''' </summary>
    Private Sub BGW_UDP_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BGW_UDP.DoWork
        Dim data() As Byte
        Try
            Dim udpClient As New UdpClient()
            udpClient.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
            udpClient.Client.Bind(New System.Net.IPEndPoint(System.Net.IPAddress.Any, LISTENPORT))
            ' The one-second receive timeout makes Receive throw regularly, so the loop gets back
            ' to its cancellation and CHIUDI checks even when no datagram arrives.
            udpClient.Client.ReceiveTimeout = 1000
            Do
                Dim mess, comm, password As String
                Dim arr() As String
                Try
                    If sender.CancellationPending Then Exit Do
                    Dim ip As New System.Net.IPEndPoint(System.Net.IPAddress.Any, 0)
                    ' Receive fills ip with the sender's endpoint, which the loopback test further
                    ' down relies on.
                    data = udpClient.Receive(ip)
                    Dim ricevuto As String = System.Text.Encoding.ASCII.GetString(data)
                    If ricevuto.Contains("/") Then
                        ' For example "abc/MONTA/x" splits into "abc", "MONTA" and "x". Without a
                        ' third part the password stays empty, and slashes beyond the third part
                        ' are ignored.
                        arr = ricevuto.Split("/")
                        mess = arr(0)
                        comm = arr(1)
                        password = ""
                        If arr.Length > 2 Then
                            password = arr(2)
                        End If
                        Select Case comm.ToUpper
                            Case "CHIUDI"
                                ' The check value is the first part with "0" appended, e.g.
                                ' "abc/CHIUDI" is checked as "abc0".
                                mess &= "0"
                                If EasybackupDll.gino(mess) Then
                                    Broadcast("ok")
                                    CHIUDI = True
                                    ' CHIUDI is already set, so the close marshalled to the UI
                                    ' thread really exits, and this loop ends at its Until test.
                                    Chiudi_Form()
                                    GoTo en
                                Else
                                    LOG("Check errato , " & ricevuto, True, True)
                                    Broadcast("Check Errato")
                                    GoTo en
                                End If
                            Case "MONTA"
                                mess &= "0"
                                If EasybackupDll.gino(mess) Then
                                    If ENCRYPT.Partizione_Configurazione.Monta("") Then
                                        Broadcast("ok")
                                    Else
                                        LOG(ENCRYPT.Partizione_Configurazione.errore, True, True)
                                        Broadcast("Errore : " & ENCRYPT.Partizione_Configurazione.errore)
                                    End If
                                    GoTo en
                                Else
                                    LOG("Check errato , " & ricevuto, True, True)
                                    Broadcast("Check Errato")
                                    GoTo en
                                End If
                            Case "SMONTA"
                                mess &= "0"
                                If EasybackupDll.gino(mess) Then
                                    If ENCRYPT.Partizione_Configurazione.Smonta(False) Then
                                        Broadcast("ok")
                                    Else
                                        LOG(ENCRYPT.Partizione_Configurazione.errore, True, True)
                                        Broadcast("Errore : " & ENCRYPT.Partizione_Configurazione.errore)
                                    End If
                                    GoTo en
                                Else
                                    LOG("Check errato , " & ricevuto, True, True)
                                    Broadcast("Check Errato")
                                    GoTo en
                                End If
                            Case "EASYBACKUP"
                                If password.ToLower = ENCRYPT.Impostazioni.PWD_CONFIGURAZIONE.ToLower Then
                                    ' Setting and saving the flag is all that happens here;
                                    ' BGW_EASYBACKUP runs the procedure on its next pass.
                                    ENCRYPT.Impostazioni.PROCEDURA = True
                                    ENCRYPT.Impostazioni.SAVE()
                                    Broadcast("ok")
                                Else
                                    Broadcast("password errata")
                                End If
                                GoTo en
                        End Select
                    Else
                        'la parola sola vale da questo pc: dalla rete serve EASYBACKUP con la password
                        If ricevuto.ToLower = "easybackup" AndAlso System.Net.IPAddress.IsLoopback(ip.Address) Then
                            ' A bare "easybackup" from the local machine triggers the procedure
                            ' without any reply being sent.
                            ENCRYPT.Impostazioni.PROCEDURA = True
                            ENCRYPT.Impostazioni.SAVE()
                        End If
                    End If
                Catch ex As Exception
                    ' Receive timeouts and parsing errors, such as a message with nothing after
                    ' the slash, all land here and are ignored.
                    Application.DoEvents()
                End Try
en:
                Application.DoEvents()
            Loop Until CHIUDI

            ' Each teardown step has its own Try, so one failing call does not skip closing the
            ' socket.
            Try
                udpClient.Client.Disconnect(False)
            Catch ex As Exception
            End Try
            Try
                udpClient.Client.Shutdown(SocketShutdown.Both)
            Catch ex As Exception
            End Try
            Try
                udpClient.Client.Close()
            Catch ex As Exception
            End Try

            Try
                udpClient.Client.Dispose()
            Catch ex As Exception
            End Try
            Try

                udpClient.Close()
            Catch ex As Exception

            End Try
        Catch ex As Exception
            ' Reached when the socket cannot be created or bound; the worker then ends and no UDP
            ' commands are received until the program restarts.
            LOG("Riavviare il Pc!", True, True)
        End Try
    End Sub
    ''' <summary>
    ''' Every 500 ms looks for a top-level window titled exactly "Microsoft Windows" and posts
    ''' WM_CLOSE to it. The loop runs until cancellation or CHIUDI, then waits SLEEP_FIN before
    ''' ending.
    ''' </summary>
    Private Sub BGW_FINESTRE_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BGW_FINESTRE.DoWork
        Try
            ' WM_CLOSE is the standard Win32 close message (0x10).
            Dim WM_CLOSE As UInt32 = &H10
            Dim handle As Int32 = 0
            Thread.Sleep(100)
            Application.DoEvents()
            Do
                If sender.CancellationPending Then Exit Do
                handle = FindWindowEx(0, 0, Nothing, "Microsoft Windows")
                If handle > 0 Then
                    PostMessage(handle, WM_CLOSE, 0, 0)
                    Application.DoEvents()
                    Thread.Sleep(500)
                Else
                    Application.DoEvents()
                    Thread.Sleep(500)
                End If
            Loop Until CHIUDI
            Application.DoEvents()
            Thread.Sleep(SLEEP_FIN)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Every SLEEP_BKP the queue is walked from the last item to the first, so RemoveAt(z) never
    ''' shifts an item not yet visited. Jobs with TIPO True mount the configuration partition for
    ''' the copy and unmount it afterwards. An item is removed only if its whole job finished
    ''' without throwing; otherwise it stays and is retried on the next pass.
    ''' </summary>
    Private Sub BGW_BACKUP_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BGW_BACKUP.DoWork 'AVVIO BACKUP
        Do
            Try
                Thread.Sleep(SLEEP_BKP)
                Dim nome As String = ""
                If LIST_BACKUP.Count > 0 Then
                    For z As Integer = LIST_BACKUP.Count - 1 To 0 Step -1
                        ' Cancellation mid-queue ends the worker at once; the remaining items stay
                        ' in LIST_BACKUP.
                        If sender.CancellationPending Then Exit Sub
                        Dim BK As BackupCLASS = LIST_BACKUP.Item(z)
                        nome = BK.NOME
                        LOG("Inizio backup " & nome, True, True)
                        Try
                            Dim list_roboc As List(Of BACKUP_) = BK.GET_BACKUP()
                            If BK.TIPO = True Then
                                ENCRYPT.Partizione_Configurazione.Monta("")
                            End If
                            For Each bp As BACKUP_ In list_roboc
                                Try
                                    Application.DoEvents()
                                    If IO.Directory.Exists(bp.SORGENTE) Then
                                        If IO.Directory.Exists(bp.DESTINO) = False Then
                                            IO.Directory.CreateDirectory(bp.DESTINO)
                                            Application.DoEvents()
                                        End If
                                        ' Each copy runs on its own thread with the command text
                                        ' as its parameter. After SLEEP_BAR the worker aborts it
                                        ' on cancellation, otherwise waits for it with Join, so
                                        ' the copies run one after another.
                                        Dim THBK As New Thread(AddressOf RunROBOCOPY)
                                        THBK.Start(bp.CMD)
                                        Thread.Sleep(SLEEP_BAR)
                                        If sender.CancellationPending Then THBK.Abort()
                                        If sender.CancellationPending Then Continue For
                                        THBK.Join()
                                    Else
                                        ' A missing source skips only that copy; the job still
                                        ' counts as done and is removed from the queue.
                                        LOG("Sorgente non trovata", True, True)
                                    End If
                                Catch ex As Exception

                                End Try
                            Next
                            If BK.TIPO = True Then
                                ENCRYPT.Partizione_Configurazione.Smonta(False)
                            End If
                            LIST_BACKUP.RemoveAt(z)
                        Catch ex As Exception
                            LOG(ex, True, True)
                        End Try
                    Next
                    ' nome holds the last job processed, so only that name gets a "Fine backup"
                    ' entry.
                    If nome <> "" Then
                        LOG("Fine backup " & nome, True, True)
                    End If
                End If
            Catch ex As Exception
                LOG(ex, True, True)
            End Try
        Loop Until CHIUDI

    End Sub
#End Region

    ''''''''''''METODI'''''''''''''

    Public Sub Broadcast(ByVal message As String)
        ' Sends the lower-cased reply as ASCII to the host or address in the BROADCAST setting on
        ' port 12346. The one-second pauses before and after mean each reply holds the listener
        ' loop for about two seconds.
        Try
            System.Threading.Thread.Sleep(1000)
            Dim acceptbroad As String = ENCRYPT.Impostazioni.BROADCAST
            Dim udp As New UdpClient(acceptbroad, 12346)
            Dim bytes() As Byte
            udp.EnableBroadcast = True
            Dim mes As String = message.ToLower
            bytes = System.Text.Encoding.ASCII.GetBytes(mes)
            udp.Send(bytes, bytes.Length)
            udp.Close()
            System.Threading.Thread.Sleep(1000)
        Catch ex As Exception
            LOG(ex, True, True)
        End Try
    End Sub

#Region "PROCEDURE"
    ''' <summary>
    ''' Main procedure. It writes the FUORITUT.ESC flag file and waits 6.5 s before choosing a
    ''' branch. With TENTATIVI at 3 or more PROCEDURA3 runs, whatever criptata says; otherwise
    ''' criptata True runs PROCEDURA1 and False runs PROCEDURA2. The portable partition is prepared
    ''' afterwards, its encryption is started on a separate thread and the notification mail goes
    ''' out without waiting for it.
    ''' </summary>
    Public Sub PROCEDURA()
        Try
            ' Test mode stops here, so nothing is formatted or copied.
            If TEST Then
                MsgBox("TEST OK")
                SendEmail(True)
                Exit Sub
            End If
            FUORITUTTI()
            Thread.Sleep(6500)
            If ENCRYPT.Impostazioni.TENTATIVI >= 3 Then
                PROCEDURA3()
            Else
                Select Case ENCRYPT.Partizione_Lavoro.criptata
                    Case True ' PRIMA INSTALLAZIONE
                        PROCEDURA1()
                    Case False 'PROCEDURA BACKUP
                        PROCEDURA2()
                End Select
            End If
            PROCEDURA_REMOVIBILE()
            th = New Thread(AddressOf CRIPTA_PORTATILE)
            th.Start(ENCRYPT.Partizione_Portable.Unita)
            SendEmail(False)
        Catch ex As Exception
            LOG(ex.Message, False, True)
        End Try
    End Sub
    ''' <summary>
    ''' First-run path: mount the work partition, change its password, format it, label it
    ''' EASYBACKUP, then mount the configuration partition and copy its content onto the work
    ''' partition. Each failing step is logged to file and the later steps still run, except that
    ''' nothing after the first mount runs if that mount fails.
    ''' </summary>
    Public Sub PROCEDURA1()
        Try
            If ENCRYPT.Partizione_Lavoro.Monta("") Then   'montaggio easybackup
                Dim unita As String = ENCRYPT.Partizione_Lavoro.Unita
                Dim unitaSTR As String = ENCRYPT.Partizione_Lavoro.unitaSTR
                If Not ENCRYPT.Partizione_Lavoro.Cambiapassword() Then    'impostazione nuova password di protezione
                    LOG(ENCRYPT.Partizione_Lavoro.errore, False, True)
                End If
                If Not ENCRYPT.Formatta_unita(unita) Then   'formattazione easybackup in stato criptato
                    LOG(ENCRYPT.ErroreDLL, False, True)
                End If
                If Not ENCRYPT.CHANGE_LABEL(unita, "EASYBACKUP") Then   'imposto nome unita
                    LOG("Change Label", False, True)
                End If
                If ENCRYPT.Partizione_Configurazione.Monta("") Then 'montaggio unità configurazione
                    COPIA_CONF_SU_LAVORO()  'backup da quaderno configurazione ad easybackup
                Else
                    LOG(ENCRYPT.Partizione_Configurazione.errore, False, True)
                End If
            Else
                LOG(ENCRYPT.Partizione_Lavoro.errore, False, True)
            End If
        Catch ex As Exception
            LOG(ex.Message, False, True)
        End Try
    End Sub
    ''' <summary>
    ''' Backup path. The work partition is formatted and relabelled, and the configuration partition
    ''' is mounted. Robocopy then copies the data and user sources into the configuration's
    ''' Destino_Path folder, and the Pixel source into the configuration root. COPIA_CONF_SU_LAVORO
    ''' finally copies these onto the fresh work partition. Empty source paths from the wizard
    ''' configuration are left out.
    ''' </summary>
    Public Sub PROCEDURA2()
        Try
            If Not ENCRYPT.Formatta_unita(ENCRYPT.Partizione_Lavoro.Unita) Then
                LOG(ENCRYPT.ErroreDLL, False, True)
            End If
            If Not ENCRYPT.CHANGE_LABEL(ENCRYPT.Partizione_Lavoro.Unita, "EASYBACKUP") Then   'imposto nome unita
                LOG("Change Label", False, True)
            End If
            'MONTO UNITA CONFIGURAZIONE
            If ENCRYPT.Partizione_Configurazione.Monta("") Then
                'COPIO DATI PER ROBOCOPY
                Dim backup As New BackupCLASS
                ' Source and destination folders come from the configuration saved by the wizard.
                Dim cf As New wizardclass
                cf.LOAD_CONFIGURAZIONE()
                If cf.Sorgente_Dati <> "" Then backup.PATH_SORGENTE.Add(cf.Sorgente_Dati)
                If cf.Sorgente_User <> "" Then backup.PATH_SORGENTE.Add(cf.Sorgente_User)
                backup.DRIVE_DESTINO.Add(ENCRYPT.Partizione_Configurazione.unitaSTR & cf.Destino_Path)
                ' Robocopy options: /e copies subfolders including empty ones, /w:0 /r:0 disable
                ' retries, and /COPYALL keeps all file information. /NFL /NDL drop the file and
                ' folder lists from the output, /XA:SH skips system and hidden files, /fft uses
                ' FAT time granularity and /XJ skips junction points.
                backup.ARGS = "/e /w:0 /r:0 /COPYALL /NFL /NDL /XA:SH /fft /XJ  "
                backup.NOME = "WINDAT"
                Dim list As List(Of BACKUP_) = backup.GET_BACKUP
                For Each bc As BACKUP_ In list
                    Try
                        RunROBOCOPY(bc.CMD)
                    Catch ex As Exception
                        LOG(ex.Message, False, True)
                    End Try
                Next
                backup = New BackupCLASS
                If cf.Sorgente_Pixel <> "" Then backup.PATH_SORGENTE.Add(cf.Sorgente_Pixel)
                backup.DRIVE_DESTINO.Add(ENCRYPT.Partizione_Configurazione.unitaSTR)
                backup.ARGS = "/e /w:0 /r:0 /COPYALL /NFL /NDL /XA:SH /fft /XJ  "
                backup.NOME = "WINDAT"
                list = New List(Of BACKUP_)
                list = backup.GET_BACKUP
                For Each bc As BACKUP_ In list
                    Try
                        RunROBOCOPY(bc.CMD)
                    Catch ex As Exception
                        LOG(ex.Message, False, True)
                    End Try

                Next
                COPIA_CONF_SU_LAVORO()

            Else
                LOG(ENCRYPT.Partizione_Configurazione.errore, False, True)
            End If
        Catch ex As Exception
            LOG(ex.Message, False, True)
        End Try
    End Sub
    ''' <summary>
    ''' Path used once TENTATIVI reaches 3. It redetects the drives with Password_inserita set True
    ''' and restores it after, then tries to mount the work partition and change its password. The
    ''' work and configuration letters are then formatted whether or not that mount succeeded.
    ''' Errors are swallowed.
    ''' </summary>
    Public Sub PROCEDURA3()
        Try
            ENCRYPT.Password_inserita = True
            FIND_EASYBACKUP() 'PER MONTAGGIO
            ENCRYPT.Password_inserita = False
            ' The letter is captured before Monta, so the format below targets it even when
            ' mounting fails.
            Dim unita As String = ENCRYPT.Partizione_Lavoro.Unita
            If ENCRYPT.Partizione_Lavoro.Monta("") = True Then
                If Not ENCRYPT.Partizione_Lavoro.Cambiapassword() Then
                    LOG(ENCRYPT.Partizione_Lavoro.errore, False, True)
                End If
            End If
            If Not ENCRYPT.Formatta_unita(unita) Then   'formattazione easybackup in stato criptato
                LOG(ENCRYPT.ErroreDLL, False, True)
            End If
            If Not ENCRYPT.Formatta_unita(ENCRYPT.Partizione_Configurazione.Unita) Then   'formattazione easybackup in stato criptato
                LOG(ENCRYPT.ErroreDLL, False, True)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Two robocopy passes onto the work partition root. The first copies the configuration's
    ''' Destino_Path folder and the second the _PIXIMAGE folder. Each runs only if its source folder
    ''' exists.
    ''' </summary>
    Public Sub COPIA_CONF_SU_LAVORO()
        Try
            Dim cls As New wizardclass
            cls.LOAD_CONFIGURAZIONE()
            Dim sorgente As String = ENCRYPT.Partizione_Configurazione.unitaSTR & cls.Destino_Path
            Dim destino As String = ENCRYPT.Partizione_Lavoro.unitaSTR
            If IO.Directory.Exists(sorgente) Then
                Dim backup As New BackupCLASS
                backup.PATH_SORGENTE.Add(sorgente)
                backup.DRIVE_DESTINO.Add(destino)
                backup.ARGS = "/e /w:0 /r:0 /COPYALL /NFL /NDL /XA:SH /fft /XJ  "
                backup.NOME = "WINDAT"
                Dim list As List(Of BACKUP_) = backup.GET_BACKUP
                For Each bc As BACKUP_ In list
                    Try
                        RunROBOCOPY(bc.CMD)
                    Catch ex As Exception
                        LOG(ex.Message, False, True)
                    End Try
                Next
            End If

            Dim sorgente_pix As String = ENCRYPT.Partizione_Configurazione.unitaSTR & ENCRYPT.Quaderno._PIXIMAGE
            Dim destino_pix As String = ENCRYPT.Partizione_Lavoro.unitaSTR
            If IO.Directory.Exists(sorgente_pix) Then
                Dim backup_Pix As New BackupCLASS
                backup_Pix.PATH_SORGENTE.Add(sorgente_pix)
                backup_Pix.DRIVE_DESTINO.Add(destino_pix)
                backup_Pix.ARGS = "/e /w:0 /r:0 /COPYALL /NFL /NDL /XA:SH /fft /XJ  "
                backup_Pix.NOME = "PIXEL"
                Dim list_Pix As List(Of BACKUP_) = backup_Pix.GET_BACKUP
                For Each bc As BACKUP_ In list_Pix
                    Try
                        RunROBOCOPY(bc.CMD)
                    Catch ex As Exception
                        LOG(ex.Message, False, True)
                    End Try
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Prepares the portable partition: mount it, set a new password (stopping if that fails),
    ''' format it and make sure an empty PATH_BAT file exists at its root. For example, letter "E"
    ''' gives "E:\" followed by PATH_BAT.
    ''' </summary>
    Public Sub PROCEDURA_REMOVIBILE()
        Try
            If ENCRYPT.Partizione_Portable.Monta("") Then
                Dim unita As String = ENCRYPT.Partizione_Portable.Unita
                If Not ENCRYPT.Partizione_Portable.Cambiapassword() Then    'impostazione nuova password di protezione
                    LOG(ENCRYPT.Partizione_Portable.errore, True, True)
                    Exit Sub
                End If
                If Not ENCRYPT.Formatta_unita(unita) Then   'formattazione easybackup in stato criptato
                    LOG(ENCRYPT.ErroreDLL, True, True)
                End If
                Dim FILE_BAT As String = unita & ":\" & ENCRYPT.PATH_BAT
                If Not System.IO.File.Exists(FILE_BAT) Then
                    Using x As FileStream = File.Create(FILE_BAT)
                    End Using
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the thread started by PROCEDURA; errors are swallowed because nothing waits on this
    ''' thread.
    ''' </summary>
    Public Sub CRIPTA_PORTATILE(ByVal U As String)
        Try
            ENCRYPT.Partizione_Portable.Crypta(U, "nessuna")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Writes "N" to FUORITUT.ESC inside Quaderno.CONFIG, overwriting any earlier content, but only
    ''' when that folder exists. The file name is appended directly, so CONFIG is expected to end
    ''' with a path separator.
    ''' </summary>
    Public Sub FUORITUTTI()
        Try
            Dim PATH_TMP As String = ENCRYPT.Quaderno.CONFIG & "FUORITUT.ESC"
            If System.IO.Directory.Exists(ENCRYPT.Quaderno.CONFIG) Then
                Using x As StreamWriter = New StreamWriter(PATH_TMP)
                    x.Write("N")
                End Using
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds an HTML mail with each piece of AZIENDA.PIX in its own div and sends it over SMTP on
    ''' port 587 with SSL. The host comes from ENCRYPT.Impostazioni.SMTP. The subject says whether
    ''' this is a test or a real backup, and failures are logged and shown.
    ''' </summary>
    Public Sub SendEmail(Optional ByVal prova As Boolean = False)
        Try
            Dim LISTA() As String
            Dim FILE As String = My.Computer.FileSystem.ReadAllText(ENCRYPT.Quaderno.CONFIG & "AZIENDA.PIX")

            LISTA = FILE.Split(vbNewLine)
            Dim mail As New System.Net.Mail.MailMessage
            If prova Then
                mail.Subject = "TEST EasyBackup"
            Else
                mail.Subject = "Nuovo Backup eseguito"
            End If

            mail.DeliveryNotificationOptions = Net.Mail.DeliveryNotificationOptions.OnFailure
            mail.IsBodyHtml = True
            mail.Body = "<body>"
            For Each s As String In LISTA
                Try
                    mail.Body &= "<div>" & s & "</div><br/>"
                Catch ex As Exception

                End Try
            Next
            mail.Body &= "</body>"
            mail.DeliveryNotificationOptions = Net.Mail.DeliveryNotificationOptions.OnFailure
            mail.To.Add("avvisi@mail.example")
            mail.From = New Net.Mail.MailAddress("avvisi@mail.example", "EasyBackup", System.Text.Encoding.UTF8)
            Dim smtp As New System.Net.Mail.SmtpClient

            smtp.Credentials = New System.Net.NetworkCredential("avvisi@mail.example", "<SMTP_PASSWORD>")
            smtp.Port = 587
            smtp.Host = ENCRYPT.Impostazioni.SMTP
            smtp.EnableSsl = True
            smtp.Send(mail)

        Catch ex As Exception
            LOG(ex, True, True)
        End Try
    End Sub
    ''' <summary>
    ''' Turns an EasyTask into a queued BackupCLASS. Destination "EASYBACKUP" means both the
    ''' configuration and the work partitions, and TIPO True so BGW_BACKUP mounts configuration
    ''' during the copy; any other destination must be an existing folder. Source "QUADERNO" means
    ''' the DATI and USER folders, otherwise it must be an existing folder. Each failure sets
    ''' ERROREBK and returns False without touching lista.
    ''' </summary>
    Public Function ADD_BACKUP(ByVal arg As EasyTask, ByVal lista As List(Of BackupCLASS)) As Boolean
        Try
            ERROREBK = ""
            Dim bk As New BackupCLASS
            If arg.path_destino = "EASYBACKUP" Then
                bk.TIPO = True
                If ENCRYPT.Partizione_Configurazione.Unita <> "" Then
                    If ENCRYPT.Partizione_Lavoro.Unita <> "" Then
                        If arg.path_sorgente = "QUADERNO" Then
                            ' Quaderno sources go into a WINDAT subfolder on both partitions;
                            ' other sources go to the partition roots.
                            bk.DRIVE_DESTINO.Add(ENCRYPT.Partizione_Configurazione.unitaSTR & "\" & "WINDAT")
                            bk.DRIVE_DESTINO.Add(ENCRYPT.Partizione_Lavoro.unitaSTR & "\" & "WINDAT")
                        Else
                            bk.DRIVE_DESTINO.Add(ENCRYPT.Partizione_Configurazione.unitaSTR)
                            bk.DRIVE_DESTINO.Add(ENCRYPT.Partizione_Lavoro.unitaSTR)
                        End If

                    Else
                        ERROREBK = "Partizione Backup non trovata"
                        Return False
                    End If
                Else
                    ERROREBK = "Partizione Configurazione non trovata"
                    Return False
                End If
            Else
                If IO.Directory.Exists(arg.path_destino) Then
                    bk.DRIVE_DESTINO.Add(arg.path_destino)
                Else
                    ERROREBK = "Path destino non trovata"
                    Return False
                End If
            End If
            If arg.path_sorgente = "QUADERNO" Then
                ' And evaluates both sides; both folders must be known or the task is rejected.
                If ENCRYPT.Quaderno.DATI <> "" And ENCRYPT.Quaderno.USER <> "" Then
                    bk.PATH_SORGENTE.Add(ENCRYPT.Quaderno.DATI)
                    bk.PATH_SORGENTE.Add(ENCRYPT.Quaderno.USER)
                Else
                    ERROREBK = "Sorgenti quaderno non trovate"
                    Return False
                End If
            Else
                If IO.Directory.Exists(arg.path_sorgente) Then
                    bk.PATH_SORGENTE.Add(arg.path_sorgente)
                Else
                    ERROREBK = "path sorgente non trovata"
                    Return False
                End If
            End If
            ' Task args and name are copied unchecked; the final command comes from
            ' BackupCLASS.GET_BACKUP.
            bk.ARGS = arg.args
            bk.NOME = arg.name
            lista.Add(bk)
            Return True
        Catch ex As Exception
            LOG(ex.Message, True, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs the given command text with the stored admin credentials and adds its output to the
    ''' backup log; errors are swallowed so one failed copy does not stop the caller's loop.
    ''' </summary>
    Public Sub RunROBOCOPY(ByVal arguments As String)
        Try
            SCRIVI_LOG(ENCRYPT.RunCMD(arguments, ENCRYPT.Impostazioni.ADMIN_USER, ENCRYPT.Impostazioni.ADMIN_PASSWORD, ENCRYPT.Impostazioni.DOMINIO, False))
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds text at the top of the PATH_BKP file, creating it if missing. Writing is gated on the
    ''' main log file PATH_LOG existing, not on PATH_BKP.
    ''' </summary>
    Public Sub SCRIVI_LOG(ByVal testo As String)
        Try
            If System.IO.File.Exists(ENCRYPT.PATH_LOG) Then
                Dim PATHBK As String = ENCRYPT.PATH_BKP
                If Not System.IO.File.Exists(PATHBK) Then
                    Using x As FileStream = File.Create(PATHBK)
                    End Using
                End If
                Dim backup As String = ""
                Using sr As StreamReader = New StreamReader(PATHBK)
                    backup = sr.ReadToEnd
                End Using
                Using sw As StreamWriter = New StreamWriter(PATHBK)
                    sw.Write(testo & vbNewLine & backup)
                End Using
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "TASK PING"
    ''' <summary>
    ''' Handles at most one task file per call, the first one returned by GetFiles. Once read, the
    ''' file is deleted whatever happens: queued, rejected by ADD_BACKUP, or unparseable, with the
    ''' last two logged. A file whose read throws stays for the next pass. Each call ends with a
    ''' SLEEP_FIND pause.
    ''' </summary>
    Public Sub GET_TASK()
        Try
            Try
                If IO.Directory.Exists(ENCRYPT.DIR_TAS) Then
                    Dim listfile() As String = IO.Directory.GetFiles(ENCRYPT.DIR_TAS)
                    If listfile.Length > 0 Then
                        Dim file As String = listfile(0)
                        Dim line As String = ""
                        Using sr As StreamReader = New StreamReader(file)
                            line = sr.ReadToEnd
                        End Using
                        Dim task As New EasyTask
                        If task.Load(line) Then
                            If ADD_BACKUP(task, LIST_BACKUP) Then
                                IO.File.Delete(file)
                                ' For tasks marked delete, the Windows scheduled task with the
                                ' same name is removed after queuing.
                                If task.delete Then
                                    Dim scheduledTasks As New TaskCollection()
                                    If scheduledTasks.Count > 0 Then scheduledTasks.Remove(task.name)
                                End If
                            Else
                                IO.File.Delete(file)
                                LOG(ERROREBK, True, True)
                            End If
                        Else
                            LOG(task.errore, True, True)
                            IO.File.Delete(file)
                        End If

                    End If
                End If
                Thread.Sleep(SLEEP_FIND)
            Catch ex As Exception
                LOG(ex, True, True)
            End Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each successful ping of the configured IP sets and saves the PROCEDURA flag. While that host
    ''' keeps answering, the procedure is therefore triggered again on every pass of BGW_EASYBACKUP.
    ''' Every branch waits SLEEP_PIN.
    ''' </summary>
    Public Sub GET_PING()
        Try
            With ENCRYPT.Impostazioni
                If .IP <> "" Then
                    If My.Computer.Network.IsAvailable = True Then
                        If My.Computer.Network.Ping(.IP) Then
                            ENCRYPT.Impostazioni.PROCEDURA = True
                            ENCRYPT.Impostazioni.SAVE()
                        End If
                        Thread.Sleep(SLEEP_PIN)
                    Else
                        Thread.Sleep(SLEEP_PIN)
                    End If
                Else
                    Thread.Sleep(SLEEP_PIN)
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
#End Region

    Private Sub BGW_EASYBACKUP_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BGW_EASYBACKUP.ProgressChanged
        Try
            ' Runs on the UI thread. -1 is sent by BGW_EASYBACKUP after PROCEDURA and redetects
            ' the drives with Password_inserita True for the duration. -2 would start BGW_BACKUP
            ' with an EasyTask if it were idle.
            Select Case e.ProgressPercentage
                Case -2
                    Dim task As EasyTask = CType(e.UserState, EasyTask)
                    If Not BGW_BACKUP.IsBusy Then BGW_BACKUP.RunWorkerAsync(task)
                Case -1
                    ENCRYPT.Password_inserita = True
                    FIND_EASYBACKUP() 'PER MONTAGGIO
                    ENCRYPT.Password_inserita = False
                Case Else

            End Select
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens the portable partition in Explorer. If it is not mounted but its letter is known, it
    ''' asks for the password and mounts it first. A mount error goes straight into LB_ERRORE, which
    ''' starts the usual clear timer.
    ''' </summary>
    Private Sub PB_REMOVIBILE_DoubleClick(sender As Object, e As EventArgs) Handles PB_REMOVIBILE.DoubleClick
        Try
            If ENCRYPT.Partizione_Portable.Montata Then
                System.Diagnostics.Process.Start(ENCRYPT.Partizione_Portable.unitaSTR)
            Else
                If ENCRYPT.Partizione_Portable.Unita <> "" Then
                    If ENCRYPT.gestione_password() = False Then Exit Sub
                    If ENCRYPT.Partizione_Portable.Monta("") Then
                        System.Diagnostics.Process.Start(ENCRYPT.Partizione_Portable.unitaSTR)
                    Else
                        LB_ERRORE.Text = ENCRYPT.Partizione_Portable.errore
                    End If
                Else
                    LOG("Unità removibile non trovata", True, True)
                End If
            End If
        Catch ex As Exception
            LOG(ex, True, True)
        End Try
    End Sub

    Private Sub PB_BACKUP_DoubleClick(sender As Object, e As EventArgs) Handles PB_BACKUP.DoubleClick
        Try

            ' Opens the work partition root without mounting it; nothing happens if its letter is
            ' unknown.
            If ENCRYPT.Partizione_Lavoro.Unita <> "" Then
                System.Diagnostics.Process.Start(ENCRYPT.Partizione_Lavoro.unitaSTR)
            End If

        Catch ex As Exception
            LOG(ex, True, True)
        End Try
    End Sub
    Private Sub ts_info_Click(sender As Object, e As EventArgs) Handles ts_info.Click
        Try
            MsgBox("Versione : " & VERSIONE)
        Catch ex As Exception

        End Try
    End Sub

    '''''''''CLASSI STRUTTURE PER EVENTI WINDOWS NOTIFICATION
#Region "CLASSI_STRUTTURE"
    ''' <summary>
    ''' Matches the Win32 DEV_BROADCAST_HDR layout of three 32-bit fields; WndProc reads only this
    ''' header first to learn the payload type.
    ''' </summary>
    Public Structure DEV_BROADCAST_HDR
        Public Size As UInteger
        Public DeviceType As UInteger
        Public Reserved As UInteger
    End Structure
    ''' <summary>
    ''' Matches the Win32 DEV_BROADCAST_VOLUME layout: the header fields, then the unit mask (bit 0
    ''' is drive A), then a 16-bit flags field.
    ''' </summary>
    Public Structure DEV_BROADCAST_VOLUME
        Public Size As UInteger
        Public DeviceType As UInteger
        Public Reserved As UInteger
        Public Unitmask As UInteger
        Public Flags As UShort
    End Structure
#End Region
End Class
