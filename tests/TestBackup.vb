Imports System.IO
Imports System.Windows.Forms
Imports Edanmo.TaskScheduler
Imports Xunit

''' <summary>
''' I backup schedulati: il dialogo del nuovo task, l'elenco, il programma del task e Robocopy.
''' </summary>
Public Class TestBackup
    Inherits Comune

    ''' <summary>
    ''' A new collection is built on each call, so every count and lookup reads the scheduler's
    ''' current tasks.
    ''' </summary>
    Private Shared Function TASKS() As TaskCollection
        Return New TaskCollection
    End Function

    Private Function CARTELLA(nome As String) As String
        ' The folder is wiped and recreated on each call, so calling this twice with one name
        ' empties the folder made the first time.
        Dim d As String = Path.Combine(Path.GetTempPath, "easyback_test", nome)
        If Directory.Exists(d) Then Directory.Delete(d, True)
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>
    ''' Un file della sorgente che Robocopy legge solo quando il test lo libera (una FIFO): la
    ''' copia dura finché il test vuole.
    ''' </summary>
    Private Shared Function TUBO(cartella As String) As String
        Dim f As String = Path.Combine(cartella, "tubo")
        ' mkfifo makes a named pipe, and a reader that opens it blocks until LIBERA writes into
        ' it.
        Process.Start("mkfifo", "'" & f & "'").WaitForExit()
        Return f
    End Function
    Private Shared Sub LIBERA(tubo As String)
        ' The write blocks until a reader opens the pipe, so timeout caps it at ten seconds; the
        ' pipe is then deleted so later copies of the folder do not stall on it.
        Process.Start("timeout", "10 sh -c ""echo fine > '" & tubo & "'""").WaitForExit()
        File.Delete(tubo)
    End Sub
    ''' <summary>
    ''' La copia è in corso: il backup non deve dirsi finito prima che il test liberi la FIFO.
    ''' </summary>
    Private Function IN_CORSO(nome As String) As Boolean
        ' This waits for the start line, then three more seconds, and returns True only if no end
        ' line appeared in that time.
        ATTENDI(Function() LOG_TESTO.Contains("Inizio backup " & nome))
        ATTENDI(Function() False, 3)
        Return LOG_TESTO.Contains("Inizio backup " & nome) AndAlso Not LOG_TESTO.Contains("Fine backup " & nome)
    End Function

    Private Function NUOVO_BACKUP(nome As String, sorgente As String, destino As String, tipo As String, Optional prima As Action(Of Backup) = Nothing) As Backup
        ' The dialog is filled as a user would fill it: RB_PERCORSO picks a path destination and
        ' CB_MIR adds /mir. The hook runs before BTN_ADD_Click, and the dialog is returned so
        ' callers can read TX_ERRORE.
        Dim b As New Backup
        b.ENCRYPT = New EasybackupDll
        b.Show()
        b.TX_BACKUP.Text = nome
        b.TX_SORGENTE.Text = sorgente
        b.RB_PERCORSO.Checked = True
        b.TX_DESTINAZIONE.Text = destino
        If tipo <> "" Then CTRL(Of RadioButton)(b, tipo).Checked = True
        b.CB_MIR.Checked = True
        If prima IsNot Nothing Then prima(b)
        CHIAMA(b, "BTN_ADD_Click", b, EventArgs.Empty)
        Return b
    End Function

    <Fact>
    Public Sub Il_nuovo_backup_diventa_un_task_di_EASYBACKUP()
        Dim sorgente As String = CARTELLA("sorgente")
        File.WriteAllText(Path.Combine(sorgente, "a.txt"), "12345")
        Dim b As New Backup
        ' The worker sizes the source folder, and one file of five characters gives 5 byte.
        b.BackgroundWorker1.RunWorkerAsync(sorgente)
        ATTENDI(Function() Not b.BackgroundWorker1.IsBusy)
        Assert.Equal("5 byte", b.info.total_size)
        b = NUOVO_BACKUP("Documenti", sorgente, CARTELLA("destino"), "RB_DAY")
        Dim t As Task = TASKS.Item("Documenti")
        ' The scheduler stores the task name with .job appended.
        Assert.Equal("Documenti.job", t.Name)
        Assert.Equal("EASYBACKUP", t.Creator)
        Assert.Equal(EasybackupDll.PATH_EASYTASK, t.ApplicationName)
        Assert.Equal(Trigger.Types.Daily, t.Triggers(0).TriggerType)
        Dim e As New EasyTask
        ' The task's command line goes back through EasyTask.Load, and the args string starts with
        ' /mir from CB_MIR.
        Assert.True(e.Load(t.CommandLine))
        Assert.Equal(sorgente, e.path_sorgente)
        Assert.Equal("/mir /w:0 /r:0 /COPYALL /NFL /NDL /XA:SH /fft /XJ", e.args)
        Assert.Equal("Giornaliero", e.types)
        ' A second task with the same name is refused, and the count stays at 1.
        b = NUOVO_BACKUP("Documenti", sorgente, CARTELLA("destino"), "RB_DAY")
        Assert.Contains("File esistente.", b.TX_ERRORE.Text)
        Assert.Equal(1, TASKS.Count)
        b = NUOVO_BACKUP("", sorgente, CARTELLA("destino"), "RB_DAY")
        Assert.Equal("Inserisci il nome del backup", b.TX_ERRORE.Text)
        ' The combo box's placeholder text counts as no backup type.
        e.types = "Seleziona una scelta"
        Assert.False(e.check)
        Assert.Equal("Seleziona il tipo di backup", e.errore)
    End Sub

    <Fact>
    Public Sub Il_backup_settimanale_e_mensile_prendono_i_bit_del_giorno_e_del_mese()
        Dim b As New Backup
        ' The weekday bits map 1 to 2 and 7 to 1. to_day gives 2 raised to its first argument
        ' minus one, so 5 gives 16 and 12 gives 2048.
        Assert.Equal(2, b.to_DayOfTheWeek(1))
        Assert.Equal(1, b.to_DayOfTheWeek(7))
        Assert.Equal(16, b.to_day(5, 31))
        Assert.Equal(2048, b.to_day(12, 12))
        Assert.Equal(2, b.WeekNumber(New Date(2026, 12, 8)))
        ' Checking item 2 of CL_MESE gives month bit 4, and index 13 of CB_MESE gives day bit
        ' 8192, which is 2 to the 13th.
        NUOVO_BACKUP("Mese", CARTELLA("s"), CARTELLA("d"), "RB_MENSILE", Sub(m)
                                                                              m.CL_MESE.SetItemChecked(2, True)
                                                                              m.CB_MESE.SelectedIndex = 13
                                                                          End Sub)
        Dim tr As Trigger = TASKS.Item("Mese").Triggers(0)
        Assert.Equal(Trigger.Types.Monthly, tr.TriggerType)
        Assert.Equal(4, CInt(tr.Month))
        Assert.Equal(8192, tr.Day)
        Assert.StartsWith("At ", tr.Text)
        'senza il giorno o il mese il task non si salva e il dialogo resta aperto con l'errore
        b = NUOVO_BACKUP("Sett", CARTELLA("s"), CARTELLA("d"), "RB_WEEK")
        Assert.Equal("Seleziona un giorno della settimana", b.TX_ERRORE.Text)
        b = NUOVO_BACKUP("Senza mese", CARTELLA("s"), CARTELLA("d"), "RB_MENSILE", Sub(m) m.CB_MESE.SelectedIndex = 3)
        Assert.Equal("Seleziona un mese", b.TX_ERRORE.Text)
        ' The refused dialog stays open, and Mese is the only task saved.
        Assert.False(b.IsDisposed)
        Assert.Equal(1, TASKS.Count)
    End Sub

    <Fact>
    Public Sub L_elenco_mostra_solo_i_task_di_EASYBACKUP_e_le_loro_proprieta()
        NUOVO_BACKUP("Mio", CARTELLA("s"), CARTELLA("d"), "RB_UNICO")
        ' This task has another creator; after Form1 loads, the collection holds a single task and
        ' only Mio is listed.
        TASKS.Add("Altro.job", "ALTRO").Save()
        PASSWORD("easybackup")
        Dim f As New Form1
        f.Show()
        ATTENDI(Function() f.LIST_TASK.Items.Count > 0)
        Assert.Equal(1, f.LIST_TASK.Items.Count)
        Assert.Equal("Mio", f.LIST_TASK.Items(0).Text)
        Assert.Equal(1, TASKS.Count)
        ' SelectedIndexChanged reads the focused item, so focus is set before it runs; property
        ' row 0 holds the name and row 3 the type.
        f.LIST_TASK.Items(0).Focused = True
        CHIAMA(f, "LIST_TASK_SelectedIndexChanged", f, EventArgs.Empty)
        Assert.Equal("Mio", f.LV_PROPRIETA.Items(0).SubItems(1).Text)
        Assert.Equal("Unico", f.LV_PROPRIETA.Items(3).SubItems(1).Text)
        ' The confirmation dialog is answered Yes, so Delete removes the task from the scheduler.
        RISPONDI(Sub(m) m.DialogResult = DialogResult.Yes)
        CHIAMA(f, "LIST_TASK_KeyUp", f, New KeyEventArgs(Keys.Delete))
        Assert.Equal(0, TASKS.Count)
        CHIUDI_GESTORE(f)
    End Sub

    <Fact>
    Public Sub Un_task_eseguito_viene_copiato_da_Robocopy()
        Dim sorgente As String = CARTELLA("dati")
        File.WriteAllText(Path.Combine(sorgente, "uno.txt"), "1")
        File.WriteAllText(Path.Combine(sorgente, "due.txt"), "2")
        Directory.CreateDirectory(Path.Combine(sorgente, "sotto"))
        File.WriteAllText(Path.Combine(sorgente, "sotto", "tre.txt"), "3")
        Dim destino As String = CARTELLA("copia")
        File.WriteAllText(EasybackupDll.PATH_LOG, "")
        NUOVO_BACKUP("Dati", sorgente, destino, "RB_UNICO")
        PASSWORD("easybackup")
        Dim f As New Form1
        f.Show()
        ' The pipe stalls the copy until it is released, and together with the three files it
        ' makes the four files in Robocopy's summary.
        Dim tappo As String = TUBO(sorgente)
        TASKS.Item("Dati").Run()
        Assert.True(IN_CORSO("Dati"))
        LIBERA(tappo)
        ' The copy goes into a folder named after the source folder, here dati.
        Assert.True(ATTENDI(Function() File.Exists(Path.Combine(destino, "dati", "sotto", "tre.txt")) AndAlso LOG_TESTO.Contains("Fine backup Dati")))
        Assert.Equal("2", File.ReadAllText(Path.Combine(destino, "dati", "due.txt")))
        Assert.Contains("Files : 4 copied", File.ReadAllText(EasybackupDll.PATH_BKP))
        ' A one-shot task is removed once it is done, and its file in DIR_TAS goes with it.
        Assert.True(ATTENDI(Function() TASKS.Count = 0))
        Assert.Empty(Directory.GetFiles(EasybackupDll.DIR_TAS))
        'dopo lo Stop il gestore copia ancora i backup che arrivano
        f.BTN_STOP.PerformClick()
        Dim altra As String = CARTELLA("altra")
        NUOVO_BACKUP("Dopo", sorgente, altra, "RB_UNICO")
        TASKS.Item("Dopo").Run()
        Assert.True(ATTENDI(Function() File.Exists(Path.Combine(altra, "dati", "uno.txt"))))
        CHIUDI_GESTORE(f)
    End Sub

    <Fact>
    Public Sub Il_vassoio_copia_il_task_fino_alla_fine()
        Dim sorgente As String = CARTELLA("quaderno")
        File.WriteAllText(Path.Combine(sorgente, "uno.txt"), "1")
        Dim tappo As String = TUBO(sorgente)
        Dim destino As String = CARTELLA("vassoio")
        File.WriteAllText(EasybackupDll.PATH_LOG, "")
        PASSWORD("easybackup")
        Dim f As Form_default = AVVIA()
        Dim t As New EasyTask With {.name = "Sera", .path_sorgente = sorgente, .path_destino = destino, .types = "Giornaliero"}
        t.arg.Add("/e")
        ' EasyTask is started directly with the command line that To_cmd builds, without the
        ' scheduler, and /e is its only Robocopy option.
        Process.Start(EasybackupDll.PATH_EASYTASK, t.To_cmd)
        Assert.True(IN_CORSO("Sera"))
        LIBERA(tappo)
        Assert.True(ATTENDI(Function() LOG_TESTO.Contains("Fine backup Sera")))
        Assert.Equal("1", File.ReadAllText(Path.Combine(destino, "quaderno", "uno.txt")))
        f.CHIUDI = True
        ' Setting CHIUDI and waiting for BGW_BACKUP lets the copy worker finish before Dispose
        ' tears down the forms.
        ATTENDI(Function() Not f.BGW_BACKUP.IsBusy)
    End Sub

    <Fact>
    Public Sub ADD_BACKUP_rifiuta_sorgenti_e_destinazioni_mancanti()
        PASSWORD("easybackup")
        Dim f As New Form_default
        ' FORM_SHOWN is invoked without showing the form, so Load and its argument check never
        ' run.
        CHIAMA(f, "FORM_SHOWN")
        Dim lista As New List(Of BackupCLASS)
        Dim t As New EasyTask
        ' Load takes five fields separated by |: name, source, destination, type and arguments.
        ' Three fields fail, as checked below.
        Assert.True(t.Load("x|/non/esiste|" & CARTELLA("d") & "|Unico|/e"))
        Assert.False(f.ADD_BACKUP(t, lista))
        Assert.Equal("path sorgente non trovata", CAMPO(f, "ERROREBK"))
        t.path_destino = "/non/esiste"
        Assert.False(f.ADD_BACKUP(t, lista))
        Assert.Equal("Path destino non trovata", CAMPO(f, "ERROREBK"))
        t.path_destino = "EASYBACKUP"
        ' EASYBACKUP as the destination needs the configuration partition, and this test sets up
        ' no volume.
        Assert.False(f.ADD_BACKUP(t, lista))
        Assert.Equal("Partizione Configurazione non trovata", CAMPO(f, "ERROREBK"))
        t.path_sorgente = "QUADERNO"
        t.path_destino = CARTELLA("d")
        ' QUADERNO as the source expands into two copies. The first goes to a DATI folder under
        ' the destination, with a Robocopy command line built from its paths and the task's
        ' arguments.
        Assert.True(f.ADD_BACKUP(t, lista))
        Dim copie As List(Of BACKUP_) = lista(0).GET_BACKUP
        Assert.Equal(2, copie.Count)
        Assert.Equal(CARTELLA("d") & Path.DirectorySeparatorChar & "DATI", copie(0).DESTINO)
        Assert.Equal("Robocopy.exe ""C:\WINDENT\DATI"" """ & copie(0).DESTINO & """ /e", copie(0).CMD)
        Assert.False(t.Load("manca|un|campo"))
        f.CHIUDI = True
        f.Close()
    End Sub
End Class
