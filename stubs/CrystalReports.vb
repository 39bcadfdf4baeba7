' Stand-in for Crystal Reports (a report renderer that cannot be had here): ReportDocument keeps
' the data given with SetDataSource, and CrystalReportViewer shows that data in a grid when its
' ReportSource is set.
Imports System.Windows.Forms

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class ReportDocument
        Private _data As Object

        Public Sub SetDataSource(ByVal dataSet As Object)
            _data = dataSet
        End Sub

        Public ReadOnly Property DataSource() As Object
            Get
                Return _data
            End Get
        End Property
    End Class
End Namespace

Namespace CrystalDecisions.Windows.Forms
    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly _grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
        Private _source As Object

        Public Sub New()
            Controls.Add(_grid)
        End Sub

        Public Property ReportSource() As Object
            Get
                Return _source
            End Get
            Set(ByVal value As Object)
                _source = value
                Dim data As Object = CType(value, CrystalDecisions.CrystalReports.Engine.ReportDocument).DataSource
                Dim ds As DataSet = TryCast(data, DataSet)
                If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then data = ds.Tables(0)
                _grid.DataSource = data
            End Set
        End Property
    End Class
End Namespace
