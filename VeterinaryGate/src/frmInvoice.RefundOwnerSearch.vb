' Handles the invoice form's refund of an existing charge line, its two owner searches and the
' on-hand stock figure for the chosen treatment. A refund reads the picked Temp_Charges row and
' caps the refund at that row's quantity. It then rebuilds the product's stock count and inserts a
' negative-quantity line, after which the total and taxes are refreshed. Both owner search panels
' work alike: editing the text or a filter combo reruns PatientSearch, and clicking a result
' stores the owner id and loads that owner's pets. Every query shares the form's cmd and Dr, so an
' open reader is closed before the next command runs.
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Records"
    Private Sub Label70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label70.Click
        ' Nothing happens until Temp_ID holds the id of a charge line and a treatment other than
        ' the placeholder at index 0 is chosen.
        If Temp_ID = 0 Or CmbTreat.SelectedIndex = 0 Then Exit Sub
        Dim price As Double
        ' A blank or zero amount becomes 1, so a refund always takes at least one unit.
        If Trim(TxtAmount.Text) = "" Or Trim(TxtAmount.Text) = "0" Then
            TxtAmount.Text = 1
        End If
        If Temp_ID = 0 Or CmbTreat.SelectedIndex = 0 Then Exit Sub

        ' With the edit button disabled, the invoice is new and gets the next id after the highest
        ' saved one.
        If Not cmdEdit.Enabled Then
            Try
                RMadule.Sql = "Select max(inv_id) from invoices"
                cmd.CommandText = RMadule.Sql
                inv_ID = cmd.ExecuteScalar + 1
            Catch ex As Exception
                ' Any exception from the query or the addition, as when the table has no maximum
                ' to return, starts numbering at 1.
                inv_ID = 1
            End Try
        End If
        State()
        If Dr.IsClosed = True Then Dr.Close()
        Dim TempChargesID As Integer
        Dim quantity, id_Treatments As Integer
        TempChargesID = Temp_ID
        quantity = 0
        price = 0

        Dim Im As Integer
        Im = Val(Trim(TxtAmount.Text))
        Dim All_Quantity As Integer
        All_Quantity = 0
        Dim Save As Boolean = True
        Dim prev_qty As Integer
        prev_qty = 0
        Dim count As Integer
        Dim ProductID As Integer = 0
        Dim Quantity_new, Quantity_stock, OpenStock, ClousingStock, DispenseReturned, DispenseFromStock As Integer
        RMadule.Sql = "Select Count(ID) as TolRecords from Temp_Charges where ID = " & TempChargesID
        cmd.CommandText = RMadule.Sql
        count = cmd.ExecuteScalar()
        ' The refund needs a single source line, so an id matching more than one row stops here
        ' with nothing changed.
        If count > 1 Then Exit Sub
        RMadule.Sql = "Select * from Temp_Charges where ID = " & TempChargesID
        cmd.CommandText = RMadule.Sql
        Dr = cmd.ExecuteReader
        If Dr.Read Then
            ' The existing line's quantity is the most that can be refunded, and its treatment id
            ' drives the lookups below.
            prev_qty = Dr.Item("Temp_qty")
            price = Dr.Item("Temp_price")
            Save = False
            id_Treatments = Dr.Item("Temp_ChargesID")
        End If
        Dr.Close()
        ' The requested amount is capped at the line's quantity: asking for 5 against a line of 3
        ' refunds 3.
        All_Quantity = Val(TxtAmount.Text)
        If All_Quantity > prev_qty Then
            All_Quantity = prev_qty
        End If
        quantity = prev_qty + All_Quantity
        '----------------------------get product id------------------------------------------------------------------------------
        RMadule.Sql = "Select * from Treatments where treatId = " & id_Treatments
        cmd.CommandText = RMadule.Sql
        Dr = cmd.ExecuteReader
        If Dr.Read Then
            ' The treatment's list price replaces the line's stored price, so the refund line is
            ' valued at the current price.
            price = Dr.Item("treat_price")
            ProductID = IIf(IsDBNull(Dr.Item("Product_Id")), 0, Dr.Item("Product_Id"))
        End If
        Dr.Close()
        ' Only treatments tied to a product touch stock; a null Product_Id reads as 0 and skips
        ' this block.
        If ProductID <> 0 Then
            RMadule.Sql = "Select * From Products Where Product_Id=" & ProductID
            cmd.CommandText = RMadule.Sql
            Dr = cmd.ExecuteReader
            If Dr.Read Then
                Quantity_stock = Dr.Item("Quantity")
            End If
            Dr.Close()
            '1-get Quantity from stock
            RMadule.Sql = "SELECT   SUM(Purchase_Qty - Dispense_Qty - Purchase_Return + Dispense_Return ) AS quantity FROM Stock WHERE Product_Id = " & ProductID
            cmd.CommandText = RMadule.Sql
            Dr = cmd.ExecuteReader
            If Dr.Read Then
                Quantity_new = IIf(IsDBNull(Dr.Item("quantity")), 0, Dr.Item("quantity"))
                Dr.Close()
                '2-Update products table
                RMadule.Sql = "Update Products Set Quantity =  " & Quantity_new & " where Product_Id=" & ProductID
                cmd.CommandText = RMadule.Sql
                cmd.ExecuteNonQuery()
                '3-update stock table
            End If
            If Dr.IsClosed = False Then Dr.Close()
            cmd.CommandText = "Select * from Stock  where Dispense_Id=" & inv_ID & " and Product_Id=" & ProductID
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                If Dr.Read Then
                    DispenseFromStock = Dr.Item("Dispense_Qty")
                    OpenStock = Dr.Item("Opening_Stock")
                    ClousingStock = Dr.Item("Closing_Stock")
                    DispenseReturned = Dr.Item("Dispense_Return")
                End If
                Dr.Close()
                Dim DispensReturnNew As Object
                DispensReturnNew = DispenseReturned + prev_qty
                ClousingStock = (OpenStock + DispenseFromStock) - DispensReturnNew
                RMadule.Sql = "Update stock Set Dispense_Return=" & DispensReturnNew & ",Closing_Stock=" & ClousingStock
                RMadule.Sql = RMadule.Sql & " where Dispense_Id=" & inv_ID & " and Product_Id=" & ProductID
                cmd.CommandText = RMadule.Sql
                Dr.Close()
            End If
        End If
        ' The refund is stored as a negative quantity: refunding 2 units at 15 gives Temp_qty -2
        ' and Temp_Amount -30.
        prev_qty = (0 - All_Quantity)
        Save = True
        If Save = True Then
            RMadule.Sql = "Insert into Temp_Charges(inv_id,Temp_ChargesID,Temp_qty,Temp_price,Temp_Amount) Values("
            RMadule.Sql = RMadule.Sql & inv_ID & "," & id_Treatments & "," & prev_qty & "," & price & "," & prev_qty * price & ")"
        Else
            RMadule.Sql = "Update Temp_Charges set Temp_qty = " & quantity & ",Temp_Amount = Temp_price * " & quantity & " Where Temp_ChargesID = " & id_Treatments
        End If
        cmd.CommandText = RMadule.Sql
        cmd.ExecuteNonQuery()
        ' InvRefund marks that the invoice now holds a refund line.
        InvRefund = 1 ' Is there Refund???
        LoadGredT()
        State()
        If Dr.IsClosed = False Then Dr.Close()

        ' The sum covers every Temp_Charges row with no filter, so a negative refund line lowers
        ' the total by its amount.
        RMadule.Sql = " Select Sum(Temp_Amount) as Total from Temp_Charges"
        cmd.CommandText = RMadule.Sql
        Dim Total As Double
        Total = cmd.ExecuteScalar
        TxtTotal_Menu.Text = Total

        RMadule.Sql = "Select * from Setup"
        cmd.CommandText = RMadule.Sql
        Dr = cmd.ExecuteReader
        If Dr.Read Then
            ' Null tax rates in Setup show as "0" rather than failing the assignment.
            TXtTax1.Text = IIf(IsDBNull(Dr.Item("Setup_Tax1")), "0", Dr.Item("Setup_Tax1"))
            TxtTax2.Text = IIf(IsDBNull(Dr.Item("Setup_Tax2")), "0", Dr.Item("Setup_Tax2"))
            Dim tax_type = Dr.Item("Setup_Tax_Type")
        End If
        Dr.Close()

        ' The fee box mirrors the new total, and the quantity box resets to 1 for the next entry.
        txtFees.Text = TxtTotal_Menu.Text
        TxtMenuQty.Text = "1"
    End Sub
