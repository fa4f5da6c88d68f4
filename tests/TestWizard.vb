Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Il wizard di installazione: apertura, descrizioni, esecuzione dei passi e chiusura.
''' </summary>
Public Class TestWizard
    Inherits Comune

    ''' <summary>
    ''' Le lettere nelle tabelle delle unità, come le aggiunge REFRESH_DRIVER. Mono non risolve il
    ''' legame delle combo al DataSet per "TableN.drive": le combo ricevono le stesse lettere.
    ''' </summary>
    Private Shared Sub UNITA(w As form_wizard, ParamArray lettere() As String)
        ' Index 0 is the configuration table and index 1 the backup table; each is refilled
        ' together with its own combo.
        For Each c In {New With {.cb = w.CB_UNITA_CONFIGURAZIONE, .t = 0}, New With {.cb = w.CB_UNITA_BACKUP, .t = 1}}
            Dim tabella As DataTable = w.DataSet1.Tables(c.t)
            ' The DataSource is detached first, because WinForms does not allow changing Items
            ' while a combo is data-bound.
            c.cb.DataSource = Nothing
            c.cb.Items.Clear()
            tabella.Rows.Clear()
            For Each l As String In lettere
                ' Rows and items are added in the same order, so combo index 2 matches table row
                ' 2.
                tabella.Rows.Add(l, l & ":\")
                c.cb.Items.Add(l)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Spunta l'unità removibile, con questa lettera e la prima bonifica, e preme Esegui.
    ''' </summary>
    Private Shared Sub ESEGUI_REMOVIBILE(w As form_wizard, lettera As String)
        w.CH_REMOVIBILE.Checked = True
        ' The removable combo is unbound so a single letter can be added and selected at index 0.
        w.CB_UNITA_REMOVIBILE.DataSource = Nothing
        w.CB_UNITA_REMOVIBILE.Items.Add(lettera)
        w.CB_UNITA_REMOVIBILE.SelectedIndex = 0
        w.CB_BONIFICA_REMOVIBILE.SelectedIndex = 0
        CHIAMA(w, "BTN_ESEGUI_Click", w, EventArgs.Empty)
    End Sub

    Private Function APRI() As form_wizard
        Dim w As New form_wizard
        w.Show()
        ' Opening the wizard shows a message. The wait lasts until the first one arrives, up to a
        ' limit of 30.
        ATTENDI(Function() VISTE.Count > 0, 30)
        Return w
    End Function

    <Fact>
    Public Sub L_apertura_controlla_e_propone_le_unita()
        Dim w As form_wizard = APRI()
        ' With no units available, the wizard warns that two are needed and Esegui stays disabled.
        Assert.Contains("almeno due unità disponibili", VISTE(0))
        Assert.False(w.BTN_ESEGUI.Enabled)
        UNITA(w, "D", "E", "G")
        w.LOAD_DEFAULT()
        ' For D, E and G, the defaults take D for configuration and E for backup.
        Assert.Equal("D", w.CB_UNITA_CONFIGURAZIONE.Text)
        Assert.Equal("E", w.CB_UNITA_BACKUP.Text)
        Assert.True(w.P_CONFIGURAZIONE_UNITA.Enabled)
        w.CB_UNITA_CONFIGURAZIONE.SelectedIndex = 2
        'sotto Mono la combo legata ai dati non sempre solleva TextChanged: il gestore si chiama qui
        CHIAMA(w, "CB_UNITA_CONFIGURAZIONE_TEXT_Changed")
        ' Choosing G, at index 2, sets the configuration destination to G:\WINDAT\ and the pixel
        ' path to G:\.
        Assert.Equal("G:\WINDAT\", w.GB_WINDAT_CONFIGURAZIONE_DESTINAZIONE.Text)
        Assert.Equal("G:\", w.GB_WINDENT_BACKUP_PIXEL.Text)
        w.CB_UNITA_BACKUP.SelectedIndex = 0
        CHIAMA(w, "CB_UNITA_BACKUP_TEXT_Changed")
        Assert.Equal("D:\WINDAT\", w.GB_WINDAT_BACKUP_DESTINAZIONE.Text)
        w.CH_CONFIGURAZIONE_SORGENTE_USER.Checked = True
        w.CH_CONFIGURAZIONE_SORGENTE_USER.Checked = False
        Assert.False(w.LB_BACKUP_DESTINO_USER.Visible)
        UNITA(w, "D", "G")
        w.LOAD_DEFAULT()
        ' D and G are not consecutive letters, so loading the defaults warns that the units must
        ' be sequential.
        Assert.Contains("le unità devono essere sequenziali", String.Join("/", VISTE))
        w.Close()
    End Sub

    <Fact>
    Public Sub Le_lettere_successive()
        Dim w As New form_wizard
        ' Letters are compared regardless of case. "d" to "f" skips a letter, and "z" does not
        ' wrap to "a", so NEXT_LETTER("z") gives "".
        Assert.True(w.PROSSIMA_LETTERA("d", "E"))
        Assert.True(w.PROSSIMA_LETTERA("D", "e"))
        Assert.False(w.PROSSIMA_LETTERA("d", "f"))
        Assert.False(w.PROSSIMA_LETTERA("z", "a"))
        Assert.Equal("E", w.NEXT_LETTER("D"))
        Assert.Equal("", w.NEXT_LETTER("z"))
        UNITA(w, "F")
        ' With only F in the backup table, E's successor F is present and gives True; F's
        ' successor G is absent and gives False.
        Assert.True(w.PROSSIMA_LETTERA("E", w.DataSet1.Tables(1)))
        Assert.False(w.PROSSIMA_LETTERA("F", w.DataSet1.Tables(1)))
    End Sub

    <Fact>
    Public Sub Esegui_cripta_configurazione_e_backup_e_scrive_l_ini()
        VOLUME("D", "Fixed", "", 0, "", montato:="yes")
        VOLUME("E", "Fixed", "", 0, "", montato:="yes")
        EasyUSB.PATH_INI = Path.Combine(Path.GetTempPath, "easyback_usbdlm.ini")
        ' The INI starts with a [DriveLetters12] section pointing at Q:, which the wizard is
        ' expected to rewrite.
        File.WriteAllLines(EasyUSB.PATH_INI, {"[Settings]", "DriveType=FIXED", "[DriveLetters12]", "Letter1=Q:"})
        Dim w As form_wizard = APRI()
        UNITA(w, "D", "E")
        w.LOAD_DEFAULT()
        w.CB_BONIFICA_CONFIGURAZIONE.SelectedIndex = 0
        w.CB_BONIFICA_BACKUP.SelectedIndex = 0
        w.CH_NUOVOHD.Checked = True
        w.BTN_ESEGUI.PerformClick()
        ' The wait ends either on completion or when a second message appears; the field asserts
        ' that follow tell the two apart.
        Assert.True(ATTENDI(Function() w.LB_ERRORI.Text = "Criptazione completata" OrElse VISTE.Count > 1, 60))
        Assert.Equal("configurazione", CAMPO_VOLUME("D", 5))
        Assert.Equal("easybackup", CAMPO_VOLUME("E", 5))
        Assert.Equal("100", CAMPO_VOLUME("E", 4))
        Assert.Equal("no", CAMPO_VOLUME("E", 7))
        Dim impostazioni As String = File.ReadAllText(EasybackupDll.PATH_IMPOSTAZIONI)
        ' Letters are saved in lower case, as are the paths loaded back into wizardclass.
        Assert.Contains("UNITA_CONFIGURAZIONE=d", impostazioni)
        Assert.Contains("UNITA_BACKUP=e", impostazioni)
        Assert.Contains("NUOVOHD=True", impostazioni)
        Dim salvata As New wizardclass
        Assert.True(salvata.LOAD_BACKUP)
        Assert.Equal("e:\WINDAT\DATI\", salvata.Destino_Dati)
        Assert.Equal("d:\WINDAT\DATI\", salvata.Sorgente_Dati)
        Dim ini() As String = File.ReadAllLines(EasyUSB.PATH_INI)
        ' Section 12 is rewritten for configuration drive D and section 13 is added for backup
        ' drive E. Each section is preceded by a comment line, and Q: is gone.
        Assert.Equal({"[Settings]", "DriveType=FIXED", "; Backup configurazione", "[DriveLetters12]", "DriveType=FIXED", "DeviceType=TrueCrypt", "Letter1=D:", "PartitionNumber=1",
                      "; Backup consultabile", "[DriveLetters13]", "DriveType=FIXED", "DeviceType=TrueCrypt", "Letter1=E:", "PartitionNumber=1"}, ini)
        w.Close()
    End Sub

    <Fact>
    Public Sub Esegui_cripta_la_removibile_con_una_chiave_nuova_e_la_registra()
        VOLUME("G", "Removable", "", 0, "", montato:="yes")
        EasyUSB.PATH_INI = Path.Combine(Path.GetTempPath, "easyback_usbdlm.ini")
        File.Delete(EasyUSB.PATH_INI)
        Dim w As form_wizard = APRI()
        ESEGUI_REMOVIBILE(w, "G")
        Assert.True(ATTENDI(Function() w.LB_ERRORI.Text = "Criptazione completata", 60))
        Assert.Equal("100", CAMPO_VOLUME("G", 4))
        Using sha As Security.Cryptography.SHA256 = Security.Cryptography.SHA256.Create
            ' Field 6 must equal the SHA-256 of the key file, written as upper-case hex with the
            ' dashes removed.
            Assert.Equal(BitConverter.ToString(sha.ComputeHash(File.ReadAllBytes(EasybackupDll.PATH_KEY_P))).Replace("-", ""), CAMPO_VOLUME("G", 6))
        End Using
        Assert.Contains("UNITA_REMOVIBILE=g", File.ReadAllText(EasybackupDll.PATH_IMPOSTAZIONI))
        ' The removable drive gets section 14, even though the INI was deleted beforehand.
        Assert.Contains("[DriveLetters14]", File.ReadAllLines(EasyUSB.PATH_INI))
        w.Close()
    End Sub

    <Fact>
    Public Sub Un_passo_senza_unita_mostra_l_errore_e_la_chiusura_salva()
        Dim w As form_wizard = APRI()
        Assert.False(w.P_CONFIGURAZIONE_UNITA.Enabled)
        w.P_REMOVIBILE.Enabled = True
        ' With no cleaning option selected, Esegui shows an error and starts no worker.
        w.CB_BONIFICA_REMOVIBILE.SelectedIndex = -1
        CHIAMA(w, "BTN_ESEGUI_Click", w, EventArgs.Empty)
        Assert.NotEqual("", w.LB_ERRORI.Text)
        Assert.False(w.BGW_CRYPTA.IsBusy)
        'un volume che non si cripta (già criptato con un'altra password) non diventa il removibile
        VOLUME("G", "Removable", "", 100, "altra")
        ESEGUI_REMOVIBILE(w, "G")
        Assert.True(ATTENDI(Function() Not w.BGW_CRYPTA.IsBusy, 30))
        Assert.Equal("", EasybackupDll.Impostazioni.UNITA_REMOVIBILE)
        ' Deleting the settings file shows that closing the wizard writes it again.
        File.Delete(EasybackupDll.PATH_IMPOSTAZIONI)
        w.Close()
        Assert.True(File.Exists(EasybackupDll.PATH_IMPOSTAZIONI))
    End Sub
End Class
