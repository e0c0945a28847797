''' <summary>
''' Drives the report window through the program's report globals and through the appointment form's
''' graph panel, then reads the text lines the viewer was handed: the report file, then any
''' selection formula, then parameters. Each report case calls ReportState before it sets Gd_Report
''' and that report's inputs, and only then shows frmReport.
''' </summary>
Public Class ReportTests

    <Fact>
    Public Sub ReportWindowHandsTheViewerTheChosenReport()
        TestDb.Fresh()
        ' Employee comes back as the expenses report's Employee parameter, the last line expected
        ' below.
        Employee = "Admin Doctor"
        ReportState()
        Gd_Report = ReportsType.Expenses_LIST
        Gs_SelectionFormula = "{Expenses.exp_date} >= #1/1/2024#"
        Forms.frmReport.Show()
        Assert.Equal("Expenses List Report", Forms.frmReport.Text)
        Assert.Equal({"Report: crptexpenses.rpt", "Selection formula: {Expenses.exp_date} >= #1/1/2024#", "Parameter Employee = Admin Doctor"},
                     Forms.frmReport.rptViewer.ShownLines)

        ReportState()
        Gd_Report = ReportsType.PROFIT_LOSS
        ' The expected parameter lines use Convert.ToString on the same dates, so they match
        ' whatever date text the current culture produces.
        CrptDateFrom = #1/1/2024# : CrptDateTo = #12/31/2024# : CrptDoctor = "All"
        Forms.frmReport.Show()
        Assert.Equal({"Report: CRT_PROFIT_LOSS.rpt", "Parameter DateFrom = " & Convert.ToString(CrptDateFrom), "Parameter DateTo = " & Convert.ToString(CrptDateTo), "Parameter Doctor = All"},
                     Forms.frmReport.rptViewer.ShownLines)

        ' The patient file's "Insurances" graph.
        ReportState()
        ' Only the first line, the report file, is checked for this case.
        Gd_Report = ReportsType.GRPatientGroups
        Forms.frmReport.Show()
        Assert.Equal("Report: crptGRPatInsurance.rpt", Forms.frmReport.rptViewer.ShownLines(0))
        Forms.frmReport.Close()
    End Sub

    <Fact>
    Public Sub AppointmentGraphIsForOneDoctorOrForAll()
        TestDb.Fresh()
        Forms.Main.Show()
        Forms.frmApp.MdiParent = Forms.Main
        Forms.frmApp.Show()
        ' LblGraph is a label with no PerformClick, so TestDb.Click raises its Click event through
        ' OnClick.
        TestDb.Click(Forms.frmApp.LblGraph)
        Forms.frmApp.RDGPrint.Checked = True
        ' Index 1 is the doctor whose selection formula reads empId = 1 in the fresh database, as
        ' the assertion below expects.
        Forms.frmApp.cmbdoc.SelectedIndex = 1
        Forms.frmApp.btn1.PerformClick()
        Dim shown As String() = Forms.frmReport.rptViewer.ShownLines
        ' Take(2) compares only the report and formula lines; the parameters after them are
        ' checked with Contains, so their order is not fixed here.
        Assert.Equal({"Report: crptGROneDocApp.rpt", "Selection formula: {EMPLOYEES.empId} = 1"}, shown.Take(2))
        Assert.Contains("Parameter DateFrom = " & Convert.ToString(Forms.frmApp.DTFrom.Value), shown)

        ' With RDALL checked, btn2 prints the all-doctors graph, which has no selection formula to
        ' check.
        Forms.frmApp.RDALL.Checked = True
        Forms.frmApp.btn2.PerformClick()
        Assert.Equal("Report: crptGRDoctorApp.rpt", Forms.frmReport.rptViewer.ShownLines(0))
        Assert.Contains("Parameter DateTo = " & Convert.ToString(Forms.frmApp.DtTo.Value), Forms.frmReport.rptViewer.ShownLines)
        CloseMain()
    End Sub
End Class