#End Region

#Region "DDComboBoxs"

    ''' <summary>
    ''' The main search reruns when either filter combo or the search text changes.
    ''' </summary>
    Private Sub cmbpn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpn.SelectedIndexChanged
        PASESR()
    End Sub

    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged
        PASESR()
    End Sub

    ''' <summary>
    ''' The second search panel has its own text box and filter combos but shares PatientSearch with
    ''' the first.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        PASESR1()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        PASESR1()
    End Sub

    Private Sub Txtpatient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtpatient.TextChanged
        PASESR()
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        PASESR1()
    End Sub

    Private Sub CmbCharge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCharge.SelectedIndexChanged
        ' The charge list is reloaded for the chosen kind; the lines already added stay.
        LoadOthers = 1
        LoadTreatment(False)
    End Sub

    Private Sub cmbPatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPatient.SelectedIndexChanged
        ' A saved invoice being shown sets its own doctor and insurance, and index 0 is the
        ' placeholder, so only a pet the user picks brings what its file holds.
        If NowView Or cmbPatient.SelectedIndex < 1 Then Exit Sub
        Dim Doctor, Insurer, Provider As Integer
        State()
        ' The "?" placeholder is positional, so the single parameter is matched by order and its
        ' name does not matter.
        cmd.CommandText = "select * from Pet_Details where Pet_ID=?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@PetId", GetItemData(cmbPatient, -1))
        Dr = cmd.ExecuteReader
        cmd.Parameters.Clear()
        Dr.Read()
        Doctor = IIf(IsDBNull(Dr("Pet_Doctor")), 0, Dr("Pet_Doctor"))
        Insurer = IIf(IsDBNull(Dr("Pet_Ins_Co")), 0, Dr("Pet_Ins_Co"))
        Provider = IIf(IsDBNull(Dr("Pet_Provider")), 0, Dr("Pet_Provider"))
        ' ToString turns a null insurance number into an empty string instead of throwing.
        InsNum = Dr("Pet_Ins_Number").ToString
        Dr.Close()
        SelectCombo(cmbDoctor, Doctor, "")
        ' The doctor handler skipped a doctor chosen before the pet, so it runs again for the
        ' speciality and the charges.
        cmbDoctor_SelectedIndexChanged(sender, e)
        SelectCombo(cmbGroup, Provider, "")
        SelectCombo(cmbInsurance, Insurer, "")
    End Sub

    ''' <summary>
    ''' Runs the first owner search into grdpatient and shows its panel with the close button.
    ''' </summary>
    Private Sub PASESR()
        Dim N As Boolean = False
        Try
            ' Empty text clears the chosen owner and returns before the panel is shown, so the
            ' grid keeps its last results.
            If Trim(Txtpatient.Text) = "" Then
                patientId = 0
                Return
            End If
            ' Numeric text searches by registration or mobile number, other text by name.
            N = IsNumeric(Trim(Txtpatient.Text))
            grdpatient.DataSource = PatientSearch(N, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(Txtpatient.Text))
            ' Of the eight result columns, only the name in 1 and the mobile in 4 stay visible. A
            ' result with fewer columns throws, the error is swallowed, and the panel is still
            ' shown.
            With grdpatient
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Owner Name"
                .Columns(4).HeaderCell.Value = "Mobile"
                .Columns(3).Visible = False
                .Columns(2).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False
            End With
        Catch ex As Exception
        End Try
        grdpatient.Visible = True
        PnlPatient.Visible = True
        PictureBox3.Visible = True
    End Sub

    ''' <summary>
    ''' Mirrors PASESR for the second panel, storing its owner in SepatientId and filling
    ''' GrdSePatient.
    ''' </summary>
    Private Sub PASESR1()
        Dim N As Boolean = False
        Try
            If Trim(TextBox2.Text) = "" Then
                SepatientId = 0
                Return
            End If
            N = IsNumeric(Trim(TextBox2.Text))
            GrdSePatient.DataSource = PatientSearch(N, ComboBox2.SelectedIndex, ComboBox1.SelectedIndex, Trim(TextBox2.Text))
            With GrdSePatient
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Owner Name"
                .Columns(4).HeaderCell.Value = "Mobile"
                .Columns(3).Visible = False
                .Columns(2).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False
            End With
        Catch ex As Exception
        End Try
        GrdSePatient.Visible = True
        PnlSePatient.Visible = True
        PicSeClose.Visible = True
    End Sub
#End Region

#Region "Record Sliction From Grid"
    ''' <summary>
    ''' Clicking a result row takes that row's owner. Any error, such as no current cell, is
    ''' swallowed and leaves the previous owner in place.
    ''' </summary>
    Private Sub grdpatient_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdpatient.CellClick
        Try
            Dim i As Integer
            With grdpatient
                .ReadOnly = True
                i = .CurrentCell.RowIndex
                ' Cell 0 is the owner id and cell 1 the owner name.
                patientId = .Rows(i).Cells(0).Value
                Txtpatient.Text = .Rows(i).Cells(1).Value.ToString
            End With
            ' Setting the text reran the search and showed the list, so it is hidden afterwards.
            PnlPatient.Visible = False
            ' The pet list is limited to this owner's pets whose doctor is in allEmp, sorted by
            ' name, with "-Select-" at index 0.
            LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") and Pet_Owner_Id = " & patientId & " order by Pet_Name", "-Select-", 0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        PnlPatient.Visible = False
    End Sub

    Private Sub GrdSePatient_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdSePatient.CellClick
        Try
            Dim i As Integer
            With GrdSePatient
                .ReadOnly = True
                i = .CurrentCell.RowIndex
                SepatientId = .Rows(i).Cells(0).Value
                TextBox2.Text = .Rows(i).Cells(1).Value.ToString
            End With
            PnlSePatient.Visible = False
            ' The search then offers only this owner's pets.
            LoadCombo(cmbsepet, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") and Pet_Owner_Id = " & SepatientId & " order by Pet_Name", "-Select-", 0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PicSeClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSeClose.Click
        PnlSePatient.Visible = False
    End Sub
#End Region

#Region "Add New"
#End Region

    ''' <summary>
    ''' Checking the box turns off owner and pet entry, so the invoice has no patient. Unchecking it
    ''' restores the normal doctor list and the entry controls.
    ''' </summary>
    Private Sub ChkPatient_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPatient.CheckedChanged
        If ChkPatient.Checked = True Then
            Txtpatient.Enabled = False : cmbDoctor.Enabled = False : cmbPatient.Enabled = False : cmbInsurance.Enabled = False : cmbGroup.Enabled = False
            ' The doctor list leaves out designation 2 and the employee named 'None', and keeps
            ' only ids in Doctors_Ava.allEmp. It offers "-None-" and no add entry.
            RMadule.LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And empId In (" & Doctors_Ava.allEmp & ")  order by emp_firstname", "-None-", "", 0)
            ' Every selector returns to its first entry and the speciality is cleared, so no
            ' earlier patient data stays on the invoice.
            cmbDoctor.SelectedIndex = 0 : TxtSpeciality.Text = "" : cmbInsurance.SelectedIndex = 0 : cmbGroup.SelectedIndex = 0
        Else
            ' The unchecked list has "-Select-" first and "-Add New-" as an extra entry.
            RMadule.LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And empId In (" & Doctors_Ava.allEmp & ")  order by emp_firstname", "-Select-", "-Add New-", 0)
            Txtpatient.Enabled = True : cmbDoctor.Enabled = True : cmbPatient.Enabled = True : cmbInsurance.Enabled = True : cmbGroup.Enabled = True
        End If
    End Sub

#Region "On Hand"
    ''' <summary>
    ''' Works out how many units of the chosen treatment's product can still be used. The figure is
    ''' net stock, minus the quantities on pending charge lines, plus what this invoice has already
    ''' dispensed.
    ''' </summary>
    Private Sub chkquantity()
        If CmbTreat.SelectedIndex = 0 Then TxtPrice.Text = 0 : Exit Sub
        Try
            ' Any reader still open from earlier work is closed, and the error is ignored if there
            ' is none.
            Dr.Close()
        Catch ex As Exception
        End Try
        Dim ProductId As Integer = 0
        RMadule.Sql = "Select * from Treatments where treatId = " & RMadule.GetItemData(CmbTreat, -1)
        cmd.CommandText = RMadule.Sql
        Dr = cmd.ExecuteReader
        If Dr.Read Then
            ProductId = IIf(IsDBNull(Dr.Item("Product_Id")), 0, Dr.Item("Product_Id")) 'product id
            Dr.Close()
        End If
        Err.Clear()
        If CmbTreat.SelectedIndex < 1 Then Lbl_onHand.Text = 0 : Exit Sub
        State()
        Dim temp_quantity As Integer = 0
        ' Pending lines for this treatment are summed, so negative refund lines cut the reserved
        ' amount. A null sum, meaning no lines, counts as 0.
        RMadule.Sql = "Select sum(Temp_qty) as NetQty  from Temp_Charges where Temp_ChargesID=" & RMadule.GetItemData(CmbTreat, -1)
        cmd.CommandText = RMadule.Sql
        Dr = cmd.ExecuteReader
        If Dr.Read Then
            temp_quantity = IIf(IsDBNull(Dr.Item("NetQty")), 0, Dr.Item("NetQty"))
            Dr.Close()
        End If

        Dim Apporved_quantity As Integer = 0
        ' A reader left open because no row was read is closed before the next query.
        If Dr.IsClosed = False Then Dr.Close()
        ' Units this invoice has already taken from stock are added back, since net stock already
        ' counts them and the pending lines hold them too.
        cmd.CommandText = "SELECT   SUM( Dispense_Qty - Dispense_Return ) AS quantity FROM Stock WHERE Product_Id = " & ProductId & " and Dispense_Id=" & inv_ID
        Dr = cmd.ExecuteReader
        If Dr.Read Then
            Apporved_quantity = IIf(IsDBNull(Dr.Item("quantity")), 0, Dr.Item("quantity"))
            Dr.Close()
        End If
        If Dr.IsClosed = False Then Dr.Close()
        ' A treatment without a product queries Product_Id 0 here.
        RMadule.Sql = "SELECT   SUM(Purchase_Qty - Dispense_Qty - Purchase_Return + Dispense_Return ) AS quantity FROM Stock WHERE Product_Id = " & ProductId
        cmd.CommandText = RMadule.Sql
        Dr = cmd.ExecuteReader
        If Dr.Read Then
            Try
                ' Example: net stock 20, pending 5 and already dispensed 3 give 18. The amount box
                ' is enabled only when this figure is computed.
                Lbl_onHand.Text = Dr.Item("quantity") - temp_quantity + Apporved_quantity
                TxtAmount.Enabled = True

            Catch ex As Exception
                ' With no Stock rows the sum is null and the subtraction throws, so on hand shows
                ' 0 and the amount box keeps its state.
                Lbl_onHand.Text = 0
            End Try
        Else
            Lbl_onHand.Text = 0
        End If
        Try
            Dr.Close()
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub gridViewInv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridViewInv.CellContentClick

    End Sub

End Class
