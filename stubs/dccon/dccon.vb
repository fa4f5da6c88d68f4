' STAND-IN: the console of the disk encryption driver (dccon.exe), which these machines lack.
' It keeps a table of simulated volumes in volumi.txt beside this program, one line a volume:
'   letter|type|capacity|label|encrypted %|password|key|mounted|system|partition
' (type Fixed or Removable, key the SHA-256 of the key file, mounted and system yes/no).
' Tries and tests write that table. A volume whose password is set is encrypted, or being
' encrypted: each -info call advances the encryption by 25 %.
' Commands: -version, -info X:, -mount X: -p pwd [-kf file], -unmount X:, -unmountall,
' -encrypt X: -p pwd [-kf file] -wipe mode, -chpass X: -np pwd [-kf file], -format X: -q.
Imports System.IO
Imports System.Security.Cryptography

Module dccon
    Private ReadOnly TABELLA As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "volumi.txt")
    Private Const LETTERA = 0, TIPO = 1, CAPACITA = 2, ETICHETTA = 3, PERCENTUALE = 4, PASSWORD = 5, CHIAVE = 6, MONTATO = 7, SISTEMA = 8, PARTIZIONE = 9

    Function Main(ByVal args() As String) As Integer
        Using BLOCCO()
            Return ESEGUI(args)
        End Using
    End Function

    ''' <summary>
    ''' One command at a time: the table is read and written under an exclusive lock file.
    ''' </summary>
    Private Function BLOCCO() As FileStream
        For tentativo As Integer = 1 To 200
            Try
                Return New FileStream(TABELLA & ".lock", FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None)
            Catch ex As IOException
                Threading.Thread.Sleep(25)
            End Try
        Next
        Throw New IOException("volume table locked")
    End Function

    Private Function ESEGUI(ByVal args() As String) As Integer
        Try
            If args.Length = 0 Then Return ERRORE("no command")
            Dim volumi As List(Of String()) = LEGGI()
            If args(0) = "-version" Then
                Console.WriteLine("dccon stand-in 1.0")
                Return 0
            End If
            If args(0) = "-unmountall" Then
                For Each v In volumi
                    If v(PASSWORD) <> "" Then v(MONTATO) = "no"
                Next
                SCRIVI(volumi)
                Return 0
            End If
            If args.Length < 2 Then Return ERRORE("no volume")
            Dim vol() As String = volumi.FirstOrDefault(Function(v) v(LETTERA).ToUpper & ":" = args(1).ToUpper)
            If vol Is Nothing Then Return ERRORE("volume " & args(1) & " not found")
            Dim pwd As String = OPZIONE(args, "-p")
            Dim kf As String = CHIAVE_FILE(OPZIONE(args, "-kf"))
            Select Case args(0)
                Case "-info"
                    If vol(PASSWORD) <> "" AndAlso CInt(vol(PERCENTUALE)) < 100 Then vol(PERCENTUALE) = Math.Min(100, CInt(vol(PERCENTUALE)) + 25).ToString
                    SCRIVI(volumi)
                    Console.WriteLine("Device: " & vol(LETTERA) & ":")
                    Console.WriteLine("Type: " & vol(TIPO))
                    Console.WriteLine("Capacity: " & vol(CAPACITA))
                    Console.WriteLine("Label: " & vol(ETICHETTA))
                    Console.WriteLine("Encrypted: " & vol(PERCENTUALE))
                    Console.WriteLine("Mounted: " & vol(MONTATO))
                    Console.WriteLine("System: " & vol(SISTEMA))
                    Console.WriteLine("Partition: " & vol(PARTIZIONE))
                Case "-mount"
                    If vol(PASSWORD) = "" Then Return ERRORE("volume is not encrypted")
                    If vol(PASSWORD) <> pwd OrElse vol(CHIAVE) <> kf Then Return ERRORE("wrong password or key file")
                    vol(MONTATO) = "yes"
                Case "-unmount"
                    If vol(PASSWORD) <> "" Then vol(MONTATO) = "no"
                Case "-encrypt"
                    If vol(PERCENTUALE) = "100" Then Return ERRORE("volume is already encrypted")
                    If vol(PASSWORD) <> "" AndAlso (vol(PASSWORD) <> pwd OrElse vol(CHIAVE) <> kf) Then Return ERRORE("wrong password or key file")
                    If pwd = "" Then Return ERRORE("no password")
                    vol(PASSWORD) = pwd
                    vol(CHIAVE) = kf
                    vol(MONTATO) = "yes"
                Case "-chpass"
                    If vol(MONTATO) <> "yes" OrElse vol(PASSWORD) = "" Then Return ERRORE("volume is not mounted")
                    If OPZIONE(args, "-np") = "" Then Return ERRORE("no password")
                    vol(PASSWORD) = OPZIONE(args, "-np")
                    vol(CHIAVE) = kf
                Case "-format"
                    If vol(MONTATO) <> "yes" Then Return ERRORE("volume is not mounted")
                    vol(ETICHETTA) = ""
                Case Else
                    Return ERRORE("unknown command " & args(0))
            End Select
            SCRIVI(volumi)
            Return 0
        Catch ex As Exception
            Return ERRORE(ex.Message)
        End Try
    End Function

    Private Function ERRORE(ByVal testo As String) As Integer
        Console.WriteLine("Error: " & testo)
        Return 1
    End Function
    Private Function OPZIONE(ByVal args() As String, ByVal nome As String) As String
        Dim i As Integer = Array.IndexOf(args, nome)
        Return If(i >= 0 AndAlso i + 1 < args.Length, args(i + 1), "")
    End Function
    Private Function CHIAVE_FILE(ByVal percorso As String) As String
        If percorso = "" Then Return ""
        Using sha As SHA256 = SHA256.Create
            Return BitConverter.ToString(sha.ComputeHash(File.ReadAllBytes(percorso))).Replace("-", "")
        End Using
    End Function
    Private Function LEGGI() As List(Of String())
        If Not File.Exists(TABELLA) Then Return New List(Of String())
        Return File.ReadAllLines(TABELLA).Where(Function(r) r.Trim <> "").Select(Function(r) r.Split("|"c)).ToList
    End Function
    Private Sub SCRIVI(ByVal volumi As List(Of String()))
        File.WriteAllLines(TABELLA, volumi.Select(Function(v) String.Join("|", v)))
    End Sub
End Module
