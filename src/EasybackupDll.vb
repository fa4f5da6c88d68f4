Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Security.Principal

''' <summary>
''' Libreria del programma: impostazioni, percorsi, le tre partizioni criptate e i comandi della
''' console del driver di criptazione (dccon.exe), eseguiti con RunCMD.
''' </summary>
Public Class EasybackupDll
#Region "Percorsi"
    ''' <summary>
    ''' Every data file sits in the program's own base folder, the same folder easytask.exe uses for
    ''' its TASK queue, so DIR_TAS and the folder easytask writes to coincide when both executables
    ''' are in one directory.
    ''' </summary>
    Public Shared ReadOnly DIR_DATI As String = AppDomain.CurrentDomain.BaseDirectory
    Public Shared ReadOnly PATH_LOG As String = Path.Combine(DIR_DATI, "easyback.log")
    Public Shared ReadOnly PATH_BKP As String = Path.Combine(DIR_DATI, "backup.log")
    Public Shared ReadOnly DIR_TAS As String = Path.Combine(DIR_DATI, "TASK")
    Public Shared ReadOnly PATH_EASYTASK As String = Path.Combine(DIR_DATI, "easytask.exe")
    Public Shared ReadOnly PATH_KEY_P As String = Path.Combine(DIR_DATI, "portatile.key")
    Public Shared ReadOnly PATH_VERSIONE As String = Path.Combine(DIR_DATI, "versione.txt")
    Public Shared ReadOnly PATH_IMPOSTAZIONI As String = Path.Combine(DIR_DATI, "impostazioni.ini")
    ''' <summary>
    ''' Unlike the other paths this one is relative, so it resolves against the process's current
    ''' directory rather than DIR_DATI.
    ''' </summary>
    Public Shared ReadOnly PATH_BAT As String = "easycopy.bat"
    'SEGRETO DEL PRODOTTO, POSATO DALL'INSTALLAZIONE: SENZA FILE gino RIFIUTA OGNI CODICE
    Private Shared ReadOnly PATH_SEGRETO As String = Path.Combine(DIR_DATI, "easyback.sec")
    ''' <summary>
    ''' Given without a folder, so the operating system's executable search locates it when RunCMD
    ''' starts it.
    ''' </summary>
    Private Const DDCON As String = "dccon.exe"
#End Region

    ''' <summary>
    ''' Shared by every EasybackupDll instance and every window that creates one. The first
    ''' constructor fills it, and the Partizione objects read credentials and passwords from it, so
    ''' it must exist before they run a command.
    ''' </summary>
    Public Shared Impostazioni As UTENTE
    Public Shared Quaderno As New PERCORSI_QUADERNO
    Public Shared Partizione_Lavoro As Partizione
    Public Shared Partizione_Configurazione As Partizione
    Public Shared Partizione_Portable As Partizione
    Public Shared ErroreDLL As String = ""
    ''' <summary>
    ''' Exit code of the most recent RunCMD. DRIVER, CHECK_ADMIN, CHECK_DDCON and INFO_DRIVER read
    ''' it straight after their own call, so it only ever describes the last command run.
    ''' </summary>
    Private Shared CODICE_USCITA As Integer = 0
    ''' <summary>
    ''' An instance field, unlike the shared state, so each new EasybackupDll starts with it False.
    ''' gestione_password reads it but does not set it.
    ''' </summary>
    Public Password_inserita As Boolean = False

    Public Sub New()
        ' Settings are loaded only once per process. A missing file makes CARICA_CAMPI return
        ' False, which is ignored, so the field defaults stay in use.
        If Impostazioni Is Nothing Then
            Impostazioni = New UTENTE
            CARICA_CAMPI(Impostazioni, PATH_IMPOSTAZIONI)
        End If
        ' The partitions start with empty letters because the constructor does not assign Unita.
        ' The letters saved in the settings are not copied into them here.
        If Partizione_Lavoro Is Nothing Then
            Partizione_Lavoro = New Partizione("L")
            Partizione_Configurazione = New Partizione("C")
            Partizione_Portable = New Partizione("P")
        End If
    End Sub

    ''' <summary>
    ''' Impostazioni salvate in un file semplice CHIAVE=VALORE.
    ''' </summary>
    Public Class UTENTE
        ''' <summary>
        ''' ReadOnly, so SALVA_CAMPI and CARICA_CAMPI skip it (IsInitOnly) and it keeps its built-in
        ''' value. Form_Password copies it back into PWD_BACKUP to reset that password.
        ''' </summary>
        Public ReadOnly _PWD_BACKUP As String = "easybackup"
        Public ADMIN_USER As String = ""
        Public ADMIN_PASSWORD As String = ""
        Public DOMINIO As String = ""
        Public IP As String = ""
        Public NUOVOHD As Boolean = False
        Public PROCEDURA As Boolean = False
        Public PWD_BACKUP As String = _PWD_BACKUP
        Public PWD_CONFIGURAZIONE As String = "configurazione"
        Public PWD_DESKTOP As String = ""
        ''' <summary>
        ''' Counts consecutive wrong entries. gestione_password raises it or zeroes it, and
        ''' Form_Password zeroes it.
        ''' </summary>
        Public TENTATIVI As Integer = 0
        Public UNITA_BACKUP As String = ""
        Public UNITA_CONFIGURAZIONE As String = ""
        Public UNITA_REMOVIBILE As String = ""
        Public BROADCAST As String = "255.255.255.255"
        Public SMTP As String = "smtp.gmail.com"
        Public Sub SAVE()
            SALVA_CAMPI(Me, PATH_IMPOSTAZIONI)
        End Sub
    End Class

    ''' <summary>
    ''' Percorsi del quaderno elettronico letti dai backup.
    ''' </summary>
    Public Class PERCORSI_QUADERNO
        Public _WINDENT As String = "\WINDENT\"
        Public WINDENT As String = "C:\WINDENT\"
        Public USER As String = "C:\WINDENT\USER\"
        Public DATI As String = "C:\WINDENT\DATI\"
        Public CONFIG As String = "C:\WINDENT\CONFIG\"
        Public _PIXIMAGE As String = "\PIXIMAGE\"
        Public PIXIMAGE As String = "C:\PIXIMAGE\"
        Public WINDAT As String = "\WINDAT\"
    End Class

