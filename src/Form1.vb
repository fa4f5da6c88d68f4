' Finds, mounts and encrypts three partitions (work, configuration and portable) through the
' EasybackupDll object ENCRYPT, and runs Robocopy backup jobs, all from one window. Load builds
' ENCRYPT and checks prerequisites. Shown checks the password, mounts the drives and starts four
' BackgroundWorkers. BGW_FIND turns job files into BackupCLASS entries in LIST_BACKUP, BGW_BACKUP
' drains that list, BGW_CRYPT drains LIST_CRYPT, and BGW_PING waits for the configured IP to
' answer, after which PROCEDURA runs. WndProc reacts to volumes being plugged in or removed. Both
' queues are plain lists shared by the UI thread and the workers.
Imports System.IO
Imports System.ComponentModel
Imports System.Threading
Imports System.Management
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports Edanmo.TaskScheduler
Imports System.ServiceProcess
''' <summary>
''' State lives in fields shared by the UI thread and the four workers. Most handlers catch every
''' exception and either log it or drop it, so one failing step does not end the loop or handler
''' around it.
''' </summary>
Public Class Form1

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to True only while PROCEDURA runs. During that time the string LOG stops adding lines to
    ''' the on-screen list and both ProgressChanged handlers leave the bar alone, while writing to
    ''' the log file goes on.
    ''' </summary>
    Public PROCEDURA_AVVIATA As Boolean = False

    ''' <summary>
    ''' Created in CHECK_INIZIALI during Load. The partitions, settings, credentials and command
    ''' runner are all reached through it, so it must exist before Shown mounts drives and starts
    ''' the workers.
    ''' </summary>
    Private WithEvents ENCRYPT As EasybackupDll

    '******************************************************************************************''    
#Region "IMPOSTAZIONI GENERALI rete"
    Public LISTENPORT As Integer = 12345

#End Region
#Region "Variabili generali"
    '******************************************************************************************''    
    ' WM_DEVICECHANGE
    Const SLEEP_FIN As Integer = 1000
    ''' <summary>
    ''' Poll pauses in milliseconds. SLEEP_PIN paces the ping, job-file and backup loops, SLEEP_CRY
    ''' paces the encryption progress polling, and SLEEP_BAR is the wait after each Robocopy start.
    ''' </summary>
    Const SLEEP_PIN As Integer = 1000
    Const SLEEP_CRY As Integer = 1000
    Const SLEEP_BAR As Integer = 1000
    Const SLEEP_PRC As Integer = 1000
    Const N_PING = 3
    ''' <summary>
    ''' WM_DEVICECHANGE (0x219) and its event codes use the Windows values: 32768 is 0x8000, device
    ''' arrived, and 32772 is 0x8004, removal complete. DBT_DEVTYP_VOLUME (2) marks a logical volume
    ''' broadcast, the only kind WndProc acts on.
    ''' </summary>
    Const WM_DEVICECHANGE As Integer = 537
    Const DBT_DEVICEARRIVAL As Integer = 32768
    Const DBT_DEVTYP_VOLUME As Integer = 2
    Const DBT_DEVICEREMOVECOMPLETE As Integer = 32772
#End Region
#Region "Struttura"
    '******************************************************************************************''    
    Structure DEV_BROADCAST_HDR
        ''' <summary>
        ''' Layout of the Windows header that starts every device broadcast. WndProc reads only this
        ''' part first, to learn DeviceType before it reads the longer volume form.
        ''' </summary>
        Dim Size As UInteger
        Dim DeviceType As UInteger
        Dim Reserved As UInteger
    End Structure
    ''' <summary>
    ''' Volume form of the broadcast: the same three header fields followed by Unitmask, where bit 0
    ''' is drive A, bit 1 is B and so on. GetDriveLettersFromUnitMask turns the mask into letters.
    ''' </summary>
    Structure DEV_BROADCAST_VOLUME
        Dim Size As UInteger
        Dim DeviceType As UInteger
        Dim Reserved As UInteger
        Dim Unitmask As UInteger
        Dim Flags As UShort
    End Structure
#End Region
#Region "Coda di lavoro"
    '******************************************************************************************''    
    Dim LIST_CRYPT As New List(Of wizard)
    ''' <summary>
    ''' Backup job queue. BGW_FIND appends to it, BGW_BACKUP removes each job when done, and
    ''' BTN_STOP_Click replaces the whole list. LIST_CRYPT above is the encryption queue: the mount
    ''' checks, Crypta and PROCEDURA fill it, and BGW_CRYPT drains it one entry at a time.
    ''' </summary>
    Dim LIST_BACKUP As New List(Of BackupCLASS)
    ''' <summary>
    ''' Reason for the last ADD_BACKUP refusal. It is cleared at the start of each call and read by
    ''' BGW_FIND to log why a job file was dropped.
    ''' </summary>
    Dim ERROREBK As String
    Dim IMPOSTATO As Boolean = False
#End Region
#Region "Gestione messaggi windows"
    '******************************************************************************************''    
    Delegate Sub SetTextCallback(ByVal [TEXT] As String)
    ''' <summary>
    ''' Win32 calls used by chiudi_finestre to find top-level windows by title and to post them a
    ''' message without waiting for it to be handled.
    ''' </summary>
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function PostMessage(ByVal hwnd As Integer, ByVal message As UInt32, ByVal wParam As Integer, ByVal lParam As Integer) As Boolean
    End Function
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function FindWindowEx(ByVal parentHandle As Integer, ByVal childAfter As Integer, ByVal lclassName As String, ByVal windowTitle As String) As Integer
    End Function
#End Region
#Region "***********************************************  FORM CONTROL*******************************************************************"
    ''' <summary>
    ''' The Boolean returned by CHECK_INIZIALI is not looked at here. What Shown relies on is that
    ''' ENCRYPT has been created by this point.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            CHECK_INIZIALI()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shown runs after Load, so ENCRYPT already exists. The password check comes first; if it
    ''' fails, the form closes before any drive is mounted or any worker is started.
    ''' </summary>
    Private Sub Form1_Shown() Handles MyBase.Shown
        Try
            If Not ENCRYPT.gestione_password() Then
                Me.Close()
                Exit Sub
            End If
            ' Drives are mounted before the workers start, so BGW_CRYPT sees any resume entries
            ' the mount checks queued in LIST_CRYPT on its first pass.
            FIND_EASYBACKUP()
            ' Three of the workers loop until cancelled. BGW_PING instead ends by itself once the
            ' configured IP answers, and that completion is what starts PROCEDURA.
            BGW_PING.RunWorkerAsync()
            BGW_FIND.RunWorkerAsync()
            BGW_BACKUP.RunWorkerAsync()
            BGW_CRYPT.RunWorkerAsync()
            ToolStrip1.Renderer = New CustomRenderer()
            LOG("Benvenuto in EasyBackup!")
            ' Fills LIST_TASK from the task scheduler.
            RefreshList()
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Closing unmounts every partition first and then asks the workers to stop. CancelAsync only
    ''' sets CancellationPending, and each loop notices it on its next pass, so a worker can still
    ''' be mid-pass when this handler returns.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, _
                                               ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                               Handles MyBase.FormClosing
        Try
            ENCRYPT.Smonta_All()
            BGW_PING.CancelAsync()
            BGW_CRYPT.CancelAsync()
            BGW_FIND.CancelAsync()
            BGW_BACKUP.CancelAsync()
            BGW_CRYPT.Dispose()
            BGW_PING.Dispose()
            BGW_FIND.Dispose()
            BGW_BACKUP.Dispose()
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "***********************************************  FUNZIONI INIZIALI *******************************************************************"
    ''' <summary>
    ''' Returns False if any check fails. The checks do not stop at the first failure, so each
    ''' failed check shows its own message box. They use the admin credentials in
    ''' ENCRYPT.Impostazioni, so ENCRYPT is built first.
    ''' </summary>
    Private Function CHECK_INIZIALI() As Boolean
        Dim RET As Boolean = True

        Try
            'An Exception Message is RAISED if Certificate does not exist
            ENCRYPT = New EasybackupDll
            ' ISADMIN is checked first. Only when the process lacks admin rights are the stored
            ' admin credentials tried through CHECK_ADMIN.
            If Not EasybackupDll.ISADMIN Then
                If Not EasybackupDll.CHECK_ADMIN(ENCRYPT.Impostazioni.ADMIN_USER, ENCRYPT.Impostazioni.ADMIN_PASSWORD, ENCRYPT.Impostazioni.DOMINIO) Then
                    EasybackupDll.MESSAGGIO_ERRORE("Avviare EasyBackup con credenziali amministrative")
                    RET = False
                End If
            End If
            ' The driver check uses the same stored credentials and runs whatever the admin result
            ' was.
            If Not EasybackupDll.CHECK_DDCON(ENCRYPT.Impostazioni.ADMIN_USER, ENCRYPT.Impostazioni.ADMIN_PASSWORD, ENCRYPT.Impostazioni.DOMINIO) Then
                EasybackupDll.MESSAGGIO_ERRORE("Contattare assistenza , driver non installati")
                RET = False
            End If

            ' SystemX86 resolves to SysWOW64 on 64-bit Windows and to System32 on 32-bit Windows,
            ' so Robocopy.exe is looked for in the 32-bit system folder.
            Dim sPath = Environment.GetFolderPath(Environment.SpecialFolder.SystemX86)
            If Not System.IO.File.Exists(sPath + "\Robocopy.exe") Then
                EasybackupDll.MESSAGGIO_ERRORE("Contattare assistenza , tool backup non trovato")
                Me.Close()
                RET = False
            End If
        Catch ex As Exception
            EasybackupDll.MESSAGGIO_ERRORE(ex.Message)
            RET = False
        Finally

        End Try
        Return RET
    End Function

    ''' <summary>
    ''' Shows the window again after it has been hidden.
    ''' </summary>
    Private Sub Apri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriToolStripMenuItem.Click
        Try
            Me.Visible = True
        Catch ex As Exception
            LOG(ex)
        End Try

    End Sub

    Private Sub Esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsciToolStripMenuItem.Click
        Try

        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub

