''' <summary>
''' Shows a report (frmCardRecord.cmdPrint sets CrystalReportViewer1.ReportSource).
''' </summary>
Public Class frmPrintPreview
End Class
