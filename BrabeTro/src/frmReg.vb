''' <summary>
''' Registration form that derives an activation code from the machine's MAC address and computer
''' name with Key_MakeActCod, then the expected registration key from that code with Key_MakeNumReg.
''' The user types the key into four three-character boxes that pass focus forward as each one
''' fills. On a match the key is saved and the shared SwFull flag is set. Loading the form again
''' while SwFull is True fills the boxes and locks the controls.
''' </summary>
Public Class frmReg
    ''' <summary>
    ''' Al caricaimento della form verifico se esiste già una registrazione
    ''' </summary>
    Private Sub frmReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Drops the link area made at design time and adds one that spans the whole label text,
        ' with the purchase address as its LinkData, which LinkLabel1_LinkClicked later opens.
        lnkAcq.Links.Remove(lnkAcq.Links.Item(0))
        lnkAcq.Links.Add(0, lnkAcq.Text.Length, "http://www.test1.vendor.example")
        If SwFull = True Then
            Dim codAtt As String = Key_MakeActCod(LeggiMacAdress, My.Computer.Name)
            labkeyreg.Text = codAtt
            Dim keyDemo As String = Key_MakeNumReg(codAtt, "987654321")
            ' The key is split into four three-character pieces. For example, a 12-character key
            ' "ABCDEFGHIJKL" gives "ABC", "DEF", "GHI" and "JKL".
            tbNumReg1.Text = Mid(keyDemo, 1, 3)
            tbNumReg2.Text = Mid(keyDemo, 4, 3)
            tbNumReg3.Text = Mid(keyDemo, 7, 3)
            tbNumReg4.Text = Mid(keyDemo, 10, 3)
            btnReg.Enabled = False
            pbPrdRegV.Visible = True
            keyVisCod.Enabled = False
        End If
    End Sub
    Private Sub btnReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReg.Click
        Dim codAtt As String = Key_MakeActCod(LeggiMacAdress, My.Computer.Name)
        Dim keyDemo As String = Key_MakeNumReg(codAtt, "987654321")
        ' The four boxes are joined in order and compared as one string, so a wrongly split key
        ' still matches if the joined text is equal.
        If tbNumReg1.Text & tbNumReg2.Text & tbNumReg3.Text & tbNumReg4.Text = keyDemo Then
            SalvaKeyRegistrazione(keyDemo)
            ' Setting SwFull here means the next frmReg_Load shows the form already registered.
            SwFull = True
            Dim dlgMsg As New RENVENIX.RENVENIXDialog.Dialog
            dlgMsg.RENVENIXMsgBox("Registration complete." & Chr(13) & Chr(13) & _
                           "Thanks for your choice.", False, _
                           RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_OnlyOk, True, "BrabeTro 2008", My.Resources.ConfigureIP, False, Nothing)
            btnReg.Enabled = False
            pbPrdRegV.Visible = True
        Else
            Dim dlgMsg As New RENVENIX.RENVENIXDialog.Dialog
            dlgMsg.RENVENIXMsgBox("Wrong key.", False, _
                           RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_OnlyOk, True, "Attention!", My.Resources.ConfigureIP, False, Nothing)
        End If
    End Sub
    Private Sub tbNumReg1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNumReg1.TextChanged
        ' Only an exact length of 3 moves focus, so typing past three characters in a box does not
        ' move on.
        If tbNumReg1.TextLength = 3 Then
            tbNumReg2.Focus()
        End If
    End Sub
    Private Sub tbNumReg2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNumReg2.TextChanged
        If tbNumReg2.TextLength = 3 Then
            tbNumReg3.Focus()
        End If
    End Sub
    Private Sub tbNumReg3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNumReg3.TextChanged
        If tbNumReg3.TextLength = 3 Then
            tbNumReg4.Focus()
        End If
    End Sub
    Private Sub tbNumReg4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNumReg4.TextChanged
        If tbNumReg4.TextLength = 3 Then
            btnReg.Focus()
        End If
    End Sub

    Private Sub keyVisCod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyVisCod.Click
        ' The button is disabled after the first click, so the code is shown only once per form.
        keyVisCod.Enabled = False
        Dim codAtt As String = Key_MakeActCod(LeggiMacAdress, My.Computer.Name)
        labkeyreg.Text = codAtt
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAcq.LinkClicked

        'Call the Process.Start method to open the default browser    
        'with a URL:

        Dim ProcessStartInfo As New System.Diagnostics.ProcessStartInfo(e.Link.LinkData.ToString)
        ' Opens the link's LinkData with the shell, so the default browser handles the address.
        System.Diagnostics.Process.Start(ProcessStartInfo)

    End Sub


End Class
