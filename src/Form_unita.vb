''' <summary>
''' Shows a warning about a changed drive letter, built from public fields the caller must set
''' before the form loads. On load, the fields are turned into the text of LB_INFO. The button opens
''' the Windows Disk Management console so the user can check the drives.
''' </summary>
Public Class form_unita

    ''' <summary>
    ''' Only "L", "C" and "R" map to a drive kind; any other code leaves that part of the message
    ''' blank.
    ''' </summary>
    Public tipo As String = ""
    Public unita_easybackup As String = ""
    Public unita_quaderno As String = ""
    Public messaggio As String = ""

    Private Sub form_unita_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim tipo_disco As String = ""
            ' An empty previous drive is shown as "NON IMPOSTATA", so that slot in the message is
            ' never blank.
            If unita_quaderno = "" Then
                unita_quaderno = "NON IMPOSTATA"
            End If
            Select Case tipo
                Case "L" : tipo_disco = "backup consultabile"
                Case "C" : tipo_disco = "configurazione"
                Case "R" : tipo_disco = "removibile"
            End Select
            ' A non-empty messaggio replaces the built text entirely; otherwise tipo "R", old
            ' "E:", new "F:" gives "Unità di removibile cambiata da E: a F:".
            If messaggio = "" Then
                Dim lb_stringa As String = "Attenzione! Unità di {0} cambiata da {1} a {2} , quaderno elettronico potrebbe non funzionare correttamente"
                Dim parame(0 To 2) As String
                parame(0) = tipo_disco
                parame(1) = unita_quaderno
                parame(2) = unita_easybackup
                LB_INFO.Text = String.Format(lb_stringa, parame)
            Else
                LB_INFO.Text = messaggio
            End If

        Catch w As Exception

        End Try
    End Sub

    Private Sub BTN_DISCO_Click(sender As Object, e As EventArgs) Handles BTN_DISCO.Click
        Try


            ' Starting the .msc file relies on the shell association to open the console.
            System.Diagnostics.Process.Start("DISKMGMT.MSC")

        Catch ex As Exception

        End Try
    End Sub
End Class
