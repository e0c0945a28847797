' Saves the invoice form, either rewriting an existing invoice or inserting a new one. Every query
' goes through one shared command, data reader and Sql string, so the steps run strictly one after
' another, and each step closes dr first so that only one reader is open on the connection. The
' save first passes three gates: text validation, the Access_Invoices module flag and the Out flag
' set by ValedateSave. It then resolves the insurance and group combo texts to ids. The update
' path rewrites the invoice, payment, amount and treatment rows, applies a new payment, flags
' refunds and reconciles product stock row by row from the grid; the insert path creates the
' invoice, reads back its id and copies the staged Temp_Charges lines into inv_treatments.
Imports MySql.Data.MySqlClient
Imports System.Data.Common
Imports System.Windows.Forms
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form
#Region "Selection"


    ''' <summary>
    ''' Runs the whole save from the edit button: gates, id lookups, then the update branch or the
    ''' insert branch, and finally a reset of the form in both cases.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click


        Dim InsId As Integer
        Dim GroupId As Integer
        Dim GroupInvCount As Integer

        ' A failed TextValidation on the form stops the save before anything is read or written.
        If TextValidation(Me) = False Then
            Exit Sub
        End If

        ' Without the Access_Invoices module the save always exits; a Yes answer only tries to
        ' open the registration page in the default browser, and a failure to start it just shows
        ' a message.
        If MoSch.Access_Invoices = False Then
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor-site.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else

            End If
            Exit Sub

        End If

        ' ValedateSave signals a stop through Out; resetting Out here lets the next click run
        ' normally.
        ValedateSave()

        If Out = True Then
            Out = False
            Exit Sub

        Else
            State()
            ' With the patient box checked, fixed values replace the patient and doctor ids and
            ' InvOut is set to 1.
            If ChkPatient.Checked = True Then
                If dr.IsClosed = False Then dr.Close()
                InvOut = 1
                PatId = 28
                DocId = 24
            End If

            ' Both "-None-" and "None" mean no insurance and are stored as id 0.
            If cmbInsurance.Text = "-None-" Or cmbInsurance.Text = "None" Then
                InsId = 0

            Else

                If dr.IsClosed = False Then dr.Close()
                ' If no insurance row has this name, InsId keeps its default of 0.
                Sql = "select * from Patient_Insurances where Ins_name=?"

                cmd.CommandType = CommandType.Text
                cmd.CommandText = Sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@InsName", cmbInsurance.Text)
                dr = cmd.ExecuteReader
                cmd.Parameters.Clear()
                If dr.Read = True Then
                    InsId = dr("InsId")
                End If
                dr.Close()

            End If

            If cmbGroup.Text = "-None-" Or cmbGroup.Text = "None" Then
                GroupId = 0

            Else
                If dr.IsClosed = False Then dr.Close()

                ' The group combo shows the group name followed by its category in parentheses,
                ' for example "Gold (Clinic)", so the query rebuilds that same label from both
                ' joined tables to match it.
                Sql = "SELECT * FROM Groubs INNER JOIN group_Type ON Groubs.groub_categ = group_Type.cat_id WHERE groubs.groub_name+' ('+group_Type.cat_name+')'=?"
                cmd.CommandType = CommandType.Text
                cmd.CommandText = Sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@GroupName", cmbGroup.Text)
                dr = cmd.ExecuteReader
                cmd.Parameters.Clear()
                dr.Read()

                ' When no group matched, reading groub_id throws and GroupId falls back to 0.
                Try
                    GroupId = dr("groub_id")

                Catch ex As Exception
                    GroupId = 0

                End Try

                dr.Close()
            End If
            ' An empty discount becomes "0" so that CalInvoices and the discount parameter both
            ' see a number.
            If txtDiscount.Text = "" Then txtDiscount.Text = "0"
            ' The status is stored as the final balance gives it.
            CalInvoices()

            ' A visible balance group takes the update branch; otherwise the insert branch runs,
            ' unless Inv equals the selected type index, in which case it jumps back here through
            ' UpdateInvoice.
            If grpBalance.Visible = True Then
' Target of the GoTo in the insert branch, so a matching document type is updated rather than
' inserted.
UpdateInvoice:
                Dim IpayMod As Byte = 0

                ' Status text maps to codes Paid 1, Partially Paid 2, Unpaid 3 and Advance Paid 4;
                ' any other text stores 0.
                Select Case txtStatus.Text
                    Case "Paid"
                        IpayMod = 1

                    Case "Partially Paid"
                        IpayMod = 2


                    Case "Unpaid"
                        IpayMod = 3

                    Case "Advance Paid"
                        IpayMod = 4


                End Select

                ' The checked-patient case keeps the fixed doctor id instead of reading the doctor
                ' combo.
                If ChkPatient.Checked = True Then
                    If dr.IsClosed = False Then dr.Close()
                    DocId = 24
                Else
                    DocId = GetItemData(cmbDoctor)
                End If


                ' Only invoice number, discount, paid, notes, balance and net total go in as
                ' parameters. The ? markers carry no names, so the AddWithValue calls below must
                ' stay in the same order as the markers in this statement.
                Sql = "Update Invoices set inv_number=?,inv_patientid=" & patientId & ",inv_doctorid=" & DocId & ""
                Sql = Sql & ",inv_insid=" & InsId & ",inv_gropid=" & GroupId & ",inv_date='" & dtpDate.Value & "',inv_modeid=" & GetItemData(cmbPayMode) & ","

                Sql = Sql & "inv_madeby=" & GetItemData(cmbMadeBy) & ",inv_discount=?,"
                Sql = Sql & "inv_paid=?,inv_notes=?,inv_status=" & IpayMod & ""
                ' The modified date is today in LocalFormat, while the refund flag, tax values and
                ' discount value come from form fields rather than parameters.
                Sql = Sql & ",inv_datemodified='" & Format(Date.Today, LocalFormat) & "',InvRefund=" & InvRefund & ""
                Sql = Sql & ",Inv_Balance=?,Inv_NetTotal=?"
                Sql = Sql & ",Inv_Tax1Val = " & Tax1Val & ",Inv_Tax2Val=" & Tax2Val & ",Inv_DiscountVal=" & MyDiscount & ""
                Sql = Sql & " where Inv_Id=" & inv_ID

                cmd.CommandText = Sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@InvNumber", txtinvoice.Text)
                ' A blank discount or paid box is sent as 0 instead of an empty string.
                cmd.Parameters.AddWithValue("@Discount", IIf(Trim(txtDiscount.Text) = "", 0, txtDiscount.Text))
                cmd.Parameters.AddWithValue("@Paid", IIf(Trim(txtPaid.Text) = "", 0, txtPaid.Text))
                cmd.Parameters.AddWithValue("@Notes", txtNotes.Text)
                cmd.Parameters.AddWithValue("@Balance", txtBalance.Text)
                cmd.Parameters.AddWithValue("@NetTotal", txtNetFees.Text)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                State()

                If dr.IsClosed = False Then dr.Close()

                ' The payment row is rewritten with the new paid amount and mode only when the
                ' invoice has exactly one payment; with several payments the existing rows stay as
                ' they are.
                cmd.CommandText = "Select count(inv_pay_id) from inv_payments where inv_id= " & inv_ID
                Dim countPayRow As Integer = cmd.ExecuteScalar()

                If countPayRow = 1 Then

                    Sql = "Update inv_payments set inv_pay_pat= ?,inv_pay_modeid=" & GetItemData(cmbPayMode)
                    Sql = Sql & " where inv_id=" & inv_ID
                    cmd.CommandText = Sql
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@PayPat", IIf(Trim(txtPaid.Text) = "", 0, txtPaid.Text))
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                End If

                ' The invoice's inv_amounts row is set to the current fees text.
                Sql = "Update inv_amounts set inv_amount= ? where inv_id=" & inv_ID
                cmd.CommandText = Sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Amount", txtFees.Text)

                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()

                If dr.IsClosed = False Then dr.Close()

                ' Treatment lines are replaced only when Click is set: all lines for the invoice
                ' are deleted, then every Temp_Charges row is copied with that table's own inv_id,
                ' so the staging table must hold only this invoice's lines. Click is then reset.
                If Click = True Then
                    Sql = "delete from inv_treatments where inv_id=" & inv_ID
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()

                    cmd.CommandText = "insert into inv_treatments(inv_id,inv_treatid,inv_qty,inv_price) select inv_id,Temp_ChargesID,Temp_qty,Temp_price from Temp_Charges"
                    cmd.ExecuteNonQuery()

                    Click = False

                End If

                ' AppliedPay ensures the payment block inserts at most once, even when it is
                ' reached again through the GoTo jumps below.
                Dim AppliedPay As Boolean = False

                ' The payment step is skipped entirely when the second document type (index 1) is
                ' selected.
                If cmbScrType.SelectedIndex <> 1 Then
                    Try
                        If (TxtInsPaid.Text <> "" Or TxtInsPaid.Text <> "0") And (TxtPpaid.Text <> "" Or TxtPpaid.Text <> "0") Then

                            ' The block is entered directly only when both the insurance and the
                            ' patient paid boxes have text; the jumps further down enter it when
                            ' just one of them does.
                            If TxtInsPaid.Text <> "" And TxtPpaid.Text <> "" Then
ApplyPayment:

                                ' A blank box counts as 0. Other text is converted implicitly, so
                                ' non-numeric input throws and ends the payment step in the Catch.
                                Dim Pt, Inspt As Double

                                If TxtInsPaid.Text = "" Then
                                    Inspt = 0
                                Else
                                    Inspt = TxtInsPaid.Text
                                End If

                                If TxtPpaid.Text = "" Then
                                    Pt = 0
                                Else
                                    Pt = TxtPpaid.Text
                                End If

                                ' A new payment row is added only when txtPaid still equals
                                ' PayEdit. The date literal uses month/day/year with the invariant
                                ' culture, so the regional settings cannot reorder it.
                                If txtPaid.Text = PayEdit Then
                                    cmd.CommandText = "insert into inv_payments(inv_id,inv_pay_date,inv_pay_notes,inv_pay_pat,inv_pay_ins,inv_pay_modeid,inv_pay_madebyid,inv_pay_date_created,inv_pay_date_modified) values(" & inv_ID & ",#" & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#,?," & Pt & "," & Inspt & "," & GetItemData(cmbPayMode) & ",'" & GetItemData(cmbMadeBy) & "','" & Format(Date.Today, LocalFormat) & "','" & Format(Date.Today, LocalFormat) & "')"
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.AddWithValue("@Notes", txtNotes.Text)
                                    cmd.ExecuteNonQuery()
                                    cmd.Parameters.Clear()

                                    If cmbGroup.Text <> "-None-" Or cmbGroup.Text <> "None" Then
                                        If cmbGroup.SelectedIndex <> 0 Then
                                            ' The id of the payment just inserted is taken as the
                                            ' largest inv_pay_id, which holds only while no other
                                            ' payment is inserted between the two statements.
                                            cmd.CommandText = "Select max(inv_pay_id) as MaxId from inv_payments"
                                            Dim LId As Integer = cmd.ExecuteScalar
                                            Sql = "Insert Into Companies_Deposit(Company_Id,Deposit_Amount,Deposit_Date,Deposit_PayMod,Deposite_Type,Deposite_Inv_Id,Deposite_Inv_Pay_Id) "
                                            ' The insurance share is booked as a negative company
                                            ' deposit of type 1 that is linked to the invoice and
                                            ' the payment, so an insurance payment of 150 is
                                            ' stored as -150.
                                            Sql = Sql & "Values(" & GroupId & "," & Inspt * (-1) & ",'" & Format(dtpDate.Value, LocalFormat) & "'," & GetItemData(cmbPayMode) & ",1," & inv_ID & "," & LId & ")"
                                            cmd.CommandText = Sql
                                            cmd.ExecuteNonQuery()
                                        End If
                                    End If
                                    If dr.IsClosed = False Then dr.Close()

                                    AppliedPay = True

                                End If

                            End If

                        End If

                        ' Re-entry into ApplyPayment: if nothing was applied yet and at least one
                        ' of the two boxes has text, control jumps back into the block; when both
                        ' boxes are blank no payment is ever inserted.
                        If txtPaid.Text = PayEdit Then

                            If AppliedPay = False And (TxtInsPaid.Text <> "" And TxtPpaid.Text <> "") Then GoTo ApplyPayment

                            If AppliedPay = False And (TxtPpaid.Text = "" And TxtInsPaid.Text <> "") Then GoTo ApplyPayment

                            If AppliedPay = False And (TxtPpaid.Text <> "" And TxtInsPaid.Text = "") Then GoTo ApplyPayment

                        End If

                    Catch ex As Exception
                        ' Any failure in the payment step is swallowed after the leftover
                        ' parameters are cleared, so the save goes on to the refund check.
                        cmd.Parameters.Clear()
                    End Try
                End If

                If dr.IsClosed = False Then dr.Close()
                ' A single treatment line with a negative quantity marks the whole invoice as a
                ' refund. This step only sets the flag to 1 and never clears it back to 0.
                cmd.CommandText = "Select count(inv_id) as Total from inv_treatments where (inv_qty < 0 ) and  inv_id = " & inv_ID
                Dim RefundNum As Integer = cmd.ExecuteScalar
                If RefundNum <> 0 Then
                    If dr.IsClosed = False Then dr.Close()
                    cmd.CommandText = "Update Invoices Set InvRefund=1 where Inv_Id=" & inv_ID
                    cmd.ExecuteNonQuery()
                End If

                Dim tid As Integer
                Dim closing As Double = 0
                Err.Clear()
                If dr.IsClosed = True Then dr.Close()
                Try
                    ' Stock is reconciled once per grid row. Cell 2 holds the treatment id, cell 3
                    ' the item number and cell 4 a quantity, and rows with a negative value in
                    ' cell 4 are skipped.
                    For Each drsm As DataGridViewRow In GRDT.Rows
                        tid = drsm.Cells(2).Value 'treatment id
                        Dim TempQty As Integer = 0
                        Dim SuppieQty As Integer = 0
                        Dim DispenseQty As Integer = 0
                        Dim Diff As Integer = 0

                        Dim oldinv As Integer = drsm.Cells(4).Value

                        If oldinv < 0 Then

                        Else

                            ' TempQty sums every staged quantity for this treatment, counting
                            ' nulls as 0.
                            cmd.CommandText = "Select * from Temp_Charges where Temp_ChargesId=" & tid
                            dr = cmd.ExecuteReader
                            While dr.Read = True
                                TempQty = TempQty + IIf(IsDBNull(dr("Temp_qty")) = True, 0, dr("Temp_qty"))
                            End While
                            dr.Close()

                            Dim CurQty As Integer
                            CurQty = 0

                            CurQty = TempQty
                            Dim Qty As Integer = 0
                            Dim Update As Boolean = True

                            Dim Prodid As Integer = 0

                            Sql = "Select * from Treatments where treatId = " & tid
                            cmd.CommandText = Sql
                            dr = cmd.ExecuteReader
                            ' A treatment without a linked product gives Prodid 0, so no stock
                            ' work is done for that row.
                            If dr.Read = True Then Prodid = IIf(IsDBNull(dr("Product_Id")) = True, 0, dr("Product_Id"))
                            dr.Close()

                            Dim ProdStock As Integer

                            If Prodid <> 0 Then
                                Sql = "Select * From Products Where Product_Id=" & Prodid
                                cmd.CommandText = Sql
                                dr = cmd.ExecuteReader
                                If dr.Read Then
                                    ProdStock = IIf(IsDBNull(dr("Quantity")) = True, 0, dr("Quantity"))

                                End If
                                dr.Close()
                                Dim itemno As String = drsm.Cells(3).Value

                                Dim TempReQty As Integer = 0


                                ' TempReQty sums column 4 of the rows in MyTempDt whose column 3
                                ' equals this item number. Diff is the change against that figure:
                                ' staged 5 against 3 gives Diff 2, which is dispensed, and staged
                                ' 1 against 3 gives -2, which is returned.
                                For Each drt As Object In MyTempDt.Rows
                                    If drt(3) = itemno Then
                                        TempReQty += drt(4)
                                    End If

                                Next

                                Diff = TempQty - TempReQty


                                ' Product quantity is recalculated from the stock ledger as
                                ' purchases minus dispenses minus purchase returns plus dispense
                                ' returns, for example 100 - 30 - 5 + 2 = 67. This recalculation
                                ' happens before this invoice's change is written below.
                                Sql = "SELECT   SUM(Purchase_Qty - Dispense_Qty - Purchase_Return + Dispense_Return ) AS quantity FROM Stock WHERE Product_Id = " & Prodid
                                cmd.CommandText = Sql
                                dr = cmd.ExecuteReader
                                If dr.Read = True Then
                                    Dim SQty As Integer
                                    SQty = dr("quantity")
                                    dr.Close()
                                    Sql = "Update Products Set Quantity =  " & SQty & " where Product_Id=" & Prodid
                                    cmd.CommandText = Sql
                                    cmd.ExecuteNonQuery()
                                End If

                                ' The values come from the last stock row for this invoice and
                                ' product. With no such row, opCl stays Nothing, which the
                                ' arithmetic below treats as 0.
                                Sql = " Select * from stock where Dispense_Id=" & inv_ID & " and Product_Id=" & Prodid
                                cmd.CommandText = Sql
                                dr = cmd.ExecuteReader
                                Dim opStock, opPurchase, opD, opd_return, opP_Ret, opCl
                                While dr.Read = True
                                    opStock = dr("Opening_Stock")
                                    opPurchase = dr("Purchase_Qty")
                                    opD = dr("Dispense_Qty")
                                    opP_Ret = dr("Purchase_Return")
                                    opd_return = dr("Dispense_Return")
                                    opCl = dr("Closing_Stock")

                                End While
                                dr.Close()
                                If dr.IsClosed = False Then dr.Close()

                                ' An existing stock row for this invoice and product is adjusted
                                ' in place; otherwise a new row is inserted.
                                cmd.CommandText = "Select * from Stock  where Dispense_Id=" & inv_ID & " and Product_Id=" & Prodid
                                dr = cmd.ExecuteReader
                                If dr.HasRows = True Then
                                    dr.Close()
                                    If Diff > 0 Then
                                        ' Dispensing more raises Dispense_Qty by Diff, and the
                                        ' closing stock becomes the previous closing stock minus
                                        ' Diff.
                                        Sql = "Update stock Set Dispense_Qty=Dispense_Qty+" & Diff & ",Closing_Stock=" & opCl - Diff & " where Dispense_Id=" & inv_ID & " and Product_Id=" & Prodid
                                        cmd.CommandText = Sql
                                        cmd.ExecuteNonQuery()
                                    ElseIf Diff < 0 Then
                                        ' A negative Diff is added to Dispense_Return as a
                                        ' positive amount, for example Diff -2 adds 2.
                                        Sql = "Update stock Set Dispense_Return=Dispense_Return+" & (Diff * -1) & ",Closing_Stock=" & opCl - Diff & " where Dispense_Id=" & inv_ID & " and Product_Id=" & Prodid
                                        cmd.CommandText = Sql
                                        cmd.ExecuteNonQuery()
                                    End If
                                Else
                                    dr.Close()
                                    ' A new ledger row takes its opening stock from the product
                                    ' quantity read earlier and is linked to this invoice through
                                    ' Dispense_Id.
                                    If Diff > 0 Then
                                        Sql = "Insert Into Stock(Stock_Date,Product_Id,Opening_Stock,Purchase_Qty"
                                        Sql = Sql & ",Dispense_Qty,Purchase_Return,Dispense_Return,Closing_Stock"
                                        Sql = Sql & ",Purchase_Id,Dispense_Id,Status) values("
                                        Sql = Sql & "'" & Format(Date.Today, LocalFormat) & "'," & Prodid & "," & ProdStock & ","
                                        Sql = Sql & "0," & Diff & ",0,0," & opCl + Diff & ",0," & inv_ID & ",0)"

                                        cmd.CommandText = Sql
                                        cmd.ExecuteNonQuery()
                                    ElseIf Diff < 0 Then
                                        Sql = "Insert Into Stock(Stock_Date,Product_Id,Opening_Stock,Purchase_Qty"
                                        Sql = Sql & ",Dispense_Qty,Purchase_Return,Dispense_Return,Closing_Stock"
                                        Sql = Sql & ",Purchase_Id,Dispense_Id,Status) values("
                                        Sql = Sql & "'" & Format(Date.Today, LocalFormat) & "'," & Prodid & "," & ProdStock & ","
                                        Sql = Sql & Diff & ",0,0,0," & opCl - Diff & "," & inv_ID & ",0 ,0)"

                                        cmd.CommandText = Sql
                                        cmd.ExecuteNonQuery()
                                    End If
                                End If

                            End If
                        End If
                    Next
                Catch ex As Exception

                End Try
                ' Errors in the stock loop are discarded by the empty Catch, so this message
                ' appears whether or not every row was reconciled.
                MsgBox(msgEdited, MsgBoxStyle.Information, msgTitle)

            Else

                If Inv = cmbScrType.SelectedIndex Then GoTo UpdateInvoice

                Dim OldInvId As Integer = inv_ID

                If dr.IsClosed = False Then dr.Close()
                ' Duplicate check: the invoice number must not already exist among invoices of the
                ' selected type or of type 2; a match stops the save with a message.
                cmd.CommandText = "select * from invoices where inv_number=? and inv_inv in(" & cmbScrType.SelectedIndex & ",2)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@InvNumber", txtinvoice.Text)

                dr = cmd.ExecuteReader()
                cmd.Parameters.Clear()
                If dr.Read = True Then
                    MsgBox("This " & cmbScrType.Text & " already exists!", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If


                If dr.IsClosed = False Then dr.Close()


                ' On insert the status comes from Val of txtStatus.Tag rather than from the text
                ' mapping used on update, so an empty Tag stores 0. The pet id comes from PatId,
                ' and the invoice date is today, not the date picker.
                cmd.CommandText = "insert into invoices(inv_number,inv_patientid,inv_doctorid,inv_insid,Inv_gropid,inv_date,inv_modeid,inv_madeby,inv_discount,inv_paid,inv_notes,inv_status,inv_datecreated,inv_datemodified,inv_inv,Inv_Paid_App,Inv_Balance,Inv_NetTotal,Inv_Tax1Val,Inv_Tax2Val,Inv_DiscountVal,InvRefund,Inv_PetId) values(?," & patientId & "," & GetItemData(cmbDoctor) & "," & InsId & "," & GroupId & ",'" & Format(Date.Today, LocalFormat) & "'" & "," & GetItemData(cmbPayMode) & "," & GetItemData(cmbMadeBy) & ",?,?,?" & ",'" & Val(txtStatus.Tag) & "','" & Format(Date.Today, LocalFormat) & "','" & Format(Date.Today, LocalFormat) & "'," & cmbScrType.SelectedIndex & "," & PaidApp & ",?,?," & Tax1Val & "," & Tax2Val & "," & MyDiscount & "," & InvRefund & "," & PatId & ")"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@InvNumber", txtinvoice.Text)
                cmd.Parameters.AddWithValue("@Discount", IIf(Trim(txtDiscount.Text) = "", 0, txtDiscount.Text))
                cmd.Parameters.AddWithValue("@Paid", IIf(Trim(txtPaid.Text) = "", 0, txtPaid.Text))
                cmd.Parameters.AddWithValue("@Notes", txtNotes.Text)
                cmd.Parameters.AddWithValue("@Balance", txtBalance.Text)
                cmd.Parameters.AddWithValue("@NetTotal", txtNetFees.Text)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()

                If dr.IsClosed = False Then dr.Close()

                ' The new invoice's id is read back as the largest inv_id and becomes inv_ID for
                ' every insert that follows.
                cmd.CommandText = "select max(inv_id) as d from invoices "
                dr = cmd.ExecuteReader
                dr.Read()
                inv_ID = dr("d")

                If dr.IsClosed = False Then dr.Close()
                Dim Appied As Boolean = False
                ' The first payment row carries the patient paid amount (0 when blank) and an
                ' insurance share of 0.
                cmd.CommandText = "insert into inv_payments(inv_id,inv_pay_date,inv_pay_notes,inv_pay_pat,inv_pay_ins,inv_pay_modeid,inv_pay_madebyid,inv_pay_date_created,inv_pay_date_modified) values(" & inv_ID & ",#" & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#,?,?" & ",0" & "," & GetItemData(cmbPayMode) & ",'" & GetItemData(cmbMadeBy) & "','" & Format(Date.Today, LocalFormat) & "','" & Format(Date.Today, LocalFormat) & "')"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Notes", txtNotes.Text)
                cmd.Parameters.AddWithValue("@PayPat", IIf(Trim(txtPaid.Text) = "", 0, txtPaid.Text))
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                ' A failed amount insert is swallowed, so the rest of the insert still runs.
                Try
                    cmd.CommandText = "insert into inv_amounts(inv_id,inv_amount) values(" & inv_ID & ",?)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Amount", txtFees.Text)
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()

                Catch ex As Exception
                    cmd.Parameters.Clear()
                End Try


                If dr.IsClosed = False Then dr.Close()

                ' Every staged row is stamped with the new id before the copy, because the insert
                ' below takes inv_id from Temp_Charges itself.
                cmd.CommandText = "Update Temp_Charges set inv_id=" & inv_ID
                cmd.ExecuteNonQuery()


                cmd.CommandText = "insert into inv_treatments(inv_id,inv_treatid,inv_qty,inv_price) select inv_id,Temp_ChargesID,Temp_qty,Temp_price from Temp_Charges"
                cmd.ExecuteNonQuery()

                If dr.IsClosed = False Then dr.Close()

                MsgBox(" A new " & cmbScrType.Text & " wase saved successfully!", MsgBoxStyle.Information, msgTitle)
            End If
            ' Both branches end here: the leftover Err state is cleared, the form and grid are
            ' reset, and the fields that editing disables are enabled again.
            Err.Clear()

            clearMe()
            gridView()
            Txtpatient.Enabled = True
            cmbDoctor.Enabled = True
            cmbInsurance.Enabled = True
            dtpDate.Enabled = True


        End If


    End Sub
#End Region

End Class
