' Handles editing, searching and printing of prescription records on this form. cmdEdit_Click
' checks the patient, doctor and prescription text, updates the row keyed by rxId, then resets the
' inputs and reloads the grid. The search combo handlers set SelectPat and SelectDoc, and
' cmdPrint_Click later reads those flags to rebuild the Doctor_Pat_Visit view and build a Crystal
' selection formula. The patient and product lookups run LIKE prefix searches into named tables of
' ds and bind them to pop-up grids; clicking a cell in a grid copies its values back into the
' form. Button1_Click picks a plain report or a Crystal report whose subreport is filled with logo
' bytes from logo.
Imports MySql.Data.MySqlClient
Imports System.IO
Partial Public Class PatientPrescription
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when Access_Pres is set; otherwise it offers to open the registration page in the
    ''' default browser and returns. Each check calls Err.SetError on the first blank field and
    ''' exits, so later fields are not checked until that field is filled.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If Not Access_Pres Then
            Dim l_Answer As Boolean
            l_Answer = MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes
            If l_Answer Then
                Try
                    System.Diagnostics.Process.Start("http://www.vetpractice.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1, Clinic)
                End Try
            End If
            Exit Sub
        End If
        ' Index 0 of the patient and doctor combos counts as no selection.
        If cmbPatient.SelectedIndex = 0 Then
            Err.SetError(cmbPatient, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If
        If cmbDoctor.SelectedIndex = 0 Then
            Err.SetError(cmbDoctor, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If
        If txtPrescri.Text = "" Then
            Err.SetError(txtPrescri, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If
        ' With no rxId selected there is nothing to update, so the handler returns silently even
        ' after all fields pass their checks.
        If rxId = Nothing Then Exit Sub
        State()
        ' Patient, doctor and date (rendered with LocalFormat) are joined into the SQL text, while
        ' the free-text prescription is passed through the @pres parameter.
        sql = "update rx set rx_patient='" & GetItemData(cmbPatient, -1) & "',rx_doctor='" & GetItemData(cmbDoctor, -1) & "',rx_visited_date='" & Format(dtpDate.Value, LocalFormat) & "',rx_pres=@pres where rxId=" & rxId & ""
        cmd.CommandText = sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@pres", Trim(txtPrescri.Text))
        cmd.ExecuteNonQuery()
        ' The parameters are cleared again after execution, so a later command that reuses cmd
        ' does not carry @pres.
        cmd.Parameters.Clear()

        ' After the update the form goes back to new-entry mode: Save is enabled, Edit is
        ' disabled, both selectors return to index 0 and the date is set to today, before clearME
        ' and gridView run.
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
        cmbPatient.SelectedIndex = 0
        cmbPatient.Enabled = True
        cmbDoctor.SelectedIndex = 0
        cmbDoctor.Enabled = True
        dtpDate.Text = System.DateTime.Today.ToShortDateString()
        CL_DateFormat(dtpDate)
        ApplyFormat(dtpDate)
        dtpDate.Enabled = True
        MsgBox(msgEdited, MsgBoxStyle.OkOnly, msgTitle)
        clearME()
        gridView()
    End Sub

    ''' <summary>
    ''' The first event after firstaLoadPat is cleared only sets that flag and returns, so it never
    ''' changes SelectPat. After that, any index other than 0 marks a patient as chosen.
    ''' </summary>
    Private Sub cmbSePat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSePat.SelectedIndexChanged
        SearchOpt = True
        If SearchOpt Then
            If Not firstaLoadPat Then
                firstaLoadPat = True
                Exit Sub
            End If
            If cmbSePat.SelectedIndex = 0 Then
                SelectPat = False
            Else
                SelectPat = True
            End If
        End If
    End Sub

    Private Sub cmbSeDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeDoctor.SelectedIndexChanged
        SearchOpt = True
        If SearchOpt Then
            If Not firstaLoadDoc Then
                firstaLoadDoc = True
                Exit Sub
            End If
            ' The test uses <= 0, so an index of -1 (no item) also clears SelectDoc.
            If cmbSeDoctor.SelectedIndex <= 0 Then
                SelectDoc = False
            Else
                SelectDoc = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears Gs_SelectionFormula before showing frmReport with the PresList report type.
    ''' </summary>
    Private Sub cmdPrintPres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPres.Click
        Cursor = Cursors.WaitCursor
        ReportState()
        Gs_SelectionFormula = ""
        Gd_Report = ReportsType.PresList
        frmReport.Show()
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Reads the whole file at ph into a one-row table named phototo with a single byte-array
    ''' column pho. It writes the dataset schema to Database\DSphoto.xsd under the application
    ''' folder and returns the dataset. On any exception the empty Catch falls through and the
    ''' function returns Nothing.
    ''' </summary>
    Private Function logo(ByVal ph As String) As DataSet
        Try
            Dim fi As New FileStream(ph, FileMode.Open, FileAccess.Read)
            Dim br As New BinaryReader(fi)
            ' ReadBytes takes an Integer count, so fi.Length is narrowed. A file longer than
            ' Integer.MaxValue bytes would throw, and the Catch below takes that case.
            Dim imagedata() As Byte = br.ReadBytes(fi.Length)

            Dim dt As New DataTable
            dt.TableName = "phototo"
            dt.Columns.Add("pho", Type.GetType("System.Byte[]"))
            Dim dr As DataRow
            dr = dt.NewRow
            dr(0) = imagedata
            dt.Rows.Add(dr)
            br = Nothing
            fi.Close()
            fi = Nothing
            Dim ds As New DataSet
            ds.Tables.Add(dt)
            ds.WriteXmlSchema(AppDomain.CurrentDomain.BaseDirectory & "\Database\DSphoto.xsd")
            Return ds

        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' gridView runs before count is tested. A count of 1 shows the single-patient medical report
    ''' and resets count. Otherwise a patient or doctor search choice is needed before the visit
    ''' report can print.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Cursor = Cursors.WaitCursor
        gridView()
        If count = 1 Then
            Gd_Report = ReportsType.PatientMedical
            frmReport.Show()
            count = 0
            Cursor = Cursors.Default
        Else
            Gs_SelectionFormula = ""
            If SelectPat Or SelectDoc Then
                ' Dropping the view and creating it again makes the fixed view name that the
                ' report reads point at the SELECT now held in SelectQ.
                sql = "Drop view Doctor_Pat_Visit"
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
                SelectQ = "create view Doctor_Pat_Visit as " & SelectQ
                cmd.CommandText = SelectQ
                cmd.ExecuteNonQuery()
                ' The patient filter wins: when both flags are set, only rx_patient is filtered.
                ' If GetItemData returns 17, the formula becomes {Doctor_Pat_Visit.rx_patient}=17.
                If SelectPat Then
                    If Gs_SelectionFormula = "" Then
                        Gs_SelectionFormula = "{Doctor_Pat_Visit.rx_patient}=" & GetItemData(cmbSePat, -1)
                    Else
                        Gs_SelectionFormula = Gs_SelectionFormula & " and {Doctor_Pat_Visit.rx_patient}=" & GetItemData(cmbSePat, -1)
                    End If
                ElseIf SelectDoc Then
                    If Gs_SelectionFormula = "" Then
                        Gs_SelectionFormula = "{Doctor_Pat_Visit.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
                    Else
                        Gs_SelectionFormula = Gs_SelectionFormula & " and {Doctor_Pat_Visit.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
                    End If
                End If
                Gd_Report = ReportsType.DoctorPatientMedReportttt
                frmReport.Show()
                ' Both search combos, both flags and wCond are reset after the report opens, so
                ' the next print needs a fresh choice.
                cmbSePat.Enabled = True
                cmbSePat.SelectedIndex = 0
                cmbSeDoctor.Enabled = True
                cmbSeDoctor.SelectedIndex = 0
                SelectPat = False
                SelectDoc = False
                wCond = ""
                Cursor = Cursors.Default
            Else
                ' With neither a patient nor a doctor chosen, the user is prompted and the search
                ' controls are reset without printing.
                If SelectDoc = False And SelectPat = False Then
                    MsgBox("Please Select Doctor ,Patient from The Above Boxes ", MsgBoxStyle.Information, Clinic)
                    cmbSePat.Focus()
                    cmbSePat.Enabled = True
                    cmbSePat.SelectedIndex = 0
                    cmbSeDoctor.Enabled = True
                    cmbSeDoctor.SelectedIndex = 0
                    SelectPat = False
                    SelectDoc = False
                    wCond = ""
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                Cursor = Cursors.Default
            End If
        End If
    End Sub
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        gridView()
        ' wCond is cleared only after gridView has run.
        wCond = ""
    End Sub

    Private Sub txtPrescri_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrescri.Leave
        ' The prescription text is passed through upper each time focus leaves the box.
        txtPrescri.Text = upper(txtPrescri.Text)
    End Sub

    ''' <summary>
    ''' An empty box resets the filter of any loaded PATIENT_DETAILS table to patientId&lt;&gt;0. A
    ''' numeric entry searches by mobile, and any other text searches by pet or last name. The
    ''' pop-up grid, its panel and its close picture are shown in every case.
    ''' </summary>
    Private Sub txtsepat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsepat.TextChanged
        Dim m As Boolean = False
        If txtsepat.Text = "" Then
            If ds.Tables.Contains("PATIENT_DETAILS") Then ds.Tables("PATIENT_DETAILS").DefaultView.RowFilter = "patientId<>0"
        Else
            m = IsNumeric(Trim(txtsepat.Text))
            subGridResult(m)
        End If
        gridsepat.Visible = True
        pansepat.Visible = True
        picExit.Visible = True
    End Sub
    ''' <summary>
    ''' Builds the WHERE text for the patient pop-up. When N is True it matches patient_mobile by
    ''' prefix; otherwise it matches pet name or owner last name by prefix. In both cases results
    ''' are limited to the doctors listed in Doctors_Ava.allEmp.
    ''' </summary>
    Private Sub subGridResult(ByVal N As Boolean)
        Dim Onstr As String = ""
        If N Then
            If Trim(txtsepat.Text) <> "" Then
                If Onstr = "" Then
                    Onstr = "(patient_Details.patient_mobile like @mobile) and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"
                Else
                    Onstr = " and (patient_Details.patient_mobile like @mobile) and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"
                End If
            End If
        Else
            If Trim(txtsepat.Text) <> "" Then
                If Onstr = "" Then
                    Onstr = "(PATIENT_DETAILS.Pet_Name like @petname or patient_Details.patient_lastname like @lastname) and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"
                Else
                    Onstr = " and (PATIENT_DETAILS.Pet_Name like @petname or patient_Details.patient_lastname like @lastname) and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"
                End If
            End If
        End If
        State()
        ' Both this method and gridViewDia clear ds.Tables, so the patient and product lookups
        ' replace each other's tables.
        ds.Tables.Clear()
        sql = "Select Patient_Details.patientId,Patient_Details.Pet_Name,Titles.Title+PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname as PatientNameo,Patient_Details.patient_mobile,Patient_Details.patient_regno,Patient_Details.patient_firstname,Patient_Details.patient_lastname from Patient_Details Left OUter Join Titles on Patient_Details.patient_title = Titles.TitleId"
        If Onstr <> "" Then
            ' Filtered results are sorted by file number ascending, and the unfiltered list is
            ' sorted descending.
            sql += " where (" & Onstr & ") ORDER BY PATIENT_DETAILS.patient_regno"
        Else
            sql += " ORDER BY Patient_Details.patient_regno Desc"
        End If
        cmd.CommandText = sql
        cmd.Parameters.Clear()
        If Trim(txtsepat.Text) <> "" Then
            If N Then
                ' The trailing % makes LIKE match any value that starts with the typed text; for
                ' example, 050 matches 0501234.
                cmd.Parameters.AddWithValue("@mobile", Trim(txtsepat.Text) & "%")
            Else
                cmd.Parameters.AddWithValue("@petname", Trim(txtsepat.Text) & "%")
                cmd.Parameters.AddWithValue("@lastname", Trim(txtsepat.Text) & "%")
            End If
        End If
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        cmd.Parameters.Clear()

        ' Columns 0 and 4 to 6 stay bound but hidden, because gridsepat_CellClick reads the id
        ' from column 0 and the pet name from column 1.
        gridsepat.DataSource = ds.Tables("PATIENT_DETAILS")
        With gridsepat
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Animal"
            .Columns(2).HeaderCell.Value = "Owner"
            .Columns(3).HeaderCell.Value = "Mobile"
            .Columns(4).HeaderCell.Value = "File#"
            .Columns(4).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
        End With

    End Sub
    Private Sub gridsepat_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridsepat.CellClick
        Dim i As Integer
        With gridsepat
            i = .CurrentCell.RowIndex
            ' Setting txtsepat.Text raises txtsepat_TextChanged, which searches again and shows
            ' the pop-up. The hiding steps below must therefore come after this assignment.
            patientId = .Rows(i).Cells(0).Value
            txtsepat.Text = .Rows(i).Cells(1).Value.ToString
        End With

        picExit.Visible = False
        gridsepat.Visible = False
        pansepat.Visible = False
    End Sub

    ''' <summary>
    ''' Closes the patient pop-up and leaves patientId as it was.
    ''' </summary>
    Private Sub picExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.Click
        picExit.Visible = False
        gridsepat.Visible = False
        pansepat.Visible = False
    End Sub
    ''' <summary>
    ''' Returns a one-row Images table holding the bytes of photopath; the ImageFile argument is not
    ''' read.
    ''' </summary>
    Function ImageTable(ByVal ImageFile As String) As DataTable
        Dim SampleTable As New DataTable
        SampleTable.TableName = "Images"
        SampleTable.Columns.Add("img", System.Type.GetType("System.Byte []"))

        Dim FS As New FileStream(photopath, FileMode.Open, FileAccess.Read)
        Dim BR As New BinaryReader(FS)

        Dim DR As DataRow
        DR = SampleTable.NewRow
        DR(0) = BR.ReadBytes(BR.BaseStream.Length)
        SampleTable.Rows.Add(DR)

        BR = Nothing
        FS.Close()
        FS = Nothing
        Dim DS As New DataSet
        DS.Tables.Add(SampleTable)
        ' The schema goes to the process's current directory, which can differ from the
        ' application folder that logo writes to.
        DS.WriteXmlSchema(Directory.GetCurrentDirectory & "\Image.xsd")

        Dim Rpt As New crptPres

        Return (SampleTable)
    End Function
    ''' <summary>
    ''' Fills the subimg subreport of a new crptPres from CreateData, then shows frmReport with the
    ''' pres report type.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim newRpt As crptPres = New crptPres()
        newRpt.OpenSubreport("subimg").SetDataSource(CreateData())
        Gd_Report = ReportsType.pres
        frmReport.Show()
    End Sub
    ''' <summary>
    ''' Builds a newImages table with patid and img columns, saves its schema as DyImage.xsd before
    ''' any row exists, and adds one row for patientId.
    ''' </summary>
    Function CreateData() As DataSet
        Dim Ds As DataSet = New DataSet()

        'Create the tables.
        Ds.Tables.Add("newImages")

        Ds.Tables(0).Columns.Add("patid", Type.GetType("System.Int64"))
        Ds.Tables(0).Columns.Add("img", Type.GetType("System.Byte[]"))
        Ds.WriteXmlSchema(Directory.GetCurrentDirectory & "\DyImage.xsd")
        AddImageRow(Ds.Tables(0), patientId, photopath)

        Return Ds
    End Function
    ''' <summary>
    ''' DR(0) holds the id and DR(1) holds the bytes, matching the column order CreateData adds. The
    ''' bytes are read from photopath, not from filename.
    ''' </summary>
    Sub AddImageRow(ByRef tbl As DataTable, ByVal patid As Integer, ByVal filename As String)
        Dim FS As New FileStream(photopath, FileMode.Open)
        Dim BR As New BinaryReader(FS)

        Dim DR As DataRow
        DR = tbl.NewRow
        DR(0) = patid
        DR(1) = BR.ReadBytes(BR.BaseStream.Length)
        tbl.Rows.Add(DR)
        BR = Nothing
        FS.Close()
        FS = Nothing
    End Sub


    ''' <summary>
    ''' Needs a selected rxId, then reads setup_logo from Setup. When Setup has several rows, the
    ''' loop keeps the value from the last one.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If rxId = Nothing Then
            MsgBox("Select Prescription First!!!", MsgBoxStyle.Information, Clinic)
            Exit Sub
        End If
        ReportState()
        Gs_SelectionFormula = ""
        State()
        sql = "select Setup.setup_logo from Setup"
        cmd.CommandText = sql
        Dr = cmd.ExecuteReader
        Dim rPath As String
        rPath = ""
        While Dr.Read
            rPath = Dr(0).ToString & ""
        End While
        ' Only the bundled default logo path is made absolute under the application folder; any
        ' other stored path is used as it is.
        If rPath = "Images\galderix-logo.jpg" Then
            rPath = AppDomain.CurrentDomain.BaseDirectory + "\" + rPath
        End If
        ' A value of "0" or an empty value means there is no logo, so the plain pres_logo report
        ' filtered by rxId is shown.
        If rPath = "0" Or rPath = "" Then
            Gs_SelectionFormula = "{Rx.rxid}=" & rxId
            Gd_Report = ReportsType.pres_logo
            frmReport.Show()
        Else
            Dim ds As New DataSet
            ds = logo(rPath)
            Try
                ' If logo failed it returned Nothing, so ds.Tables throws here and the Catch falls
                ' back to the pres_logo report.
                If ds.Tables.Count = 0 Then
                    Gs_SelectionFormula = "{Rx.rxid}=" & rxId
                    Gd_Report = ReportsType.pres_logo
                    frmReport.Show()
                Else
                    Dim Rpt As New crptPres

                    Rpt.OpenSubreport("crpttest.rpt").SetDataSource(ds)
                    Dim ConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
                    Dim crTBLogOns As New CrystalDecisions.Shared.TableLogOnInfos
                    Dim crTBLogOn As New CrystalDecisions.Shared.TableLogOnInfo
                    With ConnectionInfo
                        .DatabaseName = "VetGate08.mdb"
                    End With

                    Dim myTable As CrystalDecisions.CrystalReports.Engine.Table
                    ' Each table in the report gets the connection info with DatabaseName set, and
                    ' then its Location is set to appPath.
                    For Each myTable In Rpt.Database.Tables
                        crTBLogOn = myTable.LogOnInfo
                        crTBLogOn.ConnectionInfo = ConnectionInfo
                        myTable.ApplyLogOnInfo(crTBLogOn)
                    Next
                    With Rpt
                        Dim TBL As Object
                        For Each TBL In .Database.Tables
                            TBL.Location = appPath
                        Next
                    End With
                    Gs_SelectionFormula = "{Rx.rxid}=" & rxId
                    Cursor = Cursors.WaitCursor
                    frmphotoreport.CrystalReportViewer1.ReportSource = Rpt
                    frmphotoreport.Text = "Prescription Report"
                    frmphotoreport.Show()

                End If
            Catch ex As Exception
                Gs_SelectionFormula = "{Rx.rxid}=" & rxId
                Gd_Report = ReportsType.pres_logo
                frmReport.Show()
            End Try
            ' WaitCursor is set only on this logo branch, so the cursor is restored here after
            ' both the report path and the fallback path.
            Cursor = Cursors.Arrow
        End If
    End Sub

    Private Sub cmbDiagnosis_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDiagnosis.DropDown
        PnlDiag.Visible = True
    End Sub
    ''' <summary>
    ''' Searches Products joined to Form by prefix. For example, cmbDiagnosis "amo" with
    ''' txtseproduct "amox" gives ((Item_Name like amo% or Generic like amo%) and Item_Name like
    ''' amox%). The results are bound to both gridViewDiagnosis and gridseprod.
    ''' </summary>
    Public Sub gridViewDia()
        Dim Onstr As String = ""
        If Trim(cmbDiagnosis.Text) <> "" Then
            Onstr = "(Products.Item_Name like @diagname"
            Onstr = Onstr & " or Products.Generic like @diaggeneric)"
        End If
        If Trim(txtseproduct.Text) <> "" Then
            If Onstr = "" Then
                Onstr = "Products.Item_Name like @product"
            Else
                Onstr = Onstr & " and Products.Item_Name like @product"
            End If
        End If

        State()
        ds.Tables.Clear()
        If Onstr <> "" Then
            ' The GROUP BY lists every selected column, so identical rows are merged into one.
            cmd.CommandText = "SELECT Products.Product_Id, Products.Item_Name AS Product, Products.Generic, Form.Form_Name AS Form, Products.Item_Name, Products.Item_stregnth, Products.Item_size,Products.Item_Dosage FROM Products INNER JOIN Form ON Products.Form_Id = Form.Form_Id where (" & Onstr & ") GROUP BY Products.Product_Id, Products.Generic, Form.Form_Name, Products.Item_Name, Products.Item_stregnth, Products.Item_size, Products.Item_Name, Products.Item_stregnth, Products.Item_size,Products.Item_Dosage"
        Else
            cmd.CommandText = "SELECT Products.Product_Id, Products.Item_Name AS Product, Products.Generic, Form.Form_Name AS Form, Products.Item_Name, Products.Item_stregnth, Products.Item_size,Products.Item_Dosage FROM Products INNER JOIN Form ON Products.Form_Id = Form.Form_Id GROUP BY Products.Product_Id, Products.Generic, Form.Form_Name, Products.Item_Name, Products.Item_stregnth, Products.Item_size, Products.Item_Name, Products.Item_stregnth, Products.Item_size,Products.Item_Dosage"
        End If
        cmd.Parameters.Clear()
        If Trim(cmbDiagnosis.Text) <> "" Then
            cmd.Parameters.AddWithValue("@diagname", Trim(cmbDiagnosis.Text) & "%")
            cmd.Parameters.AddWithValue("@diaggeneric", Trim(cmbDiagnosis.Text) & "%")
        End If
        If Trim(txtseproduct.Text) <> "" Then
            cmd.Parameters.AddWithValue("@product", Trim(txtseproduct.Text) & "%")
        End If
        ad.SelectCommand = cmd
        ad.Fill(ds, "Products")
        cmd.Parameters.Clear()
        gridViewDiagnosis.DataSource = ds.Tables("Products")
        gridseprod.DataSource = ds.Tables("Products")

        ' Product_Id and columns 4 to 7 are hidden but are still read by
        ' gridViewDiagnosis_CellClick to build the prescription line.
        With Me.gridViewDiagnosis
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .Columns(0).Visible = False
            .Columns(4).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With
        With Me.gridseprod
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .Columns(0).Visible = False
            .Columns(4).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Appends the chosen product to the prescription text in the order item name, form, strength x
    ''' size, generic in brackets if present, and then the dosage on its own line. For example,
    ''' Amoxil, Tablet, 250mg, 20 and amoxicillin give "Amoxil Tablet 250mg x 20 (amoxicillin)". Any
    ''' error, including a row index beyond Int16, is swallowed and leaves the text unchanged.
    ''' </summary>
    Private Sub gridViewDiagnosis_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridViewDiagnosis.CellClick
        Try
            Dim m_ProdId, mstr, mDrug, mGeneric As String
            Dim i As Int16
            Dim LastTXt As String
            LastTXt = txtPrescri.Text
            With Me.gridViewDiagnosis
                i = .CurrentCell.RowIndex
                Product_Id = .Rows(i).Cells(0).Value.ToString
                mDrug = .Rows(i).Cells(4).Value.ToString & " " & .Rows(i).Cells(3).Value.ToString & " " & .Rows(i).Cells(5).Value.ToString & " x " & .Rows(i).Cells(6).Value.ToString
                mGeneric = .Rows(i).Cells(2).Value.ToString
                If Trim(mGeneric) <> "" Then
                    mGeneric = "(" & mGeneric & ")"
                End If
                mstr = .Rows(i).Cells(7).Value.ToString
            End With
            Me.txtPrescri.Text = LastTXt & mDrug & " " & mGeneric & vbNewLine & mstr & vbNewLine
            PnlDiag.Visible = False
        Catch ex As Exception
        End Try
        ' The box is cleared even after an error; through cmbDiagnosis_TextChanged this also hides
        ' PnlDiag.
        cmbDiagnosis.Text = ""
    End Sub


    Private Sub cmbDiagnosis_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDiagnosis.TextChanged
        ' Every change in the text runs gridViewDia again, while an empty box hides the panel
        ' instead of querying.
        If cmbDiagnosis.Text <> "" Then
            PnlDiag.Visible = True
            gridViewDia()
        Else
            PnlDiag.Visible = False
        End If

    End Sub

    Private Sub cmbDiagnosis_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDiagnosis.DropDownClosed
        ' The panel stays open after the dropdown closes only while search text remains.
        If cmbDiagnosis.Text = "" Then
            PnlDiag.Visible = False
        End If
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Closes the product panel without changing the prescription text.
        PnlDiag.Visible = False
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub
End Class
