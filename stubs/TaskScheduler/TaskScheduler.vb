' STAND-IN: the Windows Task Scheduler behind the namespace Edanmo.TaskScheduler, which these
' machines lack. Only the members the program calls. Each task is a "<name>.job" file of
' KEY=VALUE lines in the folder Tasks beside the program; Run starts ApplicationName with
' CommandLine.
Imports System.IO
Imports System.Globalization
Imports System.Windows.Forms

Namespace Edanmo.TaskScheduler
    ''' <summary>
    ''' Keeps each task as a text file instead of in the Windows Task Scheduler. The collection
    ''' finds a task's file by its name, Task reads and writes that file's KEY=VALUE lines, and each
    ''' trigger is stored as one semicolon-joined line. Nothing here fires triggers on a schedule,
    ''' unlike the Windows service: triggers are only stored and described, and a task starts only
    ''' when Run is called.
    ''' </summary>
    Public Class TaskCollection
        Public Shared CARTELLA As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Tasks")

        Private Shared Function FILE_TASK(ByVal name As String) As String
            If Not name.EndsWith(".job", StringComparison.OrdinalIgnoreCase) Then name &= ".job"
            Return Path.Combine(CARTELLA, name)
        End Function
        ''' <summary>
        ''' The tasks in the folder now, by name: removing one moves the later ones down.
        ''' </summary>
        Private Function NOMI() As String()
            If Not Directory.Exists(CARTELLA) Then Return New String() {}
            Dim files() As String = Directory.GetFiles(CARTELLA, "*.job")
            Array.Sort(files, StringComparer.OrdinalIgnoreCase)
            Return files
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return NOMI.Length
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As Task
            Get
                Return Task.LEGGI(NOMI(index))
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal name As String) As Task
            Get
                If Not File.Exists(FILE_TASK(name)) Then Throw New ArgumentException("Task inesistente : " & name)
                Return Task.LEGGI(FILE_TASK(name))
            End Get
        End Property
        Public Function Add(ByVal name As String, ByVal creator As String) As Task
            If File.Exists(FILE_TASK(name)) Then Throw New IOException("File esistente.")
            Directory.CreateDirectory(CARTELLA)
            Dim t As New Task(FILE_TASK(name))
            t.Creator = creator
            t.Save()
            Return t
        End Function
        Public Sub Remove(ByVal name As String)
            File.Delete(FILE_TASK(name))
        End Sub
    End Class

    Public Class Task
        Public Enum TaskFlags
            Interactive = 1
            DeleteWhenDone = 2
            Disabled = 4
        End Enum
        Private ReadOnly PERCORSO As String
        Public ApplicationName As String = ""
        Public CommandLine As String = ""
        Public Creator As String = ""
        Public Comment As String = ""
        Public Account As String = ""
        Public Flags As TaskFlags = 0
        Public ReadOnly Triggers As New TriggerCollection

        Friend Sub New(ByVal percorso As String)
            Me.PERCORSO = percorso
        End Sub
        Public ReadOnly Property Name As String
            Get
                Return Path.GetFileName(PERCORSO)
            End Get
        End Property

        Friend Shared Function LEGGI(ByVal percorso As String) As Task
            Dim t As New Task(percorso)
            For Each riga As String In File.ReadAllLines(percorso)
                Dim i As Integer = riga.IndexOf("=")
                If i < 0 Then Continue For
                Dim valore As String = riga.Substring(i + 1)
                Select Case riga.Substring(0, i)
                    Case "ApplicationName" : t.ApplicationName = valore
                    Case "CommandLine" : t.CommandLine = valore
                    Case "Creator" : t.Creator = valore
                    Case "Comment" : t.Comment = valore
                    Case "Account" : t.Account = valore
                    Case "Flags" : t.Flags = CType(CInt(valore), TaskFlags)
                    Case "Trigger" : t.Triggers.Add(Trigger.LEGGI(valore))
                End Select
            Next
            Return t
        End Function
        Public Sub Save()
            Dim righe As New List(Of String) From {"ApplicationName=" & ApplicationName, "CommandLine=" & CommandLine,
                "Creator=" & Creator, "Comment=" & Comment, "Account=" & Account, "Flags=" & CInt(Flags)}
            For Each tr As Trigger In Triggers
                righe.Add("Trigger=" & tr.SCRIVI)
            Next
            File.WriteAllLines(PERCORSO, righe)
        End Sub
        ''' <summary>
        ''' The account is kept by name only; the password is not stored.
        ''' </summary>
        Public Sub SetAccountInfo(ByVal user As String, ByVal password As String)
            Account = user
        End Sub
        Public Sub Run()
            ' Starts the program directly, in this process's user account, and ignores Account.
            ' The Windows Task Scheduler would instead run the task through its service under the
            ' task's account.
            Process.Start(ApplicationName, CommandLine)
        End Sub
        Public Sub ShowProperties(ByVal owner As IWin32Window)
            Dim testo As String = "Nome : " & Name & vbCrLf & "Programma : " & ApplicationName & vbCrLf &
                "Argomenti : " & CommandLine & vbCrLf & "Account : " & Account & vbCrLf & "Commento : " & Comment
            For Each tr As Trigger In Triggers
                testo &= vbCrLf & "Pianificazione : " & tr.Text
            Next
            MessageBox.Show(owner, testo, Name)
        End Sub
    End Class

    Public Class TriggerCollection
        Inherits List(Of Trigger)
        Public Overloads Function Add() As Trigger
            Dim tr As New Trigger
            MyBase.Add(tr)
            Return tr
        End Function
    End Class

    Public Class Trigger
        Public Enum Types
            Once
            Daily
            Weekly
            Monthly
        End Enum
        Public Enum Months
            All = 4095
        End Enum
        Public Enum TriggerFlags
            HasEndDate = 1
            KillAtDurationEnd = 2
            Disabled = 4
        End Enum
        Public TriggerType As Types = Types.Once
        Public BeginDay As Date = Date.Today
        Public StartTime As Date = Date.Today
        Public EndDay As Date = Date.Today
        Public DayOfTheWeek As Integer = 0
        Public Month As Months = 0
        Public Day As Integer = 0
        Public Flags As TriggerFlags = 0

        Friend Function SCRIVI() As String
            Return String.Join(";", CInt(TriggerType), BeginDay.ToString("o"), StartTime.ToString("o"), EndDay.ToString("o"), DayOfTheWeek, CInt(Month), Day, CInt(Flags))
        End Function
        Friend Shared Function LEGGI(ByVal testo As String) As Trigger
            Dim c() As String = testo.Split(";"c)
            Dim tr As New Trigger
            tr.TriggerType = CType(CInt(c(0)), Types)
            tr.BeginDay = Date.Parse(c(1), CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
            tr.StartTime = Date.Parse(c(2), CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
            tr.EndDay = Date.Parse(c(3), CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
            tr.DayOfTheWeek = CInt(c(4))
            tr.Month = CType(CInt(c(5)), Months)
            tr.Day = CInt(c(6))
            tr.Flags = CType(CInt(c(7)), TriggerFlags)
            Return tr
        End Function
        ''' <summary>
        ''' The positions (1-based) of the set bits of a mask, as names or numbers.
        ''' </summary>
        Private Shared Function BIT(ByVal maschera As Integer, ByVal nomi() As String) As String
            Dim ris As New List(Of String)
            For i As Integer = 0 To nomi.Length - 1
                If (maschera And (1 << i)) <> 0 Then ris.Add(nomi(i))
            Next
            Return String.Join(", ", ris)
        End Function
        Public ReadOnly Property Text As String
            Get
                Dim ora As String = "At " & StartTime.ToString("HH:mm")
                Dim inizio As String = ", starting " & BeginDay.ToString("dd/MM/yyyy")
                Dim giorni() As String = Enumerable.Range(1, 31).Select(Function(n) n.ToString).ToArray
                Select Case TriggerType
                    Case Types.Daily
                        Return ora & " every day" & inizio
                    Case Types.Weekly
                        Return ora & " every " & BIT(DayOfTheWeek, CultureInfo.InvariantCulture.DateTimeFormat.DayNames) & " of every week" & inizio
                    Case Types.Monthly
                        Return ora & " on day " & BIT(Day, giorni) & " of " & BIT(Month, CultureInfo.InvariantCulture.DateTimeFormat.MonthNames) & inizio
                    Case Else
                        Return ora & " on " & BeginDay.ToString("dd/MM/yyyy")
                End Select
            End Get
        End Property
    End Class
End Namespace
