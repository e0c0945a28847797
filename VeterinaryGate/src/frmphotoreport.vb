''' <summary>
''' Window for the reports that carry a logo or photo. The caller builds the report, hands it to
''' CrystalReportViewer1.ReportSource, sets the caption and Gs_SelectionFormula, then calls Show.
''' </summary>
Public Class frmphotoreport

    ''' <summary>
    ''' Some callers set Gs_SelectionFormula after the report source, so it is applied here.
    ''' </summary>
    Private Sub frmphotoreport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CrystalReportViewer1.SelectionFormula = Gs_SelectionFormula
    End Sub
End Class
