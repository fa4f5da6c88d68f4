Imports System.IO
Imports Edanmo.TaskScheduler

''' <summary>
''' Un backup in coda: ogni sorgente va in ogni destinazione.
''' </summary>
Public Class BackupCLASS
    Public NOME As String = ""
    Public TIPO As Boolean = False
    Public PATH_SORGENTE As New List(Of String)
    Public DRIVE_DESTINO As New List(Of String)
    Public ARGS As String = ""
    ''' <summary>
    ''' Per ogni coppia la destinazione è la cartella di destino più il nome dell'ultima cartella
    ''' della sorgente, e CMD la riga di Robocopy con ARGS.
    ''' </summary>
    Public Function GET_BACKUP() As List(Of BACKUP_)
        Dim lista As New List(Of BACKUP_)
        For Each sorgente As String In PATH_SORGENTE
            Dim cartella As String = sorgente.TrimEnd("\"c, "/"c).Split("\"c, "/"c).Last
            For Each destino As String In DRIVE_DESTINO
                Dim bk As New BACKUP_
                bk.SORGENTE = sorgente
                bk.DESTINO = destino.TrimEnd("\"c, "/"c) & Path.DirectorySeparatorChar & cartella
                bk.CMD = "Robocopy.exe """ & sorgente.TrimEnd("\"c, "/"c) & """ """ & bk.DESTINO & """ " & ARGS
                lista.Add(bk)
            Next
        Next
        Return lista
    End Function
End Class

Public Class BACKUP_
    Public SORGENTE As String = ""
    Public DESTINO As String = ""
    Public CMD As String = ""
End Class

''' <summary>
''' Un backup schedulato. La riga di comando del task (To_cmd) e il testo del file che il
''' programma del task scrive in DIR_TAS hanno lo stesso formato, letto da Load.
''' </summary>
Public Class EasyTask
    Public name As String = ""
    Public path_sorgente As String = ""
    Public path_destino As String = ""
    Public types As String = ""
    Public data As Date = Now
    Public ora As Date = Now
    Public flag As Trigger.TriggerFlags = Trigger.TriggerFlags.HasEndDate
    Public arg As New List(Of String)
    Public errore As String = ""

    Public ReadOnly Property args As String
        Get
            Return String.Join(" ", arg)
        End Get
    End Property
    Public ReadOnly Property tipo As Trigger.Types
        Get
            Select Case types
                Case "Giornaliero" : Return Trigger.Types.Daily
                Case "Settimanale" : Return Trigger.Types.Weekly
                Case "Mensile" : Return Trigger.Types.Monthly
                Case Else : Return Trigger.Types.Once
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Un backup unico lascia lo scheduler dopo l'esecuzione.
    ''' </summary>
    Public ReadOnly Property delete As Boolean
        Get
            Return types = "Unico"
        End Get
    End Property

    Public Function check() As Boolean
        If name.Trim = "" Then
            errore = "Inserisci il nome del backup"
        ElseIf Not {"Unico", "Giornaliero", "Settimanale", "Mensile"}.Contains(types) Then
            errore = "Seleziona il tipo di backup"
        Else
            errore = ""
        End If
        Return errore = ""
    End Function
    Public Function To_cmd() As String
        Return """" & String.Join("|", name, path_sorgente, path_destino, types, args) & """"
    End Function
    Public Function Load(ByVal testo As String) As Boolean
        Dim campi() As String = testo.Trim.Trim(""""c).Split("|"c)
        If campi.Length <> 5 Then
            errore = "Task non valido : " & testo
            Return False
        End If
        name = campi(0)
        path_sorgente = campi(1)
        path_destino = campi(2)
        types = campi(3)
        arg = campi(4).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries).ToList
        Return True
    End Function
End Class

''' <summary>
''' La dimensione di una cartella da salvare, come testo.
''' </summary>
Public Class Info_backup
    Public total_size As String = ""
    Public Sub New()
    End Sub
    Public Sub New(ByVal percorso As String)
        Dim byte_totali As Double = 0
        For Each f As String In Directory.GetFiles(percorso, "*", SearchOption.AllDirectories)
            byte_totali += New FileInfo(f).Length
        Next
        Dim unita() As String = {"byte", "KB", "MB", "GB", "TB"}
        Dim i As Integer = 0
        While byte_totali >= 1024 AndAlso i < unita.Length - 1
            byte_totali /= 1024
            i += 1
        End While
        total_size = Math.Round(byte_totali, 2).ToString & " " & unita(i)
    End Sub
End Class
