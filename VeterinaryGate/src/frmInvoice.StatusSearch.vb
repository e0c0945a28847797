' Derives an invoice's payment status from the balance and net-fee boxes, and runs the invoice
' search. The filter controls become a WHERE clause placed between a fixed SELECT/FROM and its
' GROUP BY. The result fills the SEinvoices table bound to gridViewInv, and the same filtered
' query is saved as the view Cl_Inv_View. Choosing a treatment swaps in a treatment-joined SELECT
' and GROUP BY whose columns keep the same positions, so the grid's fixed column indexes for
' headers, hidden fields and row colours work with either query. Rows are then tinted by invoice
' type, and their text turns red when InvRefund is 1.
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Status follows the order of the tests: a zero balance is Paid (tag 1), a negative one is
    ''' Advance Paid (4), a balance equal to net fees is Unpaid (3), and anything else is Partially
    ''' Paid (2). Example: a balance of 50 with net fees of 200 gives Partially Paid, and an empty
    ''' balance box reads as 0 and gives Paid.
    ''' </summary>
    Private Sub CalInvoices()
        ' Val stops at the first comma, so "1,200" reads as 1 in the first two tests. Because that
        ' is positive, it still falls through to the comma-stripped comparison below.
        If Val(txtBalance.Text) = 0 Then
            txtStatus.Text = "Paid"
            txtStatus.Tag = 1
        ElseIf Val(txtBalance.Text) <= 0 Then
            txtStatus.Text = "Advance Paid"
            txtStatus.Tag = 4
        ElseIf Val(Replace(txtBalance.Text, ",", "")) = Val(Replace(txtNetFees.Text, ",", "")) Then
            txtStatus.Text = "Unpaid"
            txtStatus.Tag = 3
        Else
            txtStatus.Text = "Partially Paid"
            txtStatus.Tag = 2
        End If

    End Sub

    ''' <summary>
    ''' Builds the query in four parts: Sql (SELECT/FROM), Sql3 (WHERE), Sql2 (GROUP BY) and sql1
    ''' (ORDER BY), because the filters must sit between FROM and GROUP BY. Each filter combo treats
    ''' index 0 as no filter. Otherwise it adds a clause from its item's data, opening with " where"
    ''' while Sql3 is empty and with " AND" after that.
    ''' </summary>
    Private Sub gridView()

        Dim searType, j As Object
        Dim Colind, rowind As Integer

        If ds.Tables.Contains("invoices") Then
            ds.Tables.Remove("invoices")
        End If

        ' Payments are LEFT JOINed and summed, so an invoice with no payments still appears once,
        ' with null sums. The owner is reached through the pet, and an owner whose Pet_Owner_SP is
        ' not 0 is shown by first name only.
        Sql = "SELECT invoices.inv_number, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname] AS DocName, " _
        & "IIf(PATIENT_DETAILS.Pet_Owner_SP=0,[PATIENT_DETAILS].[patient_firstname]+' '+[PATIENT_DETAILS].[patient_mi]+' '+[PATIENT_DETAILS].[patient_lastname],[PATIENT_DETAILS].[patient_firstname]) AS PatName, " _
        & "Pet_Details.Pet_Name, Pet_Details.Pet_ID, Pet_Details.Pet_Number, inv_amounts.inv_amount, invoices.inv_discount, invoices.Inv_NetTotal AS NetFees," _
        & " Sum(inv_payments.inv_pay_pat) AS SumOfinv_pay_pat, Sum(inv_payments.inv_pay_ins) AS SumOfinv_pay_ins, invoices.inv_id, invoices.Inv_Balance AS Balance," _
        & " invoices.inv_date, invoices.inv_notes, invoices.inv_modeid, invoices.inv_madeby, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname] AS empname," _
        & " invoices.inv_insid, invoices.Inv_Inv, EMPLOYEES.empId, PATIENT_DETAILS.patientId, invoices.inv_status, invoices.inv_gropid, invoices.Inv_Balance," _
        & " invoices.Inv_NetTotal, invoices.Inv_Tax1Val, invoices.Inv_Tax2Val, invoices.Inv_Paid_App, invoices.InvRefund, invoices.Inv_Out" _
        & " FROM (((invoices LEFT JOIN inv_payments ON invoices.inv_id = inv_payments.inv_id) INNER JOIN EMPLOYEES ON invoices.inv_doctorid = EMPLOYEES.empId)" _
        & " INNER JOIN inv_amounts ON invoices.inv_id = inv_amounts.inv_id) INNER JOIN" _
        & " (Pet_Details INNER JOIN PATIENT_DETAILS ON Pet_Details.Pet_Owner_Id = PATIENT_DETAILS.patientId) ON invoices.Inv_PetId = Pet_Details.Pet_ID"


        ' Every non-aggregated SELECT expression is repeated here, as grouping alongside Sum
        ' requires, so a column added to Sql must also be added here.
        Dim Sql2 As String = " GROUP BY invoices.inv_number, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname], " _
        & "IIf(PATIENT_DETAILS.Pet_Owner_SP=0,[PATIENT_DETAILS].[patient_firstname]+' '+[PATIENT_DETAILS].[patient_mi]+' '+[PATIENT_DETAILS].[patient_lastname],[PATIENT_DETAILS].[patient_firstname]), " _
        & "Pet_Details.Pet_Name, Pet_Details.Pet_ID, Pet_Details.Pet_Number, inv_amounts.inv_amount, invoices.inv_discount, invoices.Inv_NetTotal, invoices.inv_id," _
        & " invoices.Inv_Balance, invoices.inv_date, invoices.inv_notes, invoices.inv_modeid, invoices.inv_madeby, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname]," _
        & " invoices.inv_insid, invoices.Inv_Inv, EMPLOYEES.empId, PATIENT_DETAILS.patientId, invoices.inv_status, invoices.inv_gropid, invoices.Inv_NetTotal, invoices.Inv_Tax1Val," _
        & " invoices.Inv_Tax2Val, invoices.Inv_Paid_App, [PATIENT_DETAILS].[patient_firstname]+' '+[PATIENT_DETAILS].[patient_mi]+' '+[PATIENT_DETAILS].[patient_lastname], invoices.InvRefund, invoices.Inv_Out"


        Dim Sql3 As String = ""


        If Not cmbsepet.SelectedIndex = 0 Then
            Sql3 = " where Inv_PetId=" & GetItemData(cmbsepet)
        End If

        ' A SepatientId of 0 means no owner filter is applied.
        If Not SepatientId = 0 Then
            If Sql3 = "" Then
                Sql3 = " where inv_patientid=" & SepatientId
            Else
                Sql3 = Sql3 & " AND inv_patientid=" & SepatientId
            End If
        End If

        'التعامل مع الدكتور
        If Not cmbSeDoctor.SelectedIndex = 0 Then
            If Sql3 = "" Then
                Sql3 = " where empid=" & GetItemData(cmbSeDoctor)
            Else
                Sql3 = Sql3 + " AND empid=" & GetItemData(cmbSeDoctor)
            End If
        Else
            ' With no doctor chosen, the search is still limited to the ids in Doctors_Ava.allEmp,
            ' so this section always adds a clause and every filter after it is joined with AND.
            If Sql3 = "" Then
                Sql3 = " where empid In (" + Doctors_Ava.allEmp + ")"
            Else
                Sql3 = Sql3 + " AND empid In(" + Doctors_Ava.allEmp + ")"
            End If
        End If


        If Not cmbSearTreatment.SelectedIndex = 0 Then
            ' Choosing a treatment swaps in a query that joins inv_treatments and reaches the
            ' owner through inv_patientid rather than the pet. Its PatName turns a null middle or
            ' last name into an empty string. Its columns stand where the base query's stand, with
            ' inv_treatid where inv_status was, so the grid and its row click read both alike.
            Sql = "SELECT invoices.inv_number, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname] AS DocName, " _
            & "[PATIENT_DETAILS].[patient_firstname]+' '+IIf(ISNull([PATIENT_DETAILS].[patient_mi]),'',[PATIENT_DETAILS].[patient_mi])+' '+IIF(IsNull([PATIENT_DETAILS].[patient_lastname]),'',[PATIENT_DETAILS].[patient_lastname]) AS PatName," _
            & " Pet_Details.Pet_Name, Pet_Details.Pet_ID, Pet_Details.Pet_Number, inv_amounts.inv_amount, invoices.inv_discount, invoices.Inv_NetTotal AS NetFees," _
            & " Sum(inv_payments.inv_pay_pat) AS SumOfinv_pay_pat, Sum(inv_payments.inv_pay_ins) AS SumOfinv_pay_ins, invoices.inv_id, invoices.Inv_Balance AS Balance," _
            & " invoices.inv_date, invoices.inv_notes, invoices.inv_modeid, invoices.inv_madeby, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname] AS empname," _
            & " invoices.inv_insid, invoices.Inv_Inv, EMPLOYEES.empId, PATIENT_DETAILS.patientId, inv_treatments.inv_treatid, invoices.inv_gropid, invoices.Inv_Balance, invoices.Inv_NetTotal," _
            & " invoices.Inv_Tax1Val, invoices.Inv_Tax2Val, invoices.Inv_Paid_App, invoices.InvRefund,Inv_Out" _
            & " FROM (((((invoices LEFT JOIN inv_payments ON invoices.inv_id = inv_payments.inv_id) LEFT JOIN EMPLOYEES ON invoices.inv_doctorid = EMPLOYEES.empId) INNER JOIN PATIENT_DETAILS ON invoices.inv_patientid = PATIENT_DETAILS.patientId) INNER JOIN inv_amounts ON invoices.inv_id = inv_amounts.inv_id) INNER JOIN inv_treatments ON invoices.inv_id = inv_treatments.inv_id) LEFT JOIN Pet_Details ON invoices.Inv_PetId = Pet_Details.Pet_ID "

            ' The treatment GROUP BY also groups by the discounted amount expression (amount minus
            ' its discount percent) and must stay in step with the treatment SELECT above.
            Sql2 = " GROUP BY invoices.inv_number, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname], [PATIENT_DETAILS].[patient_firstname]+' '+IIf(ISNull([PATIENT_DETAILS].[patient_mi]),'',[PATIENT_DETAILS].[patient_mi])+' '+IIF(IsNull([PATIENT_DETAILS].[patient_lastname]),'',[PATIENT_DETAILS].[patient_lastname]), Pet_Details.Pet_Name, Pet_Details.Pet_ID, Pet_Details.Pet_Number, inv_amounts.inv_amount, invoices.inv_discount, invoices.Inv_NetTotal, invoices.inv_id, invoices.Inv_Balance, invoices.inv_date, invoices.inv_notes, invoices.inv_modeid, invoices.inv_madeby, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname], invoices.inv_insid, invoices.Inv_Inv, EMPLOYEES.empId, PATIENT_DETAILS.patientId, inv_treatments.inv_treatid, invoices.inv_gropid, invoices.Inv_Tax1Val, invoices.Inv_Tax2Val, invoices.Inv_Paid_App, invoices.InvRefund, ([inv_amounts].[inv_amount]-(([inv_amounts].[inv_amount]*[invoices].[inv_discount])/100)),Inv_Out"

            If Sql3 = "" Then
                Sql3 = " where inv_treatid=" & GetItemData(cmbSearTreatment)
            Else
                Sql3 = Sql3 + " AND inv_treatid=" & GetItemData(cmbSearTreatment)
            End If

        End If


        If Not cmbSearInsurance.SelectedIndex = 0 Then
            If Sql3 = "" Then
                Sql3 = " where inv_insid=" & GetItemData(cmbSearInsurance)
            Else
                Sql3 = Sql3 + " AND inv_insid=" & GetItemData(cmbSearInsurance)
            End If
        End If

        If Not cmbSeMode.SelectedIndex = 0 Then
            If Sql3 = "" Then
                Sql3 = " where inv_modeid=" & GetItemData(cmbSeMode)
            Else
                Sql3 = Sql3 + " AND inv_modeid=" & GetItemData(cmbSeMode)
            End If
        End If

        If Not cmbSeMade.SelectedIndex = 0 Then
            If Sql3 = "" Then
                Sql3 = " where inv_madeby=" & GetItemData(cmbSeMade)
            Else
                Sql3 = Sql3 + " AND inv_madeby=" & GetItemData(cmbSeMade)
            End If
        End If

        ' searStatus picks the clause form. Index 2 matches the chosen status or a zero balance,
        ' index 4 matches the chosen status with the balance equal to the net total, and any other
        ' index matches the status alone. Example: index 2 with item data 1 yields "(inv_status=1
        ' or Inv_Balance=0)".
        Dim searStatus As Short = 1
        If Not cmbSeStatus.SelectedIndex = 0 Then
            Select Case cmbSeStatus.SelectedIndex
                Case 2 : searStatus = 0
                Case 4 : searStatus = 3
            End Select
            If Sql3 = "" Then
                Select Case searStatus
                    Case 0 : Sql3 = " where (inv_status=" & GetItemData(cmbSeStatus) & " or Inv_Balance=" & searStatus & ")"
                    Case 3 : Sql3 = " where (inv_status=" & GetItemData(cmbSeStatus) & " And Inv_Balance=Inv_NetTotal)"
                    Case 1 : Sql3 = " where inv_status=" & GetItemData(cmbSeStatus)
                End Select
            Else
                Select Case searStatus
                    Case 0 : Sql3 = Sql3 + " AND  (inv_status=" & GetItemData(cmbSeStatus) & " or Inv_Balance=" & searStatus & ")"
                    Case 3 : Sql3 = Sql3 + " AND (inv_status=" & GetItemData(cmbSeStatus) & " And Inv_Balance=Inv_NetTotal)"
                    Case 1 : Sql3 = Sql3 + " AND  inv_status=" & GetItemData(cmbSeStatus)
                End Select
            End If
        End If

        ' Index 1 keeps invoices with Inv_Paid_App non-zero and Inv_Out 0. Index 2 keeps those
        ' with Inv_Paid_App 0 and Inv_Out 0, and index 3 keeps those with Inv_Out 1.
        If Not CmbPatientType.SelectedIndex = 0 Then
            Select Case CmbPatientType.SelectedIndex
                Case 1 'Scheduled Appointments
                    If Sql3 = "" Then
                        Sql3 = " where Inv_Paid_App  <> 0 AND Inv_Out = 0"
                    Else
                        Sql3 = Sql3 + " AND Inv_Paid_App <> 0 AND Inv_Out = 0"
                    End If
                Case 2 'Walk Ins
                    If Sql3 = "" Then
                        Sql3 = " where Inv_Paid_App =  0 AND Inv_Out = 0"
                    Else
                        Sql3 = Sql3 + " AND Inv_Paid_App = 0 AND Inv_Out = 0"
                    End If
                Case 3  ' out siders
                    If Sql3 = "" Then
                        Sql3 = " where Inv_Out = 1 "
                    Else
                        Sql3 = Sql3 + " AND Inv_Out = 1"
                    End If
            End Select
        End If

        ' Combo indexes 1 to 3 map to inv_inv values 0 to 2, the same values the row colouring
        ' below reads from column 19.
        If Not cmbSeType.SelectedIndex = 0 Then
            Select Case cmbSeType.SelectedIndex
                Case 1 : searType = 0
                Case 2 : searType = 1
                Case 3 : searType = 2
            End Select
            If Sql3 = "" Then
                Sql3 = " where inv_inv=" & searType
            Else
                Sql3 = Sql3 & " AND " & "inv_inv=" & searType
            End If
        End If

        Dim DateTo, DateFrom As String
        ' Invariant culture keeps "/" as the date separator whatever the machine's locale, and the
        ' # marks make these date literals. From starts at midnight and To ends at 23:59:59, so
        ' the whole last day is included; this range is applied on every search.
        DateFrom = "#" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " 00:00:00#"
        DateTo = "#" & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " 23:59:59 # "

        If Sql3 = "" Then

            Sql3 = " where inv_date between " & DateFrom & " And " & DateTo
        Else
            Sql3 = Sql3 & " AND inv_date between " & DateFrom & " And " & DateTo
        End If


        Dim sql1 As String


        sql1 = " order by invoices.inv_id desc"
        Dim fullsql As String
        fullsql = Sql & Sql3 & Sql2 & sql1
        ' Removing the previous table lets Fill build a fresh one with this query's columns
        ' instead of merging into the last result, whose columns differ when the other query was
        ' used.
        If ds.Tables.Contains("SEinvoices") Then
            ds.Tables.Remove("SEinvoices")
        End If
        cmd.CommandText = fullsql
        ad.SelectCommand = cmd
        If Not Dr.IsClosed Then Dr.Close()
        ad.Fill(ds, "SEinvoices")
        gridViewInv.DataSource = ds.Tables("SEinvoices")
        State()
        ' The filtered query, without its ORDER BY, is stored as Cl_Inv_View. The existing view is
        ' dropped first because a view of that name cannot be created while one exists.
        cmd.CommandText = "Drop View Cl_Inv_View "
        cmd.ExecuteNonQuery()
        State()
        cmd.CommandText = "Create View Cl_Inv_View as " & Sql & Sql3 & Sql2

        cmd.ExecuteNonQuery()

        ' Column indexes follow the SELECT order: 4 is Pet_ID, 11 is inv_id, 12 is Balance and 13
        ' is inv_date, while 14 to 27 hold ids, notes, status and totals and are hidden.
        With gridViewInv
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .Columns(0).HeaderText = "Invoice#"
            .Columns(0).Width = 80
            .Columns(1).HeaderText = "Doctor"
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).HeaderText = "Owner"
            .Columns(3).HeaderText = "Animal "
            .Columns(4).Visible = False
            .Columns(5).HeaderText = "Tag #"
            .Columns(6).HeaderText = "Fees"
            ' "####.##" shows up to two decimals without padding, so 1234.5 displays as "1234.5"
            ' and a zero amount displays as an empty cell.
            .Columns(6).CellTemplate.Style.Format = "####.##"
            .Columns(6).Width = 50
            .Columns(7).HeaderText = "Discount%"
            .Columns(7).Width = 80
            .Columns(8).HeaderText = "Net Fee"
            .Columns(8).CellTemplate.Style.Format = "####.##"
            .Columns(8).Width = 60
            .Columns(9).HeaderText = "Paid"
            .Columns(9).CellTemplate.Style.Format = "####.##"
            .Columns(9).Width = 50
            .Columns(10).HeaderText = "Ins/Prov Paid"
            .Columns(10).CellTemplate.Style.Format = "####.##"
            .Columns(10).Width = 60
            .Columns(11).Visible = False
            .Columns(12).HeaderText = "Balance"
            .Columns(12).CellTemplate.Style.Format = "####.##"
            .Columns(12).Width = 60
            .Columns(13).HeaderText = "Date"
            .Columns(13).CellTemplate.Style.Format = DateFormate
            .Columns(13).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(14).Visible = False
            .Columns(15).Visible = False
            .Columns(16).Visible = False
            .Columns(17).Visible = False
            .Columns(18).Visible = False
            .Columns(19).Visible = False
            .Columns(20).Visible = False
            .Columns(21).Visible = False
            .Columns(22).Visible = False
            .Columns(23).Visible = False
            .Columns(24).Visible = False
            .Columns(25).Visible = False
            .Columns(26).Visible = False
            .Columns(27).Visible = False
        End With

        ' Any exception while colouring, such as a null cell that cannot be compared with the
        ' cases, ends the loop silently, leaving that row and all later rows in their default
        ' colours.
        Try
            For i = 0 To gridViewInv.RowCount - 1
                ' Column 19 is Inv_Inv. Type 0 rows turn white, type 1 cyan, and type 2 pale
                ' turquoise with black text; any other value leaves the row unchanged.
                Select Case gridViewInv.Item(19, i).Value
                    Case 0
                        gridViewInv.Item(19, i).Style.BackColor = Color.White
                        Colind = gridViewInv.Item(19, i).ColumnIndex
                        rowind = gridViewInv.Item(19, i).RowIndex
                        For j = 0 To gridViewInv.ColumnCount - 1
                            gridViewInv.Item(j, rowind).Style.BackColor = Color.White
                        Next

                    Case 1
                        gridViewInv.Item(19, i).Style.BackColor = Color.Cyan
                        Colind = gridViewInv.Item(19, i).ColumnIndex
                        rowind = gridViewInv.Item(19, i).RowIndex
                        For j = 0 To gridViewInv.ColumnCount - 1
                            gridViewInv.Item(j, rowind).Style.BackColor = Color.Cyan
                        Next
                    Case 2
                        gridViewInv.Item(19, i).Style.BackColor = Color.PaleTurquoise
                        gridViewInv.Item(19, i).Style.ForeColor = Color.Black
                        Colind = gridViewInv.Item(19, i).ColumnIndex
                        rowind = gridViewInv.Item(19, i).RowIndex
                        For j = 0 To gridViewInv.ColumnCount - 1
                            gridViewInv.Item(j, rowind).Style.BackColor = Color.PaleTurquoise
                            gridViewInv.Item(j, rowind).Style.ForeColor = Color.Black
                        Next

                End Select
                ' Column 29 is InvRefund. A value of 1 turns the whole row's text red, on top of
                ' whatever background was set above.
                Select Case gridViewInv.Item(29, i).Value
                    Case 1
                        gridViewInv.Item(29, i).Style.ForeColor = Color.Red
                        Colind = gridViewInv.Item(29, i).ColumnIndex
                        rowind = gridViewInv.Item(29, i).RowIndex
                        For j = 0 To gridViewInv.ColumnCount - 1
                            gridViewInv.Item(j, rowind).Style.ForeColor = Color.Red
                        Next

                End Select

            Next
        Catch ex As Exception

        End Try

    End Sub

End Class
