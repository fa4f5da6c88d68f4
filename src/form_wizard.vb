' Designer-generated partial class for a Windows Forms wizard window. It declares the form's
' controls, disposes its component container, and provides setup helpers. These helpers prepend
' entries to a log file, register the executable to start at user logon, put a desktop shortcut to
' it, and copy the new-disk checkbox into shared settings. Registry and shortcut failures are
' caught and passed to LOG instead of propagating.
Imports System.Windows
Imports System.Environment

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class form_wizard
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container throws.
        ' Owned components are released only on an explicit Dispose call, when disposing is True.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents P_REMOVIBILE_UNITA As System.Windows.Forms.Panel
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents CB_BONIFICA_REMOVIBILE As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents CB_UNITA_REMOVIBILE As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents P_REMOVIBILE As System.Windows.Forms.Panel
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents CH_REMOVIBILE As System.Windows.Forms.CheckBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents LB_PERCENTUALE As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BGW_FINESTRE As System.ComponentModel.BackgroundWorker

    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CH_NUOVOHD As System.Windows.Forms.CheckBox

    ' https://msdn.microsoft.com/it-it/library/aa363480(v=vs.85).aspx
    Private ENCRYPT As EasybackupDll
    Private Const WM_DEVICECHANGE As Integer = &H219
    Private Const DBT_DEVICEARRIVAL As Integer = &H8000
    Private Const DBT_DEVTYP_VOLUME As Integer = &H2
    Private Const DBT_DEVICEREMOVECOMPLETE As Integer = &H8004
    Private EASY_CONFIGURAZIONE As Boolean = False
    Private EASY_BACKUP As Boolean = False
    Private EASY_REMOVIBILE As Boolean = False
    Private EASY_CONFIGURAZIONE_UNITA As String = ""
    Private EASY_BACKUP_UNITA As String = ""
    Private EASY_REMOVIBILE_UNITA As String = ""
    Private EASY_BACKUP_CRIPTATA As Boolean = False ' semaforo che mi consente di abilitare la bonifica se la cartella di destinazione è criptata
    Private Const SLEEP_CRY As Integer = 1000
    Private AVVIATO As Boolean = False
    Private Declare Auto Function PostMessage Lib "user32" (ByVal hwnd As Int32, ByVal message As UInt32, ByVal wParam As Integer, ByVal lParam As Integer) As Boolean
    Private Declare Auto Function FindWindowEx Lib "user32" (ByVal parentHandle As Int32, ByVal childAfter As Integer, ByVal lclassName As String, ByVal windowTitle As String) As Int32
#Region " Variabili "
    Dim WIZARD As List(Of wizardclass)

    'devo gestire il passaggio da un contesto all'altro in maniera sequenziale: finestre, bonifica, cancellazione, backup, cancellazione removibile, backup removibile, ...
    Private alfabeto As New List(Of String)
#End Region

    ''' <summary>
    ''' InitializeComponent creates the controls behind the WithEvents fields, so it must run before
    ''' any member reads them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Scrive un evento in cima a PATH_LOG, solo se il file esiste, come LOG di Form1.
    ''' </summary>
    Public Sub SCRIVI(ByVal testo As Object)
        ' A missing log file makes the call do nothing; this routine never creates the file.
        If Not IO.File.Exists(PATH_LOG) Then Exit Sub
        Dim vecchio As String = IO.File.ReadAllText(PATH_LOG)
        ' The whole file is read and rewritten with the new entry first, so the newest entry is at
        ' the top and each write costs the full file size. An entry is a timestamp line, a LOG
        ' line and a 95-dash separator, followed by the old text and one extra CRLF.
        IO.File.WriteAllText(PATH_LOG, "DATA : " & Now.ToString & vbCrLf & "LOG : " & testo.ToString & vbCrLf & New String("-"c, 95) & vbCrLf & vecchio & vbCrLf)
    End Sub
    Public Sub RUN_STARTUP()
        Try
            ' CreateSubKey opens the current user's Run key, or creates it if absent. Calling
            ' again overwrites the same EasyBackup value rather than adding a second one.
            Using chiave = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                ' Quoting the path keeps locations with spaces launchable as one command.
                chiave.SetValue("EasyBackup", """" & Application.ExecutablePath & """")
            End Using
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    Public Sub CREA_SHORTCUT()
        Try
            Dim collegamento As String = IO.Path.Combine(GetFolderPath(SpecialFolder.DesktopDirectory), "EasyBackup.url")
            IO.File.WriteAllLines(collegamento, {"[InternetShortcut]", "URL=file:///" & Application.ExecutablePath.Replace("\", "/"), "IconIndex=0", "IconFile=" & Application.ExecutablePath})
        Catch ex As Exception
            LOG(ex)
        End Try
    End Sub
    Public Sub NUOVO_HD()
        ' The checkbox is read only when this is called, so later clicks are not reflected until
        ' it runs again.
        Impostazioni.NUOVOHD = CH_NUOVOHD.Checked
    End Sub

End Class
