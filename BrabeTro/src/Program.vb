''' <summary>
''' Avvio: la finestra delle informazioni, poi la registrazione come finestra principale.
''' </summary>
Module Program
    Sub Main()
        Application.EnableVisualStyles()
        Dim inf As New frmInf
        inf.ShowDialog()
        Application.Run(New frmReg)
    End Sub
End Module
