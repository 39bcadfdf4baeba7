''' <summary>
''' The card-record report: the rows frmCardRecord's query returned, shown in frmPrintPreview.
''' </summary>
Public Class CRCardRecord
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument
End Class
