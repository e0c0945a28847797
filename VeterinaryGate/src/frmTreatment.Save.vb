' Saves a new treatment entered on the form: it checks the entries in a fixed order and stops at
' the first failure, marking the offending control, then works out the insurance and group prices,
' inserts one Treatments row and links its id to the checked insurances, companies and
' specialities. All database work goes through the shared command cmd and reader Dr, with State()
' called before each batch of commands. After saving, the form is either cleared or kept for
' another service in the same department. In both cases the next code is generated from the setup
' row and the treatment search combo is reloaded.
Imports MySql.Data.MySqlClient

Partial Public Class frmTreatment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Err is used here as the form's error marker: SetError flags one control with a message and
    ''' Clear removes the marks, so each check clears the mark left by an earlier failed attempt
    ''' once it passes.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim CheckIns, CheckCom As Integer

        Dim I As Object
        Dim n As Integer
        Dim strCompany, strIns As String
        Dim ArryCompany, ArrayIsn As System.Collections.ArrayList
        Dim InsId As Object
        Dim Grp As Integer
        Dim ComGroupPrice As Double
        Dim ComInsPrice As Double

        Dim mValue As Boolean = True
        Dim Charge_Id As Byte
        Dim Department_Id, Lab_Id, Vaccination_Id, Product_Id As Integer
        Dim Price, InsPercent, InsPrice, GroPrice, GroPercent As Double
        Dim TreatName, strCharge, strSpic, strsql, code As String
        Dim Gro, Ins As String
        Dim Ins_All, Grp_All As Integer
        Dim strGro As String
        Dim Gro_Id, Ins_Id As String
        Dim cost, costIns, costGro As Double
        Dim treatId As Integer
        Dim maxIns, maxGrp As Integer

        'Validation
        mValue = TextValidation(Me)
        ' TextValidation runs over the whole form first; a False result ends the save with nothing
        ' written.
        If mValue = False Then
            Exit Sub
        End If

        ' When the treatments module is not licensed, the user may open the upgrade page, but the
        ' save ends whatever the answer.
        If MoSch.Access_Treatments = False Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    ' Process.Start opens the page in the default browser; any exception it raises
                    ' is reported as a connection error.
                    Process.Start("http://www.vendor.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            End If
            Exit Sub
        End If

        If Trim(Txtcode.Text) = "" Then
            Err.SetError(Txtcode, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If

        TreatName = ""
        ' Both a highlighted item and at least one ticked item are required, so a list with ticks
        ' but no current selection is still rejected here.
        If clbSpiciality.SelectedItems.Count = 0 Then
            Err.SetError(clbSpiciality, "Select an Item")
            Exit Sub
        Else
            Err.Clear()
        End If

        strSpic = ""
        If clbSpiciality.CheckedItems.Count = 0 Then
            strSpic = ""
            Err.SetError(clbSpiciality, "Select an Item")
            Exit Sub
        Else
            ' Builds a comma-separated list of the ticked items' ids, e.g. ids 3 and 7 give "3,7,"
            ' and the trailing comma is then cut to "3,7".
            For I = 0 To clbSpiciality.CheckedItems.Count - 1
                strSpic = strSpic & GetItemData(clbSpiciality, clbSpiciality.Items.IndexOf(clbSpiciality.CheckedItems(I))) & ","
            Next I
            strSpic = strSpic.Substring(0, strSpic.Length - 1)
        End If

        strIns = ""
        ' The insurance id list is built only when insurance pricing is on; otherwise strIns stays
        ' empty and an empty value is saved for Insurances.
        If cbInsPrice.Checked = True Then
            If ClbIns.CheckedItems.Count = 0 Then
                strIns = ""
                Err.SetError(ClbIns, "Select an Item")
                Exit Sub
            Else
                For I = 0 To ClbIns.CheckedItems.Count - 1
                    strIns = strIns & GetItemData(ClbIns, ClbIns.Items.IndexOf(ClbIns.CheckedItems(I))) & ","
                Next I
                strIns = strIns.Substring(0, strIns.Length - 1)
            End If
        End If

        strGro = ""
        ' Same rule for companies: strGro is filled only when group pricing is on and then needs
        ' at least one ticked company.
        If cbGroups.Checked = True Then
            If ClbCompany.CheckedItems.Count = 0 Then
                strGro = ""
                Err.SetError(ClbCompany, "Select an Item")
                Exit Sub
            Else
                For I = 0 To ClbCompany.CheckedItems.Count - 1
                    strGro = strGro & GetItemData(ClbCompany, ClbCompany.Items.IndexOf(ClbCompany.CheckedItems(I))) & ","
                Next I
                strGro = strGro.Substring(0, strGro.Length - 1)
            End If
        End If

        strCharge = ""
        Charge_Id = 0
        Lab_Id = 0
        Vaccination_Id = 0
        Product_Id = 0

        ' The charge type is the position in cmbCharge: 0 needs a treatment name, 1 a lab, 2 a
        ' vaccination and 3 a product. Only the chosen type's id is set; the other three stay 0
        ' from the lines above, and TreatName stays empty unless the type is 0.
        Charge_Id = cmbCharge.SelectedIndex
        Select Case Charge_Id
            Case 0
                If Trim(txtTreatment.Text) = "" Then
                    Err.SetError(txtTreatment, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    TreatName = txtTreatment.Text
                    Err.Clear()
                End If
            Case 1
                ' Index 0 of these combos, or -1, counts as no selection.
                If cmbLab.SelectedIndex <= 0 Then
                    Err.SetError(cmbLab, "Select an Item")
                    Exit Sub
                Else
                    Lab_Id = GetItemData(cmbLab, -1)
                    Err.Clear()
                End If
            Case 2
                If cmbVaccination.SelectedIndex <= 0 Then
                    Err.SetError(cmbVaccination, "Select an Item")
                    Exit Sub
                Else
                    Vaccination_Id = GetItemData(cmbVaccination, -1)
                    Err.Clear()
                End If
            Case 3
                If CmbProduct.SelectedIndex <= 0 Then
                    Err.SetError(CmbProduct, "Select an Item")
                    Exit Sub
                Else
                    Product_Id = GetItemData(CmbProduct, -1)
                    Err.Clear()
                End If
        End Select

        ' The base price is required before any insurance or group rule is checked, because both
        ' are compared with it.
        If Trim(txtPrice.Text) = "" Then
            Err.SetError(txtPrice, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()

            ' With insurance pricing on, exactly one mode must be picked: a fixed price that may
            ' not exceed the base price, or a percentage of at most 50. The box of the mode not
            ' picked is emptied so it is saved as 0.
            If cbInsPrice.Checked = True Then
                If rbInsPrice.Checked = False And rbInsPercent.Checked = False Then
                    Err.SetError(PanelIns, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    Err.Clear()
                End If

                If rbInsPrice.Checked = True Then
                    If Trim(txtInsPrice.Text) = "" Then
                        Err.SetError(txtInsPrice, "Cannot leave this Field blank")
                        Exit Sub
                    Else
                        Err.Clear()
                        ' CDbl raises an exception on non-numeric text. Example: price 100 and
                        ' insurance price 120 is rejected and the insurance box is emptied so the
                        ' user retypes it.
                        If CDbl(Trim(txtPrice.Text)) < CDbl(Trim(txtInsPrice.Text)) Then
                            Err.SetError(txtInsPrice, "Must Be <= Price")
                            txtInsPrice.Text = ""
                            Exit Sub
                        Else
                            Err.Clear()
                        End If
                    End If
                Else
                    txtInsPrice.Text = ""
                End If

                If rbInsPercent.Checked = True Then
                    If Trim(txtInsPercent.Text) = "" Then
                        Err.SetError(txtInsPercent, "Cannot leave this Field blank")
                        Exit Sub
                    Else
                        Err.Clear()
                        ' The trimmed text is compared with the number 50 through Visual Basic's
                        ' implicit conversion, so "60" is rejected and "50" passes.
                        If Trim(txtInsPercent.Text) > 50 Then
                            Err.SetError(txtInsPercent, "Must Be <= 50% ")
                            txtInsPercent.Text = ""
                            Exit Sub
                        Else
                            Err.Clear()
                        End If
                    End If
                Else
                    txtInsPercent.Text = ""
                End If
            Else
                ' Insurance pricing off resets both radio buttons and both boxes, so the row gets
                ' 0 for price and percent.
                rbInsPrice.Checked = False
                txtInsPrice.Text = ""
                rbInsPercent.Checked = False
                txtInsPercent.Text = ""
                Err.Clear()
            End If

            ' Group pricing follows the same rules as insurance: one mode required, fixed price no
            ' higher than the base price, percentage no higher than 50.
            If cbGroups.Checked = True Then
                If rbGroPrice.Checked = False And rbGroPercent.Checked = False Then
                    Err.SetError(PanelGroup, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    Err.Clear()
                End If

                If rbGroPrice.Checked = True Then
                    If Trim(txtGroPrice.Text) = "" Then
                        Err.SetError(rbGroPrice, "Cannot leave this Field blank")
                        Exit Sub
                    Else
                        Err.Clear()
                        If CDbl(Trim(txtPrice.Text)) < CDbl(Trim(txtGroPrice.Text)) Then
                            Err.SetError(txtGroPrice, "Must Be <= Price")
                            txtGroPrice.Text = ""
                            Exit Sub
                        Else
                            Err.Clear()
                        End If
                    End If

                Else
                    txtGroPrice.Text = ""
                End If

                If rbGroPercent.Checked = True Then
                    If Trim(txtGroPercent.Text) = "" Then
                        Err.SetError(txtGroPercent, "Cannot leave this Field blank")
                        Exit Sub
                    Else
                        Err.Clear()
                        If Trim(txtGroPercent.Text) > 50 Then
                            Err.SetError(txtGroPercent, "Must Be <= 50% ")
                            txtGroPercent.Text = ""
                            Exit Sub
                        Else
                            Err.Clear()
                        End If
                    End If
                Else
                    txtGroPercent.Text = ""
                End If
            Else
                ' Group pricing off resets its options so the row gets 0 for group price and
                ' percent.
                rbGroPrice.Checked = False
                txtGroPrice.Text = ""
                rbGroPercent.Checked = False
                txtGroPercent.Text = ""
                Err.Clear()
            End If

            ' The speciality list is rebuilt here and keeps its trailing comma, e.g. "3,7,"; the
            ' insert below removes that last character with Mid.
            strSpic = ""
            If clbSpiciality.CheckedItems.Count = 0 Then
                strSpic = ""
            Else
                For I = 0 To clbSpiciality.CheckedItems.Count - 1
                    strSpic = strSpic & GetItemData(clbSpiciality, clbSpiciality.Items.IndexOf(clbSpiciality.CheckedItems(I))) & ","
                Next I
            End If

            If strSpic = "" Then
                Err.SetError(clbSpiciality, "Please Select one at least!")
                Exit Sub
            Else
                Err.Clear()
            End If

            ' The "all" check boxes become 1 or 0 and are written into the insAll and groupAll
            ' columns.
            If cbInsAll.Checked = True Then
                CheckIns = 1
            Else
                CheckIns = 0
            End If
            If cbGroupsAll.Checked = True Then
                CheckCom = 1
            Else
                CheckCom = 0
            End If

            ' The selected insurance and group ids are taken from their combos; an empty result
            ' becomes 0 before being placed in the insert.
            Ins_Id = GetItemData(cmbIns, -1)
            If Ins_Id = "" Then
                Ins_Id = 0
            End If

            Gro_Id = GetItemData(cmbGroups, -1)
            If Gro_Id = "" Then
                Gro_Id = 0
            End If

            ArryCompany = New System.Collections.ArrayList
            ArrayIsn = New System.Collections.ArrayList

            ' With "all groups" on, the fixed-price mode forces the group percentage to 0, while
            ' the percentage mode reads every groub_id from Groubs into ArryCompany. An open
            ' reader on the shared command is closed first because a connection serves only one
            ' open reader at a time.
            If CheckCom = 1 Then
                If rbGroPrice.Checked = True Then
                    Me.txtGroPercent.Text = 0
                ElseIf rbGroPercent.Checked = True Then
                    Call State()
                    If Dr.IsClosed = False Then
                        Dr.Close()
                    End If
                    cmd.CommandText = "Select * from Groubs"
                    Dr = cmd.ExecuteReader
                    While Dr.Read
                        ArryCompany.Add(Dr("groub_id"))
                    End While
                End If
            End If

            ' Same handling for "all insurances": fixed price forces the percentage to 0,
            ' percentage mode reads every insid into ArrayIsn.
            If CheckIns = 1 Then
                If rbInsPrice.Checked = True Then
                    txtInsPercent.Text = 0
                ElseIf rbInsPercent.Checked = True Then
                    Call State()
                    If Dr.IsClosed = False Then
                        Dr.Close()
                    End If
                    cmd.CommandText = "Select * from Patient_Insurances"
                    Dr = cmd.ExecuteReader
                    While Dr.Read
                        ArrayIsn.Add(Dr("insid"))
                    End While
                End If
            End If

            ' Blank price and percent boxes become 0 so the string-to-Double conversions below and
            ' the parameters of the insert always get a number.
            If Trim(txtGroPercent.Text) = "" Then
                txtGroPercent.Text = 0
            End If
            If Trim(txtGroPrice.Text) = "" Then
                txtGroPrice.Text = 0
            End If
            If Trim(txtInsPercent.Text) = "" Then
                txtInsPercent.Text = 0
            End If
            If Trim(txtInsPrice.Text) = "" Then
                txtInsPrice.Text = 0
            End If

            If Trim(txtPrice.Text) = "" Then
                txtPrice.Text = "0"
            End If
            If Trim(txtInsPrice.Text) = "" Then
                txtInsPrice.Text = "0"
            End If
            If Trim(txtInsPercent.Text) = "" Then
                txtInsPercent.Text = "0"
            End If
            If Trim(txtGroPrice.Text) = "" Then
                txtGroPrice.Text = "0"
            End If
            If Trim(txtGroPercent.Text) = "" Then
                txtGroPercent.Text = "0"
            End If

            ' These assignments convert the box text to Double through implicit conversion.
            cost = Trim(txtPrice.Text)
            costIns = Trim(txtInsPrice.Text)
            InsPercent = Trim(txtInsPercent.Text)
            costGro = Trim(txtGroPrice.Text)
            GroPercent = Trim(txtGroPercent.Text)

            'Calculate Ins Price
            If InsPercent <> 0 Then
                InsPrice = cost * ((100 - InsPercent) / 100)
            Else
                InsPrice = costIns
            End If

            'Calculate Gro Price
            If GroPercent <> 0 Then
                GroPrice = cost * ((100 - GroPercent) / 100)
            Else
                GroPrice = costGro
            End If

            State()
            ' Typed text (name, prices, percents, code) goes in as parameters, while the ids,
            ' flags and id lists are written into the text. Column order matters: T_S_Id gets the
            ' speciality list, Ins and Grp the computed prices, companies the company list and
            ' Insurances the insurance list.
            strsql = "insert into Treatments(treat_name,treat_price,inscompany,insPrice,insPercent,"
            strsql = strsql & "insAll,gropCo,gropPrice,groupPercent,groupAll,T_S_Id,Ins,Grp,Charge_Id,Lab_Id,Vaccination_Id,Product_Id,Code,companies,Insurances)values("
            strsql = strsql & "@treat_name,"
            strsql = strsql & "@treat_price,'"
            strsql = strsql & Ins_Id & "',"
            strsql = strsql & "@insPrice,"
            strsql = strsql & "@insPercent,'"
            strsql = strsql & Trim(CheckIns) & "','"
            strsql = strsql & Gro_Id & "',"
            strsql = strsql & "@gropPrice,"
            strsql = strsql & "@groupPercent,'"
            strsql = strsql & CheckCom & "','"
            strsql = strsql & Mid(strSpic, 1, strSpic.Length - 1) & "',"
            ' The computed prices use the invariant culture so the decimal separator is always a
            ' point, e.g. 180.5 and not 180,5, whatever the machine's regional settings.
            strsql = strsql & InsPrice.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            strsql = strsql & GroPrice.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            strsql = strsql & Charge_Id & ","
            strsql = strsql & Lab_Id & ","
            strsql = strsql & Vaccination_Id & ","
            strsql = strsql & Product_Id & ","
            strsql = strsql & "@Code,'"
            strsql = strsql & strGro & "','"
            strsql = strsql & strIns & "')"
            Sql = strsql
            cmd.CommandText = Sql
            ' The shared command may still hold parameters from earlier work, so they are cleared
            ' before adding these and again after the insert, so the plain-text commands that
            ' follow carry none.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@treat_name", Trim(TreatName))
            cmd.Parameters.AddWithValue("@treat_price", Trim(txtPrice.Text))
            cmd.Parameters.AddWithValue("@insPrice", Trim(txtInsPrice.Text))
            cmd.Parameters.AddWithValue("@insPercent", Trim(txtInsPercent.Text))
            cmd.Parameters.AddWithValue("@gropPrice", Trim(txtGroPrice.Text))
            cmd.Parameters.AddWithValue("@groupPercent", Trim(txtGroPercent.Text))
            cmd.Parameters.AddWithValue("@Code", Trim(Txtcode.Text))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            ' The new treatment's id is taken as the highest treatId. When the scalar cannot be
            ' cast to Integer, as with DBNull, the id falls back to 1.
            Try
                cmd.CommandText = "Select Max(treatId) from Treatments"
                treatId = cmd.ExecuteScalar
            Catch ex As InvalidCastException
                treatId = 1
            End Try

            State()
            ' Link rows depend on the two pricing options: both on writes insurance and company
            ' links, one on writes only that kind, and both off writes none.
            If cbGroups.Checked = True And cbInsPrice.Checked = True Then
                For I = 0 To ClbIns.CheckedItems.Count - 1
                    Sql = "Insert into Treate_Insurance(Treate_Id,Ins_Id) values(" & treatId & "," & GetItemData(ClbIns, ClbIns.Items.IndexOf(ClbIns.CheckedItems(I))) & " )"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                Next I

                For I = 0 To ClbCompany.CheckedItems.Count - 1
                    Sql = "Insert into Treate_Company(Treate_Id,Company_Id) values(" & treatId & "," & GetItemData(ClbCompany, ClbCompany.Items.IndexOf(ClbCompany.CheckedItems(I))) & " )"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                Next I

            ElseIf cbGroups.Checked = True And cbInsPrice.Checked = False Then
                For I = 0 To ClbCompany.CheckedItems.Count - 1
                    Sql = "Insert into Treate_Company(Treate_Id,Company_Id) values(" & treatId & "," & GetItemData(ClbCompany, ClbCompany.Items.IndexOf(ClbCompany.CheckedItems(I))) & " )"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                Next I

            ElseIf cbGroups.Checked = False And cbInsPrice.Checked = True Then
                For I = 0 To ClbIns.CheckedItems.Count - 1
                    Sql = "Insert into Treate_Insurance(Treate_Id,Ins_Id) values(" & treatId & "," & GetItemData(ClbIns, ClbIns.Items.IndexOf(ClbIns.CheckedItems(I))) & " )"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                Next I
            ElseIf cbGroups.Checked = False And cbInsPrice.Checked = False Then
            End If

            ' One Treate_Spec row is written per ticked speciality, whatever the pricing options.
            For I = 0 To clbSpiciality.CheckedItems.Count - 1
                Sql = "Insert into Treate_Spec(Treate_Id,Spec_Id) values(" & treatId & "," & GetItemData(clbSpiciality, clbSpiciality.Items.IndexOf(clbSpiciality.CheckedItems(I))) & " )"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next I

            Try
                cmd.CommandText = "Select Max(treatId) from Treatments"
                maxIns = cmd.ExecuteScalar
            Catch ex As InvalidCastException
                treatId = 1
            End Try

            ' "No" clears the whole form and unticks every speciality. "Yes" keeps the
            ' specialities and treatment details for another service, resets the search combos and
            ' pricing options, sets treatmentID to 0 and refreshes the grid. Setting SelectedIndex
            ' to 0 needs each of those combos to hold at least one item.
            If MsgBox(msgSuccess & "Do you want to add more service to the same department?!", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.No Then
                clearMe()
                For I = 0 To clbSpiciality.Items.Count - 1
                    clbSpiciality.SetItemChecked(I, False)
                Next I
            Else
                treatmentID = 0
                cmbse.SelectedIndex = 0
                cmbSeCharge.SelectedIndex = 0
                cmbSeLab.SelectedIndex = 0
                cmbSeVaccination.SelectedIndex = 0
                cmbSeIns.SelectedIndex = 0
                cbInsPrice.Checked = False
                cbGroups.Checked = False
                rbInsPrice.Checked = False
                rbInsPercent.Checked = False
                txtInsPrice.Text = ""
                txtInsPercent.Text = ""
                cbInsAll.Checked = False
                rbGroPrice.Checked = False
                rbGroPercent.Checked = False
                txtGroPrice.Text = ""
                txtGroPercent.Text = ""
                cbGroupsAll.Checked = False
                cbGroupsAll.Checked = False
                txtInsPrice.Text = ""
                Call subGridView()
                Err.Clear()
            End If

            ' Both answers end here, so a new code is always prepared after a save.
            State()
            Dim setupno As Object
            cmd.CommandText = "select * from setup"
            Dr = cmd.ExecuteReader
            ' Read is called before HasRows; with no setup row the number type is 0 and the prefix
            ' is empty.
            Dr.Read()
            If Dr.HasRows Then
                setupno = Dr("setup_menu_file_no")
                Gs_Menu_File_Prefix = Dr("setup_menu_file_prefix")
            Else
                setupno = 0
                Gs_Menu_File_Prefix = ""
            End If
            ' The first = assigns and the second compares, so the code box is editable only when
            ' the setup number type equals FileNoType.FileNoManual.
            Txtcode.Enabled = setupno = FileNoType.FileNoManual
            Txtcode.Text = Gfn_GenerateFileNo("Treatments", "Code", setupno, Gs_Menu_File_Prefix)
            ' The search combo is emptied before reloading from Treatments, ordered by name, so
            ' the new treatment appears in it without leftover earlier entries.
            cmbseTreatment.Items.Clear()
            Call LoadCombo(Me.cmbseTreatment, "Treatments", "select treatid as code,treat_name as name from Treatments order by treat_name", "Select-", 0)

        End If

    End Sub

End Class
