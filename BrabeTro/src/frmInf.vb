''' <summary>
''' Information form whose two link labels hand a web address and a mail address to the shell, which
''' opens them in the user's default programs.
''' </summary>
Public Class frmInf

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles labWeb.LinkClicked
        ' The shell opens the URL in the registered browser.
        System.Diagnostics.Process.Start("http://www.company.example")
    End Sub

    Private Sub labMail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles labMail.LinkClicked
        ' The mailto scheme opens a new message in the default mail client.
        System.Diagnostics.Process.Start("mailto:sales@company.example")
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmInf_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
