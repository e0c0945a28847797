' Prints the open invoice, receipt or quotation, and a filtered balance report, through Crystal
' Reports. The invoice handler rebuilds a database view for the current invoice and reads the
' configured logo path from Setup. With no logo it hands a report type to frmReport through shared
' globals. With a readable logo file it builds a report object in code, carrying the logo as a
' byte column, and shows it in frmphotoreport. The print button's caption picks the document kind,
' and a failed logo load falls back to frmReport with a selection formula; the balance handler
' only composes a formula from the search controls.
Imports System.IO

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    Private Sub cmdPrintInvo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintInvo.Click
        ' ReportState runs before any report global is set, in both handlers.
        ReportState()
        ' The drop sits in its own Try so a missing view, as on the first print, is ignored; the
        ' create below is outside any Try, so a failure there stops the handler.
        Try
            State()
            Sql = "Drop View Invoice_Britsh1"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' Every join is LEFT, so the invoice still yields rows when treatments, doctor, pet, owner
        ' or insurance are missing. The view holds one row per invoice treatment line: three lines
        ' give three rows, none gives one row with empty treatment columns. EMPLOYEES is joined
        ' twice, once for inv_doctorid and once, as EMPLOYEES_1, for inv_madeby. inv_ID is placed
        ' straight into the text, so the view covers only the invoice open now.
        Sql = "Create View Invoice_Britsh1 as SELECT Invoices.inv_id, Invoices.inv_number, Invoices.inv_date, Invoices.inv_discount, " & _
            "Invoices.inv_notes, Invoices.Inv_Inv, Invoices.Inv_Balance, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, " & _
            "PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_address1, PATIENT_DETAILS.patient_zip, " & _
            "PATIENT_DETAILS.patient_city, PATIENT_DETAILS.patient_state, PATIENT_DETAILS.Pet_Owner_SP, EMPLOYEES.emp_firstname, EMPLOYEES.emp_lastname, " & _
            "EMPLOYEES.emp_degree, Treatments.treat_name, Treatments.Charge_Id, Patient_Insurances.Ins_name, inv_treatments.inv_qty, inv_treatments.inv_price, " & _
            "DEPARTMENTS.dept_name, PATIENT_NATIONALITY.location, groubs.groub_name, Pet_Details.Pet_Name, Pet_Details.Pet_Ins_Number, Pet_Details.Pet_File, " & _
            "LabTest.LabTest, Vaccination.Vaccination_name, Products.Item_Name, EMPLOYEES_1.emp_firstname, EMPLOYEES_1.emp_lastname " & _
            "FROM ((((((((Invoices LEFT JOIN ((((inv_treatments LEFT JOIN Treatments ON inv_treatments.inv_treatid = Treatments.treatId) LEFT JOIN LabTest " & _
            "ON Treatments.Lab_Id = LabTest.Id) LEFT JOIN Vaccination ON Treatments.Vaccination_Id = Vaccination.VaccinationId) LEFT JOIN Products ON " & _
            "Treatments.Product_Id = Products.Product_Id) ON Invoices.inv_id = inv_treatments.inv_id) LEFT JOIN EMPLOYEES ON Invoices.inv_doctorid = EMPLOYEES.empId) " & _
            "LEFT JOIN DEPARTMENTS ON EMPLOYEES.emp_dept = DEPARTMENTS.deptId) LEFT JOIN Pet_Details ON Invoices.Inv_PetId = Pet_Details.Pet_ID) LEFT JOIN " & _
            "PATIENT_DETAILS ON Pet_Details.Pet_Owner_Id = PATIENT_DETAILS.patientId) LEFT JOIN Patient_Insurances ON Pet_Details.Pet_Ins_Co = Patient_Insurances.InsId) LEFT JOIN " & _
            "groubs ON Pet_Details.Pet_Provider = groubs.groub_id) LEFT JOIN PATIENT_NATIONALITY ON PATIENT_DETAILS.patient_country = PATIENT_NATIONALITY.locationId) LEFT JOIN " & _
            "EMPLOYEES AS EMPLOYEES_1 ON Invoices.inv_madeby = EMPLOYEES_1.empId " & _
            "Where Invoices.inv_id=" & inv_ID
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        ' The wait cursor set here is reset to Default at the end of the handler on every path
        ' that reaches it.
        Me.Cursor = Cursors.WaitCursor
        Gs_SelectionFormula = ""

        State()
        Sql = "select Setup.setup_logo from Setup"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dim photoo As String = ""

        ' The loop keeps the last row read, so with several Setup rows the last logo wins; with no
        ' rows photoo stays empty and the no-logo branch is taken.
        While Dr.Read
            photoo = Dr.Item(0).ToString
            ' Only this exact default relative value is made absolute against the application
            ' folder; any other stored path is opened as given, so a relative one resolves against
            ' the current working directory.
            If photoo = "Images\GaldeRix Logo small.jpg" Then
                photoo = AppDomain.CurrentDomain.BaseDirectory + "\" + photoo
            End If
        End While

        ' Both "0" and empty mean no logo; the stock report type is then used with an empty
        ' selection formula, and the invoice id reaches the report through Doctors_Ava.INV_ID_RE.
        If photoo = "0" Or photoo = "" Then
            ' All three captions set the same report type and id, so in this branch the caption
            ' does not change which report opens.
            Select Case cmdPrintInvo.Text
                Case "Print Invoice"
                    Gs_SelectionFormula = ""
                    Gd_Report = RMadule.ReportsType.INVOICE_BRITISH_logo
                    Doctors_Ava.INV_ID_RE = inv_ID
                    frmReport.Show()
                Case "Print Receipt"
                    Gs_SelectionFormula = ""
                    Gd_Report = RMadule.ReportsType.INVOICE_BRITISH_logo
                    Doctors_Ava.INV_ID_RE = inv_ID
                    frmReport.Show()
                Case "Print Qoutation"
                    Gs_SelectionFormula = ""
                    Gd_Report = RMadule.ReportsType.INVOICE_BRITISH_logo
                    Doctors_Ava.INV_ID_RE = inv_ID
                    frmReport.Show()
            End Select
        Else
            ' Any exception in this block, from a missing logo file to a missing subreport or a
            ' bad parameter, lands in the Catch below, which shows a message and opens frmReport
            ' instead.
            Try
                Dim fs As New FileStream(photoo, FileMode.Open, FileAccess.Read)
                Dim br As New BinaryReader(fs)
                ' The whole file is read in one call; CInt throws for a file longer than
                ' Integer.MaxValue bytes, which also ends in the fallback.
                Dim photo() As Byte = br.ReadBytes(CInt(fs.Length))
                Dim tb As New DataTable
                tb.TableName = "phototo"
                ' The single byte-array column "pho" in table "phototo" carries the image into the
                ' logo subreport bound below.
                tb.Columns.Add("pho", System.Type.GetType("System.Byte[]"))
                Dim drPhoto As DataRow
                drPhoto = tb.NewRow
                drPhoto.Item(0) = photo
                tb.Rows.Add(drPhoto)
                br = Nothing
                fs.Close()
                fs = Nothing
                Dim ds As New DataSet
                ds.Tables.Add(tb)
                ' The schema file is rewritten on every print; if the Database folder under the
                ' application directory does not exist this throws and the fallback report is
                ' used.
                ds.WriteXmlSchema(AppDomain.CurrentDomain.BaseDirectory + "\Database\DSphoto.xsd")
                Select Case cmdPrintInvo.Text
                    Case "Print Invoice"
                        Me.Cursor = Cursors.WaitCursor
                        Dim rp As New CRT_INVOICE_BRITISH
                        ' The logo DataSet is bound to the "crpttest.rpt" subreport only; the main
                        ' report tables get their connection from the logon info and Location set
                        ' below.
                        rp.OpenSubreport("crpttest.rpt").SetDataSource(ds)
                        Dim connectionInfo As New CrystalDecisions.Shared.ConnectionInfo
                        With connectionInfo
                            .DatabaseName = DataPath
                        End With
                        Dim tables As CrystalDecisions.CrystalReports.Engine.Tables = rp.Database.Tables
                        Dim tbL As CrystalDecisions.CrystalReports.Engine.Table
                        Dim logonInfo As New CrystalDecisions.Shared.TableLogOnInfo
                        Dim logonInfos As New CrystalDecisions.Shared.TableLogOnInfos()
                        ' Each main report table receives a logon whose DatabaseName is DataPath
                        ' before its Location is changed.
                        For Each tbL In tables
                            logonInfo = tbL.LogOnInfo
                            logonInfo.ConnectionInfo = connectionInfo
                            tbL.ApplyLogOnInfo(logonInfo)
                        Next
                        With rp
                            For Each Tab As Object In .Database.Tables
                                ' Tab is typed Object, so Location is set through late binding,
                                ' which needs Option Strict Off for this file.
                                Tab.Location = appPath
                            Next
                            ' The payment subreport is repointed separately; this Try lets the
                            ' report still print when "ctr_payment" is absent or cannot be
                            ' changed, and ncnt as an Object counter makes the loop late bound.
                            Try
                                Dim ncnt As Object
                                For ncnt = 0 To rp.OpenSubreport("ctr_payment").Database.Tables.Count - 1
                                    rp.OpenSubreport("ctr_payment").Database.Tables.Item(ncnt).Location = appPath
                                Next
                            Catch ex As Exception
                            End Try
                        End With

                        Gs_SelectionFormula = ""
                        Me.Cursor = Cursors.WaitCursor
                        ' The name must match the report's own parameter exactly, or the call
                        ' throws and the fallback runs.
                        rp.SetParameterValue("Pm-INVOICES.inv_id", inv_ID)
                        frmphotoreport.CrystalReportViewer1.ReportSource = rp
                        frmphotoreport.Text = "Invoice Report"
                        Me.Cursor = Cursors.Default
                    ' Receipts use the same report class as invoices; only the viewer title
                    ' differs.
                    Case "Print Receipt"
                        Me.Cursor = Cursors.WaitCursor
                        Dim rp As New CRT_INVOICE_BRITISH
                        rp.OpenSubreport("crpttest.rpt").SetDataSource(ds)
                        Dim connectionInfo As New CrystalDecisions.Shared.ConnectionInfo
                        With connectionInfo
                            .DatabaseName = DataPath
                        End With
                        Dim tables As CrystalDecisions.CrystalReports.Engine.Tables = rp.Database.Tables
                        Dim tbL As CrystalDecisions.CrystalReports.Engine.Table
                        Dim logonInfo As New CrystalDecisions.Shared.TableLogOnInfo
                        Dim logonInfos As New CrystalDecisions.Shared.TableLogOnInfos()
                        For Each tbL In tables
                            logonInfo = tbL.LogOnInfo
                            logonInfo.ConnectionInfo = connectionInfo
                            tbL.ApplyLogOnInfo(logonInfo)
                        Next
                        With rp
                            For Each Tab As Object In .Database.Tables
                                Tab.Location = appPath
                            Next
                            Try
                                Dim ncnt As Object
                                For ncnt = 0 To rp.OpenSubreport("ctr_payment").Database.Tables.Count - 1
                                    rp.OpenSubreport("ctr_payment").Database.Tables.Item(ncnt).Location = appPath
                                Next
                            Catch ex As Exception
                            End Try
                        End With
                        Gs_SelectionFormula = ""
                        Me.Cursor = Cursors.WaitCursor
                        rp.SetParameterValue("Pm-INVOICES.inv_id", inv_ID)
                        frmphotoreport.CrystalReportViewer1.ReportSource = rp
                        frmphotoreport.Text = "Reciept Report"
                        Me.Cursor = Cursors.Default
                    Case "Print Qoutation"
                        Me.Cursor = Cursors.WaitCursor
                        ' Quotation is the one caption that loads a different report class in this
                        ' branch.
                        Dim rp As New CRT_Qoutation_BRITISH
                        rp.OpenSubreport("crpttest.rpt").SetDataSource(ds)
                        Dim connectionInfo As New CrystalDecisions.Shared.ConnectionInfo
                        With connectionInfo
                            .DatabaseName = DataPath
                        End With
                        Dim tables As CrystalDecisions.CrystalReports.Engine.Tables = rp.Database.Tables
                        Dim tbL As CrystalDecisions.CrystalReports.Engine.Table
                        Dim logonInfo As New CrystalDecisions.Shared.TableLogOnInfo
                        Dim logonInfos As New CrystalDecisions.Shared.TableLogOnInfos()
                        For Each tbL In tables
                            logonInfo = tbL.LogOnInfo
                            logonInfo.ConnectionInfo = connectionInfo
                            tbL.ApplyLogOnInfo(logonInfo)
                        Next
                        With rp
                            For Each Tab As Object In .Database.Tables
                                Tab.Location = appPath
                            Next
                            Try
                                Dim ncnt As Object
                                For ncnt = 0 To rp.OpenSubreport("ctr_payment").Database.Tables.Count - 1
                                    rp.OpenSubreport("ctr_payment").Database.Tables.Item(ncnt).Location = appPath
                                Next
                            Catch ex As Exception
                            End Try
                        End With
                        Gs_SelectionFormula = ""
                        Me.Cursor = Cursors.WaitCursor
                        rp.SetParameterValue("Pm-INVOICES.inv_id", inv_ID)
                        frmphotoreport.CrystalReportViewer1.ReportSource = rp
                        frmphotoreport.Text = "Quatation Report"
                        Me.Cursor = Cursors.Default
                End Select
                ' Shown once after the Select, with the viewer already holding the report built
                ' for the matched caption.
                frmphotoreport.Show()

            Catch ex As Exception
                ' The message names the logo for any failure in the block above, whatever its
                ' cause.
                MsgBox("Logo not found in the path!", MsgBoxStyle.Critical, Clinic)
                Me.Cursor = Cursors.WaitCursor
                Doctors_Ava.INV_ID_RE = inv_ID
                Select Case cmdPrintInvo.Text
                    Case "Print Invoice"
                        ' Single quotes in the invoice number are doubled so they stay inside the
                        ' formula string. The inv_inv code picks the document kind: 0 for invoice,
                        ' 2 for receipt, 1 for quotation.
                        Gs_SelectionFormula = "{invoices.inv_number}='" & txtinvoice.Text.Replace("'", "''") & "'" & " and {invoices.inv_inv}=0"
                        Gd_Report = RMadule.ReportsType.INVOICE_BRITISH_logo
                        frmReport.Show()
                    Case "Print Receipt"
                        Gs_SelectionFormula = "{invoices.inv_number}='" & txtinvoice.Text.Replace("'", "''") & "'" & " and {invoices.inv_inv}=2"
                        Gd_Report = RMadule.ReportsType.INVOICE_BRITISH_logo
                        frmReport.Show()
                    Case "Print Qoutation"
                        Gs_SelectionFormula = "{invoices.inv_number}='" & txtinvoice.Text.Replace("'", "''") & "'" & " and {invoices.inv_inv}=1"
                        ' Unlike the no-logo branch, the quotation here uses its own report type.
                        Gd_Report = RMadule.ReportsType.Qoutation_BRITISH_logo
                        frmReport.Show()
                End Select
                Me.Cursor = Cursors.Default
            End Try
            Me.Cursor = Cursors.Default
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the balance report filtered by the date range and by whichever search combos hold a
    ''' choice.
    ''' </summary>
    Private Sub cmdPriBala_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPriBala.Click
        ReportState()
        Me.Cursor = Cursors.WaitCursor
        Gs_SelectionFormula = ""
        Dim SrchStr As String = ""
        ' Index 0 in each combo means no filter; a later index adds an "and" clause with the value
        ' GetItemData returns for the selection. With only a doctor chosen whose item data is 5,
        ' SrchStr becomes " and {invoices.inv_doctorid}=5".
        If cmbsepet.SelectedIndex > 0 Then SrchStr = " and {invoices.inv_patientid}=" & GetItemData(cmbsepet, -1)
        If Me.cmbSeDoctor.SelectedIndex > 0 Then SrchStr = SrchStr & " and {invoices.inv_doctorid}=" & GetItemData(cmbSeDoctor, -1)
        If Me.cmbSearTreatment.SelectedIndex > 0 Then SrchStr = SrchStr & " and {inv_treatments.inv_treatid}=" & GetItemData(cmbSearTreatment, -1)
        If Me.cmbSearInsurance.SelectedIndex > 0 Then SrchStr = SrchStr & " and {invoices.inv_insid}=" & GetItemData(cmbSearInsurance, -1)
        If Me.cmbSeMode.SelectedIndex > 0 Then SrchStr = SrchStr & " and {invoices.inv_modeid}=" & GetItemData(cmbSeMode, -1)
        If Me.cmbSeStatus.SelectedIndex > 0 Then SrchStr = SrchStr & " and {invoices.inv_status}=" & GetItemData(cmbSeStatus, -1)
        If Me.cmbSeMade.SelectedIndex > 0 Then SrchStr = SrchStr & " and {invoices.inv_madeby}=" & GetItemData(cmbSeMade, -1)
        ' While Save is disabled, the report is narrowed to the invoice number shown in
        ' txtinvoice.
        If cmdSave.Enabled = False Then
            SrchStr = SrchStr & " and {invoices.inv_number}='" & txtinvoice.Text.Replace("'", "''") & "'"
        End If
        ' The document-type filter applies only while Edit is enabled; combo indexes 0, 1 and 2
        ' map straight to inv_inv values 0, 1 and 2, and any other index adds nothing.
        If cmdEdit.Enabled = True Then
            Select Case cmbScrType.SelectedIndex
                Case 0
                    SrchStr &= " and {invoices.inv_inv}=0"
                Case 1
                    SrchStr &= " and {invoices.inv_inv}=1"
                Case 2
                    SrchStr &= " and {invoices.inv_inv}=2"
            End Select
        End If
        ' Dates go in as #...# literals in the current culture's short date format, with the time
        ' part dropped. SrchStr already starts with " and", so it follows the date clause
        ' directly: from D1 to D2 with the doctor above gives "{invoices.inv_date}>=#D1# and
        ' {invoices.inv_date}<=#D2#  and {invoices.inv_doctorid}=5".
        Gs_SelectionFormula = "{invoices.inv_date}>=#" & dtpFrom.Value.ToShortDateString & "# and {invoices.inv_date}<=#" & dtpTo.Value.ToShortDateString & "# " & SrchStr

        ' If showing the report throws, nothing is reported to the user; only the cursor is
        ' restored.
        Try
            Gd_Report = RMadule.ReportsType.PBalance
            frmReport.Show()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
        Me.Cursor = Cursors.Default
    End Sub
End Class
