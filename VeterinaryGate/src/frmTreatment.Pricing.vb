' Drives the pricing controls of the treatment form. It keeps the price fields numeric and
' switches insurance and group pricing between a fixed price and a percentage. It restores saved
' percentage settings from the Treatments table, filters the search combo by charge type and opens
' the matching report. Search and filter handlers end by calling subGridView so the grid follows
' the current selections. Database reads go through the shared cmd and Dr objects after State()
' runs. Setting a radio button's Checked from code fires its handler, which resets the opposite
' input, so the order of assignments in the loaders matters.
Imports System.Data.OleDb
Partial Public Class frmTreatment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writing the result of checkDouble back into Text raises TextChanged again whenever the value
    ''' differs, so the field settles on whatever checkDouble returns for its own output.
    ''' </summary>
    Private Sub txtPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrice.TextChanged
        txtPrice.Text = checkDouble(txtPrice.Text)
    End Sub


    Private Sub cbInsPrice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cbInsPriceSub()
    End Sub

    Private Sub cbGroups_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cbGroupsSub()
    End Sub

    Private Sub rbInsPrice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rbInsPrice.Checked = True Then
            txtInsPrice.Visible = True
            txtInsPrice.Enabled = True
            txtInsPercent.Text = "0"
            cbInsAll.Checked = False
            cbInsAll.Enabled = False
        Else
            txtInsPrice.Visible = False
            txtInsPrice.Enabled = False
        End If
    End Sub

    Private Sub rbInsPercent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rbInsPercent.Checked = True Then
            txtInsPercent.Visible = True
            txtInsPercent.Enabled = True
            txtInsPrice.Text = ""
            cbInsAll.Enabled = True
        Else
            txtInsPercent.Visible = False
            txtInsPercent.Enabled = False
        End If
    End Sub

    Private Sub rbGroPrice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rbGroPrice.Checked = True Then
            txtGroPrice.Visible = True
            txtGroPrice.Enabled = True
            txtGroPercent.Text = "0"
            cbGroupsAll.Checked = False
            cbGroupsAll.Enabled = False
        Else
            txtGroPrice.Visible = False
            txtGroPrice.Enabled = False
        End If
    End Sub

    Private Sub rbGroPercent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rbGroPercent.Checked = True Then
            txtGroPercent.Visible = True
            txtGroPercent.Enabled = True
            txtGroPrice.Text = ""
            cbGroupsAll.Enabled = True
        Else
            txtGroPercent.Visible = False
            txtGroPercent.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' subGridView runs before the report is chosen, so the grid reflects the current filters when
    ''' frmReport opens. grtype 0 to 4 selects one of five report types. Any other value leaves
    ''' RMadule.Gd_Report as it was from the previous print. The wait cursor stays on until
    ''' frmReport.Show returns.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportState()
        RMadule.Gs_SelectionFormula = ""
        Cursor = Cursors.WaitCursor
        subGridView()

        If grtype = 0 Then
            RMadule.Gd_Report = ReportsType.Treatment
        ElseIf grtype = 1 Then
            RMadule.Gd_Report = ReportsType.TreatmentTR
        ElseIf grtype = 2 Then
            RMadule.Gd_Report = ReportsType.TreatmentINC
        ElseIf grtype = 3 Then
            RMadule.Gd_Report = ReportsType.Treatmentspec
        ElseIf grtype = 4 Then
            RMadule.Gd_Report = ReportsType.TreatmentGR
        End If

        frmReport.Show()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Counts checked entries starting at index 1. Entry 0 is then ticked when the count equals the
    ''' item count and cleared otherwise. Any exception raised while counting or setting is
    ''' swallowed, so the check states stay as they were at that point.
    ''' </summary>
    Private Sub clbSpiciality_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbSpiciality.SelectedIndexChanged
        Try
            Dim count As Object = 0
            For x = 1 To clbSpiciality.Items.Count
                If clbSpiciality.GetItemChecked(x) = True Then
                    count += 1
                End If
            Next

            If clbSpiciality.Items.Count = count Then
                clbSpiciality.SetItemChecked(0, True)
            Else
                clbSpiciality.SetItemChecked(0, False)
            End If
        Catch err As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Label7 and Label8 act as a two-state toggle for clbSpiciality. When the clicked label's text
    ''' is not "Check All", every item is cleared and Label7 is shown. Otherwise every item is
    ''' checked and Label8 is shown. In the check-all branch the visibility swap sits inside the
    ''' loop, so with zero items the labels do not swap.
    ''' </summary>
    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click
        If Label7.Text <> "Check All" Then
            For i = 0 To clbSpiciality.Items.Count - 1
                clbSpiciality.SetItemChecked(i, False)
            Next
            Label7.Visible = True
            Label8.Visible = False
        Else
            For i = 0 To clbSpiciality.Items.Count - 1
                clbSpiciality.SetItemChecked(i, True)
                Label8.Visible = True
                Label7.Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Mirrors Label7_Click with the same test on Label8's own text, so whichever label is visible
    ''' gives the same toggle behaviour.
    ''' </summary>
    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click

        If Label8.Text <> "Check All" Then
            For i = 0 To clbSpiciality.Items.Count - 1
                clbSpiciality.SetItemChecked(i, False)
            Next
            Label7.Visible = True
            Label8.Visible = False
        Else
            For i = 0 To clbSpiciality.Items.Count - 1
                clbSpiciality.SetItemChecked(i, True)
                Label8.Visible = True
                Label7.Visible = False
            Next
        End If
    End Sub

    Private Sub CbSeService_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeCharge.SelectedIndexChanged
        ' The nested IIf picks the display name by Charge_Id: 0 gives treat_name, 1 the lab test,
        ' 2 the vaccination, and any other value the product name. The left joins keep treatments
        ' that have no matching lab, vaccination, product, group or insurance row.
        Sql = "SELECT Treatments.treatId as code,IIf(Treatments.Charge_Id=0,Treatments.treat_name,IIf(Treatments.Charge_Id=1,LabTest.LabTest,IIf(Treatments.Charge_Id=2,Vaccination.Vaccination_name,Products.Item_name))) as name " & _
        "FROM ((((Treatments LEFT JOIN LabTest ON Treatments.Lab_Id = LabTest.Id) LEFT JOIN Vaccination ON Treatments.Vaccination_Id = Vaccination.VaccinationId) LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id) LEFT JOIN groubs ON Treatments.gropCo = groubs.groub_id) LEFT JOIN Patient_Insurances ON Treatments.inscompany = Patient_Insurances.InsId"
        Dim Msql As String = " ORDER BY Treatments.treat_name"
        ' Combo index 0 loads every treatment. Any other index n filters on Charge_Id = n - 1; for
        ' example, index 2 lists only Charge_Id 1 rows, the lab tests.
        Select Case cmbSeCharge.SelectedIndex
            Case 0
                LoadCombo(cmbseTreatment, "Treatments", Sql & Msql, "Select", 0)
            Case Else
                LoadCombo(cmbseTreatment, "Treatments", Sql & " where Treatments.Charge_Id = " & cmbSeCharge.SelectedIndex - 1 & " " & Msql, "-Select-", 0)
        End Select
        subGridView()

    End Sub


    Private Sub cmbSeGroups_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeVaccination.SelectedIndexChanged
        subGridView()
    End Sub

    Private Sub cmbSeIns_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeIns.SelectedIndexChanged
        subGridView()
    End Sub

    Private Sub txtInsPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInsPrice.Text = checkDouble(txtInsPrice.Text)
    End Sub

    Private Sub txtInsPercent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInsPercent.Text = checkDouble(txtInsPercent.Text)
    End Sub

    Private Sub txtGroPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtGroPrice.Text = checkDouble(txtGroPrice.Text)
    End Sub

    Private Sub txtGroPercent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtGroPercent.Text = checkDouble(txtGroPercent.Text)
    End Sub

    ''' <summary>
    ''' While iPut is True the character check is skipped, so text assigned under that flag is not
    ''' validated here.
    ''' </summary>
    Private Sub txtTreatment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTreatment.TextChanged
        If iPut Then Exit Sub
        checkChars(txtTreatment, 1, txtTreatment.Text.Length)
    End Sub

    ''' <summary>
    ''' The name is upper-cased only when focus leaves, so typing is not interrupted by case
    ''' changes.
    ''' </summary>
    Private Sub txtTreatment_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTreatment.Leave
        txtTreatment.Text = upper(txtTreatment.Text)
    End Sub

    ''' <summary>
    ''' Restores the saved insurance pricing for the selected company. Only the first returned row
    ''' is read. Percentage mode is restored only when insAll is 1 and insPercent is nonzero;
    ''' otherwise the controls are left as they are.
    ''' </summary>
    Private Sub cmbIns_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        State()
        Dim Pall As Integer
        Dim Ppercent As Double
        cmd.CommandText = "select insAll,insPercent from Treatments where inscompany= " & GetItemData(cmbIns, -1)
        Dr = cmd.ExecuteReader
        ' Read is called before HasRows is checked. When there are no rows Read returns False and
        ' the Else branch resets the insurance controls.
        Dr.Read()
        If Dr.HasRows Then
            Pall = Dr!insAll
            Ppercent = Dr!insPercent
            If Pall = 1 Then
                If Not Ppercent = 0 Then
                    ' Assigning the value raises txtInsPercent's TextChanged handler, so the text
                    ' passes through checkDouble.
                    txtInsPercent.Text = Ppercent
                    txtInsPercent.Visible = True
                    rbInsPercent.Checked = True
                    ' This comes after the radio button is set, so the radio handlers have already
                    ' run before the "all" box is ticked.
                    cbInsAll.Checked = True
                End If
            End If
        Else
            txtInsPercent.Text = ""
            txtInsPrice.Visible = False
            txtInsPercent.Visible = False
            rbInsPrice.Checked = False
            rbInsPercent.Checked = False
            cbInsAll.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike the insurance loader, this walks every row for the group and treats null groupAll or
    ''' groupPercent as 0. Each row with groupAll = 1 and a nonzero percent overwrites the previous
    ''' one, so the last one wins; for rows (1, 10), (0, 5), (1, 15) the field shows 15.
    ''' </summary>
    Private Sub cmbGroups_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        State()
        Dim Pall As Integer
        Dim Ppercent As Double
        cmd.CommandText = "select groupAll,groupPercent from Treatments where gropCo= " & GetItemData(cmbGroups, -1)
        Dr = cmd.ExecuteReader
        Dr.Read()
        If Dr.HasRows Then
            Do
                Pall = IIf(IsDBNull(Dr!groupAll) = True, 0, Dr!groupAll)
                Ppercent = IIf(IsDBNull(Dr!groupPercent) = True, 0, Dr!groupPercent)
                If Pall = 1 Then
                    If Not Ppercent = 0 Then
                        txtGroPercent.Text = Ppercent
                        txtGroPercent.Visible = True
                        rbGroPercent.Checked = True
                        cbGroupsAll.Checked = True
                    End If
                End If
            Loop While Dr.Read
        Else
            txtGroPercent.Text = ""
            txtGroPrice.Visible = False
            txtGroPercent.Visible = False
            rbGroPercent.Checked = False
            cbGroupsAll.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Shows exactly one name input per charge type, in the same order as Charge_Id in the search
    ''' query: 0 free-text treatment, 1 lab, 2 vaccination, 3 product. An index outside 0 to 3, such
    ''' as -1 when nothing is selected, leaves the visibility unchanged.
    ''' </summary>
    Private Sub cmbCharge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCharge.SelectedIndexChanged
        Select Case cmbCharge.SelectedIndex
            Case 0
                txtTreatment.Visible = True
                cmbLab.Visible = False : cmbVaccination.Visible = False : CmbProduct.Visible = False
            Case 1
                txtTreatment.Visible = False
                cmbLab.Visible = True : cmbVaccination.Visible = False : CmbProduct.Visible = False
            Case 2
                txtTreatment.Visible = False
                cmbLab.Visible = False : cmbVaccination.Visible = True : CmbProduct.Visible = False
            Case 3
                txtTreatment.Visible = False
                cmbLab.Visible = False : cmbVaccination.Visible = False : CmbProduct.Visible = True
        End Select
    End Sub

#Region "sub"

    ''' <summary>
    ''' Enables or disables the whole insurance block as one unit, so the company combo, "all" box,
    ''' panel and list always share the checkbox's state.
    ''' </summary>
    Private Sub cbInsPriceSub()
        If cbInsPrice.Checked = True Then
            cmbIns.Enabled = True
            cbInsAll.Enabled = True
            PanelIns.Enabled = True
            ClbIns.Enabled = True
        Else
            cmbIns.Enabled = False
            cbInsAll.Enabled = False
            PanelIns.Enabled = False
            ClbIns.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same as cbInsPriceSub for the group block: the combo, "all" box, panel and company list
    ''' follow cbGroups together.
    ''' </summary>
    Private Sub cbGroupsSub()
        If cbGroups.Checked = True Then
            cmbGroups.Enabled = True
            cbGroupsAll.Enabled = True
            PanelGroup.Enabled = True
            ClbCompany.Enabled = True
        Else
            cmbGroups.Enabled = False
            cbGroupsAll.Enabled = False
            PanelGroup.Enabled = False
            ClbCompany.Enabled = False
        End If
    End Sub

#End Region

    Private Sub cbInsPrice_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbInsPrice.CheckedChanged

        cbInsPriceSub()
    End Sub

    Private Sub cbGroups_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbGroups.CheckedChanged

        cbGroupsSub()
    End Sub

    ''' <summary>
    ''' Fixed price and percentage are exclusive. Choosing fixed price sets the percent to "0", and
    ''' it unticks and disables the "apply to all" box, because that box is only offered in
    ''' percentage mode.
    ''' </summary>
    Private Sub rbInsPrice_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbInsPrice.CheckedChanged
        If rbInsPrice.Checked = True Then
            txtInsPrice.Visible = True
            txtInsPrice.Enabled = True
            txtInsPercent.Text = "0"
            cbInsAll.Checked = False
            cbInsAll.Enabled = False
        Else
            txtInsPrice.Visible = False
            txtInsPrice.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Choosing percentage clears the fixed price and re-enables the "apply to all" box that the
    ''' fixed-price mode disabled.
    ''' </summary>
    Private Sub rbInsPercent_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbInsPercent.CheckedChanged
        If rbInsPercent.Checked = True Then
            txtInsPercent.Visible = True
            txtInsPercent.Enabled = True
            txtInsPrice.Text = ""
            cbInsAll.Enabled = True
        Else
            txtInsPercent.Visible = False
            txtInsPercent.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Group counterpart of the insurance fixed-price handler: the percent is set to "0", and
    ''' cbGroupsAll is unticked and locked.
    ''' </summary>
    Private Sub rbGroPrice_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbGroPrice.CheckedChanged
        If rbGroPrice.Checked = True Then
            txtGroPrice.Visible = True
            txtGroPrice.Enabled = True
            txtGroPercent.Text = "0"
            cbGroupsAll.Checked = False
            cbGroupsAll.Enabled = False
        Else
            txtGroPrice.Visible = False
            txtGroPrice.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Group counterpart of the insurance percentage handler: the fixed price is cleared and
    ''' cbGroupsAll becomes available again.
    ''' </summary>
    Private Sub rbGroPercent_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbGroPercent.CheckedChanged
        If rbGroPercent.Checked = True Then
            txtGroPercent.Visible = True
            txtGroPercent.Enabled = True
            txtGroPrice.Text = ""
            cbGroupsAll.Enabled = True
        Else
            txtGroPercent.Visible = False
            txtGroPercent.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Each of these four handlers passes its field through checkDouble on every edit, following
    ''' the same write-back pattern as txtPrice.
    ''' </summary>
    Private Sub txtInsPrice_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInsPrice.TextChanged
        txtInsPrice.Text = checkDouble(txtInsPrice.Text)
    End Sub

    Private Sub txtInsPercent_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInsPercent.TextChanged
        txtInsPercent.Text = checkDouble(txtInsPercent.Text)
    End Sub

    Private Sub txtGroPrice_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGroPrice.TextChanged
        txtGroPrice.Text = checkDouble(txtGroPrice.Text)
    End Sub

    Private Sub txtGroPercent_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGroPercent.TextChanged
        txtGroPercent.Text = checkDouble(txtGroPercent.Text)
    End Sub

    ''' <summary>
    ''' Changing the lab filter refreshes the grid, like the other search combos.
    ''' </summary>
    Private Sub cmbSeLab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeLab.SelectedIndexChanged
        subGridView()
    End Sub

    Private Sub cmbseTreatment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbseTreatment.SelectedIndexChanged

    End Sub
End Class
