' Backs the invoice form's payment history panel, the upkeep of the payment mode list, the graph
' reports and the loading of the treatment list. All methods share the form's command cmd, reader
' Dr, adapter ad, dataset ds and Sql string, so each database step closes Dr or reads it to the
' end before cmd is reused. Reports are opened by setting Gd_Report and often Gs_SelectionFormula,
' then showing frmReport or frmphotoreport. LoadTreatment builds one treatment query and runs that
' same text for CmbTreat and for the ATPrice price list.
Option Explicit On 
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Works as a toggle: if PnlPay is already showing it is hidden and nothing else runs.
    ''' Otherwise it lists payments across every invoice of the selected pet. Index 0 of cmbPatient
    ''' is the placeholder entry, so nothing happens until a real patient is picked.
    ''' </summary>
    Private Sub ShowBalance()
        Dim Item As Object
        If cmbPatient.SelectedIndex = 0 Then Exit Sub
        If PnlPay.Visible = True Then
            PnlPay.Visible = False
            Exit Sub
        End If
        ' Places the panel 28 pixels to the right of GroupBox2's top-left corner, at the same
        ' height.
        Dim P As New Point(GroupBox2.Location.X + 28, GroupBox2.Location.Y)
        PnlPay.Location = P
        PnlPay.Visible = True

        If cmbPatient.SelectedIndex = 0 Then Exit Sub
        ' Dropping the old "Paid" table means the next Fill builds a fresh table, rather than
        ' adding this patient's rows to the previous patient's rows.
        If ds.Tables.Contains("Paid") Then ds.Tables.Remove("Paid")
        State()
        Sql = "Select * from Invoices where Inv_PetId=" & GetItemData(cmbPatient, -1) & ""
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dim Vu As New ArrayList
        ' Collects the id of each invoice for this pet; the reader must be closed before cmd runs
        ' the next query.
        While Dr.Read
            Vu.Add(Dr.Item("inv_id"))
        End While
        Dr.Close()

        ' Builds the IN list with a trailing 0 so the last comma always has a value after it. For
        ' example, invoices 12 and 15 give "(12,15,0)", and a pet with no invoices gives "(0)".
        Dim v As String = "("
        For Item = 0 To Vu.Count - 1
            v = v & Vu(Item) & ","

        Next
        v = v & 0
        v = v & ")"
        If v = "()" Then v = "(0)"
        Sql = "SELECT * from inv_payments where inv_id in " & v

        If ds.Tables.Contains("Paid") Then ds.Tables.Remove("Paid")

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "Paid")
        GrdPay.DataSource = ds.Tables("Paid")
        GrdPay.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        ' The column indexes follow the column order of inv_payments. Columns 0, 1 and 6 to 9 are
        ' hidden, and format "D" shows the payment date as a long date.
        With GrdPay
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).HeaderText = "Date"
            .Columns(2).DefaultCellStyle.Format = "D"
            .Columns(3).HeaderText = "Notes"
            .Columns(4).HeaderText = "Paid"
            .Columns(5).HeaderText = "Other Paid"

            .Columns(6).Visible = False
            .Columns(7).Visible = False
            .Columns(8).Visible = False
            .Columns(9).Visible = False
        End With

        State()
        ' Reloads the invoice picker for this pet with a "-All-" first entry, then selects the
        ' current inv_ID.
        LoadCombo(Me.cmbpinvoice, "Invoices", "SELECT Invoices.inv_id AS Code, Invoices.inv_number AS Name FROM Invoices  where Inv_PetId=" & GetItemData(cmbPatient, -1) & "", "-All-", 0)
        SelectCombo(Me.cmbpinvoice, inv_ID, "")
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        PnlPay.Visible = False
    End Sub

    ''' <summary>
    ''' This handler and the next three store the field's text through upper() when focus leaves it.
    ''' </summary>
    Private Sub txtNotes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.Leave
        txtNotes.Text = upper(txtNotes.Text)
    End Sub

    Private Sub txtStatus_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        txtStatus.Text = upper(txtStatus.Text)
    End Sub

    Private Sub TxtSpeciality_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpeciality.Leave
        TxtSpeciality.Text = upper(TxtSpeciality.Text)

    End Sub

    Private Sub CmbTreat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTreat.Leave
        CmbTreat.Text = upper(CmbTreat.Text)

    End Sub

    ''' <summary>
    ''' Reads the logo path from Setup, and the last row read wins. A value of "0" or empty falls
    ''' back to Images\null.jpg under the application folder. The image bytes go into a one-row
    ''' table "phototo" with a byte-array column "pho". Its schema is written to
    ''' Database\DSphoto.xsd, and the dataset becomes the data source of the crpttest.rpt subreport.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        State()
        Sql = "select Setup.setup_logo from Setup"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dim LValue As String = ""
        While Dr.Read
            LValue = Dr.Item(0).ToString
        End While
        If LValue = "0" Or LValue = "" Then LValue = System.AppDomain.CurrentDomain.BaseDirectory & "\Images\null.jpg"
        ' read the file into a byte array

        Dim fs As New FileStream(LValue, FileMode.Open, FileAccess.Read)
        Dim br As New BinaryReader(fs)
        ' ReadBytes takes an Integer count, so fs.Length is narrowed, and that conversion throws
        ' for a file longer than Integer.MaxValue bytes.
        Dim imageData As Byte() = br.ReadBytes(fs.Length)
        Dim dt As New DataTable
        dt.TableName = "phototo"
        dt.Columns.Add("pho", System.Type.GetType("System.Byte[]"))
        Dim r As DataRow = dt.NewRow()
        r(0) = imageData
        dt.Rows.Add(r)
        br = Nothing
        fs.Close()
        fs = Nothing
        Dim ds As DataSet = New DataSet()
        ds.Tables.Add(dt)
        ds.WriteXmlSchema(System.AppDomain.CurrentDomain.BaseDirectory & "\Database\DSphoto.xsd")

        Dim Crp As New CRT_INVOICE_BRITISH

        With Crp.OpenSubreport("crpttest.rpt")
            .SetDataSource(ds)
        End With
        frmphotoreport.CrystalReportViewer1.ReportSource = Crp

        ' The selection formula is set before frmphotoreport is shown and limits the report to the
        ' invoice number in txtinvoice.
        Gs_SelectionFormula = "{invoices.inv_number}='" & txtinvoice.Text & "'"

        frmphotoreport.Show()

    End Sub

    Private Sub Label47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label47.Click
        pAdd.Visible = False
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If Trim(nCurr.Text).Equals("") Then
            Err.SetError(cmbPayMode, "Cannot leave Payment Blank !")
            Exit Sub
        End If
        Err.Clear()
        State()
        If Dr.IsClosed = False Then Dr.Close()
        Sql = "Insert into PAYMENT_MODES(mode) values(@mode)"
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@mode", Trim(nCurr.Text))
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        cmbPayMode.Items.Clear()
        LoadCombo(Me.cmbPayMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES order by mode", "-Select-", 0)
        LoadCombo(Me.cmbSeMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES order by mode", "-Select-", 0)
        nCurr.Text = ""
    End Sub

    ''' <summary>
    ''' Index 0 is the "-Select-" placeholder, so it cannot be deleted. The row is removed only
    ''' after the user confirms with OK; "Delete *" is Access/Jet SQL syntax. PicDelete_Click
    ''' repeats this same logic.
    ''' </summary>
    Private Sub cmdDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If cmbPayMode.SelectedIndex = 0 Then Exit Sub
        State()
        If Dr.IsClosed = False Then Dr.Close()
        nCurr.Text = ""
        pAdd.Visible = False
        If MsgBox("Are You Sure ! You want to delete this Payment mode", MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then
            Sql = "Delete * from PAYMENT_MODES where modeId = " & GetItemData(cmbPayMode, -1) & ""
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            cmbPayMode.Items.Clear()
            LoadCombo(Me.cmbPayMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES order by mode", "-Select-", 0)
        End If

    End Sub

    ''' <summary>
    ''' Opens the add-mode panel with an empty entry box, the same as PicAddNew_Click.
    ''' </summary>
    Private Sub lAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lAdd.LinkClicked

        nCurr.Text = ""
        pAdd.Visible = True

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Shows the invoice graph report with the go-to-page button hidden; lk2 below does the same
    ''' for the treatment graph.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Gd_Report = ReportsType.GrInvoice
        frmReport.rptViewer.ShowGotoPageButton = False
        frmReport.Show()

    End Sub

    Private Sub lk2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Gd_Report = ReportsType.GRTreatment
        frmReport.rptViewer.ShowGotoPageButton = False
        frmReport.Show()
    End Sub

    ''' <summary>
    ''' Each cmbgraph index maps to one graph view filtered by dtpFrom to dtpTo, inclusive at both
    ''' ends: 1 doctor, 2 speciality, 3 insurance, 4 payment, 6 provider. Index 5 rebuilds the
    ''' treatment view. Any other index opens nothing. The wait cursor is reset on every exit path,
    ''' including the validation exits.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprintgraph.Click

        ReportState()
        Me.Cursor = Cursors.WaitCursor


        gridView()

        ' The formula is reset first, so a treatment graph, which sets no formula, does not keep
        ' the previous run's date filter.
        Gs_SelectionFormula = ""

        If cmbgraph.SelectedIndex = 1 Then

            cmbgraphspec.Visible = False
            cmbgraphtreat.Visible = False
            Label56.Visible = False
            Label57.Visible = False

            ' Crystal date literals are wrapped in #, and the dates are formatted with the shared
            ' DateFormate pattern.
            Gs_SelectionFormula = "{Inv_Doc_Graph_View.inv_date} >= #" & Format(Me.dtpFrom.Value, DateFormate) & "# and {Inv_Doc_Graph_View.inv_date} <= #" & Format(Me.dtpTo.Value, DateFormate) & "#"

            Gd_Report = ReportsType.Inv_Doc_Graph
            frmReport.rptViewer.ShowGotoPageButton = False
            frmReport.Show()

        ElseIf cmbgraph.SelectedIndex = 2 Then

            Gs_SelectionFormula = "{Inv_spec_Graph_View.inv_date} >= #" & Format(Me.dtpFrom.Value, DateFormate) & "# and {Inv_spec_Graph_View.inv_date} <= #" & Format(Me.dtpTo.Value, DateFormate) & "#"
            Gd_Report = ReportsType.Inv_spec_Graph
            frmReport.rptViewer.ShowGotoPageButton = False
            frmReport.Show()

        ElseIf cmbgraph.SelectedIndex = 3 Then
            Gs_SelectionFormula = "{Inv_Insu_Graph_view.inv_date} >= #" & Format(Me.dtpFrom.Value, DateFormate) & "# and {Inv_Insu_Graph_view.inv_date} <= #" & Format(Me.dtpTo.Value, DateFormate) & "#"
            Gd_Report = ReportsType.Inv_Insu_Graph
            frmReport.rptViewer.ShowGotoPageButton = False
            frmReport.Show()

        ElseIf cmbgraph.SelectedIndex = 4 Then
            Gs_SelectionFormula = "{Inv_Pay_Graph_View.inv_date} >= #" & Format(Me.dtpFrom.Value, DateFormate) & "# and {Inv_Pay_Graph_View.inv_date} <= #" & Format(Me.dtpTo.Value, DateFormate) & "#"
            Gd_Report = ReportsType.Inv_pay_Graph
            frmReport.rptViewer.ShowGotoPageButton = False
            frmReport.Show()

        ElseIf cmbgraph.SelectedIndex = 6 Then
            Gs_SelectionFormula = "{Inv_Prov_Graph_view.inv_date} >= #" & Format(Me.dtpFrom.Value, DateFormate) & "# and {Inv_Prov_Graph_view.inv_date} <= #" & Format(Me.dtpTo.Value, DateFormate) & "#"
            Gd_Report = ReportsType.Inv_Prov_Graph
            frmReport.rptViewer.ShowGotoPageButton = False
            frmReport.Show()

        ElseIf cmbgraph.SelectedIndex = 5 Then
            ' The treatment graph needs both a speciality and a treatment chosen. The first
            ' missing one gets the error marker and stops the run.
            If cmbgraphspec.SelectedIndex = 0 Then
                Err.SetError(cmbgraphspec, "Please Select One")
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                Err.Clear()
            End If
            If cmbSearTreatment.SelectedIndex = 0 Then
                Err.SetError(cmbSearTreatment, "Please Select Treatement")
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                Err.Clear()
            End If

            State()
            ' The treatment graph's filters are built into the view itself, so the view is dropped
            ' and recreated on each run. The drop runs first, so inv_treat_graph_view must already
            ' exist.
            sql = "drop view inv_treat_graph_view "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            Dim Spec, Tret As Integer, DateF As String
            Spec = GetItemData(cmbgraphspec, -1)
            Tret = GetItemData(cmbSearTreatment, -1)

            ' The dates are written month-first with the invariant culture, whatever the current
            ' culture is.
            DateF = "where   DEPARTMENTS.deptId=" & GetItemData(cmbgraphspec, -1) & " and inv_treatments.inv_treatid=" & Tret & " and Cl_Inv_View.inv_date >= #" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and Cl_Inv_View.inv_date <= #" & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"

            ' Per department, treatment and invoice date, the view sums the invoice amount,
            ' patient plus insurance payments as Paid, and the balance as Unpaid. Ds joins Month()
            ' and year with a slash, so March gives "3/" followed by the year, with no leading
            ' zero.
            sql = "create view inv_treat_graph_view as SELECT Sum(Cl_Inv_View.inv_amount) AS TotalAmount,( Sum(Cl_Inv_View.SumOfinv_pay_pat)  + Sum(Cl_Inv_View.SumOfinv_pay_ins) ) AS Paid,DEPARTMENTS.deptId, DEPARTMENTS.dept_name AS Speciality,inv_treatments.inv_treatid,Cl_Inv_View.inv_date,Month(Cl_Inv_View.inv_date)& '/' & year(Cl_Inv_View.inv_date) as Ds,Sum(Cl_Inv_View.Balance) AS Unpaid FROM (((Cl_Inv_View INNER JOIN Invoices ON Cl_Inv_View.inv_id = Invoices.inv_id) INNER JOIN EMPLOYEES ON Invoices.inv_doctorid = EMPLOYEES.empId) INNER JOIN DEPARTMENTS ON EMPLOYEES.emp_dept=DEPARTMENTS.deptId)INNER JOIN inv_treatments on inv_treatments.inv_id= Invoices.inv_id " & DateF & " GROUP BY DEPARTMENTS.deptId, DEPARTMENTS.dept_name,inv_treatments.inv_treatid,Cl_Inv_View.inv_date"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            Gd_Report = ReportsType.Inv_treat_Graph
            frmReport.rptViewer.ShowGotoPageButton = False
            frmReport.Show()
            Me.Cursor = Cursors.Default
        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The speciality picker and its label are shown only for index 5, the one branch of the graph
    ''' button that checks cmbgraphspec.
    ''' </summary>
    Private Sub cmbgraph_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgraph.SelectedIndexChanged
        If cmbgraph.SelectedIndex = 5 Then
            cmbgraphspec.Visible = True
            Label56.Visible = True
        Else
            cmbgraphspec.Visible = False
            Label56.Visible = False
        End If
    End Sub

    Private Sub PicAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAddNew.Click
        nCurr.Text = ""
        pAdd.Visible = True
    End Sub

    Private Sub PicDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDelete.Click
        If cmbPayMode.SelectedIndex = 0 Then Exit Sub
        State()
        If Dr.IsClosed = False Then Dr.Close()
        nCurr.Text = ""
        pAdd.Visible = False
        If MsgBox("Are You Sure ! You want to delete this Payment mode", MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then
            Sql = "Delete * from PAYMENT_MODES where modeId = " & GetItemData(cmbPayMode, -1) & ""
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            cmbPayMode.Items.Clear()
            LoadCombo(Me.cmbPayMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES order by mode", "-Select-", 0)
        End If

    End Sub

    ''' <summary>
    ''' Copies TxtBalanceB into txtBalance and sets the status by comparing it with net fees. Val
    ''' turns non-numeric text into 0. A balance of 0 gives "Unpaid" and one equal to net fees gives
    ''' "Paid". With net fees of 100, a balance of 40 gives "Partially Paid" and 150 gives "Advance
    ''' Paid". Any exception leaves the status unchanged.
    ''' </summary>
    Private Sub TxtBalanceB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            txtBalance.Text = TxtBalanceB.Text
            Dim BalancV As Double = Val(txtBalance.Text)
            If BalancV = 0 And (txtNetFees.Text <> "" Or txtNetFees.Text <> "0") Then
                txtStatus.Text = "Unpaid"

            ElseIf BalancV = Val(txtNetFees.Text) Then
                txtStatus.Text = "Paid"

            ElseIf BalancV <= Val(txtNetFees.Text) Then
                txtStatus.Text = "Partially Paid"

            ElseIf BalancV >= Val(txtNetFees.Text) Then
                txtStatus.Text = "Advance Paid"

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Picking a treatment clears the error marker set by the graph validation.
    ''' </summary>
    Private Sub cmbSearTreatment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearTreatment.SelectedIndexChanged
        Err.Clear()
    End Sub

    Private Sub cmbgraphspec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbgraphspec.SelectedIndexChanged
    End Sub

    Private Sub CmbOwner_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbOwner.SelectedIndexChanged
    End Sub

    Private Sub cmbseowner_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbseowner.SelectedIndexChanged
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        LoadTreatment()
    End Sub
    ''' <summary>
    ''' Does nothing while NowView is True. The display name depends on Charge_Id: 0 uses the
    ''' treatment name, 1 the lab test, 2 the vaccination, and any other value the product name.
    ''' LEFT JOINs keep treatments that have no linked lab test, vaccination or product.
    ''' </summary>
    Private Sub LoadTreatment(Optional ByVal loading As Boolean = False)

        If NowView = True Then Exit Sub


        Dim clause As String = ""
        Dim ins As Boolean = False
        Dim values As String = ""
        Dim strTable As String = "", str As Object = ""

        Sql = "SELECT DISTINCT Treatments.treatId AS Code, IIf(Treatments.Charge_Id=0,Treatments.treat_name,IIf(Treatments.Charge_Id=1,LabTest.LabTest,IIf(Treatments.Charge_Id=2,Vaccination.Vaccination_name,Products.Item_name))) AS name, Treatments.treat_price AS Price" & _
            " FROM ((Treatments LEFT JOIN LabTest ON Treatments.Lab_Id = LabTest.Id) LEFT JOIN Vaccination ON Treatments.Vaccination_Id = Vaccination.VaccinationId) LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id"
        Dim strSortB As String = " ORDER BY Treatments.treat_name"
        ' An insurance filter takes precedence over a group filter, and both switch to INNER JOINs
        ' through the link tables. Single quotes in names are doubled so the literal stays valid.
        If cmbInsurance.SelectedIndex > 0 Then
            Sql = "SELECT DISTINCT Treatments.treatId AS Code, IIf(Treatments.Charge_Id=0,Treatments.treat_name,IIf(Treatments.Charge_Id=1,LabTest.LabTest,IIf(Treatments.Charge_Id=2,Vaccination.Vaccination_name,Products.Item_name))) AS name, Treatments.treat_price AS Price, Patient_Insurances.Ins_name" & _
                " FROM (Treate_Insurance INNER JOIN (((Treatments LEFT JOIN LabTest ON Treatments.Lab_Id = LabTest.Id) LEFT JOIN Vaccination ON Treatments.Vaccination_Id = Vaccination.VaccinationId) LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id) ON Treate_Insurance.Treate_Id = Treatments.treatId) INNER JOIN Patient_Insurances ON Treate_Insurance.Ins_Id = Patient_Insurances.InsId"
            values = " where Patient_Insurances.Ins_name = '" & Replace(cmbInsurance.Text, "'", "''") & "' "
        ElseIf cmbGroup.SelectedIndex > 0 Then

            Sql = "SELECT DISTINCT Treatments.treatId AS Code, IIf(Treatments.Charge_Id=0,Treatments.treat_name,IIf(Treatments.Charge_Id=1,LabTest.LabTest,IIf(Treatments.Charge_Id=2,Vaccination.Vaccination_name,Products.Item_name))) AS name, Treatments.treat_price AS Price, groubs.groub_name" & _
               " FROM (Treate_Company INNER JOIN (((Treatments LEFT JOIN LabTest ON Treatments.Lab_Id = LabTest.Id) LEFT JOIN Vaccination ON Treatments.Vaccination_Id = Vaccination.VaccinationId) LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id) ON Treate_Company.Treate_Id = Treatments.treatId) INNER JOIN groubs ON Treate_Company.Company_Id = groubs.groub_id"
            ' Group entries carry a bracketed suffix, so only the trimmed text before the first
            ' "(" is matched; for example, "Name (5)" matches "Name".
            str = Split(cmbGroup.Text, "(")
            values = " where  groubs.groub_name = '" & Replace(Trim(str(0).ToString), "'", "''") & "' "

        End If
        ' Charge combo index 0 means no filter; otherwise the index minus 1 is the Charge_Id, so
        ' index 1 selects Charge_Id 0. The clause starts with where or is appended with and,
        ' depending on earlier filters.
        If CmbCharge.SelectedIndex > 0 Then
            If values = "" Then
                values = " where Treatments.Charge_Id = " & CmbCharge.SelectedIndex - 1
            Else
                values += " and Treatments.Charge_Id = " & CmbCharge.SelectedIndex - 1
            End If
        End If
        LoadComboAdd(Me.CmbTreat, "Treatments", Sql & values, "Select", "", 0)
        LoadOthers = 1
        If Not LoadOthers = 0 Then
            ' Runs the same query text again to fill ATPrice with each row's Price. The list is
            ' cleared first so it holds only this load's prices, and a row whose Price cannot be
            ' added is skipped.
            State()
            If Dr.IsClosed = False Then Dr.Close()
            cmd.CommandText = Sql & values
            Dr = cmd.ExecuteReader
            ATPrice.Clear()
            While Dr.Read
                Try
                    ATPrice.Add(Dr.Item("Price"))
                Catch ex As Exception

                End Try
            End While
            Dr.Close()
        End If
        ' The insurance and provider filters are disabled after loading when the user lacks access
        ' to them.
        If Not Access_Insurance Then Me.cmbInsurance.Enabled = False
        If Not Access_Providers Then Me.cmbGroup.Enabled = False
    End Sub

End Class
