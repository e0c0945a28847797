' Saves a new invoice from the form. It checks the licence and the trial row limit, validates the
' fields, and resolves the insurance and group ids from the combo text. It then inserts the
' invoice, reads back its inv_id by invoice number, and writes the payment, amount and treatment
' rows that hang off that id. For each grid row whose treatment is linked to a product, it brings
' stock into line: it recomputes the product quantity from Stock, updates or inserts the Stock row
' for this invoice, and recomputes again. Every query shares the form's cmd and Dr, so each reader
' is closed and the parameters cleared before cmd is reused.
Imports System.Data.OleDb

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form



    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click


        ' Without invoice access, the user is offered the registration page in the browser. Both
        ' answers end the save, and a failure to launch the browser is reported as a connection
        ' error.
        If Not MoSch.Access_Invoices Then
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor-site.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
                Exit Sub
            Else
                Exit Sub
            End If
        End If


        '----------Trial---------
        If MoSch.ISTrial Then
            State()
            ' The trial limit counts every stored invoice. With 9 stored, the save goes ahead and
            ' makes 10, and the next attempt sees 10 and stops.
            cmd.CommandText = "Select Count(inv_id) from Invoices"
            Dim Num As Integer = cmd.ExecuteScalar
            If Num >= 10 Then
                If MsgBox("Only 10 Records  allowed in the trial version!, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                    Try
                        System.Diagnostics.Process.Start("http://www.vendor-site.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                    Catch ex As Exception
                        MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                    End Try
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If
        End If
        '*********End Trial*******************


        Dim Cliving As Integer

        ' A checked ChkPatient saves the invoice with InvOut = 1 and fixed patient, doctor and pet
        ' ids, so the patient and doctor checks below are skipped.
        If ChkPatient.Checked Then
            If Not Dr.IsClosed Then Dr.Close()
            InvOut = 1
            PatId = 28
            DocId = 24
            Cliving = 31

        Else
            ' Cliving comes from the item data of cmbPatient and is stored later as inv_petid.
            Cliving = GetItemData(cmbPatient, -1)
            InvOut = 0

            If Trim(Txtpatient.Text) = "" Then
                Err.SetError(Txtpatient, "Cannot leave this Field blank")
                Txtpatient.Focus()
                Exit Sub

            Else
                ' The stored patient id is the patientId field. The text box is only tested for
                ' being blank.
                PatId = patientId
            End If


            ' Index 0 of each combo is the placeholder, so selecting it counts as leaving the
            ' field empty.
            If cmbDoctor.SelectedIndex = 0 Then
                Err.SetError(cmbDoctor, "Cannot leave this Field blank")
                Out = True
                Exit Sub
            Else
                DocId = GetItemData(cmbDoctor, -1)
            End If
        End If

        ' Checks stop at the first empty field, and Err marks only that control.
        If txtinvoice.Text = "" Then
            Err.SetError(txtinvoice, "Cannot leave this Field blank")
            Out = True
            Exit Sub
        End If

        If cmbMadeBy.SelectedIndex = 0 Then
            Err.SetError(cmbMadeBy, "Cannot leave this Field blank")
            Out = True
            Exit Sub
        End If
        If cmbPayMode.SelectedIndex = 0 Then
            Err.SetError(cmbPayMode, "Cannot leave this Field blank")
            Out = True
            Exit Sub
        End If
        If txtFees.Text = "" Then
            Err.SetError(txtFees, "Cannot leave this Field blank")
            Exit Sub
        End If
        If txtNetFees.Text = "" Then
            Err.SetError(txtNetFees, "Cannot leave this Field blank")
            Out = True
            Exit Sub
        End If

        If txtBalance.Text = "" Then
            Err.SetError(txtBalance, "Cannot leave this Field blank")
            Out = True
            Exit Sub
        End If

        State()

        Dim InsuranceId As Integer
        Dim groubid As Integer


        ' "None" gives 0. A name with no matching row also gives 0, because reading a column from
        ' a reader with no row throws and the catch sets 0.
        If InsuranceId = 0 Then
            If cmbInsurance.Text = "None" Then
                InsuranceId = 0
            Else
                If Not Dr.IsClosed Then Dr.Close()
                Sql = "select * from Patient_Insurances where Ins_name=?"
                cmd.CommandType = CommandType.Text

                cmd.CommandText = Sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Ins_name", cmbInsurance.Text)

                Dr = cmd.ExecuteReader
                Dr.Read()
                Try
                    InsuranceId = Dr("InsId")

                Catch ex As Exception
                    InsuranceId = 0
                End Try
                Dr.Close()
                cmd.Parameters.Clear()
            End If
        End If

        ' The combo text must equal the group name followed by its category in parentheses. For
        ' example, groub_name "Cats" with cat_name "Club" matches "Cats (Club)".
        If cmbGroup.Text = "-None-" Or cmbGroup.Text = "None" Then
            groubid = 0
        Else
            If Not Dr.IsClosed Then Dr.Close()
            Sql = "SELECT * FROM Groubs INNER JOIN group_Type ON Groubs.groub_categ = group_Type.cat_id WHERE groubs.groub_name+' ('+group_Type.cat_name+')'=?"
            cmd.CommandType = CommandType.Text

            cmd.CommandText = Sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@groub_name", cmbGroup.Text)

            Dr = cmd.ExecuteReader
            Dr.Read()
            Try
                groubid = Dr("groub_id")

            Catch ex As Exception
                groubid = 0
            End Try
            Dr.Close()
            cmd.Parameters.Clear()
        End If


        ' A blank discount becomes "0" before CalInvoices runs and before the value is bound
        ' below.
        If txtDiscount.Text = "" Then txtDiscount.Text = "0"
        ' The status is stored as the final balance gives it.
        CalInvoices()

        Dim Stat As Byte = 0

        ' Status text maps to codes 1 to 4, and any other text leaves Stat at 0.
        Select Case txtStatus.Text
            Case "Paid"
                Stat = 1
            Case "Partially Paid"
                Stat = 2
            Case Is = "Unpaid"
                Stat = 3
            Case Is = "Advance Paid"
                Stat = 4

        End Select


        ' OleDb binds ? marks by position, not by name. The six AddWithValue calls must keep the
        ' order of the marks: number, discount, paid, notes, balance, net total. Every other value
        ' is concatenated into the SQL text.
        cmd.CommandText = "insert into invoices(inv_number,inv_patientid,inv_doctorid,inv_insid,inv_gropid,inv_date,inv_modeid,inv_madeby,inv_discount,inv_paid,inv_notes,inv_status,inv_datecreated,inv_datemodified,inv_inv,Inv_Paid_App,inv_petid,Inv_Balance,Inv_NetTotal,Inv_Tax1Val,Inv_Tax2Val,Inv_DiscountVal,Inv_Out) " & _
        "values(?," & PatId & "," & DocId & "," & InsuranceId & "," & groubid & ",'" & Format(dtpDate.Value, LocalFormat) & "'," & _
        GetItemData(cmbPayMode, -1) & "," & GetItemData(cmbMadeBy, -1) & ",?" & _
        ",?,?," & Stat & ",'" & Format(Date.Today, LocalFormat) & "','" & Format(Date.Today, LocalFormat) & "'," & cmbScrType.SelectedIndex & "," & PaidApp & "," & Cliving & ",  ?,?," & Tax1Val & "," & Tax2Val & "," & MyDiscount & "," & InvOut & ")"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@inv_number", txtinvoice.Text)
        ' A blank field binds 0, and Val reads only the leading number, so "12.5abc" binds 12.5.
        cmd.Parameters.AddWithValue("@inv_discount", IIf(Trim(txtDiscount.Text) = "", 0, Val(txtDiscount.Text)))
        cmd.Parameters.AddWithValue("@inv_paid", IIf(Trim(txtPaid.Text) = "", 0, Val(txtPaid.Text)))
        cmd.Parameters.AddWithValue("@inv_notes", txtNotes.Text)
        cmd.Parameters.AddWithValue("@Inv_Balance", Val(txtBalance.Text))
        cmd.Parameters.AddWithValue("@Inv_NetTotal", Val(txtNetFees.Text))
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()


        State()

        If Not Dr.IsClosed Then Dr.Close()
        ' The new row's id is found by its invoice number. If that number is stored more than
        ' once, the first row returned is used.
        cmd.CommandText = "select inv_id from invoices where inv_number=?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@inv_number", txtinvoice.Text)
        Dr = cmd.ExecuteReader
        Dr.Read()
        inv_ID = Dr("inv_id")

        If Not Dr.IsClosed Then Dr.Close()
        cmd.Parameters.Clear()

        ' Script type index 1 writes no payment. Otherwise the paid amount is recorded as the
        ' patient share, with 0 for insurance.
        If cmbScrType.SelectedIndex <> 1 Then
            cmd.CommandText = "insert into inv_payments(inv_id,inv_pay_date,inv_pay_notes,inv_pay_pat,inv_pay_ins,inv_pay_modeid,inv_pay_madebyid,inv_pay_date_created,inv_pay_date_modified) " & _
       "values(" & inv_ID & ",'" & Format(dtpDate.Value, LocalFormat) & "',?,?" & ",0" & _
       "," & GetItemData(cmbPayMode, -1) & ",'" & GetItemData(cmbMadeBy, -1) & "','" & Format(Date.Today, LocalFormat) & "','" & Format(Date.Today, LocalFormat) & "')"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@inv_pay_notes", txtNotes.Text)
            cmd.Parameters.AddWithValue("@inv_pay_pat", IIf(Trim(txtPaid.Text) = "", 0, Val(txtPaid.Text)))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            If Not Dr.IsClosed Then Dr.Close()

        End If


        ' The fees are bound as the raw text of txtFees.
        cmd.CommandText = "insert into inv_amounts(inv_id,inv_amount) values(" & inv_ID & ",?)"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@inv_amount", txtFees.Text)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()


        If Not Dr.IsClosed Then Dr.Close()
        'Change The ID of the Temp Table to the inv_id Of the Insertd invoice

        cmd.CommandText = "Update Temp_Charges set inv_id=" & inv_ID
        ' The update has no filter, so every Temp_Charges row gets this inv_id. It must run before
        ' the copy below, which moves all Temp_Charges rows into inv_treatments under that id.
        cmd.ExecuteNonQuery()


        cmd.CommandText = "insert into inv_treatments(inv_id,inv_treatid,inv_qty,inv_price) select inv_id,Temp_ChargesID,Temp_qty,Temp_price from Temp_Charges"
        cmd.ExecuteNonQuery()

        If Not Dr.IsClosed Then Dr.Close()
        Dim TreatID As Integer = 0


        Err.Clear()

        Dim Price As Double = 0


        If Dr.IsClosed Then Dr.Close()

        ' Cell 2 of each row holds a Temp_ChargesId. Quantities of all matching rows are summed,
        ' with null counted as 0; rows of 2 and 3 give 5.
        For Each R As DataGridViewRow In GRDT.Rows
            TreatID = R.Cells(2).Value
            cmd.CommandText = "Select * from Temp_Charges where Temp_ChargesId=" & TreatID
            Dr = cmd.ExecuteReader
            Dim Qty As Integer = 0

            While Dr.Read
                Qty += IIf(IsDBNull(Dr("Temp_qty")), 0, Dr("Temp_qty"))
            End While
            Dr.Close()

            Dim Changedqty As Integer = 0
            Dim newQty As Integer = Qty
            Dim ItemExist As Boolean = True

            Dim Pro_ID As Integer = 0
            ' A missing treatment row, or a null or 0 Product_Id, leaves Pro_ID at 0, and that
            ' row's stock work is skipped.
            Sql = "Select * from Treatments where treatId = " & TreatID
            cmd.CommandText = Sql


            Dr = cmd.ExecuteReader
            If Dr.Read Then
                Pro_ID = IIf(IsDBNull(Dr("Product_Id")), 0, Dr("Product_Id"))
            End If
            Dr.Close()


            If Pro_ID <> 0 Then
                ' CurrentQuantity keeps the product's quantity from before this dispense and
                ' becomes the opening stock of a new Stock row.
                Sql = "Select * From Products Where Product_Id=" & Pro_ID
                cmd.CommandText = Sql

                Dr = cmd.ExecuteReader

                Dim CurrentQuantity As Integer

                If Dr.Read Then

                    CurrentQuantity = IIf(IsDBNull(Dr("Quantity")), 0, Dr("Quantity"))

                End If
                Dr.Close()


                ' Stock on hand is the sum of all movements of the product. If the sum is null,
                ' the cast throws and the catch leaves Products unchanged.
                Sql = "SELECT   SUM(Purchase_Qty - Dispense_Qty - Purchase_Return + Dispense_Return ) AS quantity FROM Stock WHERE Product_Id = " & Pro_ID

                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader

                If Dr.Read Then

                    Try

                        Dim newQuantity As Integer = Dr("quantity")
                        Dr.Close()

                        Sql = "Update Products Set Quantity =  " & newQuantity & " where Product_Id=" & Pro_ID
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try

                    Dr.Close()
                End If

                ' When several Stock rows match, Closing_Stock keeps the value from the last one
                ' read. It is only used when such a row exists.
                Sql = " Select * from stock where Dispense_Id=" & inv_ID & " and Product_Id=" & Pro_ID
                cmd.CommandText = Sql

                Dr = cmd.ExecuteReader

                Dim Closing_Stock As Object

                While Dr.Read
                    Dim OpeningStock = Dr("Opening_Stock")
                    Dim Purchase_Qty = Dr("Purchase_Qty")
                    Dim Dispense_Qty = Dr("Dispense_Qty")
                    Dim Purchase_Return = Dr("Purchase_Return")
                    Dim Dispense_Return = Dr("Dispense_Return")

                    Closing_Stock = OpeningStock + Purchase_Qty + Dispense_Return - Dispense_Qty - Purchase_Return
                End While
                Dr.Close()

                If Not Dr.IsClosed Then Dr.Close()

                cmd.CommandText = "Select * from Stock  where Dispense_Id=" & inv_ID & " and Product_Id=" & Pro_ID
                Dr = cmd.ExecuteReader

                ' An existing Stock row for this invoice and product gets its dispensed quantity
                ' overwritten. Otherwise a new row is inserted, with closing stock equal to
                ' current minus dispensed; for example, 20 - 5 gives 15.
                If Dr.HasRows Then

                    Dr.Close()

                    Sql = "Update stock Set Dispense_Qty=" & newQty & ",Closing_Stock=" & Closing_Stock & " where Dispense_Id=" & inv_ID & " and Product_Id=" & Pro_ID
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()

                Else

                    Dr.Close()

                    Sql = "Insert Into Stock(Stock_Date,Product_Id,Opening_Stock,Purchase_Qty"
                    Sql += ",Dispense_Qty,Purchase_Return,Dispense_Return,Closing_Stock"
                    Sql += ",Purchase_Id,Dispense_Id,Status) values("
                    Sql += "'" & Format(Date.Today, LocalFormat) & "'," & Pro_ID & "," & CurrentQuantity & ","
                    Sql += "0," & newQty & ",0,0," & CurrentQuantity - newQty & ",0," & inv_ID & ",0)"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()

                End If


                ' The quantity is recomputed after the Stock write so that Products includes this
                ' dispense. Purchases of 20 and a dispense of 5 give 15. This step has no Try, so
                ' a null sum raises an error here.
                Sql = "SELECT   SUM(Purchase_Qty - Dispense_Qty - Purchase_Return + Dispense_Return ) AS quantity FROM Stock WHERE Product_Id = " & Pro_ID

                cmd.CommandText = Sql

                Dr = cmd.ExecuteReader

                If Dr.Read Then

                    Dim newQuantity As Integer = Dr("quantity")
                    Dr.Close()

                    Sql = "Update Products Set Quantity =  " & newQuantity & " where Product_Id=" & Pro_ID
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()

                End If

            End If

        Next

        ' After the success message, the grid is reloaded and the form cleared. Save and Edit stay
        ' disabled, the header fields are re-enabled, and frmApp is asked to refresh.
        MsgBox(msgSuccess, MsgBoxStyle.Information, msgTitle)
        gridView()
        Err.Clear()
        clearMe()
        Txtpatient.Enabled = True
        cmbDoctor.Enabled = True
        cmbInsurance.Enabled = True
        dtpDate.Enabled = True
        cmdSave.Enabled = False
        cmdEdit.Enabled = False
        frmApp.Lsub_Refresh()

    End Sub

End Class
