' Maintains the charge lines of a draft invoice, held in the temporary tables Temp_Charges and
' TeMP_Treate, and keeps txtFees equal to the sum of the matching table. Every handler builds SQL
' in the shared Sql field, runs it through the shared cmd and Dr, and calls State() before each
' batch of commands. Clicking a grid row copies that line into the editors and sets Temp_ID, which
' the remove handlers require and reset to 0 when they finish. New draft rows are tagged with
' inv_ID, either kept while editing or taken as one past the highest invoices.inv_id. After each
' change the grid is reloaded with LoadGredT and the fee total is read back from the table.
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    Private Sub LBLAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBLAdd.Click, CmdAddItem.Click
        ' Only turns a blank price into "0" before it is used; the rest of TxtPrice_Leave has no
        ' lasting effect.
        TxtPrice_Leave(sender, e)
        If CmbTreat.Enabled = False Then Exit Sub

        ' Index -1 means nothing is selected, and index 0 is rejected as well, so that entry never
        ' becomes a charge.
        If CmbTreat.SelectedIndex = 0 Or CmbTreat.SelectedIndex = -1 Then

            MsgBox("Please Select Charge First!!!", MsgBoxStyle.Information, Clinic)
            CmbTreat.Focus()
            Exit Sub
        End If

        Dim TempAmount As Double
        Dim i As Integer
        Dim ChExist As Boolean = False

        ' The typed text must match a list entry, ignoring surrounding spaces, so free text that
        ' is not in the list is rejected even when an index is still set.
        For i = 0 To CmbTreat.Items.Count - 1
            If Trim(CmbTreat.Items(i).ToString) = Trim(CmbTreat.Text) Then
                ChExist = True
                Exit For
            End If
        Next
        If ChExist = False Then
            MsgBox("Please Select Charge First!!!", MsgBoxStyle.Information, Clinic)
            CmbTreat.Focus()
            Exit Sub
        End If

        Dim Id, NUM As Integer
        Dim rs1 As Boolean
        State()
        ' A charge already in the draft is looked up so that it is merged into its existing row
        ' rather than stored twice.
        Sql = "Select * from Temp_Charges where Temp_ChargesID=" & GetItemData(CmbTreat, -1)

        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        If Not Dr.HasRows Then
            rs1 = True
        Else

            Dr.Read()

            Id = Dr.Item("id")
            NUM = Dr.Item("Temp_qty")
            ' The stored quantity is increased and the amount is recomputed from the new quantity
            ' and the current price, not from the stored amount. For example, a stored quantity of
            ' 2, an entered 3 and a price of 10 give NUM 5 and TempAmount 50.
            NUM = NUM + Val(TxtAmount.Text)
            TempAmount = Dr.Item("Temp_Amount")
            TempAmount = NUM * Val(TxtPrice.Text)
            rs1 = False
            inv_ID = Dr.Item("inv_id")
        End If
        Dr.Close()
        If rs1 = True Then
            Try
                ' While editing, the current invoice id is kept; otherwise the draft takes the
                ' id after the highest in invoices.
                If cmdEdit.Enabled = True Then
                    inv_ID = inv_ID
                Else
                    ' MAX returns DBNull when invoices has no rows, and assigning that to the
                    ' integer inv_ID throws the InvalidCastException caught below.
                    Sql = "Select max(inv_id) from invoices"
                    cmd.CommandText = Sql
                    inv_ID = cmd.ExecuteScalar
                    inv_ID = inv_ID + 1
                End If
            Catch ex As InvalidCastException
                ' With no invoice to count from, numbering starts at 1.
                inv_ID = 0
                inv_ID = inv_ID + 1
            End Try
            ' Quantity, price and total go in as quoted strings, with any single quotes doubled so
            ' they cannot end the SQL literal.
            Sql = "Insert Into Temp_Charges(inv_id,Temp_ChargesID,Temp_qty,Temp_price,Temp_Amount) values(" & inv_ID & "," & GetItemData(CmbTreat, -1) & ",'" & Replace(TxtAmount.Text, "'", "''") & "','" & Replace(TxtPrice.Text, "'", "''") & "','" & Replace(TxtTotal.Text, "'", "''") & "')"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Else
            ' The existing row keeps its inv_id, and only its quantity, price and amount are
            ' rewritten.
            Sql = "Update Temp_Charges set Temp_qty=" & NUM & ",Temp_price='" & Replace(TxtPrice.Text, "'", "''") & "',Temp_Amount= " & TempAmount & " where Id=" & Id
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        End If
        If txtFees.Text = "" Then txtFees.Text = "0"
        ' This running total is replaced at the end by the table sum, which also takes merged rows
        ' and earlier lines into account.
        txtFees.Text = Val(txtFees.Text) + Val(TxtTotal.Text)
        LoadGredT()
        TxtAmount.Text = "1"
        TxtPrice.Text = "0"
        TxtTotal.Text = "0"
        ' Resets the selection to the first entry so that the next add must pick a charge again.
        CmbTreat.SelectedIndex = 0
        State()
        ' The fee shown is the sum over every row in Temp_Charges, read back after the write.
        Sql = "Select Sum(Temp_Amount) from Temp_Charges"
        cmd.CommandText = Sql
        txtFees.Text = cmd.ExecuteScalar()
    End Sub

    ''' <summary>
    ''' Replaces a blank price with "0". The comparison against ATPrice exits either way, and an
    ''' invalid index such as -1 is swallowed by the Catch.
    ''' </summary>
    Private Sub TxtPrice_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPrice.Leave
        If Trim(TxtPrice.Text) = "" Then TxtPrice.Text = "0"
        Try
            If TxtPrice.Text = ATPrice(CmbTreat.SelectedIndex) Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub

        End Try
    End Sub

    Private Sub TxtPrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrice.TextChanged


        ' Passes the text through checkDouble on every change, then derives the line total. For
        ' example, a price of 12.5 and a quantity of 2 give 25.
        TxtPrice.Text = checkDouble(TxtPrice.Text)

        If TxtAmount.Text = "" Then TxtAmount.Text = "0"
        TxtTotal.Text = Val(TxtPrice.Text) * CDbl(Val(TxtAmount.Text))
    End Sub

    ''' <summary>
    ''' Empties Temp_Charges entirely, removing the draft charges of every invoice.
    ''' </summary>
    Private Sub DropTemp()
        State()
        cmd.CommandText = "delete from Temp_Charges"
        cmd.ExecuteNonQuery()

    End Sub

    Private Sub LBLQTY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBLQTY.Click
        ' A count of 2 means the list holds only its two non-item entries; AddAll_Click also skips
        ' the first and last positions.
        If CmbTreat.Items.Count = 2 Then
            MsgBox("No Items Found!!!", MsgBoxStyle.Information, Clinic)
            CmbTreat.Focus()
            Exit Sub
        End If
        ' Temp_ID is set only by a grid click, so a row must be chosen before the quantity panel
        ' opens.
        If Temp_ID = 0 Then
            MsgBox("Please Select Treatment To Remove!!", MsgBoxStyle.Information, Clinic)
            GRDT.Focus()
            Exit Sub
        End If
        ' Each click toggles the quantity panel.
        If PnlQty.Visible = True Then
            PnlQty.Visible = False
        Else


            PnlQty.Visible = True
            TxtQTY.Focus()
        End If
    End Sub

    Private Sub TxtQTY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtQTY.TextChanged
        IsNumber(TxtQTY)
    End Sub

    Private Sub GRDT_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRDT.CellClick
        With GRDT
            Dim Icol As Short
            ' Column layout used here: 0 is the row id, 3 the charge name, 4 the quantity, 5 the
            ' unit price and 6 the line total.
            Icol = .CurrentCell.RowIndex
            Temp_ID = .Rows(Icol).Cells(0).Value.ToString
            CmbTreat.Text = .Rows(Icol).Cells(3).Value.ToString
            TxtPrice.Text = .Rows(Icol).Cells(5).Value.ToString
            TxtAmount.Text = .Rows(Icol).Cells(4).Value.ToString
            ' A negative quantity hides Label70.
            If Val(.Rows(Icol).Cells(4).Value.ToString) < 0 Then
                Label70.Visible = False
            Else
                Label70.Visible = True
            End If
            TxtTotal.Text = .Rows(Icol).Cells(6).Value.ToString
        End With
        ' A round trip through Double normalises the price text, so "12.50" becomes "12.5"; a
        ' non-numeric cell makes CDbl throw.
        Dim b = CDbl(TxtPrice.Text)
        TxtPrice.Text = b.ToString
        TxtPrice_Leave(sender, e)

    End Sub

    ''' <summary>
    ''' Removes all or part of the selected Temp_Charges line, using TxtAmount as the quantity to
    ''' take away.
    ''' </summary>
    Private Sub LBLRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBLRemove.Click, CmdRemoveItem.Click
        Dim Prices, total As Double
        Dim Amount As Integer
        Dim RES As MsgBoxResult
        If CmbTreat.Enabled = False Then Exit Sub
        If Temp_ID = 0 Then
            MsgBox("Please select Charge to Delete.", MsgBoxStyle.Information, Clinic)
            GRDT.Focus()
            Exit Sub
        End If
        State()
        Sql = "Select * from Temp_Charges where Id=" & Temp_ID
        cmd.CommandText = Sql

        Dr = cmd.ExecuteReader
        Dr.Read()
        Amount = Dr.Item("Temp_qty")
        Prices = Dr.Item("Temp_price")
        Dr.Close()
        ' Asking for the stored quantity or more means removing the whole line, after a Yes/No
        ' confirmation; No restores the stored quantity into TxtAmount.
        If Val(TxtAmount.Text) >= Amount Then
            If Val(TxtAmount.Text) > Amount Then
                RES = MsgBox("The Quantity You Requested Is More than the Quantity InUse!, Do You Wante To Remove the Service?!", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Clinic)
            Else
                RES = MsgBox("The Quantity You Requested Is the Max Quantity !, Do You Wante Remove the Service?!", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Clinic)
            End If
            If RES = vbNo Then
                TxtAmount.Text = Amount
                TxtAmount.Focus()
            Else

                total = Amount * Prices
                txtFees.Text = Val(txtFees.Text) - total
                Sql = "Delete from Temp_Charges where Id = " & Temp_ID
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            End If

        Else
            ' A partial removal keeps the remainder at its stored price. For example, a stored 5,
            ' an entered 2 and a price of 10 leave quantity 3 and amount 30.
            Amount = Amount - Val(TxtAmount.Text)
            total = Amount * Prices
            txtFees.Text = CDbl(txtFees.Text) - CDbl(CStr(total))
            Sql = "Update Temp_Charges set Temp_qty=" & Amount & ",Temp_Amount= " & total & " where Id=" & Temp_ID
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        End If
        LoadGredT()
        TxtAmount.Text = "1"
        TxtPrice.Text = "0"
        TxtTotal.Text = "0"
        CmbTreat.SelectedIndex = 0
        ' Clears the selection so that the next remove needs a fresh grid click.
        Temp_ID = 0
        PnlQty.Visible = False
        TxtQTY.Text = ""
        ' If the sum cannot be read or converted, the fee is shown as 0.
        Try
            State()
            Sql = "Select Sum(Temp_Amount) from Temp_Charges"
            cmd.CommandText = Sql
            txtFees.Text = cmd.ExecuteScalar()
        Catch ex As Exception
            txtFees.Text = 0
        End Try
    End Sub

    ''' <summary>
    ''' Does the same partial or full removal as LBLRemove_Click, but on TeMP_Treate, using the
    ''' quantity typed in the TxtQTY panel and the inv_qty, inv_price and Amount columns.
    ''' </summary>
    Private Sub Label31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label31.Click
        State()
        Sql = "Select * from Temp_Treate where Id=" & Temp_ID
        cmd.CommandText = Sql


        Dr = cmd.ExecuteReader
        Dr.Read()
        Dim Prices, total As Double
        Dim Amount As Integer
        Dim RES As MsgBoxResult
        Amount = Dr.Item("inv_qty")
        Prices = Dr.Item("inv_price")
        Dr.Close()
        If Val(TxtQTY.Text) >= Amount Then
            If Val(TxtQTY.Text) > Amount Then
                RES = MsgBox("The Quantity You Requested Is More than the Quantity InUse!, Do You Wante To Remove the Service?!", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Clinic)
            Else
                RES = MsgBox("The Quantity You Requested Is the Max Quantity !, Do You Wante Remove the Service?!", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Clinic)
            End If
            If RES = vbNo Then
                TxtQTY.Text = Amount
                TxtQTY.Focus()
            Else

                total = Amount * Prices
                txtFees.Text = Val(txtFees.Text) - total
                Sql = "Delete from Temp_Treate where Id=" & Temp_ID
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            End If

        Else
            ' For example, a stored inv_qty of 4, an entered 1 and an inv_price of 20 leave 3 with
            ' Amount 60.
            Amount = Amount - Val(TxtQTY.Text)
            total = Amount * Prices
            txtFees.Text = CDbl(txtFees.Text) - CDbl(CStr(total))
            Sql = "Update TeMP_Treate set inv_qty=" & Amount & ",Amount= " & total & " where Id=" & Temp_ID
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        End If
        LoadGredT()
        TxtAmount.Text = "1"
        TxtPrice.Text = "0"
        TxtTotal.Text = "0"
        CmbTreat.SelectedIndex = 0
        Temp_ID = 0
        PnlQty.Visible = False
        TxtQTY.Text = ""
        Try
            State()
            ' Fees here come from TeMP_Treate, not Temp_Charges.
            Sql = "Select Sum(Amount) from TeMP_Treate"
            cmd.CommandText = Sql
            txtFees.Text = cmd.ExecuteScalar()
        Catch ex As Exception
            txtFees.Text = 0
        End Try
    End Sub

    ''' <summary>
    ''' Adds TxtAmount units of every real list entry to TeMP_Treate, merging entries that are
    ''' already present.
    ''' </summary>
    Private Sub AddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddAll.Click
        If CmbTreat.Items.Count = 2 Or CmbTreat.Items.Count = 0 Then
            MsgBox("No Items Found!!!", MsgBoxStyle.Information, Clinic)
            CmbTreat.Focus()
            Exit Sub
        End If
        State()
        If TxtAmount.Text = "0" Then
            MsgBox("Please Enter the Amount First!!!", MsgBoxStyle.Information, Clinic)
            TxtAmount.Focus()
            Exit Sub
        End If
        If txtFees.Text = "" Then txtFees.Text = "0"
        Dim i As Integer
        ' Positions 1 through Count-2 are processed, skipping the first and last entries;
        ' ATreatId, APrice and ATPrice are indexed in parallel with the list.
        For i = 0 To CmbTreat.Items.Count() - 2
            If i = 0 Then Continue For
            Dim TotalAmount As Double, NUM, ID As Integer
            Dim newInv As Boolean
            TotalAmount = 0
            NUM = 0
            ID = 0
            Sql = "Select * from TeMP_Treate where inv_treatid=" & ATreatId(i)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Not Dr.HasRows Then
                newInv = True
                ' For a new row, TotalAmount is computed from APrice but not used; the insert
                ' recomputes the amount itself.
                TotalAmount = Val(TxtAmount.Text) * APrice(i)
            Else

                Dr.Read()
                ID = Dr.Item("id")
                NUM = Dr.Item("inv_qty")
                NUM = NUM + Val(TxtAmount.Text)
                TotalAmount = Dr.Item("Amount")
                ' An existing row keeps its stored Amount and gains the added quantity at ATPrice.
                ' For example, Amount 40, an added 2 and ATPrice 15 give 70.
                TotalAmount = TotalAmount + (Val(TxtAmount.Text) * ATPrice(i))
                newInv = False
                inv_ID = Dr.Item("inv_id")
            End If
            Dr.Close()
            ' The Click flag only decides which price array a new row uses: ATPrice when set,
            ' APrice otherwise. Updates always use ATPrice.
            If Click = True Then
                If newInv = True Then

                    Try
                        Sql = "Select max(inv_id) from invoices"
                        cmd.CommandText = Sql
                        inv_ID = cmd.ExecuteScalar
                    Catch ex As InvalidCastException
                        ' When MAX cannot be cast, the Invoices table is rebuilt and numbering
                        ' restarts at 1.
                        CreateInv()
                        inv_ID = 0
                    End Try
                    ' The loop adds nothing to invoices, so every row inserted in one run gets the
                    ' same inv_id.
                    inv_ID = inv_ID + 1
                    Sql = "Insert Into TeMP_Treate(inv_id,inv_treatid,inv_qty,inv_price,Amount) values(" & inv_ID & "," & ATreatId(i) & ",'" & Replace(TxtAmount.Text, "'", "''") & "'," & ATPrice(i) & "," & Val(TxtAmount.Text) * ATPrice(i) & ")"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                Else
                    Sql = "Update TeMP_Treate set inv_qty=" & NUM & ",inv_price=" & ATPrice(i) & ",Amount= " & TotalAmount & " where Id=" & ID
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                End If

            Else

                If newInv = True Then
                    Try
                        Sql = "Select max(inv_id) from invoices"
                        cmd.CommandText = Sql
                        inv_ID = cmd.ExecuteScalar
                    Catch ex As InvalidCastException
                        CreateInv()
                        inv_ID = 0
                    End Try
                    inv_ID = inv_ID + 1
                    Sql = "Insert Into TeMP_Treate(inv_id,inv_treatid,inv_qty,inv_price,Amount) values(" & inv_ID & "," & ATreatId(i) & ",'" & Replace(TxtAmount.Text, "'", "''") & "'," & APrice(i) & "," & Val(TxtAmount.Text) * APrice(i) & ")"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                Else
                    Sql = "Update TeMP_Treate set inv_qty=" & NUM & ",inv_price=" & ATPrice(i) & ",Amount= " & TotalAmount & " where Id=" & ID
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()

                End If
            End If
            If txtFees.Text = "" Then txtFees.Text = "0"
            ' The per-item increment is replaced by the table sum read after the loop.
            txtFees.Text = Val(txtFees.Text) + (Val(TxtAmount.Text) * ATPrice(i))
        Next i

        LoadGredT()
        TxtAmount.Text = "1"
        TxtPrice.Text = "0"
        TxtTotal.Text = "0"
        State()
        Sql = "Select Sum(Amount) from TeMP_Treate"
        cmd.CommandText = Sql
        txtFees.Text = cmd.ExecuteScalar()

    End Sub

    ''' <summary>
    ''' Recreates Invoices with an Identity primary key on inv_id; the drop must come first because
    ''' the new table reuses the name, and nothing here catches a failing drop.
    ''' </summary>
    Private Sub CreateInv()
        State()
        Sql = "Drop Table Invoices"

        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        Sql = "Create Table Invoices(inv_id Identity PRIMARY KEY, inv_number varchar(50), inv_patientid integer,inv_doctorid integer, inv_gropid integer, inv_insid integer, inv_date date, inv_modeid integer, inv_madeby integer, inv_discount double, inv_paid double, inv_ins_paid integer, inv_notes varchar(255), inv_status integer, inv_datecreated date,inv_datemodified date,Inv_Inv byte,Inv_Paid_App integer,Inv_PetId integer,Inv_Balance Double,Inv_NetTotal Double,Inv_Tax1Val Double,Inv_Tax2Val Double)"

        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
    End Sub
    Private Sub CmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSearch.Click
        ' Delegates the search entirely to gridView.
        gridView()

    End Sub

End Class
