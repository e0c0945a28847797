' Loads a selected invoice into the edit controls, filters the invoice list, and prices charge
' lines for the invoice form. A click on the invoice grid copies that row's cells into the
' controls. It also looks up the doctor's department, counts payments, derives paid, balance and
' status, and rebuilds Temp_Charges from the invoice's treatment lines before LoadGredT shows
' them. The search controls narrow the "invoices" table's DefaultView through RowFilter on patname
' and Docname. Choosing a treatment resolves group and insurance ids from the combo text and reads
' a price from the matching table. All of this shares form-level state (cmd, Dr, Sql, Inv,
' patientId, InsId, GroupId, Balance) and calls State() before running commands.
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every field is read by fixed cell position (0 invoice number, 11 invoice id, 12 balance, 19
    ''' document type, and so on), so any change to the invoice grid's column order moves every
    ''' field. The empty Catch swallows any failure in the With block, which leaves the controls
    ''' filled only up to the failing step.
    ''' </summary>
    Private Sub gridViewInv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridViewInv.CellClick

        Click = True
        Inv = 0
        cmdPrintInvo.Enabled = True
        FormValidate(Me)
        cmdSave.Enabled = False
        NowView = True
        Me.Cursor = Cursors.WaitCursor
        Try


            With gridViewInv
                cmdSave.Enabled = False
                Dim col As Integer
                col = .Columns.Count

                Dim CurIndex As Int16
                CurIndex = .CurrentCell.RowIndex
                ' The later inv_payments count and the Temp_Charges insert both use inv_ID, the
                ' invoice id taken from cell 11.
                inv_ID = .Rows(CurIndex).Cells(11).Value.ToString
                InvOut = .Rows(CurIndex).Cells(30).Value
                ' When InvOut is 0, the owner id comes from cell 21 and the patient panel is
                ' hidden. Otherwise it comes from cell 18, and if that read fails, patientId keeps
                ' its previous value.
                If InvOut = 0 Then
                    ChkPatient.Checked = False
                    patientId = CInt(.Rows(CurIndex).Cells(21).Value)
                    Txtpatient.Text = .Rows(CurIndex).Cells(2).Value.ToString

                    PnlPatient.Visible = False
                Else
                    ChkPatient.Checked = True
                    Try
                        Txtpatient.Text = .Rows(CurIndex).Cells(2).Value.ToString
                        patientId = .Rows(CurIndex).Cells(18).Value
                        PatId = patientId
                    Catch ex As Exception

                    End Try


                End If


                ' The pets listed are the invoice owner's, so its pet can be selected below.
                LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") and Pet_Owner_Id = " & patientId & " order by Pet_Name", "-Select-", 0)
                Dim PatC As Object
                ' Val turns the pet cell into a number for SelectCombo. A DBNull cell selects code
                ' 31 instead.
                PatC = Val(IIf(IsDBNull(.Rows(CurIndex).Cells(4).Value), 31, .Rows(CurIndex).Cells(4).Value))
                SelectCombo(cmbPatient, PatC, "")

                Dim DocC As Integer
                ' The doctor cell falls back to 24 when it is DBNull, in the same way as the pet
                ' cell above.
                DocC = Val(IIf(IsDBNull(.Rows(CurIndex).Cells(20).Value), 24, .Rows(CurIndex).Cells(20).Value))

                SelectCombo(cmbDoctor, DocC, "")

                Dim CC As Integer
                ' The department query uses the id read back from cmbDoctor after SelectCombo, not
                ' cell 20 itself.
                CC = GetItemData(cmbDoctor, -1)
                State()
                Sql = "SELECT EMPLOYEES.empId, DEPARTMENTS.dept_name " & _
                "FROM EMPLOYEES INNER JOIN DEPARTMENTS " & _
                "ON EMPLOYEES.emp_dept = DEPARTMENTS.deptId where EMPLOYEES.empId=" & CC

                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                ' If the doctor has no department row, Read returns False and reading dept_name
                ' throws, so the Catch blanks the speciality instead.
                Dr.Read()
                Try
                    TxtSpeciality.Text = IIf(IsDBNull(Dr("dept_name")), "", Dr("dept_name"))
                Catch ex As Exception
                    TxtSpeciality.Text = ""
                End Try
                Dr.Close()
                txtinvoice.Text = .Rows(CurIndex).Cells(0).Value.ToString

                dtpDate.Value = CDate(.Rows(CurIndex).Cells(13).Value)

                SelectCombo(cmbPayMode, Val(IIf(IsDBNull(.Rows(CurIndex).Cells(15).Value), 0, .Rows(CurIndex).Cells(15).Value)), "")
                txtNotes.Text = .Rows(CurIndex).Cells(14).Value.ToString
                txtFees.Text = .Rows(CurIndex).Cells(6).Value.ToString
                TxtTotal_Menu.Text = txtFees.Text
                txtDiscount.Text = .Rows(CurIndex).Cells(7).Value.ToString
                txtNetFees.Text = .Rows(CurIndex).Cells(25).Value.ToString

                ' Inv selects the document type that the Select Case and cmbScrType rely on below:
                ' 0 invoice, 1 quotation, 2 receipt.
                Inv = .Rows(CurIndex).Cells(19).Value.ToString
                PatId = .Rows(CurIndex).Cells(4).Value
                dtpDate.Enabled = False


                State()
                ' Dr shares its command with the count query, so an open reader is closed before
                ' cmd runs again.
                If Not Dr.IsClosed Then Dr.Close()
                cmd.CommandText = "Select count(inv_pay_id) from inv_payments where inv_id= " & inv_ID
                Dim Paycount As Integer = cmd.ExecuteScalar

                If Paycount = 1 Then
                    txtPaid.Enabled = True
                Else
                    txtPaid.Enabled = False
                End If

                cmbScrType.Items.Clear()
                Select Case Inv
                    Case 0
                        Label7.Text = "Invoice #"
                        cmdPrintInvo.Text = "Print Invoice"
                    Case 1
                        Label7.Text = "Qoutation #"
                        cmdPrintInvo.Text = "Print Qoutation"
                    Case 2
                        Label7.Text = "Receipt #"
                        cmdPrintInvo.Text = "Print Receipt"
                End Select
                cmbScrType.Items.Add("Invoice")
                cmbScrType.Items.Add("Quotation")
                cmbScrType.Items.Add("Receipt")

                If Val(.Rows(CurIndex).Cells(12).Value.ToString) > 0 Then
                    cmbScrType.Items.Add("Balance Payment")
                    cmdEdit.Enabled = True
                End If

                cmdSave.Enabled = False
                ' Inv 0, 1 and 2 select Invoice, Quotation and Receipt, so the three Add calls
                ' must stay in that order. "Balance Payment" is index 3 and exists only when the
                ' row's balance is positive.
                cmbScrType.SelectedIndex = Inv
                Try
                    ' Paid is the sum of cells 9 and 10. An invoice without payments has DBNull
                    ' in both, which counts as 0.
                    txtPaid.Text = (IIf(IsDBNull(.Rows(CurIndex).Cells(9).Value), 0, .Rows(CurIndex).Cells(9).Value) + IIf(IsDBNull(.Rows(CurIndex).Cells(10).Value), 0, .Rows(CurIndex).Cells(10).Value)).ToString
                Catch ex As Exception

                End Try
                txtBalance.Text = .Rows(CurIndex).Cells(12).Value.ToString
                Try
                    ' Balance takes cell 12's text, and 0 if that conversion fails. The block
                    ' below may overwrite it.
                    Balance = .Rows(CurIndex).Cells(12).Value.ToString
                Catch ex As Exception
                    Balance = 0
                End Try

                ' With nothing paid, the balance equals the net fees and paid shows 0. Otherwise
                ' the balance is recomputed as net minus paid, replacing the value from cell 12:
                ' net 500 and paid 200 give 300.
                If txtPaid.Text = "" Or txtPaid.Text = "0" Then
                    txtBalance.Text = txtNetFees.Text
                    Balance = txtNetFees.Text
                    txtPaid.Text = 0
                Else
                    txtBalance.Text = Val(txtNetFees.Text) - Val(txtPaid.Text)
                End If


                ' The first matching Case wins. The first Case expression evaluates to 0, so paid
                ' 0 gives "Unpaid". Against net 500, paid 500 gives "Paid", 200 gives "Partially
                ' Paid" and 600 gives "Advance Paid".
                Select Case Val(txtPaid.Text)
                    Case 0 And (txtNetFees.Text <> "" Or txtNetFees.Text <> "0")
                        txtStatus.Text = "Unpaid"
                    Case Val(txtNetFees.Text)
                        txtStatus.Text = "Paid"
                    Case Is <= Val(txtNetFees.Text)
                        txtStatus.Text = "Partially Paid"
                    Case Is >= Val(txtNetFees.Text)
                        txtStatus.Text = "Advance Paid"
                End Select


                ' Cells 18 and 23 hold the insurance and group ids. The group check runs after the
                ' insurance check, so when both are nonzero the label reads "Company Paid". When
                ' both are zero, the box is cleared and disabled.
                InsId = .Rows(CurIndex).Cells(18).Value
                GroupId = .Rows(CurIndex).Cells(23).Value


                If Not InsId = 0 Then
                    ChkInsPaid.Text = "Insurance Paid"
                    ChkInsPaid.Checked = True
                    ChkInsPaid.Enabled = True
                End If

                If Not GroupId = 0 Then
                    ChkInsPaid.Text = "Company Paid"
                    ChkInsPaid.Checked = True
                    ChkInsPaid.Enabled = True
                End If

                If GroupId = 0 And InsId = 0 Then
                    ChkInsPaid.Text = "Out Paid"
                    ChkInsPaid.Checked = False
                    ChkInsPaid.Enabled = False
                End If

                LoadComboAdd(cmbInsurance, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "Select", "-Add New-", 0)
                LoadCombo(cmbGroup, "groubs", "SELECT groubs.groub_id as code, groubs.groub_name+' ('+ group_Type.cat_name+')' As Name FROM groubs INNER JOIN group_Type ON groubs.groub_categ = group_Type.cat_id", "Select", 0)


                SelectCombo(cmbInsurance, Val(IIf(IsDBNull(.Rows(CurIndex).Cells(18).Value), 0, .Rows(CurIndex).Cells(18).Value)), "")
                SelectCombo(cmbGroup, Val(IIf(IsDBNull(.Rows(CurIndex).Cells(23).Value), 0, .Rows(CurIndex).Cells(23).Value)), "")

                State()

                ' Temp_Charges is emptied and then refilled with this invoice's treatment lines,
                ' with the amount computed as qty times price (3 × 40 gives 120). LoadGredT then
                ' reads the rows back for display.
                DropTemp()

                Sql = "insert into Temp_Charges (inv_id,Temp_ChargesID,Temp_qty,Temp_price,Temp_Amount) "
                Sql = Sql & "select inv_id,inv_treatid,inv_qty,inv_price,inv_qty*inv_price as amount from inv_treatments where inv_id=" & inv_ID
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                ' NowView drops to False before the charges grid reloads, having stayed True for
                ' the whole row load.
                NowView = False
                LoadGredT()
                ' MyTempDt keeps a reference to the DataTable that LoadGredT bound to GRDT.
                MyTempDt = GRDT.DataSource
                If Inv = 2 Then txtPaid.Enabled = False

            End With
        Catch ex As Exception

        End Try

        Try
            ' PayEdit records the paid amount as loaded, and is only set after every derivation
            ' above has finished.
            PayEdit = txtPaid.Text
        Catch ex As Exception

        End Try

        cmdEdit.Enabled = True
        cmdDelete.Enabled = True
        FormValidate(Me)

        cmdSave.Enabled = False
        ' This check runs after the payment-count and receipt rules, so a paid value of "0" always
        ' ends up editable.
        If txtPaid.Text = "0" Then txtPaid.Enabled = True

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmbSePatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            txtSePatient.Text = ""

            If cmbSePatient2.SelectedIndex = 0 Then
                ' Index 0 shows every row with a non-empty patname. Any other selection matches
                ' the name exactly, with single quotes doubled for the RowFilter literal.
                ds.Tables("invoices").DefaultView.RowFilter = "patname<>''"
            Else
                ds.Tables("invoices").DefaultView.RowFilter = "patname= '" & Replace(cmbSePatient2.Text, "'", "''") & "'"
            End If

        Catch ex As Exception

        End Try


    End Sub

    Private Sub txtSePatient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSePatient.TextChanged
        ' Typing resets the patient combo to its first entry and applies a prefix match, so "Bo"
        ' keeps "Bob" and "Bonnie".
        cmbSePatient2.SelectedIndex = 0

        ds.Tables("invoices").DefaultView.RowFilter = "patname like '" & Replace(txtSePatient.Text, "'", "''") & "%'"

    End Sub

    Private Sub cmbSeDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeDoctor.SelectedIndexChanged
        Try

            ' With no patient filter, the filter is by doctor alone, or all non-empty doctors for
            ' index 0. With a patient filter, the doctor is combined with the patient prefix, but
            ' index 0 replaces the filter with "patname<>''" and drops the prefix.
            If txtSePatient.Text = "" And cmbSePatient2.SelectedIndex = 0 Then
                If Not cmbSeDoctor.SelectedIndex = 0 Then
                    ds.Tables("invoices").DefaultView.RowFilter = "Docname= '" & Replace(cmbSeDoctor.Text, "'", "''") & "'"
                Else
                    ds.Tables("invoices").DefaultView.RowFilter = "Docname<>''"

                End If
            Else

                If Not cmbSeDoctor.SelectedIndex = 0 Then
                    ds.Tables("invoices").DefaultView.RowFilter = "Docname= '" & Replace(cmbSeDoctor.Text, "'", "''") & "'" & " And " & "patname" & " like '" & Replace(txtSePatient.Text, "'", "''") & "%'"
                Else
                    ds.Tables("invoices").DefaultView.RowFilter = "patname<>''"

                End If

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataGridView1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRDT.MouseLeave

    End Sub


    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAmount.TextChanged
        ' The text is replaced with checkDouble's result and becomes "0" when empty, so Val never
        ' works from a blank value. Total is price times quantity: 12.5 × 4 gives 50. Assigning
        ' Text raises TextChanged again only when the value actually changes.
        TxtAmount.Text = checkDouble(TxtAmount.Text)
        If TxtAmount.Text = "" Then TxtAmount.Text = "0"
        TxtTotal.Text = Val(TxtPrice.Text) * Val(TxtAmount.Text)
    End Sub

    Private Sub LoadGredT()
        ' The old table is removed first so that Fill does not merge the previous invoice's rows
        ' into the new load.
        If ds.Tables.Contains("Temp_Charges") Then
            ds.Tables.Remove("Temp_Charges")
        End If
        State()

        Sql = "SELECT Temp_Charges.ID, Temp_Charges.inv_id, Temp_Charges.Temp_ChargesID, " & _
        "IIf(Treatments.Charge_Id=0,Treatments.treat_name,IIf(Treatments.Charge_Id=1,LabTest.LabTest,IIf(Treatments.Charge_Id=2,Vaccination.Vaccination_name,Products.Item_name))) AS Name," & _
        " Temp_Charges.Temp_qty, Temp_Charges.Temp_price, Temp_Charges.Temp_Amount FROM (((Temp_Charges INNER JOIN Treatments ON Temp_Charges.Temp_ChargesID = Treatments.treatId)" & _
        " LEFT JOIN LabTest ON Treatments.Lab_Id = LabTest.Id) " & _
        "LEFT JOIN Vaccination ON Treatments.Vaccination_Id = Vaccination.VaccinationId) " & _
        "LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id" & _
        " GROUP BY Temp_Charges.ID, Temp_Charges.inv_id, Temp_Charges.Temp_ChargesID, IIf(Treatments.Charge_Id=0,Treatments.treat_name,IIf(Treatments.Charge_Id=1,LabTest.LabTest,IIf(Treatments.Charge_Id=2,Vaccination.Vaccination_name,Products.Item_name))), Temp_Charges.Temp_qty," & _
        " Temp_Charges.Temp_price, Temp_Charges.Temp_Amount"

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "Temp_Charges")
        GRDT.DataSource = ds.Tables("Temp_Charges")
        With GRDT
            ' The hidden columns 0 to 2 and the captions on 3 to 6 follow the SELECT's column
            ' order, so reordering the query means changing these indexes.
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Visible = False
            .Columns(3).HeaderCell.Value = "Charge"
            .Columns(4).HeaderCell.Value = "Quantity"
            .Columns(5).HeaderCell.Value = "Price"
            .Columns(6).HeaderCell.Value = "Total"

        End With

        Try
            Dim i As Integer = 0
            ' A negative quantity in column 4 paints every cell of that row red on AliceBlue. Any
            ' error in this pass is ignored.
            For i = 0 To GRDT.RowCount - 1
                If GRDT.Item(4, i).Value < 0 Then
                    GRDT.Item(4, i).Style.ForeColor = Color.Red
                    GRDT.Item(4, i).Style.BackColor = Color.AliceBlue
                    Dim WhatCol As Object = GRDT.Item(4, i).ColumnIndex
                    Dim WhatRow As Object = GRDT.Item(4, i).RowIndex
                    Dim x As Object
                    For x = 0 To GRDT.ColumnCount - 1
                        GRDT.Item(x, WhatRow).Style.ForeColor = Color.Red
                        GRDT.Item(x, WhatRow).Style.BackColor = Color.AliceBlue
                    Next

                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CmbTreat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbTreat.SelectedIndexChanged
        ' The placeholder at index 0 resets the price to 0. A negative index (no selection) exits
        ' and leaves the price unchanged.
        If CmbTreat.SelectedIndex = 0 Then
            TxtPrice.Text = 0
            Exit Sub
        ElseIf CmbTreat.SelectedIndex <= 0 Then
            Exit Sub
        End If

        Dim tID As Integer
        tID = GetItemData(CmbTreat, -1)
        If tID = 0 Then Exit Sub

        ' The group id is found by matching the combo text against the same "name (category)"
        ' string built in cmbGroup's load query. Both placeholder texts give 0. If no row matches,
        ' reading Dr("code") throws, and nothing here catches it.
        If Not cmbGroup.Text = "-Select-" Then
            If Not cmbGroup.Text = "Select" Then
                If Not Dr.IsClosed Then Dr.Close()
                State()
                Sql = "SELECT groubs.groub_id as code " & _
                " FROM groubs INNER JOIN group_Type ON groubs.groub_categ = group_Type.cat_id where groubs.groub_name+' ('+ group_Type.cat_name+')'='" & Replace(cmbGroup.Text, "'", "''") & "'"

                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                Dr.Read()
                GroupId = Dr("code")
            Else
                GroupId = 0
            End If
        Else
            GroupId = 0
        End If


        ' The insurance id is resolved the same way, by an exact Ins_name match on the combo text.
        If Not cmbInsurance.Text = "-Select-" Then
            If Not cmbInsurance.Text = "Select" Then
                If Not Dr.IsClosed Then Dr.Close()
                State()
                Sql = "select InsId as code,Ins_name from Patient_Insurances where Ins_name='" & Replace(cmbInsurance.Text, "'", "''") & "'"
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                Dr.Read()
                InsId = Dr("code")
            Else
                InsId = 0
            End If
        Else
            InsId = 0
        End If


        ' Only a group gives the Treate_Company query, and only an insurance gives the
        ' Treate_Insurance query. Both or neither gives the plain Treatments query, so choosing
        ' both uses treat_price.
        If Not GroupId = 0 Then
            If Not cmbGroup.SelectedIndex = 0 Then
                Sql = "SELECT Treatments.*, Treate_Company.* " & _
                "FROM Treate_Company INNER JOIN Treatments ON " & _
                "Treate_Company.Treate_Id = Treatments.treatId" & _
                " Where Treate_Company.Company_Id = " & GroupId & " and Treatments.treatId = " & tID
            End If

        End If


        If Not InsId = 0 Then
            If Not cmbInsurance.SelectedIndex = 0 Then
                Sql = "SELECT Treatments.*, Treate_Insurance.*" & _
                "FROM Treate_Insurance INNER JOIN Treatments ON " & _
                "Treate_Insurance.Treate_Id = Treatments.treatId" & _
                " Where Treate_Insurance.Ins_Id = " & InsId & " and Treatments.treatId = " & tID
            End If

        End If

        If cmbInsurance.SelectedIndex = 0 And cmbGroup.SelectedIndex = 0 Or cmbInsurance.SelectedIndex > 0 And cmbGroup.SelectedIndex > 0 Then
            Sql = "select * from Treatments" & _
            " Where treatId = " & tID
        End If
        If Not Dr.IsClosed Then Dr.Close()


        ' The command runs whichever Sql the branches above left assigned.
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dr.Read()


        ' The price column matches the query's source: GRP for company, ins for insurance, and
        ' treat_price for the plain Treatments row.
        If Dr.HasRows Then
            If Not GroupId = 0 Then TxtPrice.Text = CDbl(Dr("GRP"))
            If Not InsId = 0 Then TxtPrice.Text = CDbl(Dr("ins"))
            If (InsId = 0 And GroupId = 0) Or (InsId > 0 And GroupId > 0) Then TxtPrice.Text = CDbl(Dr("treat_price"))
        End If
        Dr.Close()

    End Sub

End Class
