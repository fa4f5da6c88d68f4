Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Il programma nella barra senza l'evento Load: gli argomenti dell'host dei test andrebbero a
''' gino, che li rifiuta. I test cominciano dietro quel controllo, da FORM_SHOWN.
''' </summary>
Public Class VASSOIO
    Inherits Form_default
    Protected Overrides Sub OnLoad(e As EventArgs)
    End Sub
End Class

''' <summary>
''' Lo stato di ogni test: la cartella del programma ripulita, i volumi simulati del driver, le
''' impostazioni lette di nuovo e le finestre modali a cui rispondere.
''' </summary>
Public MustInherit Class Comune
    Implements IDisposable
    Protected ReadOnly DIR As String = EasybackupDll.DIR_DATI
    Private ReadOnly RISPOSTE As New Queue(Of Action(Of Form))
    Private WithEvents OROLOGIO As New Timer With {.Interval = 100}
    Protected ReadOnly VISTE As New List(Of String)

    Protected Sub New()
        Environment.SetEnvironmentVariable("PATH", DIR & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        'Robocopy dove il controllo d'avvio lo cerca (sotto Mono, con MONO_IOMAP, /Robocopy.exe)
        Dim x86 As String = Environment.GetFolderPath(Environment.SpecialFolder.SystemX86) & "\Robocopy.exe"
        If Not File.Exists(x86) Then File.Copy(Path.Combine(DIR, "Robocopy.exe"), x86)
        For Each f As String In {"impostazioni.ini", "volumi.txt", "configurazione.ini", "backup.ini", "easyback.log", "backup.log", "portatile.key"}
            File.Delete(Path.Combine(DIR, f))
        Next
        For Each d As String In {EasybackupDll.DIR_TAS, Edanmo.TaskScheduler.TaskCollection.CARTELLA}
            If Directory.Exists(d) Then Directory.Delete(d, True)
        Next
        File.WriteAllLines(Path.Combine(DIR, "impostazioni.ini"), {"BROADCAST=127.0.0.1", "SMTP=127.0.0.1"})
        EasybackupDll.Impostazioni = Nothing
        EasybackupDll.Partizione_Lavoro = Nothing
        EasybackupDll.Quaderno = New EasybackupDll.PERCORSI_QUADERNO
        OROLOGIO.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OROLOGIO.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If TypeOf f Is Form1 Then CHIUDI_GESTORE(CType(f, Form1))
            If TypeOf f Is Form_default Then CType(f, Form_default).CHIUDI = True
            f.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Una riga della tabella dei volumi: lettera, tipo, etichetta, percentuale, password, montato.
    ''' </summary>
    Protected Sub VOLUME(lettera As String, tipo As String, etichetta As String, percentuale As Integer, password As String, Optional chiave As String = "", Optional montato As String = "no")
        File.AppendAllLines(Path.Combine(DIR, "volumi.txt"), {String.Join("|", lettera, tipo, "10 GB", etichetta, percentuale, password, chiave, montato, "no", "1")})
    End Sub
    Protected Function CAMPO_VOLUME(lettera As String, indice As Integer) As String
        Return File.ReadAllLines(Path.Combine(DIR, "volumi.txt")).First(Function(r) r.StartsWith(lettera & "|")).Split("|"c)(indice)
    End Function

    ''' <summary>
    ''' La prossima finestra modale che si apre riceve questa risposta; il suo titolo e le sue
    ''' etichette vanno in VISTE.
    ''' </summary>
    Protected Sub RISPONDI(risposta As Action(Of Form))
        RISPOSTE.Enqueue(risposta)
    End Sub
    Protected Sub PASSWORD(testo As String)
        RISPONDI(Sub(f)
                     CTRL(Of TextBox)(f, "TextBox1").Text = testo
                     CTRL(Of Button)(f, "BTN_OK").PerformClick()
                 End Sub)
    End Sub
    Protected Sub CHIUDI_FINESTRA()
        RISPONDI(Sub(f) f.Close())
    End Sub
    Private Sub OROLOGIO_Tick(sender As Object, e As EventArgs) Handles OROLOGIO.Tick
        Dim aperta As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)
        If aperta Is Nothing OrElse aperta.Tag Is "risposta" Then Exit Sub
        aperta.Tag = "risposta"
        VISTE.Add(aperta.Text & ":" & String.Join("|", TUTTI(aperta).OfType(Of Label).Select(Function(l) l.Text)))
        'la risposta gira fuori dal Tick, così una finestra modale che apre riceve la sua
        Dim risposta As Action(Of Form) = If(RISPOSTE.Count > 0, RISPOSTE.Dequeue(), Sub(x) x.Close())
        aperta.BeginInvoke(risposta, aperta)
    End Sub
    Protected Shared Function TUTTI(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(TUTTI(x)))
    End Function
    Protected Shared Function CTRL(Of T)(f As Object, nome As String) As T
        Dim p As PropertyInfo = f.GetType.GetProperty(nome, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public)
        Return CType(If(p IsNot Nothing, p.GetValue(f), CAMPO(f, nome)), T)
    End Function
    Protected Shared Function CHIAMA(oggetto As Object, metodo As String, ParamArray args() As Object) As Object
        Dim tipo As Type = oggetto.GetType
        While tipo.GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public) Is Nothing
            tipo = tipo.BaseType
        End While
        Return tipo.GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(oggetto, args)
    End Function
    Protected Shared Function CAMPO(oggetto As Object, nome As String) As Object
        Dim tipo As Type = oggetto.GetType
        While tipo.GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public) Is Nothing
            tipo = tipo.BaseType
        End While
        Return tipo.GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).GetValue(oggetto)
    End Function
    ''' <summary>
    ''' Fa girare i messaggi finché la condizione vale o passano i secondi.
    ''' </summary>
    Protected Shared Function ATTENDI(condizione As Func(Of Boolean), Optional secondi As Integer = 20) As Boolean
        Dim fine As Date = Now.AddSeconds(secondi)
        While Now < fine
            If condizione() Then Return True
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return condizione()
    End Function
    ''' <summary>
    ''' Chiude il gestore dei backup e attende che i suoi lavori in background finiscano.
    ''' </summary>
    Protected Shared Sub CHIUDI_GESTORE(f As Form1)
        f.Close()
        ATTENDI(Function() Not (f.BGW_FIND.IsBusy OrElse f.BGW_BACKUP.IsBusy OrElse f.BGW_CRYPT.IsBusy OrElse f.BGW_PING.IsBusy), 10)
    End Sub
    Protected Function AVVIA() As Form_default
        Dim f As New VASSOIO
        f.Show()
        CHIAMA(f, "FORM_SHOWN")
        Return f
    End Function
    Protected Function LOG_TESTO() As String
        Dim p As String = Path.Combine(DIR, "easyback.log")
        Return If(File.Exists(p), File.ReadAllText(p), "")
    End Function
End Class
