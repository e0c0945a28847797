' Handles the Edit button of the treatment form. It validates the inputs, then rewrites the loaded
' treatment's row in Treatments and its link rows in Treate_Spec, Treate_Insurance and
' Treate_Company. Control passes through nested checks. A failed check marks its control with
' Err.SetError and leaves the handler before any database statement runs. The handler shares
' form-level state with the rest of frmTreatment (treatmentID, the command cmd, the Sql string and
' the reader Dr) and reuses that one command for each statement. After the save, the form is reset
' and a fresh treatment code is produced from the setup table.
Imports MySql.Data

Imports MySql.Data.MySqlClient
Partial Public Class frmTreatment
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Checks run in a fixed order: the general text check, the licence flag, a loaded treatment,
    ''' name and code and price, specialities, the charge source, the insurer and group selections,
    ''' and then the pricing mode of each. Only after all of them pass does any SQL run.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim InsAll As Integer
        Dim ChargeId As Byte
        Dim gropurAll As Integer
        Dim LabId, VacId As Integer
        Dim ProdId As Integer
        Dim ProductPrice, ProductCost As Double
        Dim insPercent, ProductGrop As Double
        Dim GropPercent As Double
        Dim i As Object
        Dim validate As Boolean = True
        Dim Specid, insIds, GroupIds As String
        Dim ChargeRef As Object
        Dim TreatmentCodeType As Object
        Dim Compid, InsID As String
        Dim insPrice As Double
        Dim GRoupPrice As Double
        ' TextValidation inspects the whole form first; a False result ends the edit before any
        ' field-specific check.
        validate = TextValidation(Me)
        Dim GroupId As String
        If validate = False Then Exit Sub
        ' Without the Access_Treatments right, nothing is saved. The user may instead open the
        ' upgrade web page in the default browser, and a failure to start it is reported as a
        ' connection error.
        If Not Access_Treatments Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            End If
        Else
            ' edit your record
            If treatmentID = Nothing Then Exit Sub
            ' Charge index 0 means a treatment whose name is typed by hand, so the name is
            ' required only for that charge type.
            If cmbCharge.SelectedIndex = 0 Then
                If Trim(txtTreatment.Text) = vbNullString Then
                    Err.SetError(txtTreatment, "Cannot leave this Field blank")
                    Exit Sub
                End If
                Err.Clear()
            End If
            If (Trim(Txtcode.Text)) = vbNullString Then
                Err.SetError(Txtcode, "Cannot leave this Field blank")
            Else
                Err.Clear()
                If Trim(txtPrice.Text) = vbNullString Then
                    Err.SetError(txtPrice, "Cannot leave this Field blank")
                Else
                    Err.Clear()
                    Specid = vbNullString
                    ' Count = Nothing compares against zero, so this branch means no speciality is
                    ' ticked.
                    If clbSpiciality.CheckedItems.Count = Nothing Then
                        Specid = vbNullString
                    Else
                        ' Builds a comma-terminated list of speciality ids, e.g. ticked items with
                        ' ids 3 and 7 give "3,7,". The trailing comma is cut off when T_S_Id is
                        ' written.
                        For i = 0 To clbSpiciality.CheckedItems.Count - 1
                            Specid = Specid & GetItemData(clbSpiciality, clbSpiciality.Items.IndexOf(clbSpiciality.CheckedItems.Item(i))) & ","
                        Next i
                    End If
                    If Specid = vbNullString Then
                        Err.SetError(clbSpiciality, "Select an Item")
                        Exit Sub
                    Else
                        InsID = vbNullString
                        ChargeId = 0 : LabId = 0 : VacId = 0 : ProdId = 0
                        ' The charge combo's index chooses which source id is filled in. Ids for
                        ' the other sources stay 0, so at most one of LabId, VacId and ProdId is
                        ' non-zero in the saved row.
                        ChargeId = cmbCharge.SelectedIndex
                        Select Case ChargeId
                            Case 0
                                If Trim(txtTreatment.Text) = vbNullString Then
                                    Err.SetError(txtTreatment, "Cannot leave this Field blank")
                                    Exit Sub
                                Else
                                    ' ChargeRef is assigned here but does not appear in the
                                    ' UPDATE, which writes the name from txtTreatment through
                                    ' @TreatName.
                                    ChargeRef = txtTreatment.Text
                                End If
                                Err.Clear()
                            Case 1
                                ' Index 0 is the "-Select-" entry, and -1 means that nothing
                                ' is selected.
                                If cmbLab.SelectedIndex <= 0 Then
                                    Err.SetError(cmbLab, "Select an Item")
                                    Exit Sub
                                Else
                                    ' GetItemData(cmbLab) returns the id stored behind the
                                    ' selected lab entry.
                                    LabId = GetItemData(cmbLab)
                                End If
                                Err.Clear()
                            Case 2
                                If cmbVaccination.SelectedIndex <= 0 Then
                                    Err.SetError(cmbVaccination, "Select an Item")
                                    Exit Sub
                                Else
                                    VacId = GetItemData(cmbVaccination)
                                End If
                                Err.Clear()
                            Case 3
                                If CmbProduct.SelectedIndex <= 0 Then
                                    Err.SetError(CmbProduct, "Select an Item")
                                    Exit Sub
                                Else
                                    ProdId = GetItemData(CmbProduct)
                                End If
                                Err.Clear()
                        End Select
                        Compid = vbNullString
                        ' Insurer ids are gathered only when insurance pricing is ticked.
                        ' Otherwise Compid stays empty and the Insurances column is written as an
                        ' empty string.
                        If cbInsPrice.Checked Then ' this treatment is covered by some companies
                            If ClbIns.CheckedItems.Count = Nothing Then
                                Compid = vbNullString
                                Err.SetError(ClbIns, "Select an Item")
                                Exit Sub
                            Else
                                For i = 0 To ClbIns.CheckedItems.Count - 1

                                    ' Each checked item's position in the full Items list is
                                    ' looked up so GetItemData can return the id stored for that
                                    ' row.
                                    Compid = Compid & GetItemData(ClbIns, ClbIns.Items.IndexOf(ClbIns.CheckedItems.Item(i))) & ","
                                Next i
                                ' Drops the final comma, e.g. "2,5," becomes "2,5". The list
                                ' cannot be empty here because at least one item is checked.
                                Compid = Compid.Substring(0, Compid.Length - 1)
                            End If
                        End If
                        GroupIds = vbNullString
                        ' Company ids follow the same pattern as the insurer ids and end up in the
                        ' Companies column, while the insurer list goes to Insurances.
                        If cbGroups.Checked Then ' this treatment is covered by some groups
                            If ClbCompany.CheckedItems.Count = Nothing Then
                                GroupIds = vbNullString
                                Err.SetError(ClbCompany, "Select an Item")
                                Exit Sub
                            Else
                                For i = 0 To ClbCompany.CheckedItems.Count - 1
                                    GroupIds = GroupIds & GetItemData(ClbCompany, ClbCompany.Items.IndexOf(ClbCompany.CheckedItems.Item(i))) & ","

                                Next i
                                ' Same trailing-comma removal as for the insurer list.
                                GroupIds = GroupIds.Substring(0, GroupIds.Length - 1)
                            End If
                        End If
                        If cbInsPrice.Checked Then
                            ' SelectedIndex = Nothing is a test for index 0, so the first entry of
                            ' cmbIns is rejected as no choice.
                            If cmbIns.SelectedIndex = Nothing Then
                                Err.SetError(cmbIns, "Select an Item")
                                Exit Sub
                            Else
                                Err.Clear()
                                ' Insurance pricing needs either a fixed price or a percentage, so
                                ' one of the two radio buttons must be set.
                                If rbInsPrice.Checked = False And rbInsPercent.Checked = False Then
                                    Err.SetError(PanelIns, "Cannot leave this Field blank")
                                    Exit Sub
                                Else
                                    Err.Clear()
                                    If rbInsPrice.Checked Then
                                        If (Trim(txtInsPrice.Text)) = vbNullString Then
                                            Err.SetError(txtInsPrice, "Cannot leave this Field blank")
                                            Exit Sub
                                        Else
                                            Err.Clear()
                                            ' A fixed insurance price may not exceed the list
                                            ' price. With price 100, an insurance price of 120 is
                                            ' rejected and the box is cleared, while 100 is
                                            ' accepted.
                                            If CDbl(Trim(txtPrice.Text)) < CDbl(Trim(txtInsPrice.Text)) Then
                                                Err.SetError(txtInsPrice, "Must Be <= Price")
                                                txtInsPrice.Text = vbNullString
                                                Exit Sub
                                            Else
                                                Err.Clear()
                                            End If
                                        End If
                                    Else
                                        ' In percentage mode, the fixed insurance price is forced
                                        ' to 0. The cost calculation below then uses the
                                        ' percentage only.
                                        txtInsPrice.Text = 0
                                    End If
                                    If rbInsPercent.Checked Then
                                        If (Trim(txtInsPercent.Text)) = vbNullString Then
                                            Err.SetError(txtInsPercent, "Cannot leave this Field blank")
                                            Exit Sub
                                        Else
                                            Err.Clear()
                                            ' The trimmed text is compared numerically with 50, so
                                            ' "60" is rejected and cleared while "50" passes.
                                            If (Trim(txtInsPercent.Text)) > 50 Then
                                                Err.SetError(txtInsPercent, "Must Be <= 50% ")
                                                txtInsPercent.Text = vbNullString
                                                Exit Sub
                                            Else
                                                Err.Clear()
                                            End If
                                        End If
                                    Else
                                        ' In fixed-price mode, the percentage is forced to 0,
                                        ' which later makes the cost equal the fixed price.
                                        txtInsPercent.Text = 0
                                    End If
                                End If

                            End If
                        Else
                            ' With insurance pricing unticked, every insurance input is cleared
                            ' and cbInsAll is reset, so InsAll is saved as 0.
                            rbInsPrice.Checked = False
                            txtInsPrice.Text = vbNullString
                            rbInsPercent.Checked = False
                            txtInsPercent.Text = vbNullString
                            cbInsAll.Checked = False
                            Err.Clear()
                        End If
                        If cbGroups.Checked Then
                            ' Same rule as for cmbIns: index 0 of cmbGroups counts as no
                            ' selection.
                            If cmbGroups.SelectedIndex = Nothing Then
                                Err.SetError(cmbGroups, "Select an Item")
                                Exit Sub
                            Else
                                Err.Clear()
                                If rbGroPrice.Checked = False And rbGroPercent.Checked = False Then
                                    Err.SetError(PanelGroup, "Cannot leave this Field blank")
                                    Exit Sub
                                Else
                                    Err.Clear()
                                    If rbGroPrice.Checked Then
                                        If (Trim(txtGroPrice.Text)) = vbNullString Then
                                            Err.SetError(txtGroPrice, "Cannot leave this Field blank")
                                            Exit Sub
                                        Else
                                            Err.Clear()
                                            ' A fixed group price must not exceed the list price
                                            ' either. With price 80, a group price of 90 is
                                            ' cleared and rejected.
                                            If CDbl(Trim(txtPrice.Text)) < CDbl(Trim(txtGroPrice.Text)) Then
                                                Err.SetError(txtGroPrice, "Must Be <= Price")
                                                txtGroPrice.Text = vbNullString
                                                Exit Sub
                                            Else
                                                Err.Clear()


                                            End If
                                        End If
                                    Else
                                        ' Percentage mode zeroes the fixed group price, and
                                        ' fixed-price mode below zeroes the percentage.
                                        txtGroPrice.Text = 0
                                    End If
                                    If rbGroPercent.Checked Then
                                        If (Trim(txtGroPercent.Text)) = vbNullString Then
                                            Err.SetError(txtGroPercent, "Cannot leave this Field blank")
                                            Exit Sub

                                        Else
                                            Err.Clear()
                                            ' Group discounts are capped at 50% in the same way as
                                            ' the insurance percentage.
                                            If (Trim(txtGroPercent.Text)) > 50 Then
                                                Err.SetError(txtGroPercent, "Must Be <= 50% ")
                                                txtGroPercent.Text = vbNullString
                                                Exit Sub
                                            Else
                                                Err.Clear()
                                            End If
                                        End If
                                    Else
                                        txtGroPercent.Text = 0
                                    End If
                                End If

                            End If
                        Else
                            ' Unticking group pricing clears its inputs and cbGroupsAll, so
                            ' groupAll is saved as 0.
                            rbGroPrice.Checked = False
                            txtGroPrice.Text = vbNullString
                            rbGroPercent.Checked = False
                            txtGroPercent.Text = vbNullString
                            cbGroupsAll.Checked = False

                            Err.Clear()
                        End If
                        ' The "all" ticks are stored as 1 or 0 in insAll and groupAll.
                        If cbInsAll.Checked = True Then
                            InsAll = 1
                        Else
                            InsAll = 0
                        End If
                        If cbGroupsAll.Checked = True Then
                            gropurAll = 1
                        Else
                            gropurAll = 0
                        End If
                        ' GetItemData returns an empty string when nothing is selected, for
                        ' example when insurance pricing is off. The column then receives "0".
                        insIds = GetItemData(cmbIns)
                        If insIds = vbNullString Then
                            insIds = 0
                        End If
                        GroupId = GetItemData(cmbGroups)
                        If GroupId = vbNullString Then
                            GroupId = 0
                        End If
                        ' With "apply to all" set and a percentage chosen, the new group
                        ' percentage is first copied to every treatment with groupAll=1 and a
                        ' non-zero percentage for the same group. A group shares one discount
                        ' rate. Choosing a fixed price instead zeroes only this treatment's
                        ' percentage.
                        If gropurAll = 1 Then
                            If rbGroPrice.Checked = True Then
                                txtGroPercent.Text = "0"
                            ElseIf rbGroPercent.Checked = True Then
                                State()
                                ' The percentage travels as a parameter, and the group id comes
                                ' from the selected cmbGroups entry.
                                Sql = "update Treatments set groupPercent=@GroupPercent where groupAll=1 and groupPercent<>'0' and gropCo=" & GetItemData(cmbGroups)
                                cmd.CommandText = Sql
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@GroupPercent", Trim(txtGroPercent.Text))
                                cmd.ExecuteNonQuery()
                                cmd.Parameters.Clear()
                                txtGroPrice.Text = "0"
                            End If
                        End If
                        ' Same bulk update for insurers: treatments with insAll=1 and a non-zero
                        ' insPercent for the same insurer receive the new rate.
                        If InsAll = 1 Then
                            If rbInsPrice.Checked = True Then
                                txtInsPercent.Text = "0"
                            ElseIf rbInsPercent.Checked = True Then
                                State()
                                Sql = "update Treatments set insPercent=@InsPercent where insAll=1 and insPercent<>'0' and inscompany=" & GetItemData(cmbIns)
                                cmd.CommandText = Sql
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@InsPercent", Trim(txtInsPercent.Text))
                                cmd.ExecuteNonQuery()
                                cmd.Parameters.Clear()
                                txtInsPrice.Text = "0"
                            End If
                        End If

                        ' Blank price and percent boxes become "0" so the numeric conversions and
                        ' the parameters below never receive empty text.
                        If Trim(txtGroPercent.Text) = vbNullString Then
                            txtGroPercent.Text = "0"
                        End If
                        If Trim(txtGroPrice.Text = vbNullString = True) = True Then
                            txtGroPrice.Text = "0"
                        End If

                        If Trim(txtInsPercent.Text) = vbNullString Then
                            txtInsPercent.Text = "0"
                        End If
                        If Trim(txtInsPrice.Text) = vbNullString Then
                            txtInsPrice.Text = "0"
                        End If
                        State()
                        ' Speciality links are fully replaced: all rows for this treatment are
                        ' deleted, then one row is inserted per ticked speciality. The table
                        ' therefore matches the checklist exactly.
                        Sql = "delete from Treate_Spec where treate_Id=" & treatmentID
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                        State()
                        For i = 0 To clbSpiciality.CheckedItems.Count - 1
                            Sql = "Insert into Treate_Spec(Treate_Id,Spec_Id) values(" & treatmentID & "," & GetItemData(clbSpiciality, clbSpiciality.Items.IndexOf(clbSpiciality.CheckedItems.Item(i))) & " )"
                            cmd.CommandText = Sql
                            cmd.ExecuteNonQuery()
                        Next


                        ' The insurer links are replaced only when insurance pricing is ticked,
                        ' and the company links only when group pricing is ticked. With a box
                        ' unticked, the existing Treate_Insurance or Treate_Company rows for this
                        ' treatment are removed.
                        If cbGroups.Checked = True And cbInsPrice.Checked = True Then

                            Sql = "delete from Treate_Insurance where treate_Id=" & treatmentID
                            cmd.CommandText = Sql
                            cmd.ExecuteNonQuery()
                            For i = 0 To ClbIns.CheckedItems.Count - 1
                                Sql = "Insert into Treate_Insurance(Treate_Id,Ins_Id) values(" & treatmentID & "," & GetItemData(ClbIns, ClbIns.Items.IndexOf(ClbIns.CheckedItems.Item(i))) & " )"
                                cmd.CommandText = Sql
                                cmd.ExecuteNonQuery()
                            Next

                            Sql = "delete from Treate_Company where treate_Id=" & treatmentID
                            cmd.CommandText = Sql
                            cmd.ExecuteNonQuery()
                            For i = 0 To ClbCompany.CheckedItems.Count - 1
                                Sql = "Insert into Treate_Company(Treate_Id,Company_Id) values(" & treatmentID & "," & GetItemData(ClbCompany, ClbCompany.Items.IndexOf(ClbCompany.CheckedItems.Item(i))) & " )"
                                cmd.CommandText = Sql
                                cmd.ExecuteNonQuery()
                            Next

                        ElseIf cbGroups.Checked = True And cbInsPrice.Checked = False Then
                            ' This branch uses the RunSql helper with a ? placeholder for the
                            ' delete, while the inserts use the shared cmd.
                            RunSql("delete from Treate_Insurance where treate_Id=?", treatmentID)

                            Sql = "delete from Treate_Company where treate_Id=" & treatmentID
                            cmd.CommandText = Sql
                            cmd.ExecuteNonQuery()
                            For i = 0 To ClbCompany.CheckedItems.Count - 1
                                Sql = "Insert into Treate_Company(Treate_Id,Company_Id) values(" & treatmentID & "," & GetItemData(ClbCompany, ClbCompany.Items.IndexOf(ClbCompany.CheckedItems.Item(i))) & " )"
                                cmd.CommandText = Sql
                                cmd.ExecuteNonQuery()
                            Next

                        ElseIf cbGroups.Checked = False And cbInsPrice.Checked = True Then
                            RunSql("delete from Treate_Company where treate_Id=?", treatmentID)

                            Sql = "delete from Treate_Insurance where treate_Id=" & treatmentID
                            cmd.CommandText = Sql
                            cmd.ExecuteNonQuery()
                            For i = 0 To ClbIns.CheckedItems.Count - 1
                                Sql = "Insert into Treate_Insurance(Treate_Id,Ins_Id) values(" & treatmentID & "," & GetItemData(ClbIns, ClbIns.Items.IndexOf(ClbIns.CheckedItems.Item(i))) & " )"
                                cmd.CommandText = Sql
                                cmd.ExecuteNonQuery()
                            Next


                        ElseIf cbGroups.Checked = False And cbInsPrice.Checked = False Then
                            RunSql("delete from Treate_Insurance where treate_Id=?", treatmentID)
                            RunSql("delete from Treate_Company where treate_Id=?", treatmentID)

                        End If
                        ' The blank-to-"0" normalisation is repeated here, and it also covers
                        ' txtPrice before the values are converted to numbers.
                        If Trim(txtPrice.Text) = vbNullString Then
                            txtPrice.Text = "0"
                        End If
                        If Trim(txtInsPrice.Text) = vbNullString Then
                            txtInsPrice.Text = "0"
                        End If
                        If Trim(txtInsPercent.Text) = vbNullString Then
                            txtInsPercent.Text = "0"
                        End If
                        If Trim(txtGroPrice.Text) = vbNullString Then
                            txtGroPrice.Text = "0"
                        End If
                        If Trim(txtGroPercent.Text) = vbNullString Then
                            txtGroPercent.Text = "0"
                        End If
                        ' The trimmed texts are converted implicitly to Double for the derived
                        ' prices.
                        ProductPrice = Trim(txtPrice.Text)
                        insPrice = Trim(txtInsPrice.Text)
                        insPercent = Trim(txtInsPercent.Text)
                        ProductGrop = Trim(txtGroPrice.Text)
                        GropPercent = Trim(txtGroPercent.Text)
                        ' A non-zero percentage takes priority over the fixed price. For example,
                        ' price 200 at 25% gives an insurance cost of 200 × 75 / 100 = 150. With a
                        ' percentage of 0, the fixed insPrice is used unchanged.
                        If Not insPercent = 0 Then
                            ProductCost = ProductPrice * ((100 - insPercent) / 100)
                        Else
                            ProductCost = insPrice
                        End If
                        ' Same rule for groups: price 80 at 10% gives 72, and otherwise the fixed
                        ' group price is stored.
                        If Not GropPercent = 0 Then
                            GRoupPrice = ProductPrice * ((100 - GropPercent) / 100)
                        Else
                            GRoupPrice = ProductGrop
                        End If
                        ' Name, price, the insurance and group inputs and the code go in as
                        ' parameters. The derived Ins and Grp values are written with the
                        ' invariant culture so the decimal separator is always a dot, e.g. 72.5
                        ' and never "72,5". T_S_Id gets the speciality list without its final
                        ' comma.
                        Sql = "Update Treatments set treat_name = @TreatName,treat_price = @TreatPrice," & _
                        "inscompany = '" & insIds & "',insPrice = @InsPrice,insPercent = @InsPercent," & _
                        "insAll = '" & Trim(InsAll) & "',gropCo = '" & GroupId & "',gropPrice = @GroupPrice," & _
                        "groupPercent = @GroupPercent,groupAll = '" & gropurAll & "',T_S_Id ='" & Mid(Specid, 1, Specid.Length - 1) & _
                            "',Code=@TreatCode, Ins=" & ProductCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",Grp=" & GRoupPrice.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",Charge_Id=" & ChargeId & _
                        ",Lab_Id=" & LabId & ",Vaccination_Id=" & VacId & _
                        ",Product_Id=" & ProdId & ""

                        ' Companies receives the ticked company ids and Insurances the ticked
                        ' insurer ids, each as a comma-separated list. The WHERE clause limits the
                        ' change to the loaded treatment.
                        Sql &= ",Companies='" & GroupIds & "',Insurances='" & Compid & "' where treatId=" & treatmentID
                        cmd.CommandText = Sql
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@TreatName", Trim(txtTreatment.Text))
                        cmd.Parameters.AddWithValue("@TreatPrice", Trim(txtPrice.Text))
                        cmd.Parameters.AddWithValue("@InsPrice", Trim(txtInsPrice.Text))
                        cmd.Parameters.AddWithValue("@InsPercent", Trim(txtInsPercent.Text))
                        cmd.Parameters.AddWithValue("@GroupPrice", Trim(txtGroPrice.Text))
                        cmd.Parameters.AddWithValue("@GroupPercent", Trim(txtGroPercent.Text))
                        cmd.Parameters.AddWithValue("@TreatCode", Trim(Txtcode.Text))
                        cmd.ExecuteNonQuery()
                        cmd.Parameters.Clear()
                        MsgBox(msgEdited, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, msgTitle)
                        ' After a successful save, the form is reset and every speciality is
                        ' unticked, ready for a new entry.
                        clearMe()
                        For i = 0 To clbSpiciality.Items.Count - 1
                            clbSpiciality.SetItemChecked(i, False)
                        Next
                        ' The setup row decides how the next treatment code is produced. Its
                        ' numbering type enables Txtcode only for manual numbering, and
                        ' Gfn_GenerateFileNo builds the next Code value for Treatments using the
                        ' prefix.
                        State()
                        cmd.CommandText = "select * from setup"
                        Dr = cmd.ExecuteReader
                        ' Read is called before HasRows is checked. With no setup row, numbering
                        ' type 0 and an empty prefix are used.
                        Dr.Read()
                        If Dr.HasRows Then
                            TreatmentCodeType = Dr("setup_menu_file_no")
                            Gs_Menu_File_Prefix = Dr("setup_menu_file_prefix")
                        Else
                            TreatmentCodeType = 0
                            Gs_Menu_File_Prefix = ""
                        End If
                        Txtcode.Enabled = (TreatmentCodeType = FileNoType.FileNoManual)
                        Txtcode.Text = Gfn_GenerateFileNo("Treatments", "Code", TreatmentCodeType, Gs_Menu_File_Prefix)
                        Label7.Visible = True
                        Label8.Visible = False
                    End If
                End If
            End If

        End If
    End Sub
End Class
