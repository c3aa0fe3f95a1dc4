' Stand-in for the fax service control (FAXCONTROLLib): answers whether the fax service is installed (it is once InstallFaxService has run in this process); installs nothing.

Namespace FAXCONTROLLib

    Public Class FaxControlClass
        Private Shared installed As Boolean

        Public Function IsFaxServiceInstalled() As Boolean
            Return installed
        End Function

        Public Sub InstallFaxService()
            installed = True
        End Sub
    End Class

End Namespace
