Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Il gestore dei backup (Form1) e le sue opzioni: criptazione, formattazione, montaggio,
''' chiave portatile e impostazioni.
''' </summary>
Public Class TestGestore
    Inherits Comune

    ''' <summary>
    ''' Sets the accepted password before constructing Form1, then waits for the first log entry, so
    ''' callers start from a manager that has got past the password check. Test one shows that a
    ''' wrong password makes the form dispose itself instead.
    ''' </summary>
    Private Function APRI() As Form1
        PASSWORD("easybackup")
        Dim f As New Form1
        f.Show()
        ATTENDI(Function() f.LB_LOG.Items.Count > 0)
        Return f
    End Function
    ''' <summary>
    ''' Joins every log entry with "/" into one string, so assertions can look for a message as a
    ''' substring without knowing its position in the list.
    ''' </summary>
    Private Function LOG_GESTORE(f As Form1) As String
        Return String.Join("/", f.LB_LOG.Items.Cast(Of Object))
    End Function
    ''' <summary>
    ''' Mono non risolve il legame della combo al DataSet per "Table1.colonna": la combo si lega
    ''' alla tabella stessa, con le stesse colonne, e riceve la riga dell'unità.
    ''' </summary>
    Private Shared Sub SCEGLI(cb As ComboBox, tabella As DataTable, unita As String)
        ' The combo is bound to the table before any row is added, so selecting by value further
        ' down finds the row through the binding.
        cb.DataSource = tabella
        cb.DisplayMember = "nome"
        cb.ValueMember = "unita"
        ' An empty unit adds no row and selects nothing, which is how the tests reach the "no type
        ' selected" error and the mount and unmount commands that act without a chosen unit.
        If unita = "" Then Exit Sub
        ' For "E" this adds the row ("E", "E:\"), in the table's column order; that gives the
        ' combo one entry whose value is "E".
        tabella.Rows.Add(unita, unita & ":\")
        cb.SelectedValue = unita
    End Sub
    ''' <summary>
    ''' Risponde alle opzioni (Form2) scegliendo un'unità del primo elenco e premendo un pulsante.
    ''' </summary>
    Private Sub OPZIONI(unita As String, prima As Action(Of Form2), pulsante As String)
        ' The reply must be queued before the click that opens Form2. Inside it the order is
        ' fixed: choose the unit, run the optional extra setup, press the button, and only then
        ' close the form.
        RISPONDI(Sub(f)
                     Dim f2 As Form2 = CType(f, Form2)
                     SCEGLI(f2.CB_UNITA, f2.DataSet1.Tables(0), unita)
                     If prima IsNot Nothing Then prima(f2)
                     ' The button name gets "_Click" appended, so "BTN_AVVIA" invokes
                     ' BTN_AVVIA_Click with the form as sender.
                     CHIAMA(f2, pulsante & "_Click", f2, EventArgs.Empty)
                     f2.Close()
                 End Sub)
    End Sub

    <Fact>
    Public Sub Il_gestore_si_apre_con_la_password_e_mostra_le_partizioni()
        PASSWORD("sbagliata")
        Dim chiuso As New Form1
        chiuso.Show()
        ' A wrong password closes the manager and counts one failed attempt in TENTATIVI.
        Assert.True(ATTENDI(Function() chiuso.IsDisposed))
        Assert.Equal(1, EasybackupDll.Impostazioni.TENTATIVI)
        CHIUDI_GESTORE(chiuso)
        VOLUME("F", "Fixed", "", 100, "configurazione")
        Dim f As Form1 = APRI()
        Assert.Contains("Benvenuto in EasyBackup!", LOG_GESTORE(f))
        ' All four background workers are expected to be running as soon as the manager is open.
        Assert.True(f.BGW_FIND.IsBusy AndAlso f.BGW_BACKUP.IsBusy AndAlso f.BGW_CRYPT.IsBusy AndAlso f.BGW_PING.IsBusy)
        ' The configuration indicator stays red until MONTA_CONFIGURAZIONE succeeds. After that,
        ' Refresh_icon turns it green and shows the drive letter.
        Assert.Equal(Drawing.Color.Red, f.LBL_CONFIGURAZIONE_STATO.BackColor)
        Assert.True(f.MONTA_CONFIGURAZIONE("F"))
        f.Refresh_icon()
        Assert.Equal("F", f.LBL_CONFIGURAZIONE_STATO.Text)
        Assert.Equal(Drawing.Color.Green, f.LBL_CONFIGURAZIONE_STATO.BackColor)
        Assert.Equal(Drawing.Color.Red, f.LBL_PORTABLE_STATO.BackColor)
        CHIUDI_GESTORE(f)
    End Sub

    <Fact>
    Public Sub Criptare_un_volume_dalle_opzioni_segue_la_percentuale_fino_a_100()
        ' Volume E starts at 0 percent with no password and is mounted, so it can be encrypted
        ' from the options.
        VOLUME("E", "Fixed", "", 0, "", montato:="yes")
        Dim f As Form1 = APRI()
        Dim percentuali As New List(Of String)
        ' Every text the percentage label takes is recorded, because the label is blank again once
        ' encryption ends.
        AddHandler f.TS_PERCENTUALE.TextChanged, Sub() percentuali.Add(f.TS_PERCENTUALE.Text)
        OPZIONI("E", Sub(f2) f2.RB_CONFIGURAZIONE.Checked = True, "BTN_AVVIA")
        ' This click opens Form2, which the reply queued on the line above answers with unit E and
        ' the configuration type.
        f.TS_GESTIONE.PerformClick()
        Assert.True(ATTENDI(Function() LOG_GESTORE(f).Contains("Criptazione volume E completata")))
        ' After encryption, field 5 holds the configuration password, field 4 holds 100 and field
        ' 7 holds "no", so the volume is left unmounted.
        Assert.Equal("configurazione", CAMPO_VOLUME("E", 5))
        Assert.Equal("100", CAMPO_VOLUME("E", 4))
        Assert.Equal("no", CAMPO_VOLUME("E", 7))
        Assert.Contains("50 %", percentuali)
        Assert.Equal("", f.TS_PERCENTUALE.Text)
        VOLUME("F", "Fixed", "", 100, "x", montato:="yes")
        ' F is already at 100 percent, so Crypta still returns True but only logs that the unit is
        ' already encrypted.
        Assert.True(f.Crypta(New wizard("F", "nessuna", "L", False)))
        Assert.Contains("Unita già criptata", LOG_GESTORE(f))
        Dim errore As String = ""
        RISPONDI(Sub(m)
                     Dim f2 As Form2 = CType(m, Form2)
                     SCEGLI(f2.CB_UNITA, f2.DataSet1.Tables(0), "")
                     CHIAMA(f2, "BTN_AVVIA_Click", f2, EventArgs.Empty)
                     ' The error text is read before Close, while the form is still open.
                     errore = f2.TX_ERRORE.Text
                     f2.Close()
                 End Sub)
        f.TS_GESTIONE.PerformClick()
        Assert.Equal("Nessuna tipo selezionato", errore)
        CHIUDI_GESTORE(f)
    End Sub

    <Fact>
    Public Sub Una_partizione_montata_sotto_il_100_riprende_la_criptazione()
        ' Volume G is at 25 percent with the work-partition password. Mounting it as the work
        ' partition must schedule a resumed encryption that carries it to 100.
        VOLUME("G", "Fixed", "", 25, "easybackup")
        Dim f As Form1 = APRI()
        Assert.True(f.MONTA_LAVORO("G"))
        Assert.Contains("Resume Criptazione unita G schedulata", LOG_GESTORE(f))
        Assert.True(ATTENDI(Function() LOG_GESTORE(f).Contains("Criptazione volume G completata")))
        Assert.Equal("100", CAMPO_VOLUME("G", 4))
        Assert.True(EasybackupDll.Partizione_Lavoro.Montata)
        CHIUDI_GESTORE(f)
    End Sub

    <Fact>
    Public Sub Formattare_un_unita_dalle_opzioni()
        ' Formatting uses the second unit list (CB_UNITA2 and DataSet2). E is mounted and
        ' labelled, while F has a label but is not mounted.
        VOLUME("E", "Fixed", "VECCHIA", 100, "pw", montato:="yes")
        VOLUME("F", "Fixed", "CHIUSA", 100, "pw")
        Dim f2 As New Form2
        f2.Show()
        SCEGLI(f2.CB_UNITA2, f2.DataSet2.Tables(0), "E")
        CHIAMA(f2, "BTN_FORMATTA_Click", f2, EventArgs.Empty)
        Assert.Equal("Unita formattata con successo !", f2.TX_ERRORE.Text)
        ' A successful format clears the label held in field 3.
        Assert.Equal("", CAMPO_VOLUME("E", 3))
        SCEGLI(f2.CB_UNITA2, f2.DataSet2.Tables(0), "F")
        CHIAMA(f2, "BTN_FORMATTA_Click", f2, EventArgs.Empty)
        Assert.Equal("Errore : Error: volume is not mounted", f2.TX_ERRORE.Text)
        ' The failed format on the unmounted F leaves its label untouched.
        Assert.Equal("CHIUSA", CAMPO_VOLUME("F", 3))
        f2.Close()
    End Sub

    <Fact>
    Public Sub Monta_la_configurazione_e_smonta_tutto()
        VOLUME("F", "Fixed", "", 100, "configurazione")
        Dim f As Form1 = APRI()
        ' With no configuration mounted yet, mount reports "Unità non trovata" in the manager log.
        OPZIONI("", Nothing, "BTN_MOUNT")
        f.TS_SMONTA.PerformClick()
        Assert.Contains("Unità non montata errore : Unità non trovata", LOG_GESTORE(f))
        f.MONTA_CONFIGURAZIONE("F")
        OPZIONI("", Nothing, "BTN_MOUNT")
        f.TS_SMONTA.PerformClick()
        ' Once F is mounted as configuration, the mount and unmount commands switch its field 7
        ' between "yes" and "no", while the indicator keeps showing the letter F.
        Assert.Equal("yes", CAMPO_VOLUME("F", 7))
        OPZIONI("", Nothing, "BTN_UNMOUNT")
        f.TS_SMONTA.PerformClick()
        Assert.Equal("no", CAMPO_VOLUME("F", 7))
        Assert.Equal("F", f.LBL_CONFIGURAZIONE_STATO.Text)
        CHIUDI_GESTORE(f)
    End Sub

    <Fact>
    Public Sub Nuova_chiave_portatile()
        Dim f2 As New Form2
        f2.Show()
        'alla domanda si può rinunciare: nessuna chiave nuova
        RISPONDI(Sub(m)
                     ' Searches every control of the question for a button whose DialogResult is
                     ' Cancel and presses it, so declining creates no key file.
                     Dim annulla As Button = TUTTI(m).OfType(Of Button).FirstOrDefault(Function(b) b.DialogResult = DialogResult.Cancel)
                     If annulla IsNot Nothing Then annulla.PerformClick() Else m.DialogResult = DialogResult.OK
                 End Sub)
        CHIAMA(f2, "BTN_NUOVO_Click", f2, EventArgs.Empty)
        Assert.False(File.Exists(EasybackupDll.PATH_KEY_P))
        RISPONDI(Sub(m) m.DialogResult = DialogResult.OK)
        CHIAMA(f2, "BTN_NUOVO_Click", f2, EventArgs.Empty)
        ' Answering OK creates the portable key, and the key file holds 64 bytes.
        Assert.Equal("Chiave creata con successo!", f2.TX_ERRORE.Text)
        Dim chiave() As Byte = File.ReadAllBytes(EasybackupDll.PATH_KEY_P)
        Assert.Equal(64, chiave.Length)
        f2.Close()
    End Sub

    <Fact>
    Public Sub Le_impostazioni_si_salvano_e_cambiano_la_password_di_backup()
        Dim f As Form1 = APRI()
        ' Two replies are queued in the order the forms open: settings first, then the
        ' new-password form opened by BTN_PWD_BACKUP before Save is pressed.
        RISPONDI(Sub(m)
                     Dim fi As Form_Impostazioni = CType(m, Form_Impostazioni)
                     fi.TX_ADMIN_USER.Text = "amministratore"
                     fi.TX_IP.Text = "127.0.0.9"
                     fi.BTN_PWD_BACKUP.PerformClick()
                     fi.BTN_SALVA.PerformClick()
                 End Sub)
        RISPONDI(Sub(m)
                     Dim fn As form_nuova = CType(m, form_nuova)
                     fn.TX_PASSWORD.Text = "nuova"
                     fn.TX_PASSWORD2.Text = "nuova"
                     CTRL(Of Button)(fn, "BTN_CAMBIA").PerformClick()
                 End Sub)
        ' The new-password form checks the password, as the "Password errata" case in the next
        ' test shows, so it is set right before the click.
        PASSWORD("easybackup")
        f.BTN_IMPOSTAZIONI.PerformClick()
        Dim testo As String = File.ReadAllText(EasybackupDll.PATH_IMPOSTAZIONI)
        Assert.Contains("ADMIN_USER=amministratore", testo)
        Assert.Contains("IP=127.0.0.9", testo)
        Assert.Contains("PWD_BACKUP=nuova", testo)
        CHIUDI_GESTORE(f)
    End Sub

    <Fact>
    Public Sub La_nuova_password_rifiuta_vuota_non_confermata_gia_usata_e_password_errata()
        ' Clearing Impostazioni makes the settings load again from the file, now ending with
        ' TENTATIVI=2.
        EasybackupDll.Impostazioni = Nothing
        File.AppendAllLines(EasybackupDll.PATH_IMPOSTAZIONI, {"TENTATIVI=2"})
        Dim fn As New form_nuova
        fn.tipo = "PWD_CONFIGURAZIONE"
        fn.Show()
        Dim prova = Function(a As String, b As String) As String
                        fn.TX_PASSWORD.Text = a
                        fn.TX_PASSWORD2.Text = b
                        CTRL(Of Button)(fn, "BTN_CAMBIA").PerformClick()
                        Return fn.LB_ERRORE.Text
                    End Function
        ' Checks run in this order: a password of blanks only counts as empty, then a confirmation
        ' mismatch, then reuse of the current password, and only then the password check.
        Assert.Equal("Inserisci una password", prova("  ", "  "))
        Assert.Equal("Conferma password errata", prova("a", "b"))
        Assert.Equal("Password già utilizata", prova("easybackup", "easybackup"))
        PASSWORD("sbagliata")
        Assert.Equal("Password errata", prova("tecnico", "tecnico"))
        PASSWORD("easybackup")
        prova("tecnico", "tecnico")
        Assert.Equal("tecnico", EasybackupDll.Impostazioni.PWD_CONFIGURAZIONE)
        ' A successful change stores the new configuration password, resets TENTATIVI from 2 to 0
        ' and closes the form.
        Assert.Equal(0, EasybackupDll.Impostazioni.TENTATIVI)
        Assert.True(fn.IsDisposed)
        'il tipo scritto in un altro modo, e la password desktop, si salvano anch'essi
        fn = New form_nuova
        ' The type is matched regardless of case, so "Pwd_Desktop" writes PWD_DESKTOP.
        fn.tipo = "Pwd_Desktop"
        fn.Show()
        PASSWORD("easybackup")
        prova("scrivania", "scrivania")
        Assert.Contains("PWD_DESKTOP=scrivania", File.ReadAllText(EasybackupDll.PATH_IMPOSTAZIONI))
    End Sub

    <Fact>
    Public Sub Cancella_log_refresh_e_stop()
        Dim f As Form1 = APRI()
        f.CancellaLogToolStripMenuItem.PerformClick()
        Assert.Empty(f.LB_LOG.Items)
        PASSWORD("easybackup")
        f.BTN_REFRESH.PerformClick()
        Assert.Equal(Drawing.Color.Red, f.LBL_PORTABLE_STATO.BackColor)
        ' Reads the form's LIST_BACKUP field through CAMPO and adds one entry, so the test can
        ' check that Stop empties the list.
        CType(CAMPO(f, "LIST_BACKUP"), List(Of BackupCLASS)).Add(New BackupCLASS)
        f.BTN_STOP.PerformClick()
        Assert.Empty(CType(CAMPO(f, "LIST_BACKUP"), List(Of BackupCLASS)))
        CHIUDI_GESTORE(f)
    End Sub
End Class
