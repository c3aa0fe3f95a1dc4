' Drives a Crystal Reports viewer through a custom toolbar instead of the built-in one. On load,
' the stock toolbar is hidden and renvenixTlb is given its icons. Each button click is routed by
' its image key to page navigation, closing, printing, export or zoom. Moving to another report is
' not done here: the Rep-Pre, Rep-Suc and Info buttons, and the Left and Right arrow keys, raise
' events for the hosting code to handle. Zoom steps keep their current level in zSlv.
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine

Namespace BrasaRel
Public Class RENVENIXCrVie

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Controllo ReportViewer"
#Region "Dichiarazione Eventi"
    Public Event renvenixTlb_keyRepPre_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event renvenixTlb_keyRepSuc_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event renvenixTlb_keyInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region
    ''' <summary>
    ''' Current zoom percentage. It is reset to 100 on load and changed only in steps of 25, so it
    ''' stays between 25 and 400.
    ''' </summary>
    Private zSlv As Integer
    Private Sub RENVENIXCrVie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        zSlv = 100
        ' Hiding the stock toolbar leaves renvenixTlb as the only set of controls.
        DisplayToolbar = False
        Application.DoEvents()
        renvenixTlb.ImageList = RenvenixIl
        renvenixTlb.SendToBack()
    End Sub
    Private Sub renvenixTlb_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles renvenixTlb.ButtonClick
        'Prima Pagina
        Dim myReport As CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' Matched on ImageKey, so each case string must equal a button's ImageKey and a key in
        ' RenvenixIl; renaming an icon key silently disables its button.
        Select Case e.Button.ImageKey
            Case "Prima.ico"
                ' Every viewer action checks that ReportSource is set, so a click before any
                ' report is loaded does nothing.
                If IsNothing(ReportSource) = False Then
                    ShowFirstPage()
                End If
            Case "Prec.ico"
                If IsNothing(ReportSource) = False Then
                    ShowPreviousPage()
                    ActiveViewIndex = 2
                End If
            Case "Succ.ico"
                If IsNothing(ReportSource) = False Then
                    ShowNextPage()
                End If
            Case "Ultima.ico"
                If IsNothing(ReportSource) = False Then
                    ShowLastPage()
                End If
            Case "Chiudi.ico"
                If IsNothing(ReportSource) = False Then
                    myReport = ReportSource
                    CloseView(Nothing)
                End If
            Case "Stampa.ico"
                If IsNothing(ReportSource) = False Then
                    ' The dialog opens with pages 1 to the report's last page, which FormatEngine
                    ' supplies. The copies, collation and page range the user picks are passed to
                    ' PrintToPrinter. If the dialog is cancelled, nothing is printed.
                    Dim zReport As New PrintDialog
                    zReport.PrinterSettings = New System.Drawing.Printing.PrinterSettings
                    myReport = ReportSource
                    With zReport
                        .AllowSelection = True
                        .AllowSomePages = True

                        .AllowPrintToFile = True
                        .PrinterSettings.ToPage = myReport.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext)
                        .PrinterSettings.FromPage = 1
                        .PrinterSettings.PrintRange = Printing.PrintRange.AllPages
                    End With
                    If zReport.ShowDialog = DialogResult.OK Then
                        myReport.PrintOptions.PrinterName = zReport.PrinterSettings.PrinterName
                        myReport.PrintToPrinter(zReport.PrinterSettings.Copies, zReport.PrinterSettings.Collate, zReport.PrinterSettings.FromPage, zReport.PrinterSettings.ToPage)
                    End If
                End If
            Case "Esporta.ico"
                If IsNothing(ReportSource) = False Then
                    ExportReport()
                End If
            Case "-.ico"
                If IsNothing(ReportSource) = False Then
                    ' Starting from 100, three clicks give 75, 50 and 25. Further clicks are
                    ' ignored because 25 is not greater than 25.
                    If zSlv > 25 Then
                        zSlv = zSlv - 25
                        Zoom(zSlv)
                    End If
                End If
            Case "+.ico"
                If IsNothing(ReportSource) = False Then
                    ' From 375, one click gives 400. Any click after that is ignored.
                    If zSlv < 400 Then
                        zSlv = zSlv + 25
                        Zoom(zSlv)
                    End If
                End If
            ' These three cases raise events without checking ReportSource, so the host receives
            ' them even when no report is shown.
            Case "Rep-Pre.ico"
                RaiseEvent renvenixTlb_keyRepPre_Click(sender, e)
            Case "Rep-Suc.ico"
                RaiseEvent renvenixTlb_keyRepSuc_Click(sender, e)
            Case "Info.ico"
                RaiseEvent renvenixTlb_keyInfo_Click(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Reads the live key state with GetAsyncKeyState, where a negative value means the key is
    ''' down, instead of reading keyData. The events are raised with Nothing as sender and
    ''' arguments, so handlers must not use e. Base processing still runs afterwards, so the viewer
    ''' receives the keys too.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If GetAsyncKeyState(Keys.Left) < 0 Then
            RaiseEvent renvenixTlb_keyRepPre_Click(Nothing, Nothing)
        End If
        If GetAsyncKeyState(Keys.Right) < 0 Then
            RaiseEvent renvenixTlb_keyRepSuc_Click(Nothing, Nothing)
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
#End Region
End Class
End Namespace
