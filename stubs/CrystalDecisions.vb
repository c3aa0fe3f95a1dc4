' Stand-in for the Crystal Reports for .NET viewer and engine (CrystalDecisions.*): the viewer holds its report source, page number and zoom; the report holds its print settings and records print jobs; renders and prints nothing.

Namespace CrystalDecisions.Shared

    ''' <summary>Which pages a page request refers to; the code only creates it.</summary>
    Public Class ReportPageRequestContext
        Public Sub New()
        End Sub
    End Class

End Namespace

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class PrintOptions
        Public Property PrinterName As String = ""
    End Class

    ''' <summary>Answers page questions about its report. The host sets how many pages the report has.</summary>
    Public Class FormatEngine
        Public Property LastPageNumber As Integer = 1

        Public Function GetLastPageNumber(ByVal reqContext As CrystalDecisions.Shared.ReportPageRequestContext) As Integer
            Return LastPageNumber
        End Function
    End Class

    ''' <summary>One call of PrintToPrinter, as the report received it.</summary>
    Public Class PrintJob
        Public PrinterName As String
        Public Copies As Integer
        Public Collated As Boolean
        Public StartPage As Integer
        Public EndPage As Integer
    End Class

    Public Class ReportDocument
        Private ReadOnly fe As New FormatEngine
        Private ReadOnly po As New PrintOptions
        Private ReadOnly jobs As New List(Of PrintJob)

        Public ReadOnly Property FormatEngine As FormatEngine
            Get
                Return fe
            End Get
        End Property

        Public ReadOnly Property PrintOptions As PrintOptions
            Get
                Return po
            End Get
        End Property

        ''' <summary>The print jobs sent so far (there is no printer: they are only kept here).</summary>
        Public ReadOnly Property PrintJobs As List(Of PrintJob)
            Get
                Return jobs
            End Get
        End Property

        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim j As New PrintJob
            j.PrinterName = po.PrinterName
            j.Copies = nCopies
            j.Collated = collated
            j.StartPage = startPageN
            j.EndPage = endPageN
            jobs.Add(j)
        End Sub
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Private src As Object
        Private page As Integer = 1
        Private zoomLvl As Integer = 100

        Public Property DisplayToolbar As Boolean = True
        Public Property ActiveViewIndex As Integer

        ''' <summary>Setting a new source goes back to page 1.</summary>
        Public Property ReportSource As Object
            Get
                Return src
            End Get
            Set(ByVal value As Object)
                src = value
                page = 1
            End Set
        End Property

        ''' <summary>The page shown, counted from 1.</summary>
        Public ReadOnly Property CurrentPageNumber As Integer
            Get
                Return page
            End Get
        End Property

        ''' <summary>The zoom last asked for, in percent.</summary>
        Public ReadOnly Property ZoomLevel As Integer
            Get
                Return zoomLvl
            End Get
        End Property

        Private Function LastPage() As Integer
            Dim rd As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(src, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            If rd Is Nothing Then Return page
            Return rd.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext)
        End Function

        Public Sub ShowFirstPage()
            page = 1
        End Sub

        Public Sub ShowPreviousPage()
            If page > 1 Then page -= 1
        End Sub

        Public Sub ShowNextPage()
            If page < LastPage() Then page += 1
        End Sub

        Public Sub ShowLastPage()
            page = LastPage()
        End Sub

        Public Sub Zoom(ByVal zoomLevel As Integer)
            zoomLvl = zoomLevel
        End Sub

        ''' <summary>Closes a report view tab; the stand-in shows no views.</summary>
        Public Sub CloseView(ByVal viewName As Object)
        End Sub

        ''' <summary>Opens the export dialog of the engine; there is no engine to export with.</summary>
        Public Sub ExportReport()
        End Sub
    End Class

End Namespace
