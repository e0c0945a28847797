' Searches veterinary visit records on the medical form and shows them in two grids. gridView
' reads the search controls and builds a WHERE fragment in the shared field wCond. It then fills
' gridPatMed with one row per pet and its visit count, using the shared cmd, ad and ds objects.
' Clicking a row takes the pet and owner ids from it, swaps gridPatMed for gridViewVis and calls
' GridViewVisit, which lists every visit of that pet in date order. Both fills clear ds first and
' load into the table named RX, so ds holds one result set at a time.
Partial Public Class frmPatMedical
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Conditions are joined with " and " in the order the controls are read, and the wCond = ""
    ''' test in each block decides whether a leading " and " is needed. The visit query is built
    ''' into SelectQ and cmd.CommandText first; both are then replaced by the pet list query, which
    ''' is the one passed to ad.Fill.
    ''' </summary>
    Sub gridView()
        wCond = "" 'define wcond as empty string to close previoose
        ' select ID
        If txtsearchname.Text <> "" Then
            ' A typed name, or a patient chosen past the first combo entry, turns on this filter;
            ' in both cases the value used is the patientId field, not the text or the combo item.
            If wCond = "" Then
                wCond = "RX.rx_patient=" & patientId
            Else
                wCond = wCond & " and RX.rx_patient=" & patientId
            End If
        ElseIf cmbPatient.SelectedIndex > 0 Then
            If wCond = "" Then
                wCond = "RX.rx_patient=" & patientId
            Else
                wCond = wCond & " and RX.rx_patient=" & patientId
            End If
        End If
        ' select doctor
        If cmbSeDoctor.SelectedIndex > 0 Then
            ' Index 0 of cmbSeDoctor means no doctor chosen, so the filter falls back to the
            ' allEmp list. When a patient condition already exists, the chosen doctor is also
            ' checked against allEmp; without one it is not.
            If wCond = "" Then
                wCond = "RX.rx_doctor=" & GetItemData(cmbSeDoctor, -1)
            Else
                wCond = wCond & " and RX.rx_doctor=" & GetItemData(cmbSeDoctor, -1) & " and RX.rx_doctor in (" & allEmp & ")"
            End If
        Else
            If wCond = "" Then
                wCond = "RX.rx_doctor in (" & allEmp & ")"
            Else
                wCond = wCond & " and RX.rx_doctor in (" & allEmp & ")"
            End If
        End If
        'search tost page
        If cmbsetxtsearch.SelectedIndex <> 0 Then
            ' The index picks the column searched: 1 complaints, 2 tests, 3 results. Doubling
            ' single quotes keeps a typed apostrophe inside the literal, and the trailing % makes
            ' it a starts-with match, so O'Neil becomes like'O''Neil%'.
            If cmbsetxtsearch.SelectedIndex = 1 Then
                If wCond = "" Then
                    wCond = "RX.rx_complaints like'" & Replace(Trim(txtsearch.Text), "'", "''") & "%'"
                Else
                    wCond = wCond & " and RX.rx_complaints like'" & Replace(Trim(txtsearch.Text), "'", "''") & "%'"
                End If
            End If
            If cmbsetxtsearch.SelectedIndex = 2 Then
                If wCond = "" Then
                    wCond = "RX.rx_tests like'" & Replace(Trim(txtsearch.Text), "'", "''") & "%'"
                Else
                    wCond = wCond & " and RX.rx_tests like'" & Replace(Trim(txtsearch.Text), "'", "''") & "%'"
                End If
            End If
            If cmbsetxtsearch.SelectedIndex = 3 Then
                If wCond = "" Then
                    wCond = "RX.rx_results like'" & Replace(Trim(txtsearch.Text), "'", "''") & "%'"
                Else
                    wCond = wCond & " and RX.rx_results like'" & Replace(Trim(txtsearch.Text), "'", "''") & "%'"
                End If
            End If
            ' searchtxt is set only here, so when no text column is chosen it keeps whatever it
            ' held from an earlier call, and that value decides which visit query is built below.
            searchtxt = txtsearch.Text
        End If
        State()
        ' Clearing the tables drops the previous RX table; otherwise Fill would append rows to the
        ' existing table of that name.
        ds.Tables.Clear()
        If searchtxt = "" Then
            If wCond <> "" Then
                ' Joining RX to MaxVisit on doctor and patient and keeping rows whose visit date
                ' equals Max_date leaves each pair's latest visit; Top 10 with rxId descending
                ' keeps the ten highest ids.
                SelectQ = "SELECT Top 10 RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname AS patname, " & _
                            "EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, " & _
                            "RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, " & _
                            "RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, " & _
                            "RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, " & _
                            "RX.rx_weightch,MaxVisit.Count_visit, PATIENT_DETAILS.Patient_Blood, RX.Treate, RX.rx_hieghtchk, " & _
                            "MaxVisit.Max_date,RX.RX_PET,RX.RX_OWNER FROM MaxVisit LEFT JOIN " & _
                            "((RX LEFT JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) LEFT JOIN EMPLOYEES " & _
                            "ON RX.rx_doctor = EMPLOYEES.empId) ON (MaxVisit.rx_doctor = RX.rx_doctor) AND " & _
                            "(MaxVisit.rx_patient = RX.rx_patient)where (RX.rx_visited_date= MaxVisit.Max_date and " & wCond & ")"
                cmd.CommandText = SelectQ & "Order By RX.rxId DESC"
            Else
                SelectQ = "SELECT Top 10 RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname AS patname, " & _
                            "EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, " & _
                            "RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, " & _
                            "RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, " & _
                            "RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, " & _
                            "RX.rx_weightch,MaxVisit.Count_visit, PATIENT_DETAILS.Patient_Blood, RX.Treate, RX.rx_hieghtchk, " & _
                            "MaxVisit.Max_date,RX.RX_PET,RX.RX_OWNER  FROM MaxVisit LEFT JOIN " & _
                            "((RX LEFT JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) LEFT JOIN EMPLOYEES " & _
                            "ON RX.rx_doctor = EMPLOYEES.empId) ON (MaxVisit.rx_doctor = RX.rx_doctor) AND " & _
                            "(MaxVisit.rx_patient = RX.rx_patient)where RX.rx_visited_date= MaxVisit.Max_date"
                cmd.CommandText = SelectQ & "Order By RX.rxId DESC"
            End If
        Else
            ' With search text present the Max_date match is left out, so every matching visit
            ' qualifies, not only the latest one per pair.
            SelectQ = "SELECT Top 10 RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname AS patname, " & _
                        "EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, " & _
                        "RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, " & _
                        "RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, " & _
                        "RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, " & _
                        "RX.rx_weightch,MaxVisit.Count_visit, PATIENT_DETAILS.Patient_Blood, RX.Treate, RX.rx_hieghtchk, " & _
                        "MaxVisit.Max_date,RX.RX_PET,RX.RX_OWNER  FROM MaxVisit LEFT JOIN " & _
                        "((RX LEFT JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) LEFT JOIN EMPLOYEES " & _
                        "ON RX.rx_doctor = EMPLOYEES.empId) ON (MaxVisit.rx_doctor = RX.rx_doctor) AND " & _
                        "(MaxVisit.rx_patient = RX.rx_patient)where (" & wCond & ")"
            cmd.CommandText = SelectQ & "Order By RX.rxId DESC"
        End If

        ' wCond is cleared so the pet list query starts its own set of conditions. Of the visit
        ' query above only the text search carries over, after the sex filter.
        wCond = ""
        'select Pet
        If cmbsepet.SelectedIndex <> 0 Then
            ' Index 0 of cmbsepet means no pet filter.
            If wCond = "" Then
                wCond = "RX.rx_pet=" & GetItemData(cmbsepet, -1)
            Else
                wCond = wCond & " and RX.rx_pet=" & GetItemData(cmbsepet, -1)
            End If
        End If
        'select OWNER
        If SepatientId <> 0 Then
            ' A SepatientId of 0 means no owner chosen.
            If wCond = "" Then
                wCond = "RX.rx_owner=" & SepatientId
            Else
                wCond = wCond & " and RX.rx_owner=" & SepatientId
            End If
        End If
        'select doctor
        If cmbSeDoctor.SelectedIndex > 0 Then
            If wCond = "" Then
                wCond = "RX.rx_doctor=" & GetItemData(cmbSeDoctor, -1)
            Else
                wCond = wCond & " and RX.rx_doctor=" & GetItemData(cmbSeDoctor, -1) & " and RX.rx_doctor in (" & allEmp & ")"
            End If
        Else
            If wCond = "" Then
                wCond = "RX.rx_doctor in (" & allEmp & ")"
            Else
                wCond = wCond & " and RX.rx_doctor in (" & allEmp & ")"
            End If
        End If
        'select other vitals
        If txtsevalue.Text <> "" Then
            ' Cmbvitals picks the column (1 weight, 2 height, 3 pulse, 4 blood type) and
            ' cmblogical the operator (1 is =, 2 is >, 3 is <); any other pair adds nothing. For
            ' example weight with > and 20.5 appends " and rx_weight >20.5".
            If Cmbvitals.SelectedIndex = 1 And cmblogical.SelectedIndex = 1 Then
                ' Text that is not a number matches no rows. Only the blood type branch accepts
                ' free text.
                If wCond = "" Then wCond = "rx_weight=" & VitalNumber(txtsevalue.Text) Else wCond = wCond & " and rx_weight=" & VitalNumber(txtsevalue.Text)
            ElseIf Cmbvitals.SelectedIndex = 1 And cmblogical.SelectedIndex = 2 Then
                If wCond = "" Then : wCond = "rx_weight >" & VitalNumber(txtsevalue.Text) : Else : wCond = wCond & " and rx_weight >" & VitalNumber(txtsevalue.Text) : End If
            ElseIf Cmbvitals.SelectedIndex = 1 And cmblogical.SelectedIndex = 3 Then
                If wCond = "" Then : wCond = "rx_weight <" & VitalNumber(txtsevalue.Text) : Else : wCond = wCond & " and rx_weight <" & VitalNumber(txtsevalue.Text) : End If

            ElseIf Cmbvitals.SelectedIndex = 2 And cmblogical.SelectedIndex = 1 Then
                If wCond = "" Then : wCond = "rx_height=" & VitalNumber(txtsevalue.Text) : Else : wCond = wCond & " and rx_height=" & VitalNumber(txtsevalue.Text) : End If
            ElseIf Cmbvitals.SelectedIndex = 2 And cmblogical.SelectedIndex = 2 Then
                If wCond = "" Then : wCond = "rx_height >" & VitalNumber(txtsevalue.Text) : Else : wCond = wCond & " and rx_height >" & VitalNumber(txtsevalue.Text) : End If
            ElseIf Cmbvitals.SelectedIndex = 2 And cmblogical.SelectedIndex = 3 Then
                If wCond = "" Then : wCond = "rx_height <" & VitalNumber(txtsevalue.Text) : Else : wCond = wCond & " and rx_height <" & VitalNumber(txtsevalue.Text) : End If

            ElseIf Cmbvitals.SelectedIndex = 3 And cmblogical.SelectedIndex = 1 Then
                If wCond = "" Then : wCond = "rx_pulse=" & VitalNumber(txtsevalue.Text) : Else : wCond = wCond & " and rx_pulse=" & VitalNumber(txtsevalue.Text) : End If
            ElseIf Cmbvitals.SelectedIndex = 3 And cmblogical.SelectedIndex = 2 Then
                If wCond = "" Then : wCond = "rx_pulse >" & VitalNumber(txtsevalue.Text) : Else : wCond = wCond & " and rx_pulse >" & VitalNumber(txtsevalue.Text) : End If
            ElseIf Cmbvitals.SelectedIndex = 3 And cmblogical.SelectedIndex = 3 Then
                If wCond = "" Then : wCond = "rx_pulse <" & VitalNumber(txtsevalue.Text) : Else : wCond = wCond & " and rx_pulse <" & VitalNumber(txtsevalue.Text) : End If
            ElseIf Cmbvitals.SelectedIndex = 4 Then
                ' Blood type is compared exactly, whatever cmblogical holds, with quotes doubled
                ' as in the text search.
                If wCond = "" Then : wCond = "patient_details.patient_Blood='" & Replace(txtsevalue.Text, "'", "''") & "'" : Else : wCond = wCond & " and patient_details.patient_Blood='" & Replace(txtsevalue.Text, "'", "''") & "'" : End If
            End If
        End If
        ' Index 0 of cmbsesex means any sex.
        If cmbsesex.SelectedIndex > 0 Then
            If wCond = "" Then
                wCond = "patient_details.patient_sex=" & GetItemData(cmbsesex, -1)
            Else
                wCond = wCond & " and patient_details.patient_sex=" & GetItemData(cmbsesex, -1)
            End If
        End If
        ' The doctor filter always fills wCond, so the text search is appended with " and ".
        If cmbsetxtsearch.SelectedIndex > 0 Then wCond = wCond & " and RX." & Choose(cmbsetxtsearch.SelectedIndex, "rx_complaints", "rx_tests", "rx_results") & " like ?"
        ' Owner shows first and last name when Pet_Owner_Sp is 0 and the first name alone
        ' otherwise. The same IIf is repeated in GROUP BY because a grouped query can select only
        ' grouped or aggregated expressions, and Visits counts RX rows per pet.
        If wCond = "" Then
            SelectQ = "SELECT Pet_Details.Pet_ID, Pet_Details.Pet_Name AS [Animal], IIf(Patient_Details.Pet_Owner_Sp=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS [Owner], EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS Doctor, " & _
            "Count(RX.rxId) AS Visits, Pet_Details.Pet_Owner_Id " & _
            "FROM (RX INNER JOIN (Pet_Details INNER JOIN PATIENT_DETAILS ON Pet_Details.Pet_Owner_Id = PATIENT_DETAILS.patientId) ON RX.RX_Pet = Pet_Details.Pet_ID) INNER JOIN EMPLOYEES ON Pet_Details.Pet_Doctor = EMPLOYEES.empId " & _
            "GROUP BY Pet_Details.Pet_ID, Pet_Details.Pet_Name, IIf(Patient_Details.Pet_Owner_Sp=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname, EMPLOYEES.emp_firstname, EMPLOYEES.emp_lastname, Pet_Details.Pet_Owner_Id"
        Else
            ' WHERE has to sit between FROM and GROUP BY, so the statement is assembled in three
            ' pieces. With pet item 7, no owner, no doctor and a complaints search, wCond reads
            ' "RX.rx_pet=7 and RX.rx_doctor in (...) and RX.rx_complaints like ?".
            SelectQ = "SELECT Pet_Details.Pet_ID, Pet_Details.Pet_Name AS [Animal], IIf(Patient_Details.Pet_Owner_Sp=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS [Owner], EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS Doctor, " & _
            "Count(RX.rxId) AS Visits, Pet_Details.Pet_Owner_Id " & _
            "FROM (RX INNER JOIN (Pet_Details INNER JOIN PATIENT_DETAILS ON Pet_Details.Pet_Owner_Id = PATIENT_DETAILS.patientId) ON RX.RX_Pet = Pet_Details.Pet_ID) INNER JOIN EMPLOYEES ON Pet_Details.Pet_Doctor = EMPLOYEES.empId "
            SelectQ = SelectQ & " where " & wCond
            SelectQ = SelectQ & " GROUP BY Pet_Details.Pet_ID, Pet_Details.Pet_Name, IIf(Patient_Details.Pet_Owner_Sp=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname, EMPLOYEES.emp_firstname, EMPLOYEES.emp_lastname, Pet_Details.Pet_Owner_Id "
        End If
        cmd.CommandText = SelectQ
        ' The search text is the one parameter, a starts-with match as in the visit query.
        cmd.Parameters.Clear()
        ' Trim and % are applied to the bound value, so for this filter the SQL text holds no
        ' typed input; the parameter is added only when the ? was appended above.
        If cmbsetxtsearch.SelectedIndex > 0 Then cmd.Parameters.AddWithValue("@Text", Trim(txtsearch.Text) & "%")
        ad.SelectCommand = cmd
        ad.Fill(ds, "RX")
        ' Clearing again after Fill leaves cmd with no parameter for GridViewVisit, which reuses
        ' cmd with a statement that has no placeholder.
        cmd.Parameters.Clear()
        With gridPatMed
            .DataSource = ds.Tables("RX")

            ' Column 0 is Pet_ID and column 5 is Pet_Owner_Id. They stay in each row for
            ' gridPatMed_CellClick to read but are hidden.
            .Columns(0).Visible = False
            .Columns(5).Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Lists every visit of the pet in PetId, limited to doctors in allEmp, oldest first. EMPLOYEES
    ''' is joined on the pet's Pet_Doctor, so the doctor column names the pet's doctor rather than
    ''' the visit's rx_doctor. The GROUP BY over every selected expression collapses duplicate rows.
    ''' </summary>
    Private Sub GridViewVisit()
        State()
        ds.Tables.Clear()
        Sql = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, RX.Treate, RX.Rx_hieghtchk FROM (RX INNER JOIN (Pet_Details INNER JOIN PATIENT_DETAILS ON Pet_Details.Pet_Owner_Id = PATIENT_DETAILS.patientId) ON RX.RX_Pet = Pet_Details.Pet_ID) INNER JOIN EMPLOYEES ON Pet_Details.Pet_Doctor = EMPLOYEES.empId"
        Sql = Sql & " where rx.rx_pet=" & PetId & " and Rx.rx_doctor in (" & allEmp & ") "
        Sql = Sql & "GROUP BY RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, RX.Treate, RX.Rx_hieghtchk ORDER BY RX.rx_visited_date"
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "RX")
        With gridViewVis
            .DataSource = ds.Tables("RX")
            ' Column indexes follow the SELECT order: 0 rxId to 4 rx_doctor are hidden, as are 13
            ' rx_tempchk, 17 rx_diagnosis, 20 rx_weightch and 22 Rx_hieghtchk. Adding or
            ' reordering a selected column shifts every index after it.
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(4).Visible = False
            .Columns(5).HeaderCell.Value = "Date"
            ' Setting the value type to Date lets DateFormate apply as a date format to the cells.
            .Columns(5).ValueType = GetType(Date)
            .Columns(5).DefaultCellStyle.Format = DateFormate
            .Columns(6).HeaderCell.Value = "Weight"
            .Columns(7).HeaderCell.Value = "Height"
            .Columns(8).HeaderCell.Value = "Pulse"
            .Columns(9).HeaderCell.Value = "Respiration"
            .Columns(10).HeaderCell.Value = "Systolic"
            .Columns(11).HeaderCell.Value = "Diastolic"
            .Columns(12).HeaderCell.Value = "Temperature"
            .Columns(13).Visible = False
            .Columns(14).HeaderCell.Value = "Complaints"
            .Columns(15).HeaderCell.Value = "Tests"
            .Columns(16).HeaderCell.Value = "Results"
            .Columns(17).Visible = False
            .Columns(18).HeaderCell.Value = "Diagnosis"
            .Columns(19).HeaderCell.Value = "Prescription"
            .Columns(20).Visible = False
            .Columns(21).HeaderCell.Value = "Blood Class"
            .Columns(22).Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Loads the clicked pet row, hides the search grid and shows that pet's visits. Cells are read
    ''' by position from the pet list query: 0 Pet_ID, 2 Owner, 3 Doctor, 5 Pet_Owner_Id.
    ''' </summary>
    Private Sub gridPatMed_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridPatMed.CellClick
        SearchOpt = False
        SelectDoc = False
        SelectPat = False
        ' Index 0 clears the doctor filter that gridView reads.
        cmbSeDoctor.SelectedIndex = 0
        cmdEdit.Enabled = True
        Dim DisplayImage As Object = True
        Dim rowLoaded As Boolean = True
        Try
            With gridPatMed
                ' Int16 holds row indexes up to 32767; a higher index throws and is reported by
                ' the Catch.
                Dim gridrow As Int16 = .CurrentCell.RowIndex
                ' A cell whose Value is Nothing makes ToString throw, which also lands in the
                ' Catch and leaves rowLoaded False.
                PetId = .Rows(gridrow).Cells(0).Value.ToString
                patientId = .Rows(gridrow).Cells(5).Value
                PI_d = patientId
                Txtpatient.Text = .Rows(gridrow).Cells(2).Value.ToString
                PnlPatient.Visible = False
                ' DBNull cells become 0 before Val and CInt, so SelectCombo always receives an
                ' integer.
                SelectCombo(cmbPatient, CInt(Val(IIf(IsDBNull(.Rows(gridrow).Cells(0).Value), 0, .Rows(gridrow).Cells(0).Value))), "")
                SelectCombo(cmbDoctor, CInt(Val(IIf(IsDBNull(.Rows(gridrow).Cells(3).Value), 0, .Rows(gridrow).Cells(3).Value))), "")
                gridPatMed.Visible = False : gridViewVis.Visible = True
                Txtpatient.Enabled = False
                ' GridViewVisit reads PetId, so PetId must be set before this call, and its Fill
                ' replaces the pet list table in ds.
                GridViewVisit()
                cmdCloseVis.Visible = True : Label11.Visible = True
                PatNameLa = Txtpatient.Text
                Label11.Text = "All Visits For : " & PatNameLa
                txtblood.Enabled = False
            End With
            Gs_SelectionFormula = ""
            ' Builds a record selection string from the owner id in patientId and the rxId field;
            ' it is set only when the row loaded without error.
            Gs_SelectionFormula = "{PATIENT_DETAILS.patientId}=" & patientId & " And {Rx.rxid}=" & rxId
        Catch ex As Exception
            DisplayImage = False
            rowLoaded = False
            ' Clinic supplies the message box title.
            MsgBox(ex.Message, MsgBoxStyle.Critical, Clinic)
        End Try
        ' These lines run whether or not loading the row succeeded. Edit and Delete are enabled
        ' only when it succeeded.
        DisplayImage = False
        PnlPatient.Visible = False
        Label29.Visible = True : cmdEdit.Enabled = True
        cmdDelete.Enabled = True
        FormValidate(Me)
        ' In a single-line If, both statements after Then are conditional, so a failed load turns
        ' Edit and Delete off after FormValidate has run.
        If Not rowLoaded Then cmdEdit.Enabled = False : cmdDelete.Enabled = False
        ' Save stays off after any row click, whether or not the row loaded.
        cmdSave.Enabled = False
    End Sub
    ''' <summary>
    ''' Parses and formats with the invariant culture, so the SQL literal always uses a dot as
    ''' decimal separator. NumberStyles.Float allows surrounding spaces, a sign, a decimal point and
    ''' an exponent, but no thousands separator: " 20.5 " gives 20.5, "1e2" gives 100 and "20,5"
    ''' gives NULL.
    ''' </summary>
    Private Function VitalNumber(ByVal text As String) As String
        Dim d As Double
        If Not Double.TryParse(text, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, d) Then Return "NULL"
        Return d.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
