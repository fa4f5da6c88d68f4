' Lets a user define a backup job on a form and register it as a scheduled task that runs the
' EasyTask program with a copy command line. Picking a source folder starts a background size scan
' into the shared info field, whose total_size is later shown on the form and stored as the task
' comment. BTN_ADD_Click builds an EasyTask from the controls, creates the scheduler entry, and
' sets one trigger from the checked schedule radio button and list choices. It removes the entry
' again when a choice is missing or the work fails. Before saving, it resolves the account that
' the task runs as.
Imports Edanmo.TaskScheduler
Imports System.Management
Public Class Backup
    ''' <summary>
    ''' Supplies the Impostazioni settings whose ADMIN_USER and ADMIN_PASSWORD decide whether the
    ''' run-as password is prompted for or taken from settings.
    ''' </summary>
    Public ENCRYPT As EasybackupDll
    ''' <summary>
    ''' Replaced by the background scan whenever a source folder is chosen, and read afterwards for
    ''' the size label and the task comment.
    ''' </summary>
    Public info As New Info_backup


    Private Sub BTN_ESCI_Click(sender As Object, e As EventArgs) Handles BTN_ESCI.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any text left in TX_ERRORE marks failure, so it is cleared first and every later check reads
    ''' errors from this call only.
    ''' </summary>
    Private Sub BTN_ADD_Click(sender As Object, e As EventArgs) Handles BTN_ADD.Click

        Dim tasks As New TaskCollection
        Dim task_easyback As New EasyTask
        Try
            TX_ERRORE.Text = ""
            task_easyback.name = TX_BACKUP.Text
            task_easyback.path_sorgente = TX_SORGENTE.Text

            If CH_QUADERNO.Checked Then
                task_easyback.path_sorgente = "QUADERNO"
            Else
                task_easyback.path_sorgente = TX_SORGENTE.Text
                ' A bare drive such as "C:" (the browse handler trims "C:\" to two characters)
                ' gets its backslash back here, giving "C:\".
                If task_easyback.path_sorgente.Length < 3 Then
                    task_easyback.path_sorgente = task_easyback.path_sorgente & "\"
                End If
            End If

            If RB_EASYBACKUP.Checked Then
                task_easyback.path_destino = "EASYBACKUP"
            Else
                task_easyback.path_destino = TX_DESTINAZIONE.Text
                If task_easyback.path_destino.Length < 3 Then
                    task_easyback.path_destino = task_easyback.path_destino & "\"
                End If
            End If


            ' Returns the checked radio button's caption, or a placeholder text when none is
            ' checked.
            task_easyback.types = get_type()
            task_easyback.data = DT_DATA.Value
            task_easyback.ora = DT_ORA.Value

            ' "/mir" is used when mirroring is ticked, "/e" otherwise; the fixed switches after it
            ' are added in every case.
            If CB_MIR.Checked Then
                task_easyback.arg.Add("/mir")
            Else
                task_easyback.arg.Add("/e")
            End If

            task_easyback.arg.Add("/w:0")
            task_easyback.arg.Add("/r:0")
            task_easyback.arg.Add("/COPYALL")
            task_easyback.arg.Add("/NFL")
            task_easyback.arg.Add("/NDL")
            task_easyback.arg.Add("/XA:SH")
            task_easyback.arg.Add("/fft")
            task_easyback.arg.Add("/XJ")

            If task_easyback.check Then


                ' Creates the scheduler entry up front, so every later failure path must remove it
                ' by task name.
                Dim task_schedulato = tasks.Add(task_easyback.name & ".job", "EASYBACKUP")
                With task_schedulato
                    .ApplicationName = EasybackupDll.PATH_EASYTASK
                    .CommandLine = task_easyback.To_cmd()

                    .Creator = "EASYBACKUP"
                    .Comment = info.total_size

                    Dim tr_task = task_schedulato.Triggers.Add()
                    tr_task.TriggerType = task_easyback.tipo
                    tr_task.BeginDay = task_easyback.data
                    tr_task.StartTime = task_easyback.ora

                    ' Once triggers end ten seconds after the start date; the repeating kinds get
                    ' an end day 99 years out so they effectively never expire.
                    Select Case tr_task.TriggerType
                        Case Trigger.Types.Once
                            tr_task.EndDay = task_easyback.data.AddSeconds(10)

                        Case Trigger.Types.Daily
                            tr_task.EndDay = task_easyback.data.AddYears(99)

                        Case Trigger.Types.Weekly
                            ' Only the first checked item is used, and the ItemCheck handler keeps
                            ' at most one checked; its list position i maps to a single bit, e.g.
                            ' the first item gives to_DayOfTheWeek(1) = 2.
                            If CL_SETTIMANALE.CheckedItems.Count > 0 Then
                                Dim val = CL_SETTIMANALE.CheckedItems(0)

                                For i = 0 To CL_SETTIMANALE.Items.Count - 1

                                    Dim val0 As String = CL_SETTIMANALE.Items(i)
                                    If val0 = val Then

                                        tr_task.DayOfTheWeek = to_DayOfTheWeek(i + 1)
                                        Exit For
                                    End If

                                Next

                                tr_task.EndDay = task_easyback.data.AddYears(99)
                            Else
                                TX_ERRORE.Text = "Seleziona un giorno della settimana"
                            End If

                        Case Trigger.Types.Monthly
                            If CL_MESE.CheckedItems.Count > 0 Then

                                Dim val = CL_MESE.CheckedItems(0)

                                For i = 0 To CL_MESE.Items.Count - 1

                                    Dim val0 As String = CL_MESE.Items(i)
                                    If val0 = val Then

                                        ' Indexes 0 to 11 become one month bit, e.g. i = 2 gives
                                        ' to_day(3, 12) = 4, while the extra item at index 12
                                        ' selects all months.
                                        Select Case i
                                            Case 12
                                                tr_task.Month = Trigger.Months.All
                                                If CB_MESE.Text <> "" Then
                                                    ' The day text is converted to an integer and mapped
                                                    ' to a bit, e.g. "3" gives lista(2) = 4, and "31"
                                                    ' gives 2^30, still within Integer range.
                                                    tr_task.Day = to_day(CB_MESE.Text, 31)
                                                Else
                                                    TX_ERRORE.Text = "Seleziona un giorno"
                                                End If
                                            Case 0 To 11
                                                tr_task.Month = to_day(i + 1, 12)
                                                If CB_MESE.Text <> "" Then
                                                    tr_task.Day = to_day(CB_MESE.Text, 31)
                                                Else
                                                    TX_ERRORE.Text = "Seleziona un giorno"
                                                End If

                                            Case Else
                                                TX_ERRORE.Text = "Seleziona un mese"
                                        End Select

                                        Exit For
                                    End If

                                Next
                            Else
                                TX_ERRORE.Text = "Seleziona un mese"
                            End If

                            tr_task.EndDay = task_easyback.data.AddYears(99)

                        Case Else
                            TX_ERRORE.Text = "Type errato"
                    End Select
                    'un giorno o un mese mancante: il task incompleto non resta nello scheduler
                    If TX_ERRORE.Text <> "" Then
                        tasks.Remove(task_easyback.name)
                        Exit Sub
                    End If

                    tr_task.Flags = task_easyback.flag
                End With
                task_schedulato.Flags = Task.TaskFlags.Interactive
                Dim psw As String

                Dim user_name = GetUserName()

                Dim frm2 As Form_P2 = New Form_P2

                ' When the desktop user matches the configured admin user, ignoring case, the
                ' stored password is used; any other user is asked for it in a modal dialog.
                If ENCRYPT.Impostazioni.ADMIN_USER.ToLower <> user_name.ToLower Then
                    frm2.TESTO = "Inserisci la password dell' account " & user_name
                    frm2.ShowDialog()
                    psw = frm2.PASSWORD
                Else
                    psw = ENCRYPT.Impostazioni.ADMIN_PASSWORD
                End If

                ' The task runs under the desktop owner's account, found through WMI rather than
                ' from the process running this form.
                task_schedulato.SetAccountInfo(user_name, psw)
                task_schedulato.Save()
                Me.Close()
            Else
                TX_ERRORE.Text = task_easyback.errore
            End If

        Catch ex As Exception
            Try
                ' An "existing file" error means a task by that name was already there, so it is
                ' left alone rather than deleted; other failures remove the partial entry.
                If ex.Message.Contains("File esistente.") Then
                Else
                    tasks.Remove(task_easyback.name)
                End If
            Catch ex2 As Exception
                ' A failure while removing is reported before the original message, which is
                ' always appended last.
                TX_ERRORE.Text = TX_ERRORE.Text & ex2.Message & vbNewLine
            End Try
            TX_ERRORE.Text = TX_ERRORE.Text & ex.Message & vbNewLine

        End Try

    End Sub

    ''' <summary>
    ''' Scans every running process and returns the owner of the first one named explorer.exe, taken
    ''' as the interactive user; returns "" when none is found.
    ''' </summary>
    Public Function GetUserName() As String

        Const classe_wmi As String = "Win32_Process"
        Dim query As New SelectQuery(classe_wmi)
        Dim search As New ManagementObjectSearcher(query)

        For Each mo As ManagementObject In (search.Get())
            ' GetOwner fills this two-slot array with the user name and then the domain, so index
            ' 0 holds the bare user name.
            Dim args As String() = New String(1) {}
            mo.InvokeMethod("GetOwner", args)
            Dim name As String = mo("Name").ToString()
            If (name = "explorer.exe") Then
                Return args(0)
            End If
        Next
        Return ""

    End Function

    ''' <summary>
    ''' The Add button stays disabled for the whole scan, so a task cannot be saved while info is
    ''' still being replaced.
    ''' </summary>
    Public Sub BTN_SORGENTE_Click(sender As Object, e As EventArgs) Handles BTN_SORGENTE.Click

        Try

            Dim fol As New FolderBrowserDialog
            Dim val As String = ""
            If fol.ShowDialog = DialogResult.OK Then

                P_LOADING.Visible = True

                ' Start the asynchronous operation.
                Me.BTN_ADD.Enabled = False
                BackgroundWorker1.RunWorkerAsync(fol.SelectedPath)
                ' Pumps messages until the size scan finishes, so the loading panel stays drawn.
                ' A scan that fails leaves info with no size.
                While BackgroundWorker1.IsBusy
                    Application.DoEvents()
                End While
                P_LOADING.Visible = False
                Me.BTN_ADD.Enabled = True

                val = fol.SelectedPath

                ' A drive root such as "C:\" is stored as "C:", and BTN_ADD_Click adds the
                ' backslash back when it builds the path.
                If val.Length = 3 Then
                    val = val.Substring(0, 2)
                End If

                TX_SORGENTE.Text = val
                LB_SIZE.Text = "Dimensione Backup :" & info.total_size
            Else
                LB_SIZE.Text = ""
                TX_SORGENTE.Text = ""
            End If

        Catch ex As Exception
        End Try


    End Sub
    Private Sub BTN_DESTINAZIONE_Click(sender As Object, e As EventArgs) Handles BTN_DESTINAZIONE.Click

        Try
            If Me.FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
                Dim val As String = FolderBrowserDialog1.SelectedPath
                ' Trims a drive root the same way as the source path, and the task builder
                ' restores it the same way.
                If val.Length = 3 Then
                    val = val.Substring(0, 2)
                End If
                TX_DESTINAZIONE.Text = val
            Else

                TX_DESTINAZIONE.Text = ""
            End If
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Looks only at radio buttons directly inside Panel1 and returns the text of the first checked
    ''' one, so the captions double as the schedule type value.
    ''' </summary>
    Public Function get_type() As String

        Try
            For Each ctl In Me.SplitContainer1.Panel1.Controls.OfType(Of RadioButton)()
                Try
                    If ctl.Checked Then
                        Return ctl.Text
                    End If
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try
        Return "Seleziona una scelta"

    End Function

    ''' <summary>
    ''' Gives the week of the month from the day number, e.g. day 15 gives (14 \ 7) + 1 = 3; days 1
    ''' to 31 always land in 1 to 5, so the fallback of 1 applies only on an exception.
    ''' </summary>
    Public Function WeekNumber(ByVal TargetDate As Date) As Short
        Try
            Dim value As Short = ((TargetDate.Day - 1) \ 7) + 1
            If value <= 5 Then
                Return value
            Else
                Return 1
            End If
        Catch ex As Exception
            Return 1
        End Try
    End Function


    ''' <summary>
    ''' Maps a 1-based list position to a single-bit value, doubling from 2 for positions 1 to 6;
    ''' position 7 and any out-of-range input give 1.
    ''' </summary>
    Public Function to_DayOfTheWeek(ByVal day As Integer) As Integer

        Select Case day
            Case 1
                Return 2
            Case 2
                Return 4
            Case 3
                Return 8
            Case 4
                Return 16
            Case 5
                Return 32
            Case 6
                Return 64
            Case 7
                Return 1
            Case Else
                Return 1

        End Select

    End Function
    ''' <summary>
    ''' Returns the bit for a 1-based position, e.g. to_day(4, 12) = 8; a position past the end of
    ''' the generated list is returned unchanged.
    ''' </summary>
    Public Function to_day(ByVal day As Integer, ByVal l As Integer) As Integer


        Dim lista As List(Of Integer) = genera(l)
        If day - 1 < lista.Count Then
            Return lista(day - 1)
        End If
        Return (day)

    End Function

    ''' <summary>
    ''' Builds the powers of two 1, 2, 4, … with limite entries, e.g. limite 12 ends at 2048; a
    ''' limite below 2 still returns the two seed values.
    ''' </summary>
    Public Function genera(ByVal limite As Integer) As List(Of Integer)

        Dim lista As New List(Of Integer)
        lista.Add(1)
        lista.Add(2)
        Try
            For i = 2 To limite - 1
                Dim val = lista(i - 1) + lista(i - 1)
                lista.Add(val)
            Next
        Catch ex As Exception

        End Try


        Return lista

    End Function
    ''' <summary>
    ''' Shared by all four schedule radio buttons; only the newly checked one acts, filling the area
    ''' with the weekly panel, the monthly panel or the empty panel, chosen by its caption.
    ''' </summary>
    Private Sub RB_CheckedChanged(sender As Object, e As EventArgs) Handles RB_MENSILE.CheckedChanged, RB_WEEK.CheckedChanged, RB_DAY.CheckedChanged, RB_UNICO.CheckedChanged
        Try
            Dim c As RadioButton = DirectCast(sender, RadioButton)
            If c.Checked Then
                Select Case c.Text.ToLower
                    Case "settimanale"
                        Me.P_SETTIMANALE.Dock = DockStyle.Fill
                        Me.P_SETTIMANALE.Visible = True
                        Me.P_vuoto.Visible = False
                        Me.P_MENSILE.Visible = False

                    Case "mensile"
                        Me.P_MENSILE.Dock = DockStyle.Fill
                        Me.P_MENSILE.Visible = True
                        Me.P_SETTIMANALE.Visible = False
                        Me.P_vuoto.Visible = False
                    Case Else
                        Me.P_vuoto.Dock = DockStyle.Fill
                        Me.P_vuoto.Visible = True
                        Me.P_SETTIMANALE.Visible = False
                        Me.P_MENSILE.Visible = False

                End Select

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Makes each list behave as single choice: checking an item unchecks all others, and those
    ''' unchecks raise this event with Unchecked, so nothing repeats.
    ''' </summary>
    Private Sub CL_SETTIMANALE_ItemCheck(sender As Object, e As System.Windows.Forms.ItemCheckEventArgs) Handles CL_SETTIMANALE.ItemCheck, CL_MESE.ItemCheck
        Try
            Dim c As CheckedListBox = DirectCast(sender, CheckedListBox)
            If e.NewValue = CheckState.Checked Then
                For i = 0 To c.Items.Count - 1
                    If e.Index <> i Then
                        c.SetItemChecked(i, False)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and replaces info as a whole, so the UI thread reads it only after
    ''' IsBusy goes false.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            Dim val As String = e.Argument
            info = New Info_backup(val)

        Catch ex As Exception
            info = New Info_backup

        End Try

    End Sub

    ''' <summary>
    ''' The default option locks the task name to "EASYBACKUP"; clearing it empties the name for
    ''' manual entry.
    ''' </summary>
    Private Sub CH_DEFAULT_CheckedChanged(sender As Object, e As EventArgs) Handles CH_DEFAULT.CheckedChanged
        Try
            If CH_DEFAULT.Checked Then
                TX_BACKUP.Text = "EASYBACKUP"
                TX_BACKUP.Enabled = False
            Else
                TX_BACKUP.Text = ""
                TX_BACKUP.Enabled = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The notebook source needs no folder or size scan, so Add is enabled at once. Unchecking it
    ''' disables Add again until a source folder is picked and scanned.
    ''' </summary>
    Private Sub CH_QUADERNO_CheckedChanged(sender As Object, e As EventArgs) Handles CH_QUADERNO.CheckedChanged
        Try
            If CH_QUADERNO.Checked Then


                Me.BTN_SORGENTE.Enabled = False

                Me.BTN_ADD.Enabled = True
            Else
                Me.BTN_SORGENTE.Enabled = True
                Me.BTN_ADD.Enabled = False
            End If
            TX_SORGENTE.Text = ""

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only a custom destination path uses the browse button; leaving that choice clears the path
    ''' so no stale folder is saved.
    ''' </summary>
    Private Sub RB_PERCORSO_CheckedChanged(sender As Object, e As EventArgs) Handles RB_PERCORSO.CheckedChanged
        If RB_PERCORSO.Checked Then
            Me.BTN_DESTINAZIONE.Enabled = True
        Else
            Me.BTN_DESTINAZIONE.Enabled = False
            Me.TX_DESTINAZIONE.Text = ""
        End If
    End Sub

End Class
