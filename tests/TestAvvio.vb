Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' L'avvio del programma nella barra, le partizioni, il LOG e i controlli su cui poggiano.
''' </summary>
Public Class TestAvvio
    Inherits Comune


    <Fact>
    Public Sub Avvio_chiede_la_password_scrive_la_versione_e_chiude_salvando()
        ' The answer is queued before AVVIA because FORM_SHOWN opens the password dialog: the
        ' Comune timer types it, presses OK and records that modal's title and labels as VISTE(0).
        PASSWORD("easybackup")
        Dim f As Form_default = AVVIA()
        Assert.True(f.AVVIATO)
        Assert.Contains("Attenzione! Cambiare password", VISTE(0))
        Assert.Equal("2017-03-06", File.ReadAllText(EasybackupDll.PATH_VERSIONE))
        Assert.Equal("Off line", CTRL(Of Label)(f, "LB_BACKUP").Text)
        CTRL(Of ToolStripMenuItem)(f, "CHIUDIToolStripMenuItem").PerformClick()
        Assert.True(f.CHIUDI)
        'la finestra non mostrata non riceve FormClosing da Close
        CHIAMA(f, "Form_default_FormClosing", f, New FormClosingEventArgs(CloseReason.UserClosing, False))
        ' PWD_BACKUP keeps the password typed at start-up, and the settings file is read only
        ' after the FormClosing handler has been invoked by hand.
        Assert.Contains("PWD_BACKUP=easybackup", File.ReadAllText(EasybackupDll.PATH_IMPOSTAZIONI))
    End Sub

    <Fact>
    Public Sub Senza_console_del_driver_l_avvio_finisce_con_il_messaggio()
        ' Test processes find dccon.exe in DIR, which the Comune constructor puts first on PATH,
        ' so renaming it leaves the driver console missing.
        Dim dccon As String = Path.Combine(DIR, "dccon.exe")
        File.Move(dccon, dccon & ".via")
        Try
            Dim f As Form_default = AVVIA()
            Assert.Contains("Contattare assistenza , driver non installati", VISTE(0))
            Assert.True(f.CHIUDI)
            Assert.False(f.AVVIATO)
            'il wizard si ferma allo stesso messaggio, senza cercare le unità
            Dim w As New form_wizard
            w.Show()
            ' This only pumps messages for five seconds so the timer can catch the wizard's modal,
            ' and exactly one more view must be recorded.
            ATTENDI(Function() False, 5)
            Assert.Equal(2, VISTE.Count)
            Assert.Contains("Contattare assistenza , driver non installati", VISTE(1))
        Finally
            ' The console is restored in Finally, so a failed assertion does not leave later tests
            ' without it.
            File.Move(dccon & ".via", dccon)
        End Try
    End Sub

    <Fact>
    Public Sub Password_giusta_sbagliata_e_annullata()
        ' The test starts from one failed try, so each change of the counter shows up in the saved
        ' file.
        File.AppendAllLines(EasybackupDll.PATH_IMPOSTAZIONI, {"PWD_BACKUP=segreta", "TENTATIVI=1"})
        Dim dll As New EasybackupDll
        ' A wrong password returns False and raises TENTATIVI on disk from 1 to 2.
        PASSWORD("sbagliata")
        Assert.False(dll.gestione_password)
        Assert.Contains("TENTATIVI=2", File.ReadAllText(EasybackupDll.PATH_IMPOSTAZIONI))
        ' An empty entry also returns False but leaves the count at 2.
        PASSWORD("")
        Assert.False(dll.gestione_password)
        Assert.Equal(2, EasybackupDll.Impostazioni.TENTATIVI)
        Dim colore As Drawing.Color
        ' The dialog's background is captured before answering; with TENTATIVI at 2 it must be
        ' red.
        RISPONDI(Sub(f)
                     colore = f.BackColor
                     CTRL(Of TextBox)(f, "TextBox1").Text = "segreta"
                     CTRL(Of Button)(f, "BTN_OK").PerformClick()
                 End Sub)
        Assert.True(dll.gestione_password)
        Assert.Equal(Drawing.Color.Red, colore)
        ' The right password returns True and resets the saved counter to 0.
        Assert.Contains("TENTATIVI=0", File.ReadAllText(EasybackupDll.PATH_IMPOSTAZIONI))
        ' With Password_inserita set and no answer queued, the check still returns True.
        dll.Password_inserita = True
        Assert.True(dll.gestione_password)
    End Sub

    <Fact>
    Public Sub Le_impostazioni_salvate_si_rileggono()
        Dim dll As New EasybackupDll
        EasybackupDll.Impostazioni.IP = "127.0.0.2"
        EasybackupDll.Impostazioni.NUOVOHD = True
        EasybackupDll.Impostazioni.SAVE()
        ' Impostazioni is shared, so clearing it makes the next EasybackupDll read the file again
        ' and the asserts see what SAVE wrote.
        EasybackupDll.Impostazioni = Nothing
        dll = New EasybackupDll
        Assert.Equal("127.0.0.2", EasybackupDll.Impostazioni.IP)
        Assert.True(EasybackupDll.Impostazioni.NUOVOHD)
        ' SMTP was written by the Comune constructor, so SAVE keeps keys it did not change.
        Assert.Equal("127.0.0.1", EasybackupDll.Impostazioni.SMTP)
    End Sub

    <Fact>
    Public Sub Info_legge_la_console_del_driver()
        VOLUME("E", "Removable", "DATI", 50, "pw", montato:="yes")
        ' The stub's -info raises a volume that has a password and is under 100 % by 25 on each
        ' call, so 50 comes back as 75.
        Dim i As info = EasybackupDll.Info("E", "", "", "")
        Assert.True(i.Status)
        Assert.Equal(75, i.Encrypt)
        Assert.Equal("Removable", i.Tipo)
        Assert.Equal("DATI", i.Label)
        Assert.Equal("10 GB", i.Capacity)
        ' Q has no row in the table and the stub answers with an error; an empty letter fails too.
        Assert.False(EasybackupDll.Info("Q", "", "", "").Status)
        Assert.False(EasybackupDll.Info("", "", "", "").Status)
    End Sub

    <Fact>
    Public Sub Le_partizioni_montano_solo_con_le_loro_credenziali()
        ' Only the stub password decides which mount succeeds, because every key column is empty,
        ' like the hash of no key file.
        VOLUME("F", "Fixed", "", 100, "configurazione")
        VOLUME("G", "Fixed", "", 100, "altra")
        VOLUME("H", "Removable", "", 100, "easybackup")
        PASSWORD("easybackup")
        Dim f As Form_default = AVVIA()
        Assert.False(f.MONTA_CONFIGURAZIONE("G"))
        Assert.True(f.MONTA_CONFIGURAZIONE("F"))
        Assert.Equal("F", f.ENCRYPT.Partizione_Configurazione.Unita)
        ' Column 7 is the stub's mounted flag, so after MONTA_CONFIGURAZIONE the table records F
        ' as not mounted.
        Assert.Equal("no", CAMPO_VOLUME("F", 7))
        'il volume H non ha il file chiave: non è la partizione portatile
        f.MONTA_PORTABLE("H")
        Assert.False(f.ENCRYPT.Partizione_Portable.Montata)
        Assert.False(f.check_unita("C"))
        ' The last view recorded is the notice of the configuration unit change.
        Assert.Contains("Unità di configurazione cambiata da NON IMPOSTATA a f", VISTE.Last)
        Assert.True(f.Smonta_Easybackup())
        f.CHIUDI = True
        f.Close()
    End Sub

    <Fact>
    Public Sub Arrivo_e_rimozione_di_un_volume()
        VOLUME("F", "Fixed", "", 100, "configurazione")
        PASSWORD("easybackup")
        Dim f As Form_default = AVVIA()
        ' This answer is queued for the next modal dialog, which the arrival handling can open;
        ' without it the timer would just close that dialog.
        PASSWORD("easybackup")
        ' Unitmask has one bit for each drive, with A at bit 0, so bit 5 names F.
        Dim vol As New Form_default.DEV_BROADCAST_VOLUME With {.Size = 20, .DeviceType = 2, .Unitmask = 1UI << 5}
        Dim ptr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(vol))
        Try
            Marshal.StructureToPtr(vol, ptr, False)
            ' The same buffer goes through WndProc twice. With &H8000 the form takes F as the
            ' configuration partition, and with &H8004 it drops F and the label returns to Off
            ' line.
            CHIAMA(f, "WndProc", Message.Create(f.Handle, 537, New IntPtr(&H8000), ptr))
            Assert.Equal("F", f.ENCRYPT.Partizione_Configurazione.Unita)
            Assert.Contains("Unità : F", CTRL(Of Label)(f, "LB_CONFIGURAZIONE").Text)
            CHIAMA(f, "WndProc", Message.Create(f.Handle, 537, New IntPtr(&H8004), ptr))
            Assert.Equal("", f.ENCRYPT.Partizione_Configurazione.Unita)
            Assert.Equal("Off line", CTRL(Of Label)(f, "LB_CONFIGURAZIONE").Text)
        Finally
            ' The unmanaged buffer is freed even when an assertion fails.
            Marshal.FreeHGlobal(ptr)
        End Try
        f.CHIUDI = True
        f.Close()
    End Sub

    <Fact>
    Public Sub Il_log_va_in_cima_al_file_solo_se_esiste()
        PASSWORD("easybackup")
        Dim f As Form_default = AVVIA()
        ' When the log file is missing, LOG writes nothing and does not create the file.
        f.LOG("perso", True, True)
        Assert.False(File.Exists(EasybackupDll.PATH_LOG))
        File.WriteAllText(EasybackupDll.PATH_LOG, "")
        f.LOG("primo", True, True)
        f.LOG(New Exception("secondo"), True, True)
        Dim testo As String = LOG_TESTO()
        Assert.StartsWith("DATA : ", testo)
        ' Each new entry goes at the top, so the later exception comes before the earlier text.
        Assert.True(testo.IndexOf("secondo") < testo.IndexOf("primo"))
        Assert.Equal("secondo", CTRL(Of Label)(f, "LB_ERRORE").Text)
        ' Timer1_Tick clears the error label set by the last LOG call.
        CHIAMA(f, "Timer1_Tick", f, EventArgs.Empty)
        Assert.Equal("", CTRL(Of Label)(f, "LB_ERRORE").Text)
        f.CHIUDI = True
        f.Close()
    End Sub

    <Fact>
    Public Sub Gino_rifiuta_ogni_codice_senza_il_segreto_del_prodotto()
        ' A plain Form_default runs its Load, whose check rejects the test host's arguments, shows
        ' the error and disposes the form.
        Dim f As New Form_default
        f.Show()
        Assert.Equal("EasyBackup - Errore:Operazione non consentita", VISTE(0))
        Assert.True(f.IsDisposed)
        Assert.False(EasybackupDll.gino("1"))
        Assert.False(EasybackupDll.gino(""))
        Assert.False(EasybackupDll.gino("20"))
    End Sub
End Class
