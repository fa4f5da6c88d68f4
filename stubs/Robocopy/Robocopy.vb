' STAND-IN: Robocopy, the Windows folder copy tool, which these machines lack.
' Robocopy.exe source destination [options]: copies the files of source into destination;
' /e and /mir take the subfolders too, /mir also deletes from destination what source lacks.
' Other options are accepted and ignored. Prints a summary; the exit code is 1 when files
' were copied, 0 when there was nothing to copy, 16 on a fatal error.
Imports System.IO

Module Robocopy
    Private copiati As Integer = 0
    Private cartelle As Integer = 0
    Private eliminati As Integer = 0

    Function Main(ByVal args() As String) As Integer
        Console.WriteLine("ROBOCOPY stand-in")
        Try
            If args.Length < 2 Then Throw New ArgumentException("Invalid parameters")
            Dim opzioni = args.Skip(2).Select(Function(a) a.ToLower).ToList
            Dim mir As Boolean = opzioni.Contains("/mir")
            Console.WriteLine("Source : " & args(0))
            Console.WriteLine("Dest : " & args(1))
            Console.WriteLine("Options : " & String.Join(" ", args.Skip(2)))
            If Not Directory.Exists(args(0)) Then Throw New DirectoryNotFoundException("Source not found : " & args(0))
            COPIA(args(0), args(1), mir OrElse opzioni.Contains("/e") OrElse opzioni.Contains("/s"), mir)
            Console.WriteLine("Dirs : " & cartelle)
            Console.WriteLine("Files : " & copiati & " copied")
            Console.WriteLine("Extras : " & eliminati & " deleted")
            Return If(copiati > 0, 1, 0)
        Catch ex As Exception
            Console.WriteLine("ERROR : " & ex.Message)
            Return 16
        End Try
    End Function

    Private Sub COPIA(ByVal sorgente As String, ByVal destino As String, ByVal sottocartelle As Boolean, ByVal mir As Boolean)
        If Not Directory.Exists(destino) Then Directory.CreateDirectory(destino)
        cartelle += 1
        For Each f As String In Directory.GetFiles(sorgente)
            Dim d As String = Path.Combine(destino, Path.GetFileName(f))
            If Not File.Exists(d) OrElse File.GetLastWriteTimeUtc(d) <> File.GetLastWriteTimeUtc(f) OrElse New FileInfo(d).Length <> New FileInfo(f).Length Then
                File.Copy(f, d, True)
                copiati += 1
            End If
        Next
        If sottocartelle Then
            For Each c As String In Directory.GetDirectories(sorgente)
                COPIA(c, Path.Combine(destino, Path.GetFileName(c)), True, mir)
            Next
        End If
        If mir Then
            For Each f As String In Directory.GetFiles(destino)
                If Not File.Exists(Path.Combine(sorgente, Path.GetFileName(f))) Then File.Delete(f) : eliminati += 1
            Next
            For Each c As String In Directory.GetDirectories(destino)
                If Not Directory.Exists(Path.Combine(sorgente, Path.GetFileName(c))) Then Directory.Delete(c, True) : eliminati += 1
            Next
        End If
    End Sub
End Module
