' Lets the user open a source or destination file with its associated program and check whether
' the two files have identical contents, showing the result in a message box titled with labTit's
' text. Both preview buttons share one handler, which picks the path from the button that raised
' the event.
Namespace RENVENIXDialog
Public Class frmGstFil

    Private Sub frmGstFil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Anteprima apre il file con il programma associato al suo tipo.
    ''' </summary>
    Private Sub keyAnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyAntSor.Click, keyAntDes.Click
        ' Any sender other than keyAntSor, meaning keyAntDes, selects the destination path.
        Dim file As String = If(sender Is keyAntSor, tbFilSor.Text, tbFilDes.Text)
        Try
            Process.Start(file)
        Catch ex As Exception
            Dim MsgBox As New Dialog
            MsgBox.RENVENIXMsgBox(ex.Message & vbCr & file, , Dialog.StyPul.Msg_Critical, , labTit.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Confronta il contenuto dei due file byte per byte.
    ''' </summary>
    Private Sub keyCfr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyCfr.Click
        Dim MsgBox As New Dialog
        ' Each file is read fully into memory, and SequenceEqual returns false as soon as the
        ' lengths or any byte differ.
        If IO.File.ReadAllBytes(tbFilSor.Text).SequenceEqual(IO.File.ReadAllBytes(tbFilDes.Text)) Then
            MsgBox.RENVENIXMsgBox("Il contenuto dei due file è uguale.", , Dialog.StyPul.Msg_Information, , labTit.Text)
        Else
            MsgBox.RENVENIXMsgBox("Il contenuto dei due file è diverso.", , Dialog.StyPul.Msg_Information, , labTit.Text)
        End If
    End Sub

End Class
End Namespace
