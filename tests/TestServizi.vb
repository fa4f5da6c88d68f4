Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' I servizi del programma nella barra: comandi di rete, procedura, posta, condivisione e reset
''' della password.
''' </summary>
Public Class TestServizi
    Inherits Comune

    Private Function AVVIA_CON_LOG() As Form_default
        ' Empties the log file, so LOG_TESTO assertions see only entries written during this test.
        File.WriteAllText(EasybackupDll.PATH_LOG, "")
        PASSWORD("easybackup")
        Return AVVIA()
    End Function

    ''' <summary>
    ''' Manda un comando alla porta 12345 e aspetta la risposta sulla 12346, facendo girare i
    ''' messaggi della finestra intanto.
    ''' </summary>
    Private Function COMANDO(testo As String) As String
        ' The listener is bound to 12346 before the command is sent, so a quick reply cannot
        ' arrive before anyone is listening.
        Using ascolto As New UdpClient(New IPEndPoint(IPAddress.Loopback, 12346))
            Using invio As New UdpClient
                Dim dati() As Byte = Encoding.ASCII.GetBytes(testo)
                invio.Send(dati, dati.Length, New IPEndPoint(IPAddress.Loopback, 12345))
            End Using
            ' If no reply arrives within the limit, the helper returns "" rather than blocking on
            ' Receive.
            If Not ATTENDI(Function() ascolto.Available > 0, 15) Then Return ""
            Dim da As New IPEndPoint(IPAddress.Any, 0)
            Return Encoding.ASCII.GetString(ascolto.Receive(da))
        End Using
    End Function

    <Fact>
    Public Sub I_comandi_di_rete_passano_da_gino_e_dalla_password_di_configurazione()
        Dim f As Form_default = AVVIA_CON_LOG()
        ' The condition never becomes true, so this only waits out the limit and gives the UDP
        ' worker time to start listening.
        ATTENDI(Function() False, 2)
        Assert.Equal("check errato", COMANDO("abc/CHIUDI"))
        Assert.Contains("Check errato , abc/CHIUDI", LOG_TESTO)
        Assert.Equal("check errato", COMANDO("abc/MONTA"))
        'la parola sola da un altro indirizzo, non da questo pc, non avvia la procedura
        Dim rete As IPAddress = NetworkInformation.NetworkInterface.GetAllNetworkInterfaces.SelectMany(Function(n) n.GetIPProperties.UnicastAddresses).
            Select(Function(a) a.Address).First(Function(a) a.AddressFamily = AddressFamily.InterNetwork AndAlso Not IPAddress.IsLoopback(a))
        Using altro As New UdpClient(New IPEndPoint(rete, 0))
            ' Sends 10 bytes, the length of "easybackup", with no "x/" prefix and no password.
            altro.Send(Encoding.ASCII.GetBytes("easybackup"), 10, New IPEndPoint(IPAddress.Loopback, 12345))
        End Using
        Assert.Equal("password errata", COMANDO("x/EASYBACKUP/sbagliata"))
        ' Neither the bare word from the other address nor the wrong password has started the
        ' procedure.
        Assert.False(EasybackupDll.Impostazioni.PROCEDURA)
        f.CHIUDI = True
        ' Waits for the first instance's UDP worker to stop before a second instance is started.
        ATTENDI(Function() Not f.BGW_UDP.IsBusy)
        f = AVVIA_CON_LOG()
        ATTENDI(Function() False, 2)
        Assert.Equal("ok", COMANDO("x/EASYBACKUP/CONFIGURAZIONE"))
        ' The right configuration password answers "ok" and writes PROCEDURA=True to the settings
        ' file.
        Assert.Contains("PROCEDURA=True", File.ReadAllText(EasybackupDll.PATH_IMPOSTAZIONI))
        f.CHIUDI = True
        ATTENDI(Function() Not f.BGW_UDP.IsBusy AndAlso Not f.BGW_EASYBACKUP.IsBusy, 30)
    End Sub

    <Fact>
    Public Sub La_procedura_sceglie_tra_prima_installazione_e_tentativi_esauriti()
        VOLUME("E", "Fixed", "DATI", 100, "easybackup")
        ' A temporary config folder holding AZIENDA.PIX stands in for Quaderno.CONFIG during the
        ' procedure.
        Dim config As String = Path.Combine(Path.GetTempPath, "easyback_config") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(config)
        File.WriteAllText(config & "AZIENDA.PIX", "Studio")
        Dim f As Form_default = AVVIA_CON_LOG()
        f.CHIUDI = True
        EasybackupDll.Quaderno.CONFIG = config
        Assert.True(EasybackupDll.Partizione_Lavoro.Monta("E"))
        f.PROCEDURA()
        ' With the work partition mounted, the procedure writes "N" to FUORITUT.ESC, clears E's
        ' label and logs an SmtpException from sending mail.
        Assert.Equal("N", File.ReadAllText(config & "FUORITUT.ESC"))
        Assert.Equal("", CAMPO_VOLUME("E", 3))
        Dim testo As String = LOG_TESTO()
        Assert.Contains("LOG : Change Label", testo)
        Assert.Contains("System.Net.Mail.SmtpException", testo)
        File.WriteAllText(EasybackupDll.PATH_LOG, "")
        VOLUME("F", "Fixed", "", 100, "configurazione")
        EasybackupDll.Partizione_Configurazione.Monta("F")
        EasybackupDll.Partizione_Configurazione.Smonta(False)
        ' F is mounted and then unmounted as configuration, and TENTATIVI is set to 3. This branch
        ' renames nothing and logs the volume-not-mounted error.
        EasybackupDll.Impostazioni.TENTATIVI = 3
        f.PROCEDURA()
        testo = LOG_TESTO()
        Assert.DoesNotContain("Change Label", testo)
        Assert.Contains("Error: volume is not mounted", testo)
    End Sub

    <Fact>
    Public Sub In_modalita_test_la_procedura_manda_solo_la_posta_di_prova()
        Dim f As Form_default = AVVIA_CON_LOG()
        f.CHIUDI = True
        f.TEST = True
        f.PROCEDURA()
        ' In test mode two messages are shown and FUORITUT.ESC is never written.
        Assert.Equal(2, VISTE.Count)
        Assert.Contains("LOG : ", LOG_TESTO)
        Assert.False(File.Exists(EasybackupDll.Quaderno.CONFIG & "FUORITUT.ESC"))
    End Sub

    <Fact>
    Public Sub La_condivisione_usa_net_share_e_registra_l_errore()
        Dim f As Form_default = AVVIA_CON_LOG()
        f.CHIUDI = True
        ' Without a work unit, sharing fails with the "not found" message. With unit E set, it
        ' fails again and logs the share error for E.
        Assert.False(f.CONDIVIDI())
        Assert.Contains("EasyBackup non trovata, contattare assistenza", LOG_TESTO)
        EasybackupDll.Partizione_Lavoro.Unita = "E"
        Assert.False(f.CONDIVIDI())
        Assert.Contains("Errore condivisione Unità : E ,", LOG_TESTO)
    End Sub

    <Fact>
    Public Sub Il_reset_rimette_la_password_predefinita()
        File.AppendAllLines(EasybackupDll.PATH_IMPOSTAZIONI, {"PWD_BACKUP=segreta", "TENTATIVI=3"})
        Dim p As New Form_Password
        p.Show()
        ' Answering No leaves the appended PWD_BACKUP=segreta in place.
        p.BTN_NO.PerformClick()
        Assert.Contains("PWD_BACKUP=segreta", File.ReadAllText(EasybackupDll.PATH_IMPOSTAZIONI))
        p = New Form_Password
        p.Show()
        p.BTN_SI.PerformClick()
        Dim testo As String = File.ReadAllText(EasybackupDll.PATH_IMPOSTAZIONI)
        ' Answering Yes writes back the default password, sets TENTATIVI to 0 and closes the form.
        Assert.Contains("PWD_BACKUP=easybackup", testo)
        Assert.Contains("TENTATIVI=0", testo)
        Assert.True(p.IsDisposed)
    End Sub
End Class
