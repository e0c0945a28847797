''' <summary>
''' Drives the visit form and the prescription form as a user would: an owner picked through a
''' search grid, a pet and a doctor chosen, then saves, searches, edits, deletes and prints, each
''' checked against the rx table, the recorded message boxes and the lines the report viewers show.
''' Every test starts with AddOwnersAndPets, which resets the database and shows the main window.
''' Open then shows its form as a child of that window, and CloseForms ends the test. Grid and
''' picture clicks go through Raise, which calls the control's protected On method by reflection,
''' since those controls have no PerformClick.
''' </summary>
Public Class MedicalTests

    ' Two owners in plain SQL: SMITH with REX (1) and TOM (2), LEE with BELLA (3), all of the administrator doctor.
    Private Sub AddOwnersAndPets()
        TestDb.Fresh()
        State()
        ' The tests expect these ids on the fresh database: SMITH as owner 1, LEE as 2, and REX,
        ' TOM and BELLA as pets 1, 2 and 3. The report filter on rx_pet = 2 for TOM depends on
        ' them.
        cmd.CommandText = "insert into PATIENT_DETAILS (patient_firstname, patient_lastname, patient_mobile, Pet_Owner_SP, patient_doctor) values ('JOHN', 'SMITH', '5551234', 0, 1), ('ANN', 'LEE', '5559876', 0, 1)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "insert into Pet_Details (Pet_Owner_Id, Pet_Name, Pet_Doctor) values (1, 'REX', 1), (1, 'TOM', 1), (2, 'BELLA', 1)"
        cmd.ExecuteNonQuery()
        Forms.Main.Show()
    End Sub

    ' The forms a test opened; the main window stays, as closing it ends the program's message loops.
    Private Sub CloseForms()
        closeall()
        ReportState()
    End Sub

    ' A click on a control or a grid row, raised as the control raises it.
    Private Sub Raise(ByVal ctl As Control, ByVal method As String, ByVal e As EventArgs)
        ' The method is looked up by name only, so the lookup throws AmbiguousMatchException if
        ' the control's type declares more than one overload of it.
        ctl.GetType.GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {e})
    End Sub

    Private Sub ClickRow(ByVal g As DataGridView, ByVal row As Integer)
        ' The first visible column is used because a hidden cell cannot become the current cell;
        ' setting one throws InvalidOperationException.
        Dim col As Integer = g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index
        g.CurrentCell = g.Rows(row).Cells(col)
        Raise(g, "OnCellClick", New DataGridViewCellEventArgs(col, row))
    End Sub

    ' Types a last name into an owner box and picks the first owner the search grid offers.
    Private Sub PickOwner(ByVal txt As TextBox, ByVal grid As DataGridView, ByVal lastName As String)
        txt.Text = lastName
        ' Typing the name is what fills the search grid, and row 0 is taken, so the name given
        ' must put the wanted owner first.
        ClickRow(grid, 0)
    End Sub

    ' Shown inside the main window, as its menu shows it.
    Private Function Open(Of T As Form)(ByVal frm As T) As T
        ' MdiParent is set before Show, so the form opens as a child inside Forms.Main, as the
        ' menu shows it.
        frm.MdiParent = Forms.Main
        frm.Show()
        Return frm
    End Function

    Private Sub SaveVisit(ByVal frm As frmPatMedical, ByVal owner As String, ByVal pet As String, ByVal weight As String, ByVal complaint As String)
        PickOwner(frm.Txtpatient, frm.grdpatient, owner)
        frm.cmbPatient.Text = pet
        frm.cmbDoctor.Text = "Admin Doctor"
        frm.txtWeight.Text = weight
        frm.txtCompla.Text = complaint
        frm.cmdSave.PerformClick()
    End Sub

    <Fact>
    Public Sub TwoVisitsAreSavedFoundByOwnerEditedAndDeleted()
        AddOwnersAndPets()
        Dim frm As frmPatMedical = Open(Forms.frmPatMedical)
        PickOwner(frm.Txtpatient, frm.grdpatient, "SMI")
        frm.cmbPatient.Text = "TOM"
        frm.cmbDoctor.Text = "Admin Doctor"
        frm.txtWeight.Text = "12.5" : frm.txtTemp.Text = "38.6" : frm.txtheight.Text = "40"
        frm.txtBPSys.Text = "120" : frm.txtBPDias.Text = "80" : frm.txtRespiration.Text = "20"
        frm.txtCompla.Text = "COUGH" : frm.txtTest.Text = "X-RAY" : frm.txtResults.Text = "CLEAR"
        frm.cmbDiagnosis.Text = "V20"
        ' Typing V20 offers matches in gridViewDiagnosis. Clicking the first one stores the code
        ' joined to its text, read back below as "V20.2Routine health check".
        ClickRow(frm.gridViewDiagnosis, 0)
        frm.cmdSave.PerformClick()
        SaveVisit(frm, "LEE", "BELLA", "4.2", "LIMPING")
        ' Exactly two success boxes are expected, so no other message may appear during either
        ' save.
        Assert.Equal({msgSuccess, msgSuccess}, Messages)
        ' The columns are joined with pipes so one assert covers the whole row. Height and blood
        ' pressure come back with ".0", and the visit date is today's short date.
        Assert.Equal("2|1|12.5|38.6|40.0|120.0|80.0|20.0|COUGH|X-RAY|CLEAR|V20.2Routine health check|" & Today.ToShortDateString,
                     Scalar("select RX_Pet||'|'||rx_doctor||'|'||rx_weight||'|'||rx_temperator||'|'||rx_height||'|'||rx_systolic||'|'||rx_diastolic||'|'||rx_respiration||'|'||rx_complaints||'|'||rx_tests||'|'||rx_results||'|'||rx_diagnosistxt||'|'||rx_visited_date from rx where rxId=1"))

        ' Found by the start of a complaint, then by the owner's name, then the pet's visit history.
        frm.cmbsetxtsearch.SelectedIndex = 1
        frm.txtsearch.Text = "LIMP"
        frm.cmdSearch.PerformClick()
        Assert.Equal({"BELLA"}, frm.gridPatMed.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Animal").Value))
        frm.cmbsetxtsearch.SelectedIndex = 0
        PickOwner(frm.TxtSePatient, frm.GrdSePatient, "LEE")
        frm.cmdSearch.PerformClick()
        Assert.Equal({"BELLA"}, frm.gridPatMed.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Animal").Value))
        ' Clicking the owner's row lists that pet's visits in gridViewVis. Clicking a visit loads
        ' it back into the entry fields, which is what cmdEdit then stores.
        ClickRow(frm.gridPatMed, 0)
        ClickRow(frm.gridViewVis, 0)
        Assert.Equal({"BELLA", "Admin Doctor", "4.2", "LIMPING"}, {frm.cmbPatient.Text, frm.cmbDoctor.Text, frm.txtWeight.Text, frm.txtCompla.Text})
        frm.txtWeight.Text = "4.5"
        frm.cmdEdit.PerformClick()
        ' BELLA's visit was saved second, so the edit is checked on rxId 2.
        Assert.Equal(4.5, Scalar("select rx_weight from rx where rxId=2"))

        ClickRow(frm.gridPatMed, 0)
        ClickRow(frm.gridViewVis, 0)
        ' The delete's confirmation box gets Yes through TestDb.Answer. Only TOM's visit remains
        ' afterwards.
        TestDb.Answer = DialogResult.Yes
        frm.cmdDelete.PerformClick()
        Assert.Equal(1L, Scalar("select count(*) from rx"))
        Assert.Contains(msgDeleted, Messages)
        CloseForms()
    End Sub

    <Fact>
    Public Sub AnEmptySaveIsRefusedAndTheVitalsKeepOnlyANumber()
        AddOwnersAndPets()
        Dim frm As frmPatMedical = Open(Forms.frmPatMedical)
        ' With nothing chosen, the save stops at the owner box. With an owner picked, it stops at
        ' the pet combo. Neither attempt reaches rx.
        frm.cmdSave.PerformClick()
        Assert.Equal("Cannot leave this Field blank", frm.Err.GetError(frm.Txtpatient))
        PickOwner(frm.Txtpatient, frm.grdpatient, "SMI")
        frm.cmdSave.PerformClick()
        Assert.Equal("Cannot leave this Field blank", frm.Err.GetError(frm.cmbPatient))
        Assert.Equal(0L, Scalar("select count(*) from rx"))

        frm.txtWeight.Text = "12a.5"
        frm.txtTemp.Text = "38.5.1"
        frm.txtPulse.Text = "-90"
        ' The vitals are filtered as they are typed: a letter is dropped (12a.5 to 12.5), a second
        ' point is dropped (38.5.1 to 38.51), and a leading minus is kept.
        Assert.Equal({"12.5", "38.51", "-90"}, {frm.txtWeight.Text, frm.txtTemp.Text, frm.txtPulse.Text})

        Dim pres As PatientPrescription = Open(Forms.PatientPrescription)
        pres.cmdSave.PerformClick()
        Assert.Equal("Cannot leave this Field blank", pres.Err.GetError(pres.Txtpatient))
        Assert.Equal(0L, Scalar("select count(*) from rx"))
        CloseForms()
    End Sub

    <Fact>
    Public Sub VisitPrintsNeedADoctorOrAnAnimalAndReachTheReportWindow()
        AddOwnersAndPets()
        Dim frm As frmPatMedical = Open(Forms.frmPatMedical)
        SaveVisit(frm, "SMI", "TOM", "12", "COUGH")
        frm.cmdPrint.PerformClick()
        frm.Button1.PerformClick()
        ' Skip(1) passes over the success box of the save above. Printing with no doctor, and the
        ' weight print with no animal, each show their own warning.
        Assert.Equal({"Please Select Doctor or  Animal ", "Select Animal First!!!"}, Messages.Skip(1))
        frm.cmbSeDoctor.Text = "Admin Doctor"
        frm.cmdPrint.PerformClick()
        ' Once a doctor is chosen, the doctor report is filtered on rx_doctor = 1, the id of the
        ' seeded Admin Doctor.
        Assert.Equal({"Report: DoctorPatientMedReport.rpt", "Selection formula: {rx.rx_doctor}=1"}, Forms.frmReport.rptViewer.ShownLines)
        PickOwner(frm.Txtpatient, frm.grdpatient, "SMI")
        frm.cmbPatient.Text = "TOM"
        frm.Button1.PerformClick()
        ' The weight report is filtered on the pet's id; TOM is 2.
        Assert.Equal({"Report: crptGRWeight.rpt", "Selection formula: {rx.rx_pet} = 2"}, Forms.frmReport.rptViewer.ShownLines)
        CloseForms()
    End Sub

    <Fact>
    Public Sub APrescriptionOfTwoProductsIsSavedFoundEditedAndDeleted()
        AddOwnersAndPets()
        ' This product has an empty Generic, so its line below ends in a space after "x 20" and
        ' has no brackets.
        Scalar("insert into Products (Item_Name, Generic, Form_Id, Item_stregnth, Item_size, Item_Dosage) values ('Amoxil', '', 1, '250 mg', '20', '2 daily')")
        Dim frm As PatientPrescription = Open(Forms.PatientPrescription)
        PickOwner(frm.Txtpatient, frm.grdpatient, "SMI")
        frm.cmbPatient.Text = "REX"
        frm.cmbDoctor.Text = "Admin Doctor"
        frm.cmbDiagnosis.Text = "Dew"
        ClickRow(frm.gridViewDiagnosis, 0)
        frm.cmbDiagnosis.Text = "Amo"
        ClickRow(frm.gridViewDiagnosis, 0)
        ' Each product clicked in the diagnosis grid adds two lines to the prescription. The first
        ' holds name, form, strength, size and the generic in brackets; the second holds the
        ' dosage.
        Dim text As String = "Dewormer Tablet 50 mg x 10 (Praziquantel)" & vbCrLf & "1 daily" & vbCrLf & "Amoxil Tablet 250 mg x 20 " & vbCrLf & "2 daily" & vbCrLf
        Assert.Equal(text, frm.txtPrescri.Text)
        frm.cmdSave.PerformClick()
        Assert.Equal({msgSuccess}, Messages)
        ' rx_pres holds the text trimmed, so the final line break is gone when the row is read
        ' back or reloaded.
        Assert.Equal("1|1|1|" & Today.ToShortDateString & "|" & Trim(text), Scalar("select RX_Pet||'|'||RX_Owner||'|'||rx_doctor||'|'||rx_visited_date||'|'||rx_pres from rx"))

        PickOwner(frm.TxtSePatient, frm.GrdSePatient, "SMI")
        frm.cmbsepet.Text = "REX"
        frm.cmdSearch.PerformClick()
        Assert.Equal(1, frm.gridPatMed.Rows.Count)
        ClickRow(frm.gridPatMed, 0)
        Assert.Equal({"REX", "Admin Doctor", Trim(text)}, {frm.cmbPatient.Text, frm.cmbDoctor.Text, frm.txtPrescri.Text})
        frm.txtPrescri.Text = "DEWORMER FOR 5 DAYS"
        frm.cmdEdit.PerformClick()
        Assert.Equal("DEWORMER FOR 5 DAYS", Scalar("select rx_pres from rx"))

        ' The row is clicked again so the record is selected before cmdDelete.
        ClickRow(frm.gridPatMed, 0)
        TestDb.Answer = DialogResult.Yes
        frm.cmdDelete.PerformClick()
        Assert.Equal(0L, Scalar("select count(*) from rx"))
        CloseForms()
    End Sub

    <Fact>
    Public Sub ThePrescriptionPrintsWithTheClinicLogoAndTheListPrints()
        AddOwnersAndPets()
        Dim frm As PatientPrescription = Open(Forms.PatientPrescription)
        ' Printing before any prescription is selected shows only a warning.
        frm.Button1.PerformClick()
        Assert.Equal({"Select Prescription First!!!"}, Messages)
        PickOwner(frm.Txtpatient, frm.grdpatient, "SMI")
        frm.cmbPatient.Text = "REX"
        frm.cmbDoctor.Text = "Admin Doctor"
        frm.txtPrescri.Text = "REST"
        frm.cmdSave.PerformClick()
        ClickRow(frm.gridPatMed, 0)
        frm.Button1.PerformClick()
        ' With no logo file set, crptPres_logo is shown in frmReport. With a logo file, crptPres
        ' is shown in frmphotoreport, and the file's bytes reach the subreport's table.
        Assert.Equal({"Report: crptPres_logo.rpt", "Selection formula: {Rx.rxid}=1"}, Forms.frmReport.rptViewer.ShownLines)

        Dim logo As String = IO.Path.GetTempFileName()
        ' Three arbitrary bytes are enough, as only their count is checked among the viewer's
        ' lines.
        IO.File.WriteAllBytes(logo, {1, 2, 3})
        Scalar("update Setup set setup_logo='" & logo & "'")
        frm.Button1.PerformClick()
        Assert.Equal({"Report: crptPres.rpt", "Selection formula: {Rx.rxid}=1", "Subreport crpttest.rpt", "  Table phototo: pho", "    (3 bytes)"}, Forms.frmphotoreport.CrystalReportViewer1.ShownLines)

        frm.cmdPrintPres.PerformClick()
        ' The list print has no selection formula.
        Assert.Equal({"Report: CrptPresList.rpt"}, Forms.frmReport.rptViewer.ShownLines)
        CloseForms()
    End Sub

    <Fact>
    Public Sub TheAddNewEntriesOpenTheDoctorAndProductFormsAndComeBack()
        AddOwnersAndPets()
        Dim frm As PatientPrescription = Open(Forms.PatientPrescription)
        ' Index 1 of the doctor combo is its add-new entry. Picking it opens the doctor form and
        ' minimizes this one, and closing that form restores this one with the combo back at
        ' "-Select-".
        frm.cmbDoctor.SelectedIndex = 1
        Assert.True(Forms.frmDoctorStuff.Visible)
        Assert.Equal(FormWindowState.Minimized, frm.WindowState)
        Forms.frmDoctorStuff.Close()
        Assert.Equal(FormWindowState.Normal, frm.WindowState)
        Assert.Equal("-Select-", frm.cmbDoctor.Text)
        Raise(frm.PicAddNew, "OnClick", EventArgs.Empty)
        Assert.True(Forms.frmProducts.Visible)
        CloseForms()
    End Sub
End Class
