' Stand-in for the Stimulsoft Reports.Net engine, which no registry serves: the export service
' (Stimulsoft.Report.Export), the viewer settings (Stimulsoft.Report.Viewer) and the designer data
' source component (Stimulsoft.Report.Design). No PDF is made: StiReport.ExportDocument writes the
' report's data as plain text.

Namespace Stimulsoft.Report.Export

    Public MustInherit Class StiExportService
    End Class

    Public Class StiPdfExportService
        Inherits StiExportService
    End Class

End Namespace

Namespace Stimulsoft.Report.Viewer

    ''' <summary>The viewer's options, kept in StiConfig.Services; the text dump of Show lists them.</summary>
    Public Class StiViewerConfigService
        Public Property OpenEnabled As Boolean = True
        Public Property PrintEnabled As Boolean = True
        Public Property SaveEnabled As Boolean = True
        Public Property SaveDocumentFileEnabled As Boolean = True
        Public Property SendEMailDocumentFileEnabled As Boolean = True
        Public Property SendEMailEnabled As Boolean = True
    End Class

End Namespace

Namespace Stimulsoft.Report.Design

    ''' <summary>Designer component naming an object as a report data source.</summary>
    Public Class StiReportDataSource
        Public Property Name As String
        Public Property Item As Object

        Public Sub New(ByVal nome As String, ByVal item As Object)
            Me.Name = nome
            Me.Item = item
        End Sub
    End Class

End Namespace
