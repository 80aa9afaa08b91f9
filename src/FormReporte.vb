''' <summary>
''' Report viewer: callers set CrystalReportViewer1.ReportSource to a report and show the form.
''' </summary>
Public Class FormReporte
End Class
