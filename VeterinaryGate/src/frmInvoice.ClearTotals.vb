' Resets the invoice form to a blank new invoice, deletes a saved invoice with its dependent rows
' and stock movements, and recalculates fee totals as the user types. clearMe is the shared reset:
' it zeroes the form-level ids, restores the combos, reads the setup row to pick the next invoice
' number and reapplies permission limits. Both the clear button and a completed delete end in
' clearMe. Database work here goes through the shared cmd command and the single Dr reader, so a
' reader is closed before the command is reused. The NowView, Loads and OnLoading flags let the
' selection handlers ignore events raised while the form is filling itself.
Imports System.Data.OleDb
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    Private Sub clearMe()
        'When not refund the invoice type variable used with invoice is 0, Used with add new or edit refund type
        InvRefund = 0
        PaidApp = 0
        ' Zero inv_ID marks the form as holding no saved invoice; cmdDelete builds its delete
        ' statements from this id.
        inv_ID = 0
        CmbPatientType.SelectedIndex = 0
        patientId = 0
        Txtpatient.Text = ""
        PnlPatient.Visible = False
        ChkPatient.Checked = False
        SepatientId = 0
        txtSePatient.Text = ""
        PnlSePatient.Visible = False
        cmbPatient.SelectedIndex = 0
        cmbDoctor.SelectedIndex = 0
        cmbInsurance.SelectedIndex = 0
        cmbGroup.SelectedIndex = 0
        txtInsurance.Text = ""
        dtpDate.Value = Now

        txtinvoice.Text = ""
        cmbMadeBy.Text = Employee
        txtNotes.Text = ""
        cmbPayMode.SelectedIndex = 0

        cmbScrType.SelectedIndex = 0
        txtFees.Text = ""
        txtDiscount.Text = ""
        txtNetFees.Text = ""
        txtPaid.Text = ""
        txtBalance.Text = ""
        txtStatus.Text = ""
        txtStatus.Tag = ""
        txtSePatient.Text = ""
        TxtSpeciality.Text = ""
        cmbSePatient2.Text = ""
        cmbSeDoctor.SelectedIndex = 0
        cmbSearTreatment.SelectedIndex = 0
        cmbSearInsurance.SelectedIndex = 0
        cmbSeMode.SelectedIndex = 0
        cmbSeMade.SelectedIndex = 0
        cmbSeStatus.SelectedIndex = 0
        CmbCharge.SelectedIndex = 0
        dtpFrom.Value = Now
        dtpTo.Value = Now
        cmbScrType.SelectedIndex = 0
        TxtInsPaid.Text = ""
        TxtPpaid.Text = ""
        TxtBalanceB.Text = ""
        TxtInv.Text = ""
        State()
        'The next part is used to estimate the file no. that will be used
        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader
        Dr.Read()
        ' HasRows tells whether the setup query returned anything; with no setup row, numbering
        ' falls back to FileNoNone with an empty prefix.
        If Dr.HasRows Then
            Gd_Invoice_File_No = Dr.Item("setup_invoice_file_no")
            Gs_Invoice_File_Prefix = Dr.Item("setup_invoice_file_prefix")
        Else
            Gd_Invoice_File_No = FileNoType.FileNoNone
            Gs_Invoice_File_Prefix = ""
        End If
        ' The invoice number box can be edited only in manual numbering mode; in the other modes
        ' the generated number below is shown disabled.
        txtinvoice.Enabled = (Gd_Invoice_File_No = FileNoType.FileNoManual)
        ' Gfn_GenerateFileNo receives the invoices table, its inv_number column, the numbering
        ' mode and the prefix read above.
        txtinvoice.Text = Gfn_GenerateFileNo("invoices", "inv_number", Gd_Invoice_File_No, Gs_Invoice_File_Prefix)

        ApplyFormat(dtpDate)
        ApplyFormat(dtpFrom)
        ApplyFormat(dtpTo)
        Err.Clear()
        PnlPrice.Visible = False
        PnlPay.Visible = False
        txtPaid.Enabled = True
        CmbTreat.Enabled = True
        cmbGroup.Enabled = True

        cmdPrintInvo.Enabled = False

        ' The document-type list is rebuilt on each reset, so its four entries never pile up, and
        ' index 0 selects Invoice.
        cmbScrType.Items.Clear()
        cmbScrType.Items.Add("Invoice")
        cmbScrType.Items.Add("Quotation")
        cmbScrType.Items.Add("Reciept")
        cmbScrType.Items.Add("Balance Payment")
        cmbScrType.SelectedIndex = 0
        Inv = 0
        cmbgraph.SelectedIndex = 0
        cmbgraphspec.SelectedIndex = 0
        cmbgraphtreat.SelectedIndex = 0
        dtf.Value = Date.Today
        dtt.Value = Date.Today
        cmbsegroupby.SelectedIndex = 0
        cmdSave.Enabled = True


        'Justify that form valid for any update
        FormValidate(Me)
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        cmbSeType.SelectedIndex = 0
        Txtpatient.Enabled = True
        NowView = False
        ' The insurance and provider combos are disabled for users without that access, after
        ' FormValidate has run.
        If Not Access_Insurance Then
            cmbInsurance.Enabled = False
        End If

        If Not Access_Providers Then
            cmbGroup.Enabled = False
        End If

        gridView()
        ApplyFormat(dtpDate)
        ApplyFormat(dtpFrom)
        ApplyFormat(dtpTo)
        TxtTotal_Menu.Text = ""
        Lbl_onHand.Visible = False
        Labl_onHandTxt.Visible = False
        TxtAmount.Enabled = True

    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clearMe()
    End Sub

    Private Sub txtFees_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' IsNumber is given the box whose text changed.
        IsNumber(txtFees)
    End Sub

    Private Sub txtDiscount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        IsNumber(txtDiscount)
    End Sub

    Private Sub txtNetFees_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        IsNumber(txtNetFees)
    End Sub

    Private Sub txtPaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        IsNumber(txtPaid)
    End Sub


    Private Sub txtBalance_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        IsNumber(txtBalance)
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim i As Integer
        Dim Quantity As Integer
        Dim paidnow As Double
        If txtinvoice.Text = "" Then
            'If ther is not invoice number then user could not delete it
            Exit Sub
        End If
        ' Only a Yes answer deletes. Rows keyed by inv_ID are removed from six tables before stock
        ' is rebuilt, and the Stock rows whose Dispense_Id is this invoice go first, so the totals
        ' computed in the loop no longer count its dispensing.
        If MsgBox(msgDeleteCo, vbYesNo, msgTitle) = vbYes Then
            State()
            'Delete inv_amounts Payments
            cmd.CommandText = "delete from inv_amounts where inv_id=" & inv_ID
            cmd.ExecuteNonQuery()

            cmd.CommandText = "delete from inv_payments where inv_id=" & inv_ID
            cmd.ExecuteNonQuery()

            cmd.CommandText = "delete from inv_treatments where inv_id=" & inv_ID
            cmd.ExecuteNonQuery()

            cmd.CommandText = "delete from invoices where inv_id=" & inv_ID
            cmd.ExecuteNonQuery()


            cmd.CommandText = "delete from Companies_Deposit where Deposite_Inv_Id=" & inv_ID
            cmd.ExecuteNonQuery()

            cmd.CommandText = "delete from Stock where Dispense_Id=" & inv_ID
            cmd.ExecuteNonQuery()

            'Update Stock
            paidnow = 0

            If Dr.IsClosed Then
                Dr.Close()
            End If
            ' Each row of MyTempDt is a charge line: column 2 holds the charge id and column 4 the
            ' charge type, and lines with a negative type are skipped.
            For Each row In MyTempDt.Rows
                Dim ChargeId As Object = row(2)
                Dim Charge_Type As Integer = row(4)
                If Charge_Type < 0 Then Continue For
                'Case Treatment
                If Dr.IsClosed = False Then
                    Dr.Close()
                End If
                cmd.CommandText = "Select * from Temp_Charges where Temp_ChargesId=" & CLng(ChargeId)
                Dr = cmd.ExecuteReader
                Dim Quant As Integer = 0
                ' All Temp_Charges quantities for the charge are summed, with a null Temp_qty
                ' counting as 0; for example, rows of 2 and 3 give Qty 5.
                While Dr.Read
                    Quant = Quant + IIf(IsDBNull(Dr.Item("Temp_qty")), 0, Dr.Item("Temp_qty"))
                End While
                Dr.Close()
                Dim Paid As Integer = 0
                Quantity = Quant
                Dim dispense As Boolean = True
                Dim tid As Integer = 0
                Sql = "Select * from Treatments where treatId = " & CLng(ChargeId)
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                ' A treatment with no Product_Id yields tid 0, which skips stock handling for that
                ' line.
                If Dr.Read Then
                    tid = IIf(IsDBNull(Dr.Item("Product_Id")), 0, Dr.Item("Product_Id"))
                End If
                Dr.Close()

                If Not tid = 0 Then

                    Sql = "Select * From Products Where Product_Id=" & tid
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader
                    If Dr.Read Then
                        i = IIf(IsDBNull(Dr.Item("Quantity")), 0, Dr.Item("Quantity"))
                    End If
                    Dr.Close()

                    Dim Purchase_Qty As Object
                    Dim Dispense_Qty As Object
                    Dim Qty As Integer
                    Qty = Quant
                    Dim Quantity_Stock As Integer

                    ' On-hand stock is rebuilt from every Stock movement of the product and
                    ' written back to Products.Quantity. For example, purchases 50, dispensed 20,
                    ' purchase returns 5 and dispense returns 2 give 27. A null sum becomes 0.
                    Sql = "SELECT   SUM(Purchase_Qty - Dispense_Qty - Purchase_Return + Dispense_Return ) AS quantity FROM Stock WHERE Product_Id = " & tid
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader
                    If Dr.Read Then
                        Quantity_Stock = IIf(IsDBNull(Dr.Item("quantity")), 0, Dr.Item("quantity"))
                        Dr.Close()
                        Sql = "Update Products Set Quantity =  " & Quantity_Stock & " where Product_Id=" & tid
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    End If


                    Sql = " Select * from stock where Dispense_Id=" & inv_ID & " and Product_Id=" & tid
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader

                    Dim Opening_Stock As Object
                    Dim Purchase_Return As Object
                    Dim Dispense_Return As Object
                    Dim Closing_Stock As Object
                    ' If several Stock rows match, the values of the last row read are kept.
                    While Dr.Read
                        Opening_Stock = Dr.Item("Opening_Stock")
                        Purchase_Qty = Dr.Item("Purchase_Qty")
                        Dispense_Qty = Dr.Item("Dispense_Qty")
                        Purchase_Return = Dr.Item("Purchase_Return")
                        Dispense_Return = Dr.Item("Dispense_Return")
                        Closing_Stock = Dr.Item("Closing_Stock")
                    End While
                    Dr.Close()

                    If Dr.IsClosed = False Then
                        Dr.Close()
                    End If
                    cmd.CommandText = "Select * from Stock  where Dispense_Id=" & inv_ID & " and Product_Id=" & tid
                    Dr = cmd.ExecuteReader
                    ' The quantity is added back to both Dispense_Return and Closing_Stock only
                    ' when Stock rows for this invoice and product exist.
                    If Dr.HasRows Then
                        'update
                        Dr.Close()
                        Sql = "Update stock Set Dispense_Return=Dispense_Return+" & Qty & ",Closing_Stock=" & Closing_Stock + Qty & " where Dispense_Id=" & inv_ID & " and Product_Id=" & tid
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    End If

                End If
            Next
            ' After the confirmation message the form is reset to a new invoice.
            MsgBox(msgDeleted, vbOKOnly, msgTitle)
            clearMe()
        End If

    End Sub

    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged
        ' Selections made while an invoice is being viewed are ignored. A set Loads flag swallows
        ' exactly one event and then clears itself.
        If NowView Then Exit Sub
        If Loads Then
            Loads = False
            Exit Sub
        End If
        ' Nothing loads until a patient is picked; index 0 is the placeholder entry and -1 means
        ' no selection.
        If (cmbPatient.SelectedIndex = 0) Or (cmbPatient.SelectedIndex = -1) Then
            Exit Sub
        End If
        DocId = GetItemData(cmbDoctor, -1)
        If DocId = 0 Then Exit Sub
        State()
        Sql = "SELECT EMPLOYEES.empId, DEPARTMENTS.dept_name FROM EMPLOYEES INNER JOIN DEPARTMENTS ON EMPLOYEES.emp_dept = DEPARTMENTS.deptId where EMPLOYEES.empId=" & DocId
        cmd.CommandText = Sql
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dr.Read()
        LoadOthers = 1
        ' When the text changes, writing the department name raises TxtSpeciality_TextChanged,
        ' which reloads the treatments and grid for that speciality.
        If Dr.HasRows Then TxtSpeciality.Text = Dr.Item("dept_name")
        Dr.Close()
        PnlPrice.Visible = False

        State()
        Sql = "SELECT * from Rights where empId=" & DocId
        cmd.CommandText = Sql
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        ' The doctor's discount comes from the Rights row; a doctor with no row gets a discount of
        ' 0.
        If Not Dr.HasRows Then
            Discount = 0
            Exit Sub
        End If
        Dr.Read()
        Discount = Dr.Item("emp_discount")

    End Sub

    Private Sub cmbInsurance_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInsurance.SelectedIndexChanged
        If Not Access_Insurance Then
            Exit Sub
        End If
        If NowView Then Exit Sub
        ' During form loading the selection is forced back to the first entry instead of loading
        ' treatments.
        If OnLoading Then
            cmbInsurance.SelectedIndex = 0
            Exit Sub
        End If
        ' Treatments depend on the speciality, so a change made before a doctor has filled it in
        ' does nothing.
        If Trim(TxtSpeciality.Text) = "" Then Exit Sub
        LoadOthers = 1
        LoadTreatment(False)
        DropTemp()

        LoadGredT()
        ' With no insurance the number box is cleared. Otherwise it shows InsNum, and the group
        ' combo returns to its first entry when it holds more than two items.
        If cmbInsurance.SelectedIndex = 0 Or cmbInsurance.Text = "-None-" Then
            txtInsurance.Text = ""
        Else
            txtInsurance.Text = InsNum
            If cmbGroup.Items.Count > 2 Then
                cmbGroup.SelectedIndex = 0
            End If
        End If
        PnlPrice.Visible = False

    End Sub

    Private Sub TxtSpeciality_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSpeciality.TextChanged
        ' LoadTreatment stops while NowView is True, so the charges load first. NowView is then
        ' held True, so the doctor and insurance handlers the rest may trigger exit early. It is
        ' set back to False at the end.
        LoadOthers = 1
        CmbCharges.SelectedIndex = 0
        LoadTreatment(False)
        NowView = True
        DropTemp()

        LoadGredT()

        ' If the box held text, blanking txtFees raises the fee handler, so the net fee, balance
        ' and status are recomputed.
        txtFees.Text = ""
        NowView = False
    End Sub

    Private Sub txtFees_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaid.TextChanged, txtDiscount.TextChanged, txtFees.TextChanged
        ' Discount is a percentage. Above 100 the handler warns, sends a backspace keystroke,
        ' moves focus to the discount box and returns before any total changes.
        If Val(txtDiscount.Text) > 100 Then
            MsgBox("You are not authorised to give the discount more than 100%", MsgBoxStyle.Critical, Clinic)
            System.Windows.Forms.SendKeys.Send("{backspace}")
            txtDiscount.Focus()
            Exit Sub
        End If

        txtDiscount.Text = checkDouble(txtDiscount.Text)

        txtPaid.Text = checkDouble(txtPaid.Text)

        Dim Fees As Double
        Dim DiscountVal As Double
        Dim P As Double

        ' Empty boxes count as 0; other text is converted implicitly to Double.
        Fees = IIf(txtFees.Text = "", 0, txtFees.Text)
        DiscountVal = IIf(txtDiscount.Text = "", 0, txtDiscount.Text)
        Dim Tax1 As Double
        Dim Tax2 As Double
        Dim P2 As Double
        ' Worked example: fees 200 with a discount of 10 give a discount amount of 20 and P of
        ' 180. With Tax1 at 5 percent, Tax1 is 9 and P2 is 189.
        DiscountVal = Fees * (DiscountVal / 100)
        P = Fees - DiscountVal

        Tax1 = P * (Doctors_Ava.PublicTax1 / 100)
        P2 = P + Tax1
        ' Tax type 0 charges Tax2 on the discounted amount alone; any other type charges it on the
        ' amount that already includes Tax1. At 2 percent that is 3.6 or 3.78, so the net fee is
        ' 192.6 or 192.78.
        If Doctors_Ava.PublicTaxType = 0 Then
            Tax2 = P * (Doctors_Ava.PublicTax2 / 100)
        Else
            Tax2 = P2 * (Doctors_Ava.PublicTax2 / 100)
        End If

        ' The tax amounts are kept in form-level fields beyond this handler.
        Tax1Val = Tax1
        Tax2Val = Tax2


        Dim NetFees As Double
        NetFees = Math.Round(P + Tax1 + Tax2, 2)

        txtNetFees.Text = NetFees

        Dim Paid As Double
        Paid = IIf(txtPaid.Text = "", 0, txtPaid.Text)

        ' Balance is net fee minus paid and goes negative on overpayment; paying 100 on 192.6
        ' leaves 92.6.
        txtBalance.Text = NetFees - Paid
        Balance = CDbl(txtBalance.Text)
        ' The first case expression evaluates to 0, so a zero payment shows Unpaid. Otherwise an
        ' exact match is Paid, a smaller payment is Partially Paid and a larger one is Advance
        ' Paid.
        Select Case Paid
            Case 0 And NetFees = 0
                txtStatus.Text = "Unpaid"
            Case NetFees
                txtStatus.Text = "Paid"
            Case Is <= NetFees
                txtStatus.Text = "Partially Paid"
            Case Is >= NetFees
                txtStatus.Text = "Advance Paid"
        End Select

    End Sub

    Private Sub cmdClear_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        PaidApp = 0
        ' Clear is held True only while clearMe runs.
        Clear = True
        clearMe()

        Clear = False
        'This value zero to accept the inviice balance in pnlpay panel

        Balance = 0
        cmbPatient.Enabled = True
        cmbDoctor.Enabled = True
        cmbInsurance.Enabled = True
        dtpDate.Enabled = True
        cmdPrintInvo.Enabled = False
        ' DropTemp and LoadGredT run after the reset, in the same order the selection handlers
        ' use.
        DropTemp()
        LoadGredT()
        fload5 = 0
        PayEdit = 0  'this variable is used to detect if form having old data or cleared

        ' Date formats are applied again after the reset and reload.
        ApplyFormat(dtpDate)
        ApplyFormat(dtpFrom)
        ApplyFormat(dtpTo)
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        ' Clicking this label shows the balance through ShowBalance.
        ShowBalance()
    End Sub

End Class