#End Region
#Region "***********************************************  MONTA, SMONTA, INFO *******************************************************************"
    ''' <summary>
    ''' Full rescan. Everything is unmounted first, and only if Smonta_All reports success is each
    ''' fixed or removable drive offered again to the three mount checks. The icons are refreshed
    ''' either way.
    ''' </summary>
    Public Sub FIND_EASYBACKUP()
        Try
            If ENCRYPT.Smonta_All Then
                Monta_Easybackup(lista_driver)
            End If
            Refresh_icon()
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first letter of each fixed or removable drive, for example "C" for "C:\".
    ''' Network, optical and RAM drives are left out. A drive whose DriveType cannot be read is
    ''' skipped by the inner Try.
    ''' </summary>
    Function lista_driver() As List(Of String)
        Dim RET As New List(Of String)
        Dim d As System.IO.DriveInfo
        For Each d In System.IO.DriveInfo.GetDrives()
            Try
                Dim drvType As System.IO.DriveType = d.DriveType

                If drvType = DriveType.Removable Or drvType = DriveType.Fixed Then
                    Dim DRIVE_NAME = d.Name
                    Dim DRIVE_VALUE As String = DRIVE_NAME.Substring(0, 1)
                    RET.Add(DRIVE_VALUE)
                End If
            Catch ex As Exception

            End Try
        Next
        Return RET
    End Function
    ''' <summary>
    ''' Each letter goes to the work check first, then to configuration, then to portable. The first
    ''' check that returns True claims the letter and the later ones are not asked. Failures are
    ''' written to the log file without being shown.
    ''' </summary>
    Sub Monta_Easybackup(ByVal ul As List(Of String))
        Try
            For Each unita As String In ul
                Try
                    If MONTA_LAVORO(unita) Then
                        Continue For
                    End If
                    If MONTA_CONFIGURAZIONE(unita) Then
                        Continue For
                    End If
                    If MONTA_PORTABLE(unita) Then
                        Continue For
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
    ''' Unmounts everything, ignoring both the result and any error.
    ''' </summary>
    Sub Smonta_Easybackup()
        Try
            ENCRYPT.Smonta_All()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Decides whether letter unita is the work partition and mounts it. An unencrypted volume
    ''' labelled EASYBACKUP is taken as it is. Otherwise the letter already recorded in
    ''' Partizione_Lavoro is mounted again, and a new letter is tried with Monta(unita) only when no
    ''' work partition is mounted, so a second one is refused. After a mount, an Encrypt value below
    ''' 100 queues an "L" wizard. Any exception returns False.
    ''' </summary>
    Function MONTA_LAVORO(ByVal unita As String) As Boolean
        Try
            'check se è ancora presente la solita chiavetta
            If MONTA_LAVORO_2(unita) Then
                ' A plain EASYBACKUP volume is recorded even if another work partition is mounted,
                ' and it is marked mounted without Monta being called.
                ENCRYPT.Partizione_Lavoro.Unita = unita
                ENCRYPT.Partizione_Lavoro.Montata = True
                ENCRYPT.Partizione_Lavoro.criptata = False
                Return True
            End If
            ' Same letter as the one recorded: an already mounted partition is accepted as it is,
            ' otherwise it is mounted again with an empty argument.
            If ENCRYPT.Partizione_Lavoro.Unita = unita Then
                If ENCRYPT.Partizione_Lavoro.Montata Then
                    Return True
                Else
                    If ENCRYPT.Partizione_Lavoro.Monta("") Then
                        ' Encrypt is a percentage. Below 100 means encryption stopped part way, so
                        ' a wizard of type "L" is queued for BGW_CRYPT to resume it.
                        If ENCRYPT.Partizione_Lavoro.status.Encrypt < 100 Then
                            LOG("Resume Criptazione unita " + ENCRYPT.Partizione_Lavoro.Unita + " schedulata")
                            Dim w As New wizard(ENCRYPT.Partizione_Lavoro.Unita, "", "L", False)
                            LIST_CRYPT.Add(w)
                        End If
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                ' A different letter is refused while the work partition is mounted elsewhere, so
                ' only one work partition is active at a time.
                If ENCRYPT.Partizione_Lavoro.Montata Then
                    Return False
                Else
                    If ENCRYPT.Partizione_Lavoro.Monta(unita) Then
                        If ENCRYPT.Partizione_Lavoro.status.Encrypt < 100 Then
                            LOG("Resume Criptazione unita " + ENCRYPT.Partizione_Lavoro.Unita + " schedulata")
                            Dim w As New wizard(ENCRYPT.Partizione_Lavoro.Unita, "", "L", False)
                            LIST_CRYPT.Add(w)
                        End If
                        Return True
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
    ''' Follows the same decision tree as MONTA_LAVORO for the configuration partition, but without
    ''' the EASYBACKUP label shortcut. A fully encrypted configuration partition is unmounted again
    ''' right after the check, so it stays closed until a backup with TIPO set or the "monta" option
    ''' mounts it.
    ''' </summary>
    Function MONTA_CONFIGURAZIONE(ByVal unita As String) As Boolean
        Try
            If ENCRYPT.Partizione_Configurazione.Unita = unita Then
                If ENCRYPT.Partizione_Configurazione.Montata Then
                    Return True
                Else
                    If ENCRYPT.Partizione_Configurazione.Monta("") Then
                        If ENCRYPT.Partizione_Configurazione.status.Encrypt < 100 Then
                            LOG("Resume Criptazione unita " + ENCRYPT.Partizione_Configurazione.Unita + " schedulata")
                            Dim w As New wizard(ENCRYPT.Partizione_Configurazione.Unita, "", "C", False)
                            LIST_CRYPT.Add(w)
                        Else
                            'Smonto la configurazione una volta visualizzata
                            ENCRYPT.Partizione_Configurazione.Smonta(False)
                        End If
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                ' Refused when a configuration partition is already mounted under another letter.
                If ENCRYPT.Partizione_Configurazione.Montata Then
                    Return False
                Else
                    If ENCRYPT.Partizione_Configurazione.Monta(unita) Then
                        If ENCRYPT.Partizione_Configurazione.status.Encrypt < 100 Then
                            LOG("Resume Criptazione unita " + ENCRYPT.Partizione_Configurazione.Unita + " schedulata")
                            Dim w As New wizard(ENCRYPT.Partizione_Configurazione.Unita, "", "C", False)
                            LIST_CRYPT.Add(w)
                        Else
                            'Smonto la configurazione una volta visualizzata
                            ENCRYPT.Partizione_Configurazione.Smonta(False)
                        End If
                        Return True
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
    ''' Follows the same tree again for the portable partition. Unlike the configuration partition,
    ''' a fully encrypted portable partition stays mounted after the check.
    ''' </summary>
    Function MONTA_PORTABLE(ByVal unita As String) As Boolean
        Try
            If ENCRYPT.Partizione_Portable.Unita = unita Then
                If ENCRYPT.Partizione_Portable.Montata Then
                    Return True
                Else
                    If ENCRYPT.Partizione_Portable.Monta("") Then
                        If ENCRYPT.Partizione_Portable.status.Encrypt < 100 Then
                            LOG("Resume Criptazione unita " + ENCRYPT.Partizione_Portable.Unita + " schedulata")
                            Dim w As New wizard(ENCRYPT.Partizione_Portable.Unita, "", "P", False)
                            LIST_CRYPT.Add(w)
                        End If
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                If ENCRYPT.Partizione_Portable.Montata Then
                    Return False
                Else
                    If ENCRYPT.Partizione_Portable.Monta(unita) Then
                        If ENCRYPT.Partizione_Portable.status.Encrypt < 100 Then
                            LOG("Resume Criptazione unita " + ENCRYPT.Partizione_Portable.Unita + " schedulata")
                            Dim w As New wizard(ENCRYPT.Partizione_Portable.Unita, "", "P", False)
                            LIST_CRYPT.Add(w)
                        End If
                        Return True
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
    ''' True when the drive with that letter is ready and its volume label is exactly EASYBACKUP,
    ''' the label that OPZIONI_SHOW and PROCEDURA give to a formatted, unencrypted work drive. Only
    ''' the first character of unita is used, so "E" and "E:\" both work. An empty string throws in
    ''' Substring and yields False.
    ''' </summary>
    Public Function MONTA_LAVORO_2(ByVal unita As String) As Boolean
        Try
            unita = unita.Substring(0, 1)
            Dim d As System.IO.DriveInfo
            For Each d In System.IO.DriveInfo.GetDrives()
                If d.IsReady Then
                    Dim DRIVE_NAME = d.Name
                    Dim DRIVE_VALUE As String = DRIVE_NAME.Substring(0, 1)
                    If DRIVE_VALUE = unita Then
                        If d.VolumeLabel = "EASYBACKUP" Then
                            Return True
                        End If
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
        Return False
    End Function
    ''' <summary>
    ''' Redraws the drive indicators from ENCRYPT state. The work drive shows as present when it is
    ''' mounted and either its status is set or its label is EASYBACKUP. The configuration and
    ''' portable labels turn green and show the letter whenever a letter is recorded, whether or not
    ''' that partition is mounted. Touches controls directly, so it is called from UI-thread code.
    ''' </summary>
    Sub Refresh_icon()
        Try
            If ENCRYPT.Partizione_Lavoro.Montata Then
                Dim status As info = ENCRYPT.Partizione_Lavoro.status
                If status.Status Then
                    LB_DRIVE2.Text = "Unità : " & status.Unita & vbCrLf & status.Capacity
                    PB_LED2.Image = My.Resources.check
                    ' Tipo is compared in lower case, so any casing of "removable" gives the USB
                    ' picture; every other type shows the disk picture.
                    If status.Tipo.ToLower = "removable" Then
                        PB_DRIVE2.Image = My.Resources.usb
                    Else
                        PB_DRIVE2.Image = My.Resources.hd
                    End If
                Else
                    If status.Label = "EASYBACKUP" Then
                        LB_DRIVE2.Text = "Unità : " & status.Unita & vbCrLf & status.Capacity
                        PB_LED2.Image = My.Resources.check
                        If status.Tipo.ToLower = "removable" Then
                            PB_DRIVE2.Image = My.Resources.usb
                        Else
                            PB_DRIVE2.Image = My.Resources.hd
                        End If
                    Else
                        LB_DRIVE2.Text = ""
                        PB_LED2.Image = My.Resources.uncheck
                        PB_DRIVE2.Image = Nothing
                    End If
                End If
            Else
                LB_DRIVE2.Text = ""
                PB_LED2.Image = My.Resources.uncheck
                PB_DRIVE2.Image = Nothing
            End If
            If ENCRYPT.Partizione_Configurazione.Unita <> "" Then
                LBL_CONFIGURAZIONE_STATO.Text = ENCRYPT.Partizione_Configurazione.Unita
                LBL_CONFIGURAZIONE_STATO.BackColor = Color.Green
            Else
                LBL_CONFIGURAZIONE_STATO.Text = ""
                LBL_CONFIGURAZIONE_STATO.BackColor = Color.Red
            End If
            If ENCRYPT.Partizione_Portable.Unita <> "" Then
                LBL_PORTABLE_STATO.Text = ENCRYPT.Partizione_Portable.Unita
                LBL_PORTABLE_STATO.BackColor = Color.Green
            Else
                LBL_PORTABLE_STATO.Text = ""
                LBL_PORTABLE_STATO.BackColor = Color.Red
            End If
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Hooks the window's message loop to catch volume arrival and removal. Exceptions are caught
    ''' at every level, so MyBase.WndProc always runs at the end; without that call the form would
    ''' stop handling all its other messages.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        Try
            If m.Msg = WM_DEVICECHANGE Then
                Select Case m.WParam.ToInt32
                    Case DBT_DEVICEARRIVAL
                        Try
                            Dim HDR As DEV_BROADCAST_HDR
                            ' The header is read before the volume structure because lParam can
                            ' point at another broadcast type, which the volume layout would
                            ' misread.
                            HDR = DirectCast(System.Runtime.InteropServices.Marshal.PtrToStructure(m.LParam, GetType(DEV_BROADCAST_HDR)), DEV_BROADCAST_HDR)
                            If HDR.DeviceType = DBT_DEVTYP_VOLUME Then
                                Dim DRIVE_LETTER As New List(Of String)
                                Dim NewDevice As DEV_BROADCAST_VOLUME
                                NewDevice = DirectCast(System.Runtime.InteropServices.Marshal.PtrToStructure(m.LParam, GetType(DEV_BROADCAST_VOLUME)), DEV_BROADCAST_VOLUME)
                                ' Example: a Unitmask of 16 has only bit 4 set and gives the
                                ' single letter "E".
                                DRIVE_LETTER = GetDriveLettersFromUnitMask(NewDevice.Unitmask)
                                For Each D As String In DRIVE_LETTER
                                    Try
                                        ' A letter is offered to the work check only while no work
                                        ' partition is mounted, to the configuration check every
                                        ' time, and to the portable check only while no portable
                                        ' partition is mounted. A letter none of them claims is
                                        ' only logged as new.
                                        If Not ENCRYPT.Partizione_Lavoro.Montata Then
                                            If MONTA_LAVORO(D) Then
                                                Continue For
                                            End If
                                        End If
                                        If MONTA_CONFIGURAZIONE(D) Then
                                            Continue For
                                        End If
                                        If Not ENCRYPT.Partizione_Portable.Montata Then
                                            If MONTA_PORTABLE(D) Then
                                                Continue For
                                            End If
                                        End If
                                        LOG("Nuova unita : " & D)
                                    Catch ex As Exception

                                    End Try
                                Next
                                ' Once the work partition is mounted and a configuration letter is
                                ' known, leftover shell windows are closed.
                                If ENCRYPT.Partizione_Lavoro.Montata And ENCRYPT.Partizione_Configurazione.Unita <> "" Then
                                    chiudi_finestre()
                                End If
                            End If
                        Catch ex As Exception

                        Finally
                            ' Runs even after an error, so the icons match whatever state was
                            ' reached.
                            Refresh_icon()
                        End Try

                    Case DBT_DEVICEREMOVECOMPLETE


                        Try
                            Dim RemovedDevice As DEV_BROADCAST_VOLUME
                            ' For removal, the volume form is read directly and its DeviceType is
                            ' checked. Exit Select leaves without touching any partition, but
                            ' Finally still refreshes the icons.
                            RemovedDevice = DirectCast(System.Runtime.InteropServices.Marshal.PtrToStructure(m.LParam, GetType(DEV_BROADCAST_VOLUME)), DEV_BROADCAST_VOLUME)
                            If RemovedDevice.DeviceType <> DBT_DEVTYP_VOLUME Then Exit Select
                            Dim DRIVE_LETTER As List(Of String) = GetDriveLettersFromUnitMask(RemovedDevice.Unitmask)
                            For Each unita As String In DRIVE_LETTER
                                ' Select Case runs only the first matching branch, so each removed
                                ' letter unmounts at most one partition, checked in the order
                                ' work, configuration, portable. Smonta(True) is used here, unlike
                                ' the Smonta(False) calls elsewhere in this form.
                                Select Case unita

                                    Case ENCRYPT.Partizione_Lavoro.Unita
                                        ENCRYPT.Partizione_Lavoro.Smonta(True)
                                    Case ENCRYPT.Partizione_Configurazione.Unita
                                        ENCRYPT.Partizione_Configurazione.Smonta(True)
                                    Case ENCRYPT.Partizione_Portable.Unita
                                        ENCRYPT.Partizione_Portable.Smonta(True)
                                End Select
                            Next

                        Catch ex As Exception

                        Finally
                            Refresh_icon()
                        End Try
                End Select
            End If
        Catch x As Exception
        End Try
        MyBase.WndProc(m)
    End Sub
    ''' <summary>
    ''' Walks the mask from its lowest bit; when bit n is set, the letter with code 65+n is added.
    ''' Example: 20 is binary 10100, with bits 2 and 4 set, giving "C" then "E". Nothing compared
    ''' with a UInteger means 0, so the loop ends once all set bits have been shifted out, and a
    ''' mask of 0 gives an empty list.
    ''' </summary>
    Function GetDriveLettersFromUnitMask(Mask As UInteger) As List(Of String)
        Dim AddedPosition As Integer
        Dim RET As New List(Of String)
        While Mask <> Nothing
            ' Mask And 1 is 1 or 0, which converts to True or False for the If.
            If Mask And 1 Then RET.Add(Convert.ToChar(65 + AddedPosition))
            Mask >>= 1
            AddedPosition += 1
        End While
        Return RET
    End Function
    ''' <summary>
    ''' Posts WM_CLOSE (&amp;H10) once to every top-level window with one of the three titles, each
    ''' FindWindowEx search starting after the window just found, until none is left. PostMessage
    ''' does not wait, so DoEvents and the 500 ms pauses give the windows time to close before the
    ''' next title is searched.
    ''' </summary>
    Sub chiudi_finestre()
        'chiudo tutte le finestre di esplora risorse per evitare errori di storage
        Try
            ' lret is also the starting point for FindWindowEx: each call searches the top-level
            ' windows after the handle found last.
            Dim lret As Integer
            Dim WM_CLOSE As UInt32 = &H10
            lret = 0
            Do
                ' Each loop ends only when FindWindowEx returns 0, and that also resets lret.
                lret = FindWindowEx(0, lret, Nothing, "Microsoft Windows")
                If (lret > 0) Then
                    PostMessage(lret, WM_CLOSE, 0, 0)
                Else
                    Exit Do
                End If
            Loop
            Application.DoEvents()
            Thread.Sleep(500)
            Do
                ' lret is 0 here after the previous loop ended, so this search starts again from
                ' the first top-level window.
                lret = FindWindowEx(0, lret, Nothing, "Percorso non disponibile")
                If (lret > 0) Then
                    PostMessage(lret, WM_CLOSE, 0, 0)
                Else
                    Exit Do
                End If
            Loop
            Application.DoEvents()
            Thread.Sleep(500)
            Do
                lret = FindWindowEx(0, lret, Nothing, "Esplora file")
                If (lret > 0) Then
                    PostMessage(lret, WM_CLOSE, 0, 0)
                Else
                    Exit Do
                End If
            Loop
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Icon_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Me.Visible = True
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Settings dialog shared by the button and the toolbar item. It runs modally, and nothing on
    ''' this form is reloaded after it closes.
    ''' </summary>
    Private Sub IMPOSTAZIONI_SHOW(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_IMPOSTAZIONI.Click, TS_IMPOSTAZIONI.Click
        Try
            Dim form As New Form_Impostazioni

            form.ShowDialog()
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    ''' <summary>
    ''' One handler for four menu items. The clicked item's Text selects the tab Form2 opens on, and
    ''' Form2's AZIONE, compared in lower case, says what to do once the dialog closes. sender must
    ''' be a ToolStripMenuItem for the assignment below to succeed.
    ''' </summary>
    Private Sub OPZIONI_SHOW(ByVal sender As Object, ByVal e As EventArgs) Handles TS_GESTIONE.Click, TS_FORMATTA.Click, TS_SMONTA.Click, TS_CERTIFICATO.Click
        Try
            Dim ts As ToolStripMenuItem = sender
            Dim form As New Form2
            form.tab = ts.Text
            form.ShowDialog()
            Select Case form.AZIONE.ToLower
                Case "cripta"
                    ' With a certificate, the drive is queued for encryption. Without one, it can
                    ' be formatted and is then labelled EASYBACKUP, which MONTA_LAVORO_2
                    ' recognises as a plain work drive during the rescan that follows.
                    If form.CERTIFICATO Then
                        Dim w As New wizard(form.UNITA, form.BONIFICA, form.TIPO, False)
                        Crypta(w)
                    Else
                        If MsgBox("Vuoi formattare l'unità ? ", vbYesNo) = vbYes Then

                            LOG("Formattazione unità " & form.UNITA & " in corso..")
                            ' DoEvents lets the list box show the message before the blocking
                            ' format call.
                            Application.DoEvents()
                            ENCRYPT.Formatta_unita(form.UNITA)
                        End If
                        If CHANGE_LABEL(form.UNITA, "EASYBACKUP") Then
                            LOG("EASYBACKUP creata con successo")
                            FIND_EASYBACKUP()
                        Else
                            LOG("Unità non trovata")
                        End If
                    End If
                Case "smonta"
                    ENCRYPT.Smonta_All()
                    Refresh_icon()
                Case "monta"
                    ' Mounts the configuration partition on request and opens its root in the
                    ' shell. The icons are refreshed whether or not the mount worked.
                    If Not ENCRYPT.Partizione_Configurazione.Monta("") Then
                        LOG("Unità non montata errore : " & ENCRYPT.Partizione_Configurazione.errore)
                    Else
                        Process.Start(ENCRYPT.Partizione_Configurazione.unitaSTR)
                    End If
                    Refresh_icon()
                Case Else
                    Refresh_icon()
            End Select

        Catch ex As Exception
            LOG(ex)
        End Try

    End Sub
    Private Sub CLOSE_CLICK(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The queue is replaced so the worker finds nothing left and goes on with the backups queued
    ''' after. Every process named Robocopy is killed, including ones this program did not start.
    ''' </summary>
    Private Sub BTN_STOP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_STOP.Click
        Try
            LIST_BACKUP = New List(Of BackupCLASS)
            Application.DoEvents()
            ' Process names are matched without the .exe extension.
            Dim RobocopyProcesses As Process() = Process.GetProcessesByName("Robocopy")
            For Each RobocopyProcess As Process In RobocopyProcesses
                Try
                    RobocopyProcess.Kill()
                    LOG("Backup interrotto manualmente")
                Catch ex As Exception

                End Try
            Next
            For Each B As BackupCLASS In LIST_BACKUP

            Next


            ' Replaced again after the kills, so any job BGW_FIND added while they ran is dropped
            ' as well.
            LIST_BACKUP = New List(Of BackupCLASS)
        Catch ex As Exception

        Finally

        End Try

    End Sub
    Private Sub BTN_REFRESH_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_REFRESH.Click, TS_REFRESH.Click
        Try
            'ricerco nuove unità esterne
            FIND_EASYBACKUP()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Appends a line to LB_LOG from any thread. On a worker thread it calls itself back through
    ''' Invoke, which blocks until the UI thread has added the item.
    ''' </summary>
    Private Sub SetText(ByVal [TEXT] As String) '
        Try
            If Me.LB_LOG.InvokeRequired Then

                Dim d As New SetTextCallback(AddressOf SetText)

                Me.Invoke(d, New Object() {[TEXT]})
            Else
                LB_LOG.Items.Add([TEXT])
            End If
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the full exception text, stack trace included, to the log file. If SHOW is set, it
    ''' then passes only the message to the string overload with SCRIVI False, so the file gets one
    ''' entry rather than two. Nothing is written while the log file does not exist; it is not
    ''' created here.
    ''' </summary>
    Sub LOG(ByVal ERR As Exception, Optional ByVal SHOW As Boolean = True, Optional ByVal SCRIVI As Boolean = True)
        Try
            If SCRIVI Then

                If System.IO.File.Exists(EasybackupDll.PATH_LOG) Then
                    Dim TESTO As String = ""
                    ' New entries go on top: the header is built first, the old file content is
                    ' appended after it, and the whole file is rewritten. Each call therefore
                    ' reads and writes the entire log.
                    Using r As New StreamReader(EasybackupDll.PATH_LOG)
                        TESTO += "DATA : " & Now.ToString & vbCrLf
                        TESTO += "LOG : " & ERR.ToString & vbCrLf
                        TESTO += "-----------------------------------------------------------------------------------------------" + vbCrLf
                        TESTO += r.ReadToEnd
                        TESTO += vbCrLf

                    End Using
                    Using writer As New StreamWriter(EasybackupDll.PATH_LOG)
                        writer.Write(TESTO)
                    End Using
                End If
            End If
            If SHOW Then
                LOG(ERR.Message, SHOW, False)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Uses the same prepend-and-rewrite steps as the Exception overload. The on-screen line
    ''' carries the current time and is held back while PROCEDURA_AVVIATA is True.
    ''' </summary>
    Sub LOG(ByVal LOG As String, Optional ByVal SHOW As Boolean = True, Optional ByVal SCRIVI As Boolean = True)
        Try
            If SCRIVI Then

                If System.IO.File.Exists(EasybackupDll.PATH_LOG) Then
                    Dim TESTO As String = ""
                    Using r As New StreamReader(EasybackupDll.PATH_LOG)

                        TESTO += "DATA : " & Now.ToString & vbCrLf
                        TESTO += "LOG : " & LOG & vbCrLf
                        TESTO += "-----------------------------------------------------------------------------------------------" + vbCrLf
                        TESTO += r.ReadToEnd
                        TESTO += vbCrLf

                    End Using
                    Using writer As New StreamWriter(EasybackupDll.PATH_LOG)
                        writer.Write(TESTO)
                    End Using
                End If
            End If
            If SHOW AndAlso PROCEDURA_AVVIATA = False Then
                SetText(Now.ToString & "->" & LOG)
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "***********************************************  FUNZIONE WORKER BACKGROUND *******************************************************************"
    ''' <summary>
    ''' Queues wizard w unless Info reports the drive as fully encrypted. When Status is False the
    ''' wizard is still queued, and BGW_CRYPT then tries to start it. Returns False only when an
    ''' exception is caught.
    ''' </summary>
    Public Function Crypta(ByVal w As wizard) As Boolean
        Try
            Dim INFOS As info = EasybackupDll.Info(w.drive, ENCRYPT.Impostazioni.ADMIN_USER, ENCRYPT.Impostazioni.ADMIN_PASSWORD, ENCRYPT.Impostazioni.DOMINIO)
            If INFOS.Status Then
                If INFOS.Encrypt = 100 Then
                    LOG("Unita già criptata")
                Else
                    LOG("Resume Criptazione unita " + w.drive + " schedulata")
                    LIST_CRYPT.Add(w)

                End If
            Else
                LIST_CRYPT.Add(w)
            End If

        Catch ex As Exception
            LOG(ex)
            Return False
        Finally

        End Try
        Return True
    End Function
    ''' <summary>
    ''' Encryption worker. Each pass handles only the first wizard in LIST_CRYPT: Exit For follows
    ''' every Remove, so the For Each never continues over a list it has just changed. The type
    ''' letter picks the partition whose Crypta starts the work. Info is then polled every SLEEP_CRY
    ''' ms and the percentage reported until it reaches 100 or the drive disappears. The outer loop
    ''' ends only on CancellationPending.
    ''' </summary>
    Private Sub BGW_CRYPT_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BGW_CRYPT.DoWork
        While True
            Try
                If sender.CancellationPending Then Exit While
                If LIST_CRYPT.Count > 0 Then
                    For Each crypt As wizard In LIST_CRYPT
                        LOG("Inizio criptazione volume " + crypt.drive)
                        If e.Cancel Then Exit Sub
                        Try
                            Select Case crypt.tipo
                                Case "L"
                                    ENCRYPT.Partizione_Lavoro.Crypta(crypt.drive, crypt.cancellazione)
                                Case "C"
                                    ENCRYPT.Partizione_Configurazione.Crypta(crypt.drive, crypt.cancellazione)
                                Case "P"
                                    ENCRYPT.Partizione_Portable.Crypta(crypt.drive, crypt.cancellazione)
                                ' An unknown type is dropped without any work being started.
                                Case Else
                                    LIST_CRYPT.Remove(crypt)
                                    Exit For
                            End Select
                            Dim INFOS As info
                            ' Progress loop. Status False means the drive is gone; progress 0 then
                            ' resets the bar and the loop ends.
                            While True
                                Threading.Thread.Sleep(SLEEP_CRY)
                                Application.DoEvents()
                                ' Each poll queries the drive with the stored admin credentials.
                                INFOS = EasybackupDll.Info(crypt.drive, ENCRYPT.Impostazioni.ADMIN_USER, ENCRYPT.Impostazioni.ADMIN_PASSWORD, ENCRYPT.Impostazioni.DOMINIO)
                                If Not INFOS.Status Then
                                    LOG("Unita " + crypt.drive + " non trovata")
                                    BGW_CRYPT.ReportProgress(0)

                                    Exit While
                                End If

                                If INFOS.Encrypt < 100 Then
                                    BGW_CRYPT.ReportProgress(INFOS.Encrypt)
                                Else
                                    'flush cahce disco'
                                    BGW_CRYPT.ReportProgress(100)
                                    Threading.Thread.Sleep(SLEEP_CRY)
                                    Application.DoEvents()
                                    ' On completion, each type gets its own label. The work
                                    ' partition is mounted again through MONTA_LAVORO, the
                                    ' configuration one is closed, and the portable one is
                                    ' mounted.
                                    Select Case crypt.tipo
                                        Case "L"
                                            CHANGE_LABEL(crypt.drive, "Unità di Lavoro")
                                            MONTA_LAVORO(ENCRYPT.Partizione_Lavoro.Unita)
                                        Case "C"
                                            CHANGE_LABEL(crypt.drive, "Unità di Configurazione")
                                            ENCRYPT.Partizione_Configurazione.Smonta(False)
                                        Case "P"
                                            CHANGE_LABEL(crypt.drive, "Unità Portatile")
                                            ENCRYPT.Partizione_Portable.Monta("")
                                    End Select
                                    ' 0 resets the bar after the 100 just reported.
                                    BGW_CRYPT.ReportProgress(0)
                                    Exit While
                                End If
                            End While
                            LOG("Criptazione volume " + crypt.drive + " completata")
                            LIST_CRYPT.Remove(crypt)
                            Exit For
                        Catch ex As Exception
                            LOG(ex)
                            LIST_CRYPT.Remove(crypt)
                            Exit For
                        End Try
                    Next
                End If
                Thread.Sleep(SLEEP_CRY)
            Catch ex As Exception
            End Try
        End While
    End Sub
    ''' <summary>
    ''' Waits for the IP in Impostazioni to answer. While it is empty, the network is down, or the
    ''' ping fails or throws, the worker sleeps SLEEP_PIN ms and tries again. A successful ping
    ''' leaves the loop and ends the worker, which raises RunWorkerCompleted. The IP is read again
    ''' on every pass, so a value set later takes effect.
    ''' </summary>
    Private Sub BGW_PING_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BGW_PING.DoWork

        While (True)
            Try
                ' Exit Sub leaves without setting e.Cancel, so RunWorkerCompleted sees Cancelled
                ' as False. That is why the completed handler also checks CancellationPending.
                If sender.CancellationPending Then Exit Sub
                With ENCRYPT.Impostazioni
                    If .IP <> "" Then
                        If My.Computer.Network.IsAvailable = True Then
                            If My.Computer.Network.Ping(.IP) Then
                                Exit While
                            Else
                                Thread.Sleep(SLEEP_PIN)
                            End If
                        Else
                            Thread.Sleep(SLEEP_PIN)
                        End If
                    Else
                        Thread.Sleep(SLEEP_PIN)
                    End If
                End With
            Catch ex As Exception
                Thread.Sleep(SLEEP_PIN)
            End Try
        End While
    End Sub
    ''' <summary>
    ''' When the configured IP answers, the ping worker ends and the procedure runs.
    ''' </summary>
    Private Sub BGW_PING_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BGW_PING.RunWorkerCompleted
        If Not e.Cancelled AndAlso Not sender.CancellationPending Then PROCEDURA()
    End Sub
    ''' <summary>
    ''' Turns job files dropped in DIR_TAS into backup jobs, one file per pass every SLEEP_PIN ms.
    ''' The file text goes through EasyTask.Load and ADD_BACKUP. The file is deleted whether the job
    ''' was accepted, refused or could not be parsed, so a bad file is logged once rather than
    ''' retried. An exception before the delete, such as while reading, leaves the file for the next
    ''' pass.
    ''' </summary>
    Private Sub BGW_FIND_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BGW_FIND.DoWork
        While (True)
            Try
                If sender.CancellationPending Then Exit Sub
                If Directory.Exists(EasybackupDll.DIR_TAS) Then
                    Dim listfile() As String = Directory.GetFiles(EasybackupDll.DIR_TAS)
                    If listfile.Length > 0 Then
                        ' Only the first name GetFiles returns is handled in each pass; the rest
                        ' wait for later passes.
                        Dim s As String = listfile(0)
                        Dim TESTO As String = ""
                        Using r As New StreamReader(s)
                            TESTO = r.ReadToEnd
                        End Using
                        Dim et As New EasyTask
                        If et.Load(TESTO) Then
                            If ADD_BACKUP(et, LIST_BACKUP) Then
                                File.Delete(s)
                                ' When et.delete is set, the scheduled task named et.name is also
                                ' removed once the job is queued.
                                If et.delete Then
                                    Dim TS As New TaskCollection
                                    If TS.Count > 0 Then
                                        TS.Remove(et.name)
                                    End If
                                End If
                            Else
                                File.Delete(s)
                                LOG(ERROREBK)
                            End If
                        Else
                            LOG(et.errore)
                            File.Delete(s)
                        End If


                    End If
                End If
                Thread.Sleep(SLEEP_PIN)
            Catch ex As Exception
                LOG(ex)
            End Try
        End While
    End Sub
    ''' <summary>
    ''' Jobs run from the last added to the first. Going backwards lets Remove drop the finished
    ''' job without shifting the ones still to visit; after Stop has replaced the queue, it leaves
    ''' the jobs queued since then in place.
    ''' </summary>
    Private Sub BGW_BACKUP_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BGW_BACKUP.DoWork
        While (True)
            If sender.CancellationPending Then
                Exit While
            End If




            Try
                Thread.Sleep(SLEEP_PIN)
                ' Holds the name of the last job started in this pass, so a single "Fine backup"
                ' line is logged after the whole batch.
                Dim BACKUP_INCORSO As String = ""
                If LIST_BACKUP.Count > 0 Then
                    For index = LIST_BACKUP.Count - 1 To 0 Step -1
                        Dim OggettoBackup As BackupCLASS = LIST_BACKUP.Item(index)
                        BACKUP_INCORSO = OggettoBackup.NOME
                        LOG("Inizio backup " & BACKUP_INCORSO)
                        Try
                            Dim l As List(Of BACKUP_) = OggettoBackup.GET_BACKUP
                            ' TIPO marks a job whose destinations are on the partitions
                            ' (destination EASYBACKUP in ADD_BACKUP). The configuration partition
                            ' is mounted for the job and unmounted after all its entries.
                            If OggettoBackup.TIPO Then
                                ENCRYPT.Partizione_Configurazione.Monta("")
                            End If
                            For Each bk_ As BACKUP_ In l
                                Try

                                    ' Sent as UserState with progress -1, the source count becomes
                                    ' the bar's maximum in BGW_BACKUP_ProgressChanged.
                                    Dim NUM_F As Integer = EasybackupDll.NUM_DIR(bk_.SORGENTE)
                                    BGW_BACKUP.ReportProgress(-1, NUM_F)
                                    Application.DoEvents()
                                    If Directory.Exists(bk_.SORGENTE) Then
                                        If Not Directory.Exists(bk_.DESTINO) Then
                                            Directory.CreateDirectory(bk_.DESTINO)
                                            Application.DoEvents()
                                        End If
                                        ' Robocopy runs on its own thread through RunROBOCOPY. The
                                        ' destination count is taken once right after the start, then
                                        ' the loop waits SLEEP_BAR ms and for the copy to end before
                                        ' the next entry.
                                        Dim t1 As Thread = New Thread(AddressOf Me.RunROBOCOPY)
                                        t1.Start(bk_.CMD)
                                        Dim NUM_F_DEST As Integer = EasybackupDll.NUM_DIR(bk_.DESTINO)
                                        BGW_BACKUP.ReportProgress(NUM_F_DEST)
                                        Thread.Sleep(SLEEP_BAR)
                                        If sender.CancellationPending Then
                                            t1.Abort()
                                        End If
                                        t1.Join()
                                    Else
                                        LOG("Sorgente non trovata")
                                    End If
                                    ' -2 tells the progress handler to fill the bar for this
                                    ' entry.
                                    BGW_BACKUP.ReportProgress(-2)
                                Catch ex As Exception
                                End Try
                            Next
                            If OggettoBackup.TIPO Then
                                ENCRYPT.Partizione_Configurazione.Smonta(False)
                            End If
                            LIST_BACKUP.Remove(OggettoBackup)
                        Catch ex As Exception
                            LOG(ex)
                        End Try
                    Next
                    If BACKUP_INCORSO <> "" Then
                        LOG("Fine backup " & BACKUP_INCORSO, True, True)
                    End If

                End If
            Catch ex As Exception
                LOG(ex)
            Finally

            End Try
        End While
    End Sub
#End Region
#Region "***********************************************  FUNZIONE WORKER BACKGROUND PROGRESS *******************************************************************"
    ''' <summary>
    ''' Runs on the UI thread. 0 clears the bar and the percentage and redraws the icons, 1 to 100
    ''' are shown as they are, and values above 100 fill the bar without text. Maximum is set back
    ''' to 100 each time because BGW_BACKUP_ProgressChanged sets it to file counts on the same bar.
    ''' </summary>
    Private Sub BGW_CRYPT_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles BGW_CRYPT.ProgressChanged
        Try
            Dim RET As Integer = e.ProgressPercentage
            BAR.Maximum = 100
            If Not PROCEDURA_AVVIATA Then
                If RET = 0 Then
                    BAR.Value = 0
                    TS_PERCENTUALE.Text = ""
                    Refresh_icon()
                Else
                    If RET <= BAR.Maximum Then
                        BAR.Value = RET
                        TS_PERCENTUALE.Text = RET.ToString() + " %"
                    Else
                        BAR.Value = 100
                        TS_PERCENTUALE.Text = ""
                    End If
                End If
            End If
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Decodes the backup worker's reports on the shared bar. -2 fills it. -1 sets Maximum to the
    ''' source count in UserState, at least 1, and empties the bar. Any other value is a destination
    ''' count. Example with Maximum 50: 30 shows 30; 49 already fills the bar to 50, since 49 is not
    ''' below 49; 0 shows 1.
    ''' </summary>
    Private Sub BGW_BACKUP_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles BGW_BACKUP.ProgressChanged
        Try
            Dim RET As Integer = e.ProgressPercentage
            If Not PROCEDURA_AVVIATA Then
                Select Case RET
                    Case -2
                        'AZIONE FINITA
                        BAR.Value = BAR.Maximum
                    Case -1
                        'AZIONE SUL SORGENTE
                        Dim NUM_F As Integer = e.UserState
                        If NUM_F <= 0 Then
                            NUM_F = 1
                        End If
                        BAR.Maximum = NUM_F
                        BAR.Value = 0
                    Case Else

                        Dim DEST = e.ProgressPercentage
                        If DEST <= 0 Then
                            DEST = 1
                        End If
                        If DEST < BAR.Maximum - 1 Then
                            BAR.Value = DEST
                        Else
                            BAR.Value = BAR.Maximum
                        End If

                End Select
            End If

        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
#End Region
#Region "***********************************************  GESTIONE GENERALE BACKUP *******************************************************************"
    ''' <summary>
    ''' Builds a BackupCLASS from a parsed job and appends it to lista. Destination "EASYBACKUP"
    ''' means two targets, the WINDAT folder on both the configuration and the work partition, and
    ''' needs both letters recorded; any other destination must be an existing folder. Source
    ''' "QUADERNO" means the DATI and USER folders, both non-empty; any other source must exist. The
    ''' destination is checked first, so when both are wrong ERROREBK names the destination. A
    ''' refusal returns False with ERROREBK set.
    ''' </summary>
    Function ADD_BACKUP(ByVal arg As EasyTask, ByVal lista As List(Of BackupCLASS)) As Boolean
        Try
            ERROREBK = ""
            Dim bk As New BackupCLASS
            If arg.path_destino = "EASYBACKUP" Then
                bk.TIPO = True
                If ENCRYPT.Partizione_Configurazione.Unita <> "" Then
                    If ENCRYPT.Partizione_Lavoro.Unita <> "" Then
                        bk.DRIVE_DESTINO.Add(ENCRYPT.Partizione_Configurazione.unitaSTR & ENCRYPT.Quaderno.WINDAT)
                        bk.DRIVE_DESTINO.Add(ENCRYPT.Partizione_Lavoro.unitaSTR & ENCRYPT.Quaderno.WINDAT)
                    Else
                        ERROREBK = "Partizione Backup non trovata"
                        Return False
                    End If
                Else
                    ERROREBK = "Partizione Configurazione non trovata"
                    Return False
                End If
            Else
                If Directory.Exists(arg.path_destino) Then
                    bk.DRIVE_DESTINO.Add(arg.path_destino)
                Else
                    ERROREBK = "Path destino non trovata"
                    Return False
                End If
            End If
            If arg.path_sorgente = "QUADERNO" Then
                ' Not binds looser than =, so this reads as DATI not empty And USER not empty.
                If Not ENCRYPT.Quaderno.DATI = "" And Not ENCRYPT.Quaderno.USER = "" Then
                    bk.PATH_SORGENTE.Add(ENCRYPT.Quaderno.DATI)
                    bk.PATH_SORGENTE.Add(ENCRYPT.Quaderno.USER)
                Else
                    ERROREBK = "Sorgenti quaderno non trovate"
                    Return False
                End If
            Else
                If Directory.Exists(arg.path_sorgente) Then
                    bk.PATH_SORGENTE.Add(arg.path_sorgente)
                Else
                    ERROREBK = "path sorgente non trovata"
                    Return False
                End If
            End If
            bk.ARGS = arg.args
            bk.NOME = arg.name
            lista.Add(bk)
            Return True
        Catch ex As Exception
            LOG(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Thread body started by BGW_BACKUP with the entry's command line. RunCMD runs it under the
    ''' stored admin credentials, and the output it returns is handed to SCRIVI_LOG. Exceptions are
    ''' caught here so they do not escape the thread.
    ''' </summary>
    Sub RunROBOCOPY(ByVal arguments As String)
        Try
            SCRIVI_LOG(ENCRYPT.RunCMD(arguments, ENCRYPT.Impostazioni.ADMIN_USER, ENCRYPT.Impostazioni.ADMIN_PASSWORD, ENCRYPT.Impostazioni.DOMINIO, False))
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Puts the output at the top of the PATH_BKP file, creating that file empty if needed, but
    ''' only when the main log file PATH_LOG exists. Like LOG, it rewrites the whole file each time.
    ''' </summary>
    Sub SCRIVI_LOG(ByVal log As String)
        Try
            If System.IO.File.Exists(EasybackupDll.PATH_LOG) Then
                Dim PATH As String = EasybackupDll.PATH_BKP
                If Not System.IO.File.Exists(PATH) Then
                    Using w As IO.FileStream = File.Create(PATH)
                    End Using
                End If
                Dim TESTO As String = ""
                Using r As New StreamReader(PATH)
                    TESTO += log & vbCrLf
                    TESTO += r.ReadToEnd

                End Using
                Using writer As New StreamWriter(PATH)
                    writer.Write(TESTO)
                End Using
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs on the UI thread when BGW_PING completes. It silences on-screen logging, stops running
    ''' backups and drops pending encryption. It then resets the work partition (password change if
    ''' encrypted, format, EASYBACKUP label) and the portable one (password change, format, queued
    ''' encryption). Finally it starts the scheduled task named EASYBACKUP and waits until both
    ''' queues are empty.
    ''' </summary>
    Sub PROCEDURA()
        Try
            PROCEDURA_AVVIATA = True
            ' Called with Nothing arguments, which the handler does not use.
            BTN_STOP_Click(Nothing, Nothing)
            If LIST_CRYPT.Count > 0 Then LIST_CRYPT = New List(Of wizard)
            Thread.Sleep(2000)
            If MONTA_LAVORO(ENCRYPT.Partizione_Lavoro.Unita) Then
                If ENCRYPT.Partizione_Lavoro.criptata Then
                    If Not ENCRYPT.Partizione_Lavoro.Cambiapassword() Then
                        LOG(ENCRYPT.Partizione_Lavoro.errore)
                    End If
                End If
            Else
                LOG(ENCRYPT.Partizione_Lavoro.errore, False)
            End If
            ' The work unit is formatted whether or not the mount or the password change above
            ' worked.
            If Not ENCRYPT.Formatta_unita(ENCRYPT.Partizione_Lavoro.Unita) Then
                LOG(ENCRYPT.ErroreDLL)
            End If
            If Not CHANGE_LABEL(ENCRYPT.Partizione_Lavoro.Unita, "EASYBACKUP") Then
                LOG("Change Label", False)
            End If
            ' The portable partition is formatted and queued for encryption only after its
            ' password change succeeds.
            If ENCRYPT.Partizione_Portable.Monta("") Then
                If Not ENCRYPT.Partizione_Portable.Cambiapassword() Then
                    LOG(ENCRYPT.Partizione_Portable.errore)
                Else
                    If Not ENCRYPT.Formatta_unita(ENCRYPT.Partizione_Portable.Unita) Then
                        LOG(ENCRYPT.ErroreDLL)
                    End If
                    Dim w As New wizard(ENCRYPT.Partizione_Portable.Unita, "", "P", False)
                    Crypta(w)
                End If

            End If
            Dim TS As New TaskCollection
            Dim T As Task = TS.Item("EASYBACKUP")
            T.Run()
            ' Busy-waits on the UI thread, pumping messages so progress events and Invoke calls
            ' from the workers are still served. The crypt queue is waited on first, then the
            ' backup queue.
            Do
                Application.DoEvents()
            Loop While LIST_CRYPT.Count > 0
            Do
                Application.DoEvents()
            Loop While LIST_BACKUP.Count > 0
            PROCEDURA_AVVIATA = False
        Catch ex As Exception
            LOG(ex)
            PROCEDURA_AVVIATA = False
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Sets volume label t on the ready drive whose letter equals u. u is compared whole against a
    ''' single letter, so "E" matches but "E:\" does not. Returns False when no drive matches or the
    ''' rename throws.
    ''' </summary>
    Function CHANGE_LABEL(ByVal u As String, ByVal t As String) As Boolean
        Try
            Dim drive As System.IO.DriveInfo
            For Each drive In System.IO.DriveInfo.GetDrives()
                If drive.IsReady Then
                    Dim DRIVE_NAME = drive.Name
                    Dim DRIVE_VALUE As String = DRIVE_NAME.Substring(0, 1)
                    If DRIVE_VALUE = u Then
                        drive.VolumeLabel = t
                        Return True
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
        Return False
    End Function
#End Region
#Region "***********************************************  FUNZIONI GESTIONE NUOVO BACKUP  *******************************************************************"
    ''' <summary>
    ''' The Backup dialog gets the same ENCRYPT instance, and the list is reloaded when it closes so
    ''' a new task shows up.
    ''' </summary>
    Private Sub NuovoTaskToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuovoTaskToolStripMenuItem.Click, BTN_ADD.Click
        Try
            Dim B As New Backup
            B.ENCRYPT = ENCRYPT
            B.ShowDialog()
            RefreshList()
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Walks the scheduler's tasks from last to first, so Remove does not shift the ones still to
    ''' visit. Each shown item is inserted at the top, so LIST_TASK ends up in the scheduler's
    ''' order. Tasks whose Creator is EASYBACKUP are listed under their name without extension, for
    ''' example "Nightly.job" as "Nightly". Every other task is deleted from the scheduler, not just
    ''' hidden.
    ''' </summary>
    Private Sub RefreshList()
        Try
            Dim Ts As New TaskCollection
            LIST_TASK.Items.Clear()
            LV_PROPRIETA.Items.Clear()
            If Ts.Count > 0 Then
                Dim T As Task
                Dim S As String
                Dim Creator As String
                For Index As Integer = Ts.Count - 1 To 0 Step -1
                    T = Ts(Index)
                    S = T.Name
                    Creator = T.Creator
                    If Creator = "EASYBACKUP" Then
                        Dim TEXT = T.Comment
                        ' A name without a dot makes LastIndexOf return -1 and Substring throw;
                        ' the Catch then stops the listing at that task.
                        Dim NOME As String = S.Substring(0, S.LastIndexOf("."))
                        Dim ITEM As ListViewItem = LIST_TASK.Items.Insert(0, NOME, 24)
                        ITEM.SubItems.Add(TEXT)
                    Else
                        Ts.Remove(S)
                    End If
                Next
            End If
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The item is looked up by its shown text, which is the task name without extension.
    ''' </summary>
    Private Sub Task_proprieta() Handles ProprietaToolStripMenuItem.Click
        Try
            Dim Ts As New TaskCollection
            If LIST_TASK.FocusedItem IsNot Nothing Then
                Dim T As Task = Ts(LIST_TASK.FocusedItem.Text)
                T.ShowProperties(Me)
                RefreshList()
            End If
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    Private Sub Task_elimina() Handles EliminaToolStripMenuItem.Click
        Try
            Dim Ts As New TaskCollection
            If LIST_TASK.FocusedItem IsNot Nothing Then
                Dim S As String = LIST_TASK.FocusedItem.Text
                If MsgBox("Vuoi Cancellare il Backup schedulato : " & S & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Ts.Remove(S)
                    RefreshList()
                End If
            End If
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    Private Sub Task_start(ByVal sender As Object, ByVal e As EventArgs) Handles StartToolStripMenuItem.Click, BTN_START.Click
        Try
            Dim Ts As New TaskCollection
            If LIST_TASK.FocusedItem IsNot Nothing Then
                Dim S As String = LIST_TASK.FocusedItem.Text
                Dim T As Task = Ts(S)
                If MsgBox("Vuoi eseguire il Backup : " & S & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    T.Run()
                    RefreshList()
                End If
            End If
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    Private Sub LIST_TASK_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LIST_TASK.KeyUp
        Try
            ' The Delete key removes the selected task after the same confirmation.
            If e.KeyCode = Keys.Delete Then
                Task_elimina()
            End If
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    Private Sub LIST_TASK_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LIST_TASK.MouseDoubleClick
        Task_proprieta()
    End Sub
    ''' <summary>
    ''' Shows the selected task's settings by parsing its command line with EasyTask.Load. The grid
    ''' is filled even when parsing fails, from whatever easy holds. The date comes from the first
    ''' trigger, so a task without triggers ends in the Catch. The numbers are image indexes.
    ''' </summary>
    Private Sub LIST_TASK_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LIST_TASK.SelectedIndexChanged
        Try
            Dim Ts As New TaskCollection
            If LIST_TASK.FocusedItem IsNot Nothing Then
                Dim T As Task = Ts(LIST_TASK.FocusedItem.Text)
                Dim ARGOMENTI As String = T.CommandLine
                Dim easy As New EasyTask
                If Not easy.Load(ARGOMENTI) Then
                    LOG(easy.errore)
                End If
                LV_PROPRIETA.Items.Clear()
                Dim ITEM As ListViewItem = LV_PROPRIETA.Items.Add("Nome", 1)
                ITEM.SubItems.Add(easy.name)
                ITEM = LV_PROPRIETA.Items.Add("Sorgente", 3)
                ITEM.SubItems.Add(easy.path_sorgente)
                ITEM = LV_PROPRIETA.Items.Add("Destinazione", 3)
                ITEM.SubItems.Add(easy.path_destino)
                ITEM = LV_PROPRIETA.Items.Add("Tipo", 23)
                ITEM.SubItems.Add(easy.types)
                ITEM = LV_PROPRIETA.Items.Add("Data", 24)
                ITEM.SubItems.Add(T.Triggers(0).Text)
                ITEM = LV_PROPRIETA.Items.Add("Size", 5)
                ITEM.SubItems.Add(T.Comment)
            End If
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    Private Sub CancellaLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaLogToolStripMenuItem.Click
        Try
            LB_LOG.Items.Clear()
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the work partition's root in the shell.
    ''' </summary>
    Private Sub PB_DRIVE2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_DRIVE2.Click
        Try
            Process.Start(ENCRYPT.Partizione_Lavoro.unitaSTR)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens the main log file in its associated program, only if the file exists.
    ''' </summary>
    Private Sub EventiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EventiToolStripMenuItem.Click
        Try
            If System.IO.File.Exists(EasybackupDll.PATH_LOG) Then
                Process.Start(EasybackupDll.PATH_LOG)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens the Robocopy output file in its associated program, only if the file exists.
    ''' </summary>
    Private Sub BackupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupToolStripMenuItem.Click
        Try
            If System.IO.File.Exists(EasybackupDll.PATH_BKP) Then
                Process.Start(EasybackupDll.PATH_BKP)
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
