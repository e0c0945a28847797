' Drives the payment side of the invoice form. It switches the document between invoice,
' quotation, receipt and balance payment, recomputes the remaining balance as amounts are typed,
' and sums up what a patient's invoices cost and what has been paid on them. cmbScrType and
' cmbScrTypeB are kept in step: picking index 3 on the first swaps GroupBox4 for GrpBalance and
' sets Type to 3, and picking anything else on the second switches back and reselects the stored
' document type Inv. Inv, inv_ID and whether cmdSave is enabled decide which changes of type are
' allowed, and a refused change is reverted with a message. Database reads go through the shared
' cmd, Dr, ad and ds objects, with State() called before queries.
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Indices follow the list order 0 Invoice, 1 Quotation, 2 Receipt, 3 Balance Payment. Every
    ''' revert assigns SelectedIndex, which raises this handler again with the new index, so each
    ''' revert is followed by Exit Sub to stop the outer run. While cmdSave is enabled, receipt and
    ''' balance payment are refused.
    ''' </summary>
    Private Sub cmbScrType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbScrType.SelectedIndexChanged
        If Me.cmbScrType.SelectedIndex = 2 And Me.cmdSave.Enabled = True Then
            MsgBox("You cannot make a new Reciept without making it's Invoice!", MsgBoxStyle.Information, Clinic)
            Me.cmbScrType.SelectedIndex = 0
            Exit Sub
        End If

        If Me.cmbScrType.SelectedIndex = 3 And Me.cmdSave.Enabled = True Then
            MsgBox("Please Select The Record You want to pay for!", MsgBoxStyle.Information, Clinic)
            Me.cmbScrType.SelectedIndex = 0
            Exit Sub
        End If


        ' Balance payment goes ahead only for an invoice with money still owed: a quotation is
        ' sent back to index 1, and a receipt or a zero balance is sent back to its own type.
        If Me.cmbScrType.SelectedIndex = 3 Then
            If Inv = 1 Then
                Me.cmbScrType.SelectedIndex = 1
                Exit Sub
            ElseIf Inv = 2 Then
                MsgBox("Balance now is (0), No payment needed", MsgBoxStyle.Information, Clinic)
                Me.cmbScrType.SelectedIndex = Inv
                Exit Sub
            ElseIf Me.txtBalance.Text = "0" Then
                MsgBox("Balance now is (0), No payment needed", MsgBoxStyle.Information, Clinic)
                Me.cmbScrType.SelectedIndex = Inv
                Exit Sub
            Else
                Me.GrpBalance.Visible = True
                Me.GroupBox4.Visible = False
                ' GrpBalance is moved to GroupBox4's position so it takes that box's place on
                ' screen.
                Dim p As New Point
                p.Y = Me.GroupBox4.Location.Y
                p.X = Me.GroupBox4.Location.X
                Me.GrpBalance.Location = p
                ' The list is cleared before the four entries are added again, so repeated visits
                ' do not stack duplicates.
                Me.cmbScrTypeB.Items.Clear()
                Select Case Inv
                    Case 0
                        Me.Label7.Text = "Invoice"
                        Me.cmdPrintInvo.Text = "Print Invoice"
                    Case 1
                        Me.Label7.Text = "Qoutation"
                        Me.cmdPrintInvo.Text = "Print Qoutation"
                    Case 2
                        Me.Label7.Text = "Receipt"
                        Me.cmdPrintInvo.Text = "Print Receipt"
                End Select
                Me.cmbScrTypeB.Items.Add("Invoice")
                Me.cmbScrTypeB.Items.Add("Quotation")
                Me.cmbScrTypeB.Items.Add("Receipt")
                Me.cmbScrTypeB.Items.Add("Balance Payment")
                ' Type is set to 3 before the index, because assigning index 3 raises
                ' cmbScrTypeB_SelectedIndexChanged, which leaves the layout alone only when Type
                ' is 3 and the item is Balance Payment.
                Type = 3
                Me.cmbScrTypeB.SelectedIndex = 3
                Me.TxtInv.Text = Me.txtBalance.Text
                ' The second assignment wins. Each change of TxtInv raises TxtInv_TextChanged,
                ' which rewrites txtBalance as TxtInv less both paid boxes, so the copy below
                ' takes that recomputed value.
                TxtInv.Text = Balance
                Me.TxtBalanceB.Text = Me.txtBalance.Text
                Me.PnlPay.Visible = False

            End If
        Else
            ' A saved invoice becomes a receipt only when nothing is owed. For example, Balance 50
            ' shows the message and returns to invoice, while Balance 0 passes.
            If Me.Inv = 0 And Me.cmdSave.Enabled = False And Me.cmbScrType.SelectedIndex = 2 Then
                If Me.Balance > 0 Then
                    MsgBox("Balnance is " & Me.txtStatus.Text & ", System cannot make Reciept", MsgBoxStyle.Critical, Clinic)
                    Me.cmbScrType.SelectedIndex = 0
                End If
            End If

            Select Case Me.cmbScrType.SelectedIndex
                Case 0
                    Me.Label7.Text = "Invoice"
                    Me.cmdPrintInvo.Text = "Print Invoice"
                Case 1
                    Me.Label7.Text = "Qoutation"
                    Me.cmdPrintInvo.Text = "Print Qoutation"
                Case 2
                    Me.Label7.Text = "Receipt"
                    Me.cmdPrintInvo.Text = "Print Receipt"
            End Select
            ' Once saved, a receipt cannot turn back into an invoice or quotation, and an invoice
            ' cannot become a quotation.
            If Me.Inv = 2 And Me.cmdSave.Enabled = False Then
                If Me.cmbScrType.SelectedIndex = 0 Or Me.cmbScrType.SelectedIndex = 1 Then
                    MsgBox("Invalid Conversion!", MsgBoxStyle.Critical, Clinic)
                    Me.cmbScrType.SelectedIndex = 2
                    Exit Sub
                End If
            End If
            If Me.Inv = 0 And Me.cmdSave.Enabled = False Then
                If Me.cmbScrType.SelectedIndex = 1 Then
                    MsgBox("Invalid Conversion!", MsgBoxStyle.Critical, Clinic)
                    Me.cmbScrType.SelectedIndex = 0
                    Exit Sub
                End If
            End If
            Me.GrpBalance.Visible = False
            Me.GroupBox4.Visible = True
            If Me.Inv = 0 And Me.inv_ID <> 0 And Me.cmdSave.Enabled = False Then
                If Me.cmbScrType.SelectedIndex = 1 Then
                    MsgBox("Invalid Conversion!", MsgBoxStyle.Critical, Clinic)
                    Me.cmbScrType.SelectedIndex = 0
                    Exit Sub
                End If
            End If

            ' A saved quotation may become an invoice, which unlocks txtPaid, but it cannot skip
            ' straight to a receipt.
            If Me.Inv = 1 And Me.inv_ID <> 0 And Me.cmdSave.Enabled = False Then
                If Me.cmbScrType.SelectedIndex = 2 Then
                    MsgBox("Invalid Conversion!", MsgBoxStyle.Critical, Clinic)
                    Me.cmbScrType.SelectedIndex = 1
                    Exit Sub
                ElseIf Me.cmbScrType.SelectedIndex = 0 Then
                    Me.txtPaid.Enabled = True
                End If
            End If
        End If


        ' A quotation hides the paid and balance fields together with their labels.
        If Me.cmbScrType.SelectedIndex = 1 Then
            Me.txtPaid.Visible = False
            Me.Label5.Visible = False
            Me.txtBalance.Visible = False
            Me.Label21.Visible = False
            Me.Label22.Visible = False
        Else
            Me.txtPaid.Visible = True
            Me.Label5.Visible = True
            Me.txtBalance.Visible = True
            Me.Label21.Visible = True
            Me.Label22.Visible = True
        End If

        ' Viewing a saved invoice or quotation as a receipt locks the paid amount and the
        ' discount.
        If Me.cmdSave.Enabled = False Then
            If (Me.Inv = 0 Or Me.Inv = 1) And Me.cmbScrType.SelectedIndex = 2 Then
                Me.txtPaid.Enabled = False
                Me.txtDiscount.Enabled = False

            ElseIf Me.Inv = 1 And Me.inv_ID <> 0 And Me.cmdSave.Enabled = False Then
                If Me.cmbScrType.SelectedIndex = 0 Then
                    Me.txtPaid.Enabled = True
                End If
            End If
        End If
    End Sub

    Private Sub PriceInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriceInfo.Click
        If Me.PnlPrice.Visible = True Then
            Me.PnlPrice.Visible = False
        Else
            Me.PnlPrice.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Runs for any choice in the balance combo other than Balance Payment while Type is 3. It
    ''' restores the normal layout and reselects Inv in cmbScrType, and that assignment reruns the
    ''' cmbScrType handler to reset labels and field visibility.
    ''' </summary>
    Private Sub cmbScrTypeB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbScrTypeB.SelectedIndexChanged
        If Me.Type <> 3 Or Me.cmbScrTypeB.SelectedItem <> "Balance Payment" Then
            Me.GrpBalance.Visible = False
            Me.GroupBox4.Visible = True

            ' These reverts change cmbScrType, not this combo, and they exit before Inv is
            ' reselected.
            If Me.Inv = 2 Then
                If (Me.cmbScrType.SelectedIndex = 0 Or Me.cmbScrType.SelectedIndex = 1) And Me.cmdSave.Enabled = False Then
                    MsgBox("Invalid Conversion!", MsgBoxStyle.Critical, Clinic)
                    Me.cmbScrType.SelectedIndex = 2
                    Exit Sub
                End If
            End If

            If Me.Inv = 1 Then
                If Me.cmbScrType.SelectedIndex = 0 And Me.inv_ID <> 0 And Me.cmdSave.Enabled = False Then
                    MsgBox("Invalid Conversion!", MsgBoxStyle.Critical, Clinic)
                    Me.cmbScrType.SelectedIndex = 1
                    Exit Sub
                End If

            End If

            Me.cmbScrType.SelectedIndex = Inv

        End If

    End Sub

    ''' <summary>
    ''' Moves the typed amount between the patient box and the insurance box, so only one of them
    ''' holds it. Each assignment raises that box's TextChanged handler, which recomputes the
    ''' balance.
    ''' </summary>
    Private Sub ChkInsPaid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkInsPaid.CheckedChanged
        If Me.ChkInsPaid.Checked = True Then
            Me.TxtInsPaid.Enabled = True
            Me.TxtPpaid.Enabled = False
            Me.TxtInsPaid.Focus()
            Me.TxtInsPaid.Text = Me.TxtPpaid.Text
            Me.TxtPpaid.Text = ""
        Else
            Me.TxtInsPaid.Enabled = False
            Me.TxtPpaid.Enabled = True
            Me.TxtPpaid.Focus()
            Me.TxtPpaid.Text = Me.TxtInsPaid.Text
            Me.TxtInsPaid.Text = ""
        End If
    End Sub

    Private Sub TxtInsPaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtInsPaid.TextChanged
        ' A nonzero group item means a company is chosen. The amount is then compared with
        ' TextBox1, which LBLCompany_Click fills with the company's balance.
        If GetItemData(Me.cmbGroup) <> 0 Then

            If Val(TxtInsPaid.Text) > Val(Me.TextBox1.Text) Then
                ' For example, with a company balance of 300 and 500 typed, answering No sets the
                ' box to 300. That assignment raises this handler again, and 300 passes the check.
                If MsgBox("The company Balance is not enough to complete the payment process!!!" & vbCrLf & "Do you want to continue?!" & vbCrLf & "The Balance now is (" & Val(Me.TextBox1.Text) & ")", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Clinic) = MsgBoxResult.No Then
                    TxtInsPaid.Text = Me.TextBox1.Text
                End If
            End If
        End If
        ' This balance subtracts only the insurance amount. For example, TxtInv 200 and insurance
        ' 150 give 50.
        Me.TxtBalanceB.Text = Val(TxtInv.Text) - Val(TxtInsPaid.Text)
        Me.txtBalance.Text = Me.TxtBalanceB.Text
    End Sub

    Private Sub LBLCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBLCompany.Click
        ' The company's balance is what it deposited less what it paid on invoices, which are
        ' kept as negative deposits. With no rows the sum is null and Val shows 0.
        State()
        cmd.CommandText = "select sum(Deposit_Amount) from Companies_Deposit where Company_Id=?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@CompanyId", GetItemData(Me.cmbGroup))
        Me.TextBox1.Text = Val(cmd.ExecuteScalar().ToString)
        ' Parameters are cleared after the query so later uses of the shared cmd carry none.
        cmd.Parameters.Clear()
        Me.PnlCompany.Visible = True
    End Sub

    Private Sub Label43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label43.Click
        Me.PnlCompany.Visible = False
    End Sub

    Private Sub TxtPpaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPpaid.TextChanged
        Me.TxtPpaid.Text = checkDouble(Me.TxtPpaid.Text)

        ' This balance subtracts only the patient amount from TxtInv.
        Me.TxtBalanceB.Text = Val(TxtInv.Text) - Val(TxtPpaid.Text)
        Me.txtBalance.Text = Me.TxtBalanceB.Text

    End Sub

    Private Sub TxtInv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtInv.TextChanged
        ' Both paid boxes are subtracted here. For example, 200 − 50 − 30 gives 120.
        Me.TxtBalanceB.Text = Val(TxtInv.Text) - Val(TxtInsPaid.Text) - Val(TxtPpaid.Text)
        Me.txtBalance.Text = Me.TxtBalanceB.Text
    End Sub

    Private Sub CmdSearch_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSearch.Click
        gridView()
    End Sub

    ''' <summary>
    ''' Serves both cmbGroup and cmbsegroupby. The first event after loading is skipped once by
    ''' clearing OnLoading, and later changes reload the treatments and the temporary grid.
    ''' </summary>
    Private Sub cmbGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGroup.SelectedIndexChanged, cmbsegroupby.SelectedIndexChanged
        If Not Access_Providers Then
            Exit Sub
        End If

        If OnLoading Then
            OnLoading = False
            Exit Sub
        End If

        LoadOthers = 1
        LoadTreatment(False)
        DropTemp()
        LoadGredT()

        If Me.cmbGroup.SelectedIndex = 0 Then
            Exit Sub
        Else
            If (Me.cmbGroup.SelectedIndex <> 0 Or Me.cmbGroup.Text <> "-None-") Then
                ' The insurance combo is reset to its first entry only when it holds more than two
                ' entries. A pending Loading flag is used up once instead of resetting.
                If Me.cmbInsurance.Items.Count > 2 Then
                    If Not Loading Then
                        Me.cmbInsurance.SelectedIndex = 0
                    Else
                        Loading = False
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the payment grid and the amount, paid and balance labels for the chosen invoice. If no
    ''' invoice is chosen (item data 0), it does this for all invoices of the chosen patient.
    ''' </summary>
    Private Sub cmbpinvoice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpinvoice.SelectedIndexChanged
        Dim i As Object
        lblptype.Text = ""
        lblptype.Visible = False
        Dim invid As Integer = GetItemData(Me.cmbpinvoice)
        Dim x As String = "("
        ' The old Paid table is removed because Fill into an existing table would keep the earlier
        ' choice's rows alongside the new ones.
        If ds.Tables.Contains("Paid") Then ds.Tables.Remove("Paid")
        ' The shared reader must be closed before cmd runs another command.
        If Not Dr.IsClosed Then Dr.Close()

        If Not invid = 0 Then

            Sql = "SELECT * from inv_payments where inv_id = " & invid
        Else
            State()
            Sql = "Select * from Invoices where Inv_PetId=" & GetItemData(Me.cmbPatient)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader

            Dim ar As New ArrayList
            While Dr.Read
                ar.Add(Dr("inv_id"))
            End While
            Dr.Close()
            For i = 0 To ar.Count - 1
                x = x & ar(i) & ","
            Next
            ' The appended 0 closes the trailing comma and keeps the list non-empty. Ids 5 and 8
            ' give (5,8,0), and no invoices give (0).
            x &= 0
            x = x & ")"
            If x = "()" Then x = "(0)"


            Sql = "SELECT * from inv_payments where inv_id in " & x
        End If
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "Paid")
        ' The source is cleared first so the grid binds afresh to the rebuilt table.
        Me.GrdPay.DataSource = Nothing

        Me.GrdPay.DataSource = ds.Tables("Paid")
        Me.GrdPay.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        ' Columns are addressed by position in the SELECT * result, so a change in inv_payments
        ' column order changes which fields show under these headers.
        With Me.GrdPay
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).HeaderText = "Date"
            .Columns(2).DefaultCellStyle.Format = "D"
            .Columns(3).HeaderText = "Notes"
            .Columns(4).HeaderText = "Paid"
            .Columns(5).HeaderText = "Ins Paid"
            .Columns(6).Visible = False
            .Columns(7).Visible = False
            .Columns(8).Visible = False
            .Columns(9).Visible = False
        End With

        If invid = 0 Then
            Sql = "SELECT sum(inv_NetTotal) as Total from invoices where inv_id in " & x
        Else
            Sql = "SELECT sum(inv_NetTotal) as Total from invoices where inv_id = " & invid
        End If
        State()
        If Not Dr.IsClosed Then Dr.Close()
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader

        ' A SUM query returns one row even when nothing matches, with a null value. Assigning that
        ' null to Text throws, and the Catch then shows 0.
        If Not Dr.HasRows Then
            Me.lblPamount.Text = "0"
        Else
            Dr.Read()
            Try
                Me.lblPamount.Text = Dr("total")
            Catch ex As Exception
                Me.lblPamount.Text = "0"
            End Try

            If invid = 0 Then
                ' Adding the two sums gives null if either sum is null, for example when every
                ' matched inv_pay_ins is null. The paid label then falls back to 0.
                Sql = "SELECT sum(inv_pay_pat) + sum(inv_pay_ins) as Total from inv_payments where inv_id in " & x
            Else
                Sql = "SELECT sum(inv_pay_pat) + sum(inv_pay_ins) as Total from inv_payments where inv_id = " & invid
            End If
            State()
            If Not Dr.IsClosed Then Dr.Close()
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader

            If Not Dr.HasRows Then
                Me.lblPamount.Text = "0"
            Else
                Dr.Read()


                Try
                    Me.lblppaid.Text = Dr("total")
                Catch ex As Exception
                    Me.lblppaid.Text = "0"
                End Try


                ' The balance label shows the stored Inv_Balance sum, not a value computed from
                ' the two labels above.
                State()
                If invid = 0 Then
                    Sql = "SELECT sum(Inv_Balance) as Inv_Balance from Invoices where inv_id in " & x
                Else
                    Sql = "SELECT sum(Inv_Balance) as Inv_Balance from Invoices where inv_id = " & invid
                End If
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                Dr.Read()

                Try
                    Me.lblpBalance.Text = Dr("Inv_Balance")
                Catch ex As Exception
                    Me.lblpBalance.Text = ""
                End Try
            End If

        End If


    End Sub

    ''' <summary>
    ''' Recomputes the balance as amount less paid and classifies the payment. Blank labels are set
    ''' to 0 first.
    ''' </summary>
    Private Sub lblppaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.lblptype.Visible = True
        Dim paid As Double
        If Me.lblPamount.Text = "" Then Me.lblPamount.Text = "0"
        If Me.lblppaid.Text = "" Then Me.lblppaid.Text = "0"
        Me.lblpBalance.Text = Val(Me.lblPamount.Text) - Val(Me.lblppaid.Text)
        paid = Val(Me.lblppaid.Text)
        ' Equality is tested before the range checks. With an amount of 200, paid 0 gives Unpaid,
        ' 200 gives Paid, 150 gives Partially Paid and 250 gives Advance Paid.
        If paid = 0 Then
            Me.lblptype.Text = "Unpaid"
        ElseIf paid = Val(Me.lblPamount.Text) Then
            Me.lblptype.Text = "Paid"
        ElseIf paid <= Val(Me.lblPamount.Text) Then
            Me.lblptype.Text = "Partially Paid"
        ElseIf paid >= Val(Me.lblPamount.Text) Then
            Me.lblptype.Text = "Advance Paid"
        End If
    End Sub

    ''' <summary>
    ''' Maps each cmbsegroupby index from 0 to 9 to a report kind in Gd_Report and opens frmReport.
    ''' Any other index opens nothing, though the cursor is still reset.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportState()
        Gs_SelectionFormula = Nothing
        Me.Cursor = Cursors.WaitCursor

        If Me.cmbsegroupby.SelectedIndex = 0 Then
            Gd_Report = ReportsType.Invoices
            frmReport.Show()

        ElseIf Me.cmbsegroupby.SelectedIndex = 1 Then
            Gd_Report = ReportsType.invoices_pet
            frmReport.Show()

        ElseIf Me.cmbsegroupby.SelectedIndex = 2 Then
            Gd_Report = ReportsType.invoices_patient
            frmReport.Show()

        ElseIf Me.cmbsegroupby.SelectedIndex = 3 Then
            Gd_Report = ReportsType.invoice_doctor
            frmReport.Show()

        ElseIf Me.cmbsegroupby.SelectedIndex = 4 Then
            Gd_Report = ReportsType.invoice_dtreatment
            frmReport.Show()

        ElseIf Me.cmbsegroupby.SelectedIndex = 5 Then
            Gd_Report = ReportsType.invoices_pay
            frmReport.Show()

        ElseIf Me.cmbsegroupby.SelectedIndex = 6 Then
            Gd_Report = ReportsType.invoices_type
            frmReport.Show()

        ElseIf Me.cmbsegroupby.SelectedIndex = 7 Then
            Gd_Report = ReportsType.invoices_status
            frmReport.Show()

        ElseIf Me.cmbsegroupby.SelectedIndex = 8 Then
            Gd_Report = ReportsType.invoice_insurance
            frmReport.Show()

        ElseIf Me.cmbsegroupby.SelectedIndex = 9 Then
            Gd_Report = ReportsType.invoice_provider
            frmReport.Show()
        End If

        Me.Cursor = Cursors.Default
    End Sub

End Class