#Region "File CHIAVE=VALORE"
    ''' <summary>
    ''' Each public field that is not ReadOnly is written as Name=Value, one per line, and the file
    ''' is replaced. A Boolean is written as True or False, which Convert.ChangeType in CARICA_CAMPI
    ''' reads back.
    ''' </summary>
    Friend Shared Sub SALVA_CAMPI(ByVal oggetto As Object, ByVal percorso As String)
        Dim righe As New List(Of String)
        For Each campo As FieldInfo In oggetto.GetType.GetFields
            If Not campo.IsInitOnly Then righe.Add(campo.Name & "=" & CStr(campo.GetValue(oggetto)))
        Next
        File.WriteAllLines(percorso, righe)
    End Sub
    Friend Shared Function CARICA_CAMPI(ByVal oggetto As Object, ByVal percorso As String) As Boolean
        If Not File.Exists(percorso) Then Return False
        For Each riga As String In File.ReadAllLines(percorso)
            Dim i As Integer = riga.IndexOf("=")
            If i < 1 Then Continue For
            Dim campo As FieldInfo = oggetto.GetType.GetField(riga.Substring(0, i))
            If campo IsNot Nothing AndAlso Not campo.IsInitOnly Then
                campo.SetValue(oggetto, Convert.ChangeType(riga.Substring(i + 1), campo.FieldType))
            End If
        Next
        Return True
    End Function
#End Region

#Region "Controlli"
    ''' <summary>
    ''' Tests the current process token, so a member of Administrators running without elevation
    ''' under UAC gets False.
    ''' </summary>
    Public Shared Function ISADMIN() As Boolean
        Try
            Return New WindowsPrincipal(WindowsIdentity.GetCurrent).IsInRole(WindowsBuiltInRole.Administrator)
        Catch ex As Exception
            ErroreDLL = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' "net session" riesce solo per un amministratore.
    ''' </summary>
    Public Shared Function CHECK_ADMIN(ByVal user As String, ByVal pwd As String, ByVal dominio As String) As Boolean
        ' An empty user returns False without running anything, so the current account is never
        ' tested here.
        If user = "" Then Return False
        RunCMD("net session", user, pwd, dominio, False)
        Return CODICE_USCITA = 0
    End Function
    Public Shared Function CHECK_DDCON(ByVal user As String, ByVal pwd As String, ByVal dominio As String) As Boolean
        ' Success needs both some output and exit code 0. form_wizard passes empty credentials, so
        ' the check runs as the current user.
        Return RunCMD(DDCON & " -version", user, pwd, dominio, False) <> "" AndAlso CODICE_USCITA = 0
    End Function
    ''' <summary>
    ''' Returns True only when the file exists, its trimmed text is not empty and it equals codice
    ''' exactly, including case. Any read error gives False.
    ''' </summary>
    Public Shared Function gino(ByVal codice As String) As Boolean
        Try
            If Not File.Exists(PATH_SEGRETO) Then Return False
            Dim segreto As String = File.ReadAllText(PATH_SEGRETO).Trim
            Return segreto <> "" AndAlso segreto = codice
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Shared Sub MESSAGGIO_ERRORE(ByVal testo As String)
        Try
            Dim form As New Form_errore
            form.MESSAGGIO = testo
            form.ShowDialog()
            form.Close()
        Catch ex As Exception
            ErroreDLL = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Once Password_inserita is True the dialog is skipped. Otherwise Form_P collects a password,
    ''' the attempt counter is updated and saved, and the result is True only when the counter is
    ''' back to zero.
    ''' </summary>
    Public Function gestione_password() As Boolean
        Try
            If Password_inserita Then Return True
            Dim form As New Form_P
            form.IMP = Impostazioni
            form.ShowDialog()
            ' An empty entry is treated as cancel. It returns False and leaves TENTATIVI and the
            ' settings file untouched.
            If form.password = "" Then Return False
            'una password giusta azzera i tentativi falliti di fila
            Impostazioni.TENTATIVI = If(form.password = Impostazioni.PWD_BACKUP, 0, Impostazioni.TENTATIVI + 1)
            Impostazioni.SAVE()
            ' For example, TENTATIVI 2 plus a wrong entry saves 3 and returns False. A right entry
            ' saves 0 and returns True.
            Return Impostazioni.TENTATIVI = 0
        Catch ex As Exception
            ErroreDLL = ex.Message
            Return False
        End Try
    End Function
#End Region

#Region "Comandi"
    ''' <summary>
    ''' Esegue una riga di comando (programma e argomenti), con le credenziali quando ci sono, e
    ''' restituisce quello che ha scritto.
    ''' </summary>
    Public Shared Function RunCMD(ByVal comando As String, ByVal user As String, ByVal pwd As String, ByVal dominio As String, ByVal finestra As Boolean) As String
        Try
            comando = comando.Trim
            ' The program ends at the closing quote when the command starts with one, otherwise at
            ' the first space. For "dccon.exe -info D:", fine is 9, giving program dccon.exe and
            ' arguments "-info D:". With no space IndexOf gives -1, so the whole text becomes the
            ' program.
            Dim fine As Integer = If(comando.StartsWith(""""), comando.IndexOf("""", 1) + 1, comando.IndexOf(" "))
            If fine <= 0 Then fine = comando.Length
            Dim psi As New ProcessStartInfo(comando.Substring(0, fine).Trim(""""c), comando.Substring(fine).Trim)
            psi.UseShellExecute = False
            psi.CreateNoWindow = Not finestra
            psi.RedirectStandardOutput = True
            psi.RedirectStandardError = True
            ' Credentials are applied only for a non-empty user, otherwise the child runs as the
            ' current account. Setting UserName requires UseShellExecute False, which is set
            ' above.
            If user <> "" Then
                psi.UserName = user
                psi.Domain = dominio
                psi.Password = New Security.SecureString
                For Each c As Char In pwd
                    psi.Password.AppendChar(c)
                Next
            End If
            Using p As Process = Process.Start(psi)
                ' Standard error is drained asynchronously while standard output is read to the
                ' end. This stops a child that fills its error pipe from stalling while output is
                ' still being read.
                Dim errori = p.StandardError.ReadToEndAsync
                Dim uscita As String = p.StandardOutput.ReadToEnd
                p.WaitForExit()
                CODICE_USCITA = p.ExitCode
                ' On a non-zero exit the combined text becomes ErroreDLL. On exit 0, ErroreDLL
                ' keeps whatever it held before.
                If CODICE_USCITA <> 0 Then ErroreDLL = (uscita & errori.Result).Trim
                Return uscita & errori.Result
            End Using
        Catch ex As Exception
            ' Setting -1 makes callers that test CODICE_USCITA = 0 treat a failed start, such as
            ' bad credentials or a missing executable, as a failure. The exception text is
            ' returned in place of output.
            CODICE_USCITA = -1
            ErroreDLL = ex.Message
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Un comando della console del driver: True quando riesce, altrimenti il testo in ErroreDLL.
    ''' </summary>
    Friend Shared Function DRIVER(ByVal argomenti As String) As Boolean
        ' Always runs with the administrator credentials from the settings. The output is
        ' discarded, because a failing command has already put its text into ErroreDLL.
        RunCMD(DDCON & " " & argomenti, Impostazioni.ADMIN_USER, Impostazioni.ADMIN_PASSWORD, Impostazioni.DOMINIO, False)
        Return CODICE_USCITA = 0
    End Function
    ''' <summary>
    ''' Le righe "Chiave: valore" di dccon -info, o Nothing quando il volume non c'è.
    ''' </summary>
    Friend Shared Function INFO_DRIVER(ByVal lettera As String, ByVal user As String, ByVal pwd As String, ByVal dominio As String) As Dictionary(Of String, String)
        If lettera = "" Then Return Nothing
        ' Only the first character of lettera is used, so "e:\" becomes "-info e:".
        Dim testo As String = RunCMD(DDCON & " -info " & lettera.Substring(0, 1) & ":", user, pwd, dominio, False)
        If CODICE_USCITA <> 0 Then Return Nothing
        Dim valori As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        ' Each line is split at its first colon and both sides are trimmed, which also removes a
        ' trailing carriage return. "Label: Dati" gives key Label and value Dati. Keys ignore
        ' case, and a repeated key keeps its last value.
        For Each riga As String In testo.Split(ControlChars.Lf)
            Dim i As Integer = riga.IndexOf(":")
            If i > 0 Then valori(riga.Substring(0, i).Trim) = riga.Substring(i + 1).Trim
        Next
        Return valori
    End Function
    Public Shared Function Info(ByVal lettera As String, ByVal user As String, ByVal pwd As String, ByVal dominio As String) As Global.easyback.info
        Dim ris As New Global.easyback.info
        ris.Unita = lettera
        Try
            Dim valori = INFO_DRIVER(lettera, user, pwd, dominio)
            ' An unknown volume, or a failed command, returns a result holding only Unita, with
            ' Status False.
            If valori Is Nothing Then Return ris
            ' A missing key or a non-numeric Encrypted value throws, and the catch keeps whatever
            ' was filled in before it.
            ris.Status = valori("Mounted") = "yes"
            ris.Encrypt = CInt(valori("Encrypted"))
            ris.Capacity = valori("Capacity")
            ris.Tipo = valori("Type")
            ris.Label = valori("Label")
            ris.system = valori("System") = "yes"
        Catch ex As Exception
            ErroreDLL = ex.Message
        End Try
        Return ris
    End Function
    Public Shared Function Smonta_All() As Boolean
        ' The three Montata flags are cleared only when the driver reports success.
        Dim ok As Boolean = DRIVER("-unmountall")
        If ok Then
            Partizione_Lavoro.Montata = False
            Partizione_Configurazione.Montata = False
            Partizione_Portable.Montata = False
        End If
        Return ok
    End Function
    Public Function Smonta_unita(ByVal lettera As String) As Boolean
        ' Any partition whose letter matches, ignoring case, is marked unmounted before the driver
        ' runs, whatever the command's outcome.
        For Each p As Partizione In {Partizione_Lavoro, Partizione_Configurazione, Partizione_Portable}
            If p.Unita.ToLower = lettera.ToLower Then p.Montata = False
        Next
        Return DRIVER("-unmount " & lettera & ":")
    End Function
    Public Function Formatta_unita(ByVal lettera As String) As Boolean
        If lettera = "" Then
            ErroreDLL = "Unità non trovata"
            Return False
        End If
        Return DRIVER("-format " & lettera & ": -q")
    End Function
    Public Shared Function CHANGE_LABEL(ByVal lettera As String, ByVal etichetta As String) As Boolean
        Try
            ' DriveInfo accepts "E", "E:" or "E:\".
            Dim drive As New DriveInfo(lettera)
            drive.VolumeLabel = etichetta
            Return True
        Catch ex As Exception
            ErroreDLL = ex.Message
            Return False
        End Try
    End Function
#End Region

#Region "Utilità"
    ''' <summary>
    ''' Counts files in all subfolders, not folders. A missing path, or any enumeration error such
    ''' as an unreadable subfolder, gives 0.
    ''' </summary>
    Public Shared Function NUM_DIR(ByVal percorso As String) As Integer
        Try
            If Not Directory.Exists(percorso) Then Return 0
            Return Directory.GetFiles(percorso, "*", SearchOption.AllDirectories).Length
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Writes 64 bytes from the cryptographic generator to PATH_KEY_P, replacing any existing file.
    ''' Crypta calls it when a portable volume is encrypted and no key file exists.
    ''' </summary>
    Public Shared Function Nuova_Key_P(ByVal user As String, ByVal pwd As String, ByVal dominio As String) As Boolean
        Try
            Dim chiave(63) As Byte
            Using rng As New RNGCryptoServiceProvider
                rng.GetBytes(chiave)
            End Using
            File.WriteAllBytes(PATH_KEY_P, chiave)
            Return True
        Catch ex As Exception
            ErroreDLL = ex.Message
            Return False
        End Try
    End Function
#End Region
End Class

''' <summary>
''' Lo stato di un volume come lo riporta il driver.
''' </summary>
Public Class info
    ''' <summary>
    ''' True only when the driver reports Mounted as exactly "yes".
    ''' </summary>
    Public Status As Boolean = False
    Public Encrypt As Integer = 0
    Public Unita As String = ""
    Public Capacity As String = ""
    Public Tipo As String = ""
    Public Label As String = ""
    Public system As Boolean = False
End Class

''' <summary>
''' Una partizione criptata: lavoro (L, password di backup), configurazione (C, password di
''' configurazione) o portatile (P, password di backup e file chiave).
''' </summary>
Public Class Partizione
    ''' <summary>
    ''' "L", "C" or "P". It decides the password CREDENZIALI uses and the settings field the Unita
    ''' setter writes.
    ''' </summary>
    Public ReadOnly TIPO As String
    Private _Unita As String = ""
    ''' <summary>
    ''' Local flags set by Monta and Crypta and cleared by the unmount methods. They are never read
    ''' back from the driver, whereas Info is.
    ''' </summary>
    Public Montata As Boolean = False
    Public criptata As Boolean = True
    ''' <summary>
    ''' Holds ErroreDLL after a failed command and is emptied by a successful one.
    ''' </summary>
    Public errore As String = ""

    Public Sub New(ByVal tipo As String)
        Me.TIPO = tipo
    End Sub

    ''' <summary>
    ''' Assegnare la lettera la registra nelle impostazioni; Monta e Crypta la prendono soltanto.
    ''' </summary>
    Public Property Unita As String
        Get
            Return _Unita
        End Get
        Set(value As String)
            _Unita = value
            ' Any other TIPO keeps the letter only in _Unita.
            Select Case TIPO
                Case "L" : EasybackupDll.Impostazioni.UNITA_BACKUP = value
                Case "C" : EasybackupDll.Impostazioni.UNITA_CONFIGURAZIONE = value
                Case "P" : EasybackupDll.Impostazioni.UNITA_REMOVIBILE = value
            End Select
        End Set
    End Property
    Public ReadOnly Property unitaSTR As String
        Get
            ' An empty letter yields ":".
            Return _Unita & ":"
        End Get
    End Property
    Public ReadOnly Property Info As Global.easyback.info
        Get
            ' Every read starts a new dccon -info process with the administrator credentials.
            ' status returns the same result.
            With EasybackupDll.Impostazioni
                Return EasybackupDll.Info(_Unita, .ADMIN_USER, .ADMIN_PASSWORD, .DOMINIO)
            End With
        End Get
    End Property
    Public ReadOnly Property status As Global.easyback.info
        Get
            Return Info
        End Get
    End Property

    Private Function CREDENZIALI(ByVal opzione As String) As String
        With EasybackupDll.Impostazioni
            ' For TIPO "P" and option "-p" the result is ' -p "<backup password>" -kf "<key file
            ' path>"'. C uses the configuration password, and L and P use the backup password.
            Dim pwd As String = If(TIPO = "C", .PWD_CONFIGURAZIONE, .PWD_BACKUP)
            Dim ris As String = " " & opzione & " """ & pwd & """"
            If TIPO = "P" Then ris &= " -kf """ & EasybackupDll.PATH_KEY_P & """"
            Return ris
        End With
    End Function
    Private Function ESEGUI(ByVal argomenti As String) As Boolean
        If EasybackupDll.DRIVER(argomenti) Then
            errore = ""
            Return True
        End If
        errore = EasybackupDll.ErroreDLL
        Return False
    End Function

    ''' <summary>
    ''' An empty lettera reuses the remembered letter. Otherwise only its first character is used,
    ''' so "e:\" gives "e".
    ''' </summary>
    Public Function Monta(ByVal lettera As String) As Boolean
        Dim u As String = If(lettera = "", _Unita, lettera.Substring(0, 1))
        If u = "" Then
            errore = "Unità non trovata"
            Return False
        End If
        If Not ESEGUI("-mount " & u & ":" & CREDENZIALI("-p")) Then Return False
        ' The letter is remembered only after the driver succeeds, so a failed probe on another
        ' drive, as form_wizard runs on every drive, leaves the previous letter intact.
        _Unita = u
        Montata = True
        criptata = True
        Return True
    End Function
    Public Function Smonta(ByVal rimossa As Boolean) As Boolean
        ' A removed drive is simply forgotten, with no driver call, since there is nothing left to
        ' unmount.
        If rimossa Then
            _Unita = ""
            Montata = False
            Return True
        End If
        ' With no letter there is nothing to unmount, and the call counts as success.
        If _Unita = "" Then Return True
        If Not ESEGUI("-unmount " & _Unita & ":") Then Return False
        Montata = False
        Return True
    End Function
    Public Function Crypta(ByVal lettera As String, ByVal bonifica As String) As Boolean
        'il volume portatile e il suo file chiave vanno insieme: la chiave nasce con la prima criptazione
        If TIPO = "P" AndAlso Not File.Exists(EasybackupDll.PATH_KEY_P) Then EasybackupDll.Nuova_Key_P(EasybackupDll.Impostazioni.ADMIN_USER, EasybackupDll.Impostazioni.ADMIN_PASSWORD, EasybackupDll.Impostazioni.DOMINIO)
        ' bonifica becomes the quoted -wipe value. Only on success is the letter kept and the
        ' volume treated as mounted.
        If Not ESEGUI("-encrypt " & lettera.Substring(0, 1) & ":" & CREDENZIALI("-p") & " -wipe """ & bonifica & """") Then Return False
        _Unita = lettera.Substring(0, 1)
        Montata = True
        criptata = True
        Return True
    End Function
    ''' <summary>
    ''' Porta la password del volume montato a quella delle impostazioni.
    ''' </summary>
    Public Function Cambiapassword() As Boolean
        ' Relies on the local Montata flag rather than asking the driver.
        If Not Montata Then
            errore = "Unità non montata"
            Return False
        End If
        ' -np takes the password from the settings, so the new password must be stored there
        ' before this call.
        Return ESEGUI("-chpass " & _Unita & ":" & CREDENZIALI("-np"))
    End Function
End Class
