''' <summary>
''' Un lavoro di criptazione nella coda di Form1.
''' </summary>
Public Class wizard
    ''' <summary>
    ''' Plain holder with four public fields. The constructor only copies its arguments, and nothing
    ''' here checks them.
    ''' </summary>
    Public drive As String
    Public cancellazione As String
    Public tipo As String
    Public flag As Boolean
    Public Sub New(ByVal drive As String, ByVal cancellazione As String, ByVal tipo As String, ByVal flag As Boolean)
        Me.drive = drive
        Me.cancellazione = cancellazione
        Me.tipo = tipo
        Me.flag = flag
    End Sub
End Class

''' <summary>
''' La scelta di un passo del wizard (C configurazione, B backup, R removibile), salvata in un file
''' CHIAVE=VALORE per la configurazione e uno per il backup.
''' </summary>
Public Class wizardclass
    ''' <summary>
    ''' Shared and ReadOnly, so IsInitOnly makes SALVA_CAMPI and CARICA_CAMPI skip them. The paths
    ''' are never written into the ini files themselves.
    ''' </summary>
    Public Shared ReadOnly PATH_CONFIGURAZIONE As String = IO.Path.Combine(EasybackupDll.DIR_DATI, "configurazione.ini")
    Public Shared ReadOnly PATH_BACKUP As String = IO.Path.Combine(EasybackupDll.DIR_DATI, "backup.ini")
    Public Tipo As String = ""
    Public Unita As String = ""
    Public Bonifica As String = ""
    Public Sorgente_Path As String = ""
    Public Sorgente_User As String = ""
    Public Sorgente_Dati As String = ""
    Public Sorgente_Pixel As String = ""
    Public Destino_Path As String = ""
    Public Destino_User As String = ""
    Public Destino_Dati As String = ""
    Public Destino_Pixel As String = ""
    Public Cripta As Boolean = False
    Public Manuale As Boolean = False
    Public Password As Boolean = False
    Public Check As Boolean = False
    ''' <summary>
    ''' Check and Errore are ordinary public fields, so they are saved and loaded with the choices
    ''' like every other field.
    ''' </summary>
    Public Errore As String = ""

    Public Sub SALVA_CONFIGURAZIONE()
        SALVA(PATH_CONFIGURAZIONE)
    End Sub
    Public Sub SALVA_BACKUP()
        SALVA(PATH_BACKUP)
    End Sub
    Public Function LOAD_CONFIGURAZIONE() As Boolean
        Return CARICA(PATH_CONFIGURAZIONE, "Configurazione non trovata")
    End Function
    Public Function LOAD_BACKUP() As Boolean
        Return CARICA(PATH_BACKUP, "Backup consultabile non trovato")
    End Function

    Private Sub SALVA(ByVal percorso As String)
        Try
            ' Set before writing, so the saved file records Check=True and an empty Errore. A
            ' failed write turns Check False and leaves the message.
            Check = True
            Errore = ""
            EasybackupDll.SALVA_CAMPI(Me, percorso)
        Catch ex As Exception
            Check = False
            Errore = ex.Message
        End Try
    End Sub
    Private Function CARICA(ByVal percorso As String, ByVal mancante As String) As Boolean
        Try
            ' CARICA_CAMPI returns False only for a missing file, which gives the mancante
            ' message. A line that will not convert throws, and the exception text is kept
            ' instead.
            If EasybackupDll.CARICA_CAMPI(Me, percorso) Then Return True
            Errore = mancante
        Catch ex As Exception
            Errore = ex.Message
        End Try
        Return False
    End Function
End Class
