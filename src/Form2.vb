' Lets the user pick a drive, a BONIFICA option, a partition type and a certificate flag, then
' stores them in public fields and closes the form, with AZIONE recording which button was used.
' The caller reads those fields after the form closes. Some actions finish inside the form and do
' not close it: formatting a drive, and importing, exporting or creating the key file at
' EasybackupDll.PATH_KEY_P. Load creates ENCRYPT and opens the tab named by the tab field. The
' drive lists are rebuilt when the form is shown and again on every tab change.
Imports System.IO


Public Class Form2
    ''' <summary>
    ''' The caller sets this to a tab page's text before showing the form. If no page matches, the
    ''' default tab stays selected.
    ''' </summary>
    Public tab As String = ""
    ''' <summary>
    ''' Created in Load, and used by every handler that reads Impostazioni or ErroreDLL.
    ''' </summary>
    Dim ENCRYPT As EasybackupDll
    ''' <summary>
    ''' Stays "" unless a button sets it. "cripta", "smonta" and "monta" also close the form;
    ''' "importa" is set without closing it.
    ''' </summary>
    Public AZIONE As String = ""
    Public UNITA As String = ""
    Public BONIFICA As String = ""
    Public TIPO As String = ""
    ''' <summary>
    ''' Starts as True, and is forced back to True whenever RB_LAVORO is not checked.
    ''' </summary>
    Public CERTIFICATO As Boolean = True

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ENCRYPT = New EasybackupDll()
            Dim T As TabPage
            For Each T In TabControl1.TabPages
                Try
                    ' Case tab compares each page's text with the tab field, and the first
                    ' matching page is selected.
                    Select Case T.Text
                        Case tab
                            TabControl1.SelectedTab = T
                            Exit For
                    End Select

                Catch ex As Exception
                    TX_ERRORE.Text = ex.Message
                End Try
            Next
        Catch ex As Exception

            TX_ERRORE.Text = ex.Message
        End Try


    End Sub

    ''' <summary>
    ''' Because this also handles Shown, the lists are filled when the form first appears, after
    ''' Load has created ENCRYPT.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged, MyBase.Shown
        Try

            Dim DT0 As DataTable = DataSet1.Tables(0)
            Dim DT1 As DataTable = DataSet2.Tables(0)

            ' Both tables are cleared before refilling, so repeated tab changes do not duplicate
            ' rows.
            DT0.Rows.Clear()
            DT1.Rows.Clear()
            For Each FD In My.Computer.FileSystem.Drives
                Try
                    Select Case FD.DriveType
                        ' This empty case leaves CD-ROM drives out of both tables.
                        Case IO.DriveType.CDRom

                        Case Else
                            ' Takes the first character of a drive name, so "D:\" gives "D", which
                            ' is the value passed to Info and stored as the first column.
                            Dim s As String = FD.Name.Substring(0, 1)
                            Dim INFO_UNITA As info = EasybackupDll.Info(s, ENCRYPT.Impostazioni.ADMIN_USER, ENCRYPT.Impostazioni.ADMIN_PASSWORD, ENCRYPT.Impostazioni.DOMINIO)
                            ' Drives that Info reports as system drives are left out of both
                            ' tables.
                            If INFO_UNITA.system Then Continue For
                            ' When Status is true, both tables get the name plus the volume label,
                            ' such as "D:\ DATI". Otherwise DT1 gets only "D:\".
                            If INFO_UNITA.Status Then
                                DT0.Rows.Add(s, FD.Name + " " + FD.VolumeLabel)
                                DT1.Rows.Add(s, FD.Name + " " + FD.VolumeLabel)
                            Else
                                ' This add has its own Try, so a failure here still lets the DT1
                                ' row be added. The outer empty Catch skips only the drive that
                                ' failed.
                                Try
                                    DT0.Rows.Add(s, FD.Name + " " + FD.VolumeLabel)
                                Catch ex As Exception

                                End Try
                                DT1.Rows.Add(s, FD.Name)
                            End If
                    End Select
                Catch ex As Exception

                End Try

            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub BTN_AVVIA_Click(sender As Object, e As EventArgs) Handles BTN_AVVIA.Click
        Try

            TX_ERRORE.Text = ""
            UNITA = CB_UNITA.SelectedValue
            ' A missing selection fails this test too, because in VB a Nothing string compares
            ' equal to "".
            If UNITA = "" Then
                MsgBox("Seleziona un unità", MsgBoxStyle.Critical)
                TX_ERRORE.Text = "Nessuna Unita selezionata"
                Exit Sub
            End If

            ' Keeps only the drive letter.
            UNITA = UNITA.Substring(0, 1)
            ' Lower-cased combo text, e.g. "Completa" becomes "completa". The combo accepts typed
            ' text, so any value can reach BONIFICA.
            BONIFICA = CB_BONIFICA.Text.ToLower
            ' Each radio button maps to one TIPO letter. If none is checked, the handler returns
            ' with AZIONE unchanged, so the caller sees no action.
            If RB_LAVORO.Checked Then
                TIPO = "L"

            ElseIf RB_CONFIGURAZIONE.Checked Then
                TIPO = "C"
            ElseIf RB_PORTABLE.Checked Then
                TIPO = "P"
            Else
                MsgBox("Seleziona il tipo di partizione", MsgBoxStyle.Critical)
                TX_ERRORE.Text = "Nessuna tipo selezionato"
                Exit Sub
            End If

            CERTIFICATO = CB_CERTIFICATO.Checked

            ' Set only after every check passes. Closing the form hands UNITA, BONIFICA, TIPO and
            ' CERTIFICATO to the caller.
            AZIONE = "cripta"
            Me.Close()

        Catch ex As Exception
            TX_ERRORE.Text = ex.Message
        End Try
    End Sub

    Private Sub BTN_FORMATTA_Click(sender As Object, e As EventArgs) Handles BTN_FORMATTA.Click
        Try
            TX_ERRORE.Text = ""
            ' Formatting runs here in the form instead of going through AZIONE, and the form stays
            ' open.
            Dim Lettera As String = CB_UNITA2.SelectedValue
            If Lettera <> "" Then
                Lettera = Lettera.Substring(0, 1)
                TX_ERRORE.Text = "...Attendere..."
                If ENCRYPT.Formatta_unita(Lettera) Then
                    TX_ERRORE.Text = "Unita formattata con successo !"
                Else
                    ' A False result shows the message that ENCRYPT left in ErroreDLL.
                    TX_ERRORE.Text = "Errore : " + ENCRYPT.ErroreDLL
                End If
            Else
                TX_ERRORE.Text = "Seleziona un unità"
            End If
        Catch ex As Exception
            TX_ERRORE.Text = ex.Message
        End Try
    End Sub

    Private Sub BTN_IMPORTA_Click(sender As Object, e As EventArgs) Handles BTN_IMPORTA.Click
        Try
            ' Set before the dialog opens, so it stays "importa" even when the user cancels or
            ' declines to overwrite.
            AZIONE = "importa"
            TX_ERRORE.Text = ""
            If Me.OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim SelectedFile As String = OpenFileDialog1.FileName
                ' Asks for confirmation only when a key file already exists.
                If System.IO.File.Exists(EasybackupDll.PATH_KEY_P) Then
                    If MsgBox("Esiste gia una chiave , vuoi sovrasciverla ? ", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                End If
                If SelectedFile <> "" Then
                    ' The True argument overwrites any existing key file.
                    My.Computer.FileSystem.CopyFile(SelectedFile, EasybackupDll.PATH_KEY_P, True)
                    TX_ERRORE.Text = "Chiave Importata correttamente"
                Else
                    TX_ERRORE.Text = "Seleziona un percorso "
                End If

            End If

        Catch ex As Exception
            TX_ERRORE.Text = ex.Message
        End Try
    End Sub

    Private Sub BTN_ESPORTA_Click(sender As Object, e As EventArgs) Handles BTN_ESPORTA.Click
        Try
            TX_ERRORE.Text = ""

            If Me.SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim SelectedFile As String = SaveFileDialog1.FileName
                If SelectedFile <> "" Then
                    If System.IO.File.Exists(EasybackupDll.PATH_KEY_P) Then
                        ' Removes an extension only when the last dot comes after the last
                        ' backslash. "C:\v1.0\chiave.txt" becomes "C:\v1.0\chiave.key", while
                        ' "C:\v1.0\chiave" keeps its whole name and becomes "C:\v1.0\chiave.key".
                        If SelectedFile.LastIndexOf(".") > SelectedFile.LastIndexOf("\") Then
                            SelectedFile = SelectedFile.Substring(0, SelectedFile.LastIndexOf("."))
                        End If
                        My.Computer.FileSystem.CopyFile(EasybackupDll.PATH_KEY_P, SelectedFile + ".key", True)
                        TX_ERRORE.Text = "Chiave Esportata correttamente"
                    Else
                        TX_ERRORE.Text = "Chiave inesistente"
                    End If

                Else
                    TX_ERRORE.Text = "Seleziona un percorso"
                End If
            End If
        Catch ex As Exception
            TX_ERRORE.Text = ex.Message
        End Try
    End Sub

    Private Sub BTN_NUOVO_Click(sender As Object, e As EventArgs) Handles BTN_NUOVO.Click
        Try
            If MsgBox("Sei Sicuro?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                ' Nuova_Key_P is a shared method called with the administrator credentials and
                ' domain from ENCRYPT.Impostazioni. It returns True on success.
                If EasybackupDll.Nuova_Key_P(ENCRYPT.Impostazioni.ADMIN_USER, ENCRYPT.Impostazioni.ADMIN_PASSWORD, ENCRYPT.Impostazioni.DOMINIO) Then
                    TX_ERRORE.Text = "Chiave creata con successo!"
                Else
                    TX_ERRORE.Text = ENCRYPT.ErroreDLL
                End If
            End If

        Catch ex As Exception
            TX_ERRORE.Text = ex.Message
        End Try
    End Sub

    Private Sub BTN_UNMOUNT_Click(sender As Object, e As EventArgs) Handles BTN_UNMOUNT.Click
        Try
            TX_ERRORE.Text = ""
            ' Closes without checking any selection; the caller acts on AZIONE alone.
            AZIONE = "smonta"
            Me.Close()



        Catch ex As Exception
            TX_ERRORE.Text = ex.Message
        End Try
    End Sub

    Private Sub BTN_MOUNT_Click(sender As Object, e As EventArgs) Handles BTN_MOUNT.Click
        Try
            TX_ERRORE.Text = ""
            ' Like unmount, this closes with no drive check.
            AZIONE = "monta"
            Me.Close()

        Catch ex As Exception
            TX_ERRORE.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all three radio buttons. Only RB_LAVORO lets the user clear the
    ''' certificate box.
    ''' </summary>
    Private Sub RB_CheckedChanged(sender As Object, e As EventArgs) Handles RB_LAVORO.CheckedChanged, RB_CONFIGURAZIONE.CheckedChanged, RB_PORTABLE.CheckedChanged
        Try
            If RB_LAVORO.Checked Then
                CB_CERTIFICATO.Enabled = True
            Else
                CB_CERTIFICATO.Checked = True
                CB_CERTIFICATO.Enabled = False
            End If
        Catch ex As Exception
            TX_ERRORE.Text = ex.Message
        End Try
    End Sub
End Class
