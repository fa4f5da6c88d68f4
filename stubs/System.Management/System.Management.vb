' STAND-IN: WMI (System.Management) where Mono's throws NotImplementedException. Only the class
' Win32_Process, with its property Name and its method GetOwner, read from /proc and /etc/passwd
' of this machine. Referenced by the program in place of the framework assembly where the build
' does not run on Windows.
Imports System.IO

Namespace System.Management
    Public Class SelectQuery
        Public ReadOnly ClassName As String
        Public Sub New(ByVal className As String)
            Me.ClassName = className
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly query As SelectQuery
        Public Sub New(ByVal query As SelectQuery)
            Me.query = query
        End Sub
        Public Function [Get]() As List(Of ManagementObject)
            If query.ClassName <> "Win32_Process" Then Throw New NotSupportedException(query.ClassName)
            Dim lista As New List(Of ManagementObject)
            For Each cartella As String In Directory.GetDirectories("/proc")
                Dim pid As Integer
                If Not Integer.TryParse(Path.GetFileName(cartella), pid) Then Continue For
                Try
                    Dim uid As String = File.ReadAllLines(Path.Combine(cartella, "status")).First(Function(r) r.StartsWith("Uid:")).Split(ControlChars.Tab)(1)
                    lista.Add(New ManagementObject(File.ReadAllText(Path.Combine(cartella, "comm")).Trim, UTENTE(uid)))
                Catch ex As IOException
                    'processo terminato durante la lettura
                End Try
            Next
            Return lista
        End Function
        Private Shared Function UTENTE(ByVal uid As String) As String
            For Each riga As String In File.ReadAllLines("/etc/passwd")
                Dim campi() As String = riga.Split(":"c)
                If campi.Length > 2 AndAlso campi(2) = uid Then Return campi(0)
            Next
            Return uid
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly nome As String
        Private ReadOnly proprietario As String
        Friend Sub New(ByVal nome As String, ByVal proprietario As String)
            Me.nome = nome
            Me.proprietario = proprietario
        End Sub
        Default Public ReadOnly Property Item(ByVal proprieta As String) As Object
            Get
                If proprieta = "Name" Then Return nome
                Throw New NotSupportedException(proprieta)
            End Get
        End Property
        ''' <summary>
        ''' GetOwner fills args with the user and the domain (this machine's name).
        ''' </summary>
        Public Function InvokeMethod(ByVal metodo As String, ByVal args() As Object) As Object
            If metodo <> "GetOwner" Then Throw New NotSupportedException(metodo)
            args(0) = proprietario
            args(1) = Environment.MachineName
            Return 0
        End Function
    End Class
End Namespace
