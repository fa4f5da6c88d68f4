Imports System.IO

''' <summary>
''' Scrive le sezioni delle lettere di unità nell'ini del gestore lettere USB.
''' </summary>
Public Class EasyUSB
    Public Shared PATH_INI As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "USBDLM", "USBDLM.INI")
    Public Shared Errore As String = ""
    ''' <summary>
    ''' Le sezioni che compaiono in righe sostituiscono quelle con lo stesso nome; il resto del
    ''' file resta com'è.
    ''' </summary>
    Public Shared Function EDIT_INI(ByVal righe As List(Of String)) As Boolean
        Try
            Errore = ""
            Dim sezioni = righe.Where(Function(r) r.StartsWith("[")).ToList
            Dim testo As New List(Of String)
            Dim salta As Boolean = False
            If File.Exists(PATH_INI) Then
                For Each riga As String In File.ReadAllLines(PATH_INI)
                    If riga.StartsWith("[") Then salta = sezioni.Contains(riga.Trim)
                    If Not salta AndAlso Not (riga.StartsWith(";") AndAlso righe.Contains(riga)) Then testo.Add(riga)
                Next
            End If
            testo.AddRange(righe)
            Directory.CreateDirectory(Path.GetDirectoryName(PATH_INI))
            File.WriteAllLines(PATH_INI, testo)
            Return True
        Catch ex As Exception
            Errore = ex.Message
            Return False
        End Try
    End Function
End Class

Public Class HardDrive
    Public DeviceID As String = ""
    Public Partition As String = ""
End Class

''' <summary>
''' Il volume e il numero di partizione di una lettera, letti dalla console del driver.
''' </summary>
Public Class Get_HardDrives
    Public Function Get_HD(ByVal lettera As String) As HardDrive
        Try
            With EasybackupDll.Impostazioni
                Dim valori = EasybackupDll.INFO_DRIVER(lettera, .ADMIN_USER, .ADMIN_PASSWORD, .DOMINIO)
                If valori Is Nothing Then Return Nothing
                Dim hd As New HardDrive
                hd.DeviceID = lettera.Substring(0, 1).ToUpper & ":"
                hd.Partition = valori("Partition")
                Return hd
            End With
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
