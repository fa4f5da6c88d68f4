Imports System.IO

''' <summary>
''' Il programma che un backup schedulato esegue: scrive la sua riga di comando come nuovo file
''' nella cartella TASK accanto a sé, dove EasyBackup la prende e avvia il backup.
''' </summary>
Module easytask
    Sub Main()
        Dim cartella As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TASK")
        Directory.CreateDirectory(cartella)
        File.WriteAllText(Path.Combine(cartella, Now.ToString("yyyyMMddHHmmssfff") & ".tas"), Command())
    End Sub
End Module
