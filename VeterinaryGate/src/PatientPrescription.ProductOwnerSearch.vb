' Runs the prescription form's search pop-ups and its prescribed-product graph. Typing in
' txtseproduct filters a product grid, and clicking a row stores Product_Id and writes a readable
' description back into the box. The graph button rebuilds a view and a table from rx rows
' matching that text between two dates, then opens the report form. Two parallel owner searches,
' one driven by Txtpatient and one by TxtSePatient, refresh their grids through PatientSearch on
' each text or option change. A row click records the owner id and loads that owner's pets into a
' combo; each pop-up is hidden by a selection or its close control.
Partial Public Class PatientPrescription
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty box sets the Products view filter to Product_Id&lt;&gt;0, which keeps every row
    ''' with a non-zero id; any other text goes to gridViewDia. The grid, its panel and the exit
    ''' button are then shown, unless an exception is thrown first, in which case the empty Catch
    ''' leaves them as they were.
    ''' </summary>
    Private Sub txtseproduct_TextChanged(sender As Object, e As EventArgs) Handles txtseproduct.TextChanged
        Try
            If txtseproduct.Text = "" Then
                ds.Tables("Products").DefaultView.RowFilter = "Product_Id<>0"
            Else
                gridViewDia()
            End If

            gridseprod.Visible = True
            panseprod.Visible = True
            btnex.Visible = True
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reads the clicked row by position: cell 0 is the id, and cells 4, 3, 5 and 6 build the box
    ''' text, so values A, B, C, D give "A B C x D". Setting txtseproduct.Text fires
    ''' txtseproduct_TextChanged, which reshows the pop-up; the hide steps after the Try run last,
    ''' so the pop-up ends hidden even when reading a cell fails.
    ''' </summary>
    Private Sub gridseprod_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridseprod.CellClick
        Try
            With gridseprod
                ' The row index is held in an Int16, so a row past 32767 raises an overflow that
                ' the Catch swallows, leaving Product_Id unchanged.
                Dim i As Int16
                i = .CurrentCell.RowIndex
                Product_Id = .Rows(i).Cells(0).Value.ToString
                txtseproduct.Text = (.Rows(i).Cells(4).Value.ToString & " " & .Rows(i).Cells(3).Value.ToString & " " & _
                                    .Rows(i).Cells(5).Value.ToString & " " & "x" & " " & .Rows(i).Cells(6).Value.ToString)
            End With
        Catch ex As Exception

        End Try
        btnex.Visible = False
        gridseprod.Visible = False
        panseprod.Visible = False
    End Sub

    Private Sub gridseprod_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridseprod.CellContentClick

    End Sub
    ''' <summary>
    ''' Hides the product pop-up without touching Product_Id or the box text.
    ''' </summary>
    Private Sub btnex_Click(sender As Object, e As EventArgs) Handles btnex.Click
        btnex.Visible = False
        gridseprod.Visible = False
        panseprod.Visible = False
    End Sub

    ''' <summary>
    ''' A blank product box only flags the field and restores the cursor. Otherwise the steps run in
    ''' a fixed order: drop and recreate the view that counts rx rows per prescription text and
    ''' month, drop and recreate the pres_prod_graph table, copy the view into it, then show the
    ''' report. The drops and the table creation swallow errors so a missing or existing object does
    ''' not stop the run; errors from creating the view or from the insert are not caught here.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles cmdprintgr.Click
        ReportState()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Gs_SelectionFormula = ""
        If txtseproduct.Text = "" Then
            Err.SetError(txtseproduct, "Cannot leave this field blank")
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Else
            Err.Clear()
            Try
                State()
                ' Dropping first lets the view be recreated with the current filter and dates;
                ' when the view does not exist yet, the error is ignored.
                Sql = ("drop View pres_prod_graph_Insert")
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            State()
            ' The view groups by prescription text, month and year, giving one count per text per
            ' month. The product text is matched as a prefix through like 'text%', with each
            ' single quote doubled so it stays inside the literal. Dates are written month first
            ' with two-digit day and month, using the invariant culture, between # delimiters, and
            ' both bounds are inclusive. Ds joins the unpadded month and the year with a slash, so
            ' month 3 of year Y gives 3/Y.
            Sql = "create view pres_prod_graph_Insert as " & _
                           "select Count(rx.rx_pres),rx.rx_pres,month(rx_visited_date),year(rx_visited_date),month(rx_visited_date)& '/' & year(rx_visited_date) as Ds " & _
                           "from rx where rx.rx_pres like '" & Replace(txtseproduct.Text, "'", "''") & "%' and rx_visited_date >= #" & Dtfrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and rx_visited_date <=#" & Dtto.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# " & _
                           "group by rx.rx_pres,month(rx_visited_date),year(rx_visited_date)"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            State()
            Try
                Sql = "drop table pres_prod_graph"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' The five columns follow the view's five output columns in order, because the
                ' insert copies with select *; expr1000, Expr1002 and Expr1003 match the automatic
                ' names Access gives the view's unnamed count, month and year expressions.
                cmd.CommandText = "Create table pres_prod_graph(expr1000 Integer,rx_pres text(100),Expr1002 integer,Expr1003 integer,Ds text(20))"
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            If Dr.IsClosed = False Then Dr.Close()

            cmd.CommandText = "Insert into pres_prod_graph select * from pres_prod_graph_Insert"
            cmd.ExecuteScalar()

            Gd_Report = ReportsType.graph_pres_prod
            Gs_SelectionFormula = ""
            frmReport.rptViewer.ShowGroupTreeButton = False
            frmReport.Show()

            Me.Cursor = System.Windows.Forms.Cursors.Default
            ' Clearing txtseproduct fires its TextChanged handler, which reshows the product
            ' pop-up; the three hides below run after it, so the form ends with the pop-up closed.
            ' Both date pickers go back to today.
            txtseproduct.Text = ""
            Dtfrom.Value = Date.Today
            Dtto.Value = Date.Today
            panseprod.Visible = False
            btnex.Visible = False
            gridseprod.Visible = False

            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Passes this form and FormName.Prescription to closeallButNotThis before showing frmProducts
    ''' as an MDI child of Main.
    ''' </summary>
    Private Sub PicAddNew_Click(sender As Object, e As EventArgs) Handles PicAddNew.Click
        Frm_Enum = FormName.Prescription
        closeallButNotThis(Me, Frm_Enum, True)
        frmProducts.MdiParent = Main
        frmProducts.Show()
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs)
        Gd_Report = ReportsType.Patient_Doctor
        frmReport.Show()
    End Sub

    Private Sub CmbOwner_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbOwner.SelectedIndexChanged

    End Sub

    Private Sub cmbseowner_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbseowner.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Every edit to Txtpatient reruns the owner search.
    ''' </summary>
    Private Sub Txtpatient_TextChanged(sender As Object, e As EventArgs) Handles Txtpatient.TextChanged
        PASESR()
    End Sub
    ''' <summary>
    ''' Refreshes grdpatient with PatientSearch results. An entry IsNumeric accepts is passed as N =
    ''' True, so "0551" gives True and "abc" gives False; the indexes of cmbpn and cmbrec and the
    ''' trimmed text go with it. Blank text sets patientId to 0 and returns before the grid or panel
    ''' is shown. Otherwise the grid, panel and close picture are shown even if the search throws,
    ''' since the Catch is empty.
    ''' </summary>
    Private Sub PASESR()
        Dim N As Boolean = False
        Try
            If Trim(Txtpatient.Text) = "" Then
                patientId = 0
                Return
            End If

            N = IsNumeric(Trim(Txtpatient.Text))
            grdpatient.DataSource = PatientSearch(N, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(Txtpatient.Text))
            With grdpatient
                ' Only columns 1 and 4 stay visible, headed Owner Name and Mobile; a result with
                ' fewer than eight columns throws here into the Catch.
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
    ''' Builds the owner query itself and binds grdpatient to the filled table. With N True the text
    ''' is matched as a prefix of the registration number or the mobile; otherwise as a prefix of
    ''' the first name, the last name, or first and last joined by a space, so "ab" matches a first
    ''' name "abel" or the joined "ab c".
    ''' </summary>
    Private Sub subGridPatient(ByVal N As Boolean)
        Dim Sqlit As String = ""
        Dim SearchText As String = Replace(Trim(Txtpatient.Text), "'", "''")
        If N = True Then
            If Trim(Txtpatient.Text) <> "" Then
                If Sqlit = "" Then
                    Sqlit = "(PATIENT_DETAILS.patient_regno like '" & SearchText & "%' or patient_Details.patient_mobile like '" & SearchText & "%')"
                Else
                    Sqlit = " and (PATIENT_DETAILS.patient_regno like '" & SearchText & "%' or patient_Details.patient_mobile like '" & SearchText & "%') "
                End If
            End If
        Else

            If Trim(Txtpatient.Text) <> "" Then
                If Sqlit = "" Then
                    Sqlit = "(PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like '" & SearchText & "%' or patient_Details.patient_lastname like '" & SearchText & "%') or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like '" & SearchText & "%' or Patient_Details.patient_firstname like '" & SearchText & "%' "
                Else
                    Sqlit = " and (PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like '" & SearchText & "%' or patient_Details.patient_lastname like '" & SearchText & "%') or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like '" & SearchText & "%' or Patient_Details.patient_firstname like '" & SearchText & "%'"

                End If
            End If
        End If
        State()
        ' Every table in ds is removed before the fill, including the Products table that
        ' txtseproduct_TextChanged filters.
        ds.Tables.Clear()
        ' Owner shows first plus last name when Pet_Owner_SP is 0 and the first name alone
        ' otherwise, and Owner Type reads Person or Company on the same test. The column order is
        ' what the header and hiding code relies on: 0 is the id, 1 is Owner, 4 is Mobile.
        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM(PATIENT_DETAILS)"
        If Sqlit <> "" Then
            ' The GROUP BY lists every selected column except Owner Type, which follows from
            ' Pet_Owner_SP, so identical rows collapse into one.
            Sql = Sql & " where (" & Sqlit & ") GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        Else
            Sql = Sql & " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        End If
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        grdpatient.DataSource = ds.Tables("PATIENT_DETAILS")

        With grdpatient
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Owner Name"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With
    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        PnlPatient.Visible = False
    End Sub

    ''' <summary>
    ''' Takes the id from cell 0 and the owner text from cell 1, then loads cmbPatient with pets
    ''' whose Pet_Doctor is in Doctors_Ava.allEmp, narrowed to Pet_Owner_Id = patientId unless the
    ''' id is 0. Setting Txtpatient.Text reruns PASESR, which reshows the panel before the next step
    ''' hides it again.
    ''' </summary>
    Private Sub grdpatient_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdpatient.CellClick
        Try
            Dim i As Int32
            With grdpatient
                .ReadOnly = True
                i = .CurrentCell.RowIndex
                patientId = .Rows(i).Cells(0).Value
                Txtpatient.Text = .Rows(i).Cells(1).Value.ToString
            End With
            PnlPatient.Visible = False
            If patientId = 0 Then
                LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & Doctors_Ava.allEmp & ") order by Pet_Name", "-Select-", 0)
            Else

                LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & Doctors_Ava.allEmp & ") and Pet_Owner_Id = " & patientId & " order by Pet_Name", "-Select-", 0)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PicSeClose_Click(sender As Object, e As EventArgs) Handles PicSeClose.Click
        PnlSePatient.Visible = False
    End Sub

    Private Sub TxtSePatient_TextChanged(sender As Object, e As EventArgs) Handles TxtSePatient.TextChanged
        PASESR1()
    End Sub
    ''' <summary>
    ''' Follows the same steps as PASESR for the second owner search: TxtSePatient, ComboBox2 and
    ''' ComboBox1 feed PatientSearch, results go to GrdSePatient, and SepatientId is the id reset on
    ''' blank text.
    ''' </summary>
    Private Sub PASESR1()
        Dim N As Boolean = False
        Try
            ' An empty box resets SepatientId and leaves the result list as it was.
            If Trim(TxtSePatient.Text) = "" Then
                SepatientId = 0
                Return
            End If

            N = IsNumeric(Trim(TxtSePatient.Text))
            GrdSePatient.DataSource = PatientSearch(N, ComboBox2.SelectedIndex, ComboBox1.SelectedIndex, Trim(TxtSePatient.Text))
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
    ''' <summary>
    ''' Builds the same query as subGridPatient from TxtSePatient and binds GrdSePatient; it also
    ''' clears every table in ds before filling.
    ''' </summary>
    Private Sub subGridPatient1(ByVal N As Boolean)
        Dim Sqlit As String = ""
        Dim SearchText As String = Replace(Trim(TxtSePatient.Text), "'", "''")
        If N = True Then
            If Trim(TxtSePatient.Text) <> "" Then
                If Sqlit = "" Then
                    Sqlit = "(PATIENT_DETAILS.patient_regno like '" & SearchText & "%' or patient_Details.patient_mobile like '" & SearchText & "%')"
                Else
                    Sqlit = " and (PATIENT_DETAILS.patient_regno like '" & SearchText & "%' or patient_Details.patient_mobile like '" & SearchText & "%') "
                End If
            End If
        Else

            If Trim(TxtSePatient.Text) <> "" Then
                If Sqlit = "" Then
                    Sqlit = "(PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like '" & SearchText & "%' or patient_Details.patient_lastname like '" & SearchText & "%') or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like '" & SearchText & "%' or Patient_Details.patient_firstname like '" & SearchText & "%' "
                Else
                    Sqlit = " and (PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like '" & SearchText & "%' or patient_Details.patient_lastname like '" & SearchText & "%') or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like '" & SearchText & "%' or Patient_Details.patient_firstname like '" & SearchText & "%'"

                End If
            End If
        End If
        State()
        ds.Tables.Clear()
        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM(PATIENT_DETAILS)"
        If Sqlit <> "" Then
            Sql = Sql & " where (" & Sqlit & ") GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        Else
            Sql = Sql & " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        End If
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        GrdSePatient.DataSource = ds.Tables("PATIENT_DETAILS")

        With GrdSePatient
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Owner Name"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Follows grdpatient_CellClick for the second search, storing SepatientId and filling
    ''' cmbsepet; setting TxtSePatient.Text reruns PASESR1 before the panel is hidden.
    ''' </summary>
    Private Sub GrdSePatient_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdSePatient.CellClick
        Try
            Dim i As Int32
            With GrdSePatient
                .ReadOnly = True
                i = .CurrentCell.RowIndex
                SepatientId = .Rows(i).Cells(0).Value
                TxtSePatient.Text = .Rows(i).Cells(1).Value.ToString
            End With
            PnlSePatient.Visible = False
            If SepatientId = 0 Then
                LoadCombo(cmbsepet, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & Doctors_Ava.allEmp & ") order by Pet_Name", "-Select-", 0)
            Else

                LoadCombo(cmbsepet, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & Doctors_Ava.allEmp & ") and Pet_Owner_Id = " & SepatientId & " order by Pet_Name", "-Select-", 0)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Changing either option combo reruns the search on the current text, so a new option applies
    ''' without retyping.
    ''' </summary>
    Private Sub cmbpn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbpn.SelectedIndexChanged
        PASESR()
    End Sub

    Private Sub cmbrec_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbrec.SelectedIndexChanged
        PASESR()
    End Sub

    ''' <summary>
    ''' Changing either option combo of the second search reruns PASESR1 on the current text, so a
    ''' new option applies without retyping.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        PASESR1()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        PASESR1()
    End Sub

    Private Sub grdpatient_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdpatient.CellContentClick

    End Sub
End Class
