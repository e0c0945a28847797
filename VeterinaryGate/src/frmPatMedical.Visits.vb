' Records, edits and deletes pet visit rows in the rx table and offers an ICD9 code lookup for the
' diagnosis text. Clicking a row in gridViewVis loads that visit into the form and sets rxId,
' which Delete and Edit then act on; when the visit grid is hidden, those buttons first open it
' and return. Save and Edit both finish by writing txtblood into Pet_Details.Pet_Vaccination for
' the pet selected in cmbPatient, then call clearME and gridView. Typing in cmbDiagnosis requeries
' icd9 into gridViewDiagnosis, and clicking a result appends it to txtDignosis. Every database
' step calls State() first and reuses the shared cmd, clearing its parameters around each
' statement.
Imports System.Data.OleDb
Imports VeterinaryGate.MainModule
Imports VeterinaryGate.RMadule

Partial Public Class frmPatMedical
    Inherits System.Windows.Forms.Form

#Region "Menu Buttons"
    ''' <summary>
    ''' Two-click flow: when the visit grid is hidden and vis is above 1, the first click only opens
    ''' the visit list for the current patient and returns. Deletion happens on a later click, once
    ''' a row click has set rxId. With vis at 1 or less, the grid is skipped and the click goes
    ''' straight to deleting rxId.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If gridViewVis.Visible = False Then
            If vis > 1 Then
                gridPatMed.Visible = False
                gridViewVis.Visible = True
                GridViewVisit()
                cmdCloseVis.Visible = True
                cmbPatient.Enabled = False
                Label11.Visible = True
                Label11.Text = "All Visits For : " & PatNameLa
                Exit Sub
            End If
        End If

        ' rxId stays 0 until gridViewVis_CellClick loads a visit, so without a picked visit
        ' nothing is deleted.
        If rxId = 0 Then Exit Sub
        If MsgBox(RMadule.msgDeleteCo, vbYesNo, RMadule.msgTitle) = vbYes Then
            State()
            ' rxId is placed into the statement as a bare number, so the row is removed by its key
            ' alone.
            Sql = "delete * from rx where rxId=" & rxId
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(RMadule.msgDeleted, vbOKOnly, RMadule.msgTitle)
            clearME()
        Else
            Exit Sub
        End If

        ' Reached only after a confirmed delete, because the No branch exits.
        clearME()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' When MoSch.Access_PatMedical is False, saving is refused whatever the answer. Yes tries
        ' to open the registration page in the default browser, and a failure to start it shows an
        ' error instead.
        If MoSch.Access_PatMedical = False Then
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", vbYesNo + vbInformation, Clinic) = vbYes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor-site.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", vbCritical, Clinic)
                End Try
                Exit Sub
            Else
                Exit Sub
            End If
        End If

        Dim Weigth As Double
        Dim height As Double
        Dim Pulse As Double
        Dim Respiration As Double
        Dim Systolic As Double
        Dim Diastolic As Double
        Dim Temp As Double
        Dim tempchk As String
        Dim WeightChk As String
        Dim HeightChk As String
        ' Checks run in order (patientId, cmbPatient, cmbDoctor) and stop at the first failure. A
        ' combo at index 0 counts as no choice. Err.Clear after each passing check removes earlier
        ' marks, so only the failing field is flagged.
        If patientId = 0 Then
            Err.SetError(Txtpatient, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If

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

        ' Blank boxes are stored as 0, so a stored 0 cannot be told apart from an empty entry.
        ' Other text goes through Val, as when editing, which reads only the leading number and
        ' gives 0 for non-numeric text.
        If Trim(txtWeight.Text) = "" Then Weigth = 0 Else Weigth = Val(Trim(txtWeight.Text))
        ' Each blank vital becomes 0; otherwise Val reads the leading number, so "12.5kg" gives
        ' 12.5 and "abc" gives 0.
        If Trim(txtheight.Text) = "" Then height = 0 Else height = Val(Trim(txtheight.Text))
        If Trim(txtPulse.Text) = "" Then Pulse = 0 Else Pulse = Val(Trim(txtPulse.Text))
        If Trim(txtRespiration.Text) = "" Then Respiration = 0 Else Respiration = Val(Trim(txtRespiration.Text))
        If Trim(txtBPSys.Text) = "" Then Systolic = 0 Else Systolic = Val(Trim(txtBPSys.Text))
        If Trim(txtBPDias.Text) = "" Then Diastolic = 0 Else Diastolic = Val(Trim(txtBPDias.Text))
        If Trim(txtTemp.Text) = "" Then Temp = 0 Else Temp = Val(Trim(txtTemp.Text))
        ' The flags are Strings holding "0" or "1" and go into the SQL as bare numbers. For
        ' example, rbC checked writes rx_tempchk 0, and anything else writes 1.
        ' gridViewVis_CellClick reads the same codes back.
        If rbC.Checked = True Then tempchk = 0 Else tempchk = 1
        If rbK.Checked = True Then WeightChk = 0 Else WeightChk = 1
        If RDcm.Checked = True Then HeightChk = 0 Else HeightChk = 1
        State()
        cmd.Parameters.Clear()
        ' InvariantCulture makes each Double use "." as the decimal mark, so 12.5 is written as
        ' 12.5 even where the locale uses a comma. The six "?" placeholders take free text; Rx_Pet
        ' repeats the selected pet's item data, and RX_Owner gets patientId.
        cmd.CommandText = "insert into rx(" & _
        "rx_patient," & _
        "rx_doctor," & _
        "rx_visited_date," & _
        "rx_weight," & _
        "rx_height," & _
        "rx_pulse," & _
        "rx_respiration," & _
        "rx_systolic," & _
        "rx_diastolic," & _
        "rx_temperator," & _
        "rx_tempchk," & _
        "rx_complaints," & _
        "rx_tests," & _
        "rx_results," & _
        "rx_diagnosistxt," & _
        "rx_pres," & _
        "rx_weightch," & _
        "Treate," & _
        "rx_hieghtchk," & _
        "Rx_Pet," & _
        "RX_Owner" & _
        ")values(" & _
        "'" & GetItemData(cmbPatient, -1) & "'" & "," & _
        "'" & GetItemData(cmbDoctor, -1) & "'" & "," & _
        "'" & Format$(dtpDate.Value, RMadule.LocalFormat) & "'" & "," & _
        Weigth.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
        height.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
        Pulse.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
        Respiration.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
        Systolic.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
        Diastolic.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
        Temp.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
        tempchk & "," & _
        "?," & _
        "?," & _
        "?," & _
        "?" & "," & _
        "?" & "," & _
        WeightChk & "," & _
        "?" & "," & _
        HeightChk & "," & _
        GetItemData(cmbPatient, -1) & "," & patientId & ")"
        ' OleDb binds "?" placeholders by position, so these six calls must stay in placeholder
        ' order: complaints, tests, results, diagnosis, prescription, Treate.
        cmd.Parameters.AddWithValue("?", Trim(txtCompla.Text))
        cmd.Parameters.AddWithValue("?", Trim(txtTest.Text))
        cmd.Parameters.AddWithValue("?", Trim(txtResults.Text))
        cmd.Parameters.AddWithValue("?", cleantxt(txtDignosis.Text))
        cmd.Parameters.AddWithValue("?", Trim(txtPrescri.Text))
        cmd.Parameters.AddWithValue("?", txttreate.Text)
        cmd.ExecuteNonQuery()
        ' Clearing here leaves only the single parameter the next statement needs.
        cmd.Parameters.Clear()
        ' Any reader still open in Dr is closed before cmd runs again, since an OleDb connection
        ' allows one open reader at a time.
        If Dr.IsClosed = False Then Dr.Close()
        ' The pet's Pet_Vaccination is overwritten with txtblood on every save, even when the box
        ' is empty.
        Sql = "update Pet_Details set Pet_Vaccination=? where Pet_ID=" & GetItemData(cmbPatient, -1)
        cmd.CommandText = Sql
        cmd.Parameters.AddWithValue("?", Trim(txtblood.Text))
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        MsgBox(RMadule.msgSuccess, vbOKOnly, RMadule.msgTitle)
        clearME()
        gridView()
    End Sub

    ''' <summary>
    ''' Opening the drop-down shows the ICD9 result grid in place of the combo's own list.
    ''' </summary>
    Private Sub cmbDiagnosis_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDiagnosis.DropDown
        gridViewDiagnosis.Visible = True
    End Sub
    ''' <summary>
    ''' With text typed, rows match when either code or description starts with it: typing "25"
    ''' binds "25%" to both placeholders. With no text, all icd9 rows load. ds.Tables.Clear drops
    ''' earlier results, so the grid shows only this query.
    ''' </summary>
    Public Sub gridViewDia()
        Dim Where As String
        Where = ""
        If Trim(cmbDiagnosis.Text) <> "" Then
            Where = "code like ?"
            Where = Where & " or description like ?"
        End If
        State()
        ds.Tables.Clear()
        cmd.Parameters.Clear()
        If (Where <> "") Then
            cmd.CommandText = "SELECT id,code,description from icd9 where (" & Where & ")"
            cmd.Parameters.AddWithValue("?", Trim(cmbDiagnosis.Text) & "%")
            cmd.Parameters.AddWithValue("?", Trim(cmbDiagnosis.Text) & "%")
        Else
            cmd.CommandText = "SELECT id,code,description from icd9"
        End If
        ad.SelectCommand = cmd
        ad.Fill(ds, "icd9")
        cmd.Parameters.Clear()
        gridViewDiagnosis.DataSource = ds.Tables("icd9")
        With gridViewDiagnosis
            ' Column 0 holds the id; it is hidden but still read by gridViewDiagnosis_CellClick.
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Code"
            .Columns(2).HeaderCell.Value = "Description"
        End With
    End Sub
    ''' <summary>
    ''' Appends the clicked code and description to the existing diagnosis text with no separator
    ''' between them, then a line break. Code "250" and description "Diabetes" add "250Diabetes"
    ''' plus CRLF. The row's id goes into icd9ID. A click that raises an exception changes nothing,
    ''' because the Catch is empty.
    ''' </summary>
    Private Sub gridViewDiagnosis_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridViewDiagnosis.CellClick
        Try
            Dim txt As String
            Dim code As String
            Dim Description As String
            With gridViewDiagnosis
                Dim row As Int16
                txt = txtDignosis.Text
                row = CType(.CurrentCell.RowIndex, Int16)
                icd9ID = .Rows(row).Cells(0).Value.ToString()
                code = .Rows(row).Cells(1).Value.ToString()
                Description = .Rows(row).Cells(2).Value.ToString()
                txtDignosis.Text = txt & code & Description & vbCrLf
                gridViewDiagnosis.Visible = False
            End With
        Catch ex As Exception
        End Try
        ' Clearing the combo fires cmbDiagnosis_TextChanged with empty text, which hides the grid
        ' again.
        cmbDiagnosis.Text = ""
    End Sub

    ''' <summary>
    ''' Each change of text reruns the icd9 query, so the grid follows what is typed keystroke by
    ''' keystroke.
    ''' </summary>
    Private Sub cmbDiagnosis_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDiagnosis.TextChanged
        If cmbDiagnosis.Text <> "" Then
            gridViewDiagnosis.Visible = True
            gridViewDia()
        Else
            gridViewDiagnosis.Visible = False
        End If
    End Sub

    Private Sub cmbDiagnosis_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDiagnosis.DropDownClosed
        If cmbDiagnosis.Text = "" Then gridViewDiagnosis.Visible = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same access gate as Save. After that, when searchtxt is empty and the visit grid is hidden,
    ''' the first click only opens the visit list, locks cmbPatient, Txtpatient and txtblood, and
    ''' returns. The update itself needs a visit already loaded into rxId.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If MoSch.Access_PatMedical = False Then
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", vbYesNo + vbInformation, Clinic) = vbYes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor-site.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", vbCritical, Clinic)
                End Try
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        Dim WeightChk As String
        Dim tempchk As String
        Dim HeightChk As String
        If searchtxt = "" Then
            If gridViewVis.Visible = False Then
                gridPatMed.Visible = False
                gridViewVis.Visible = True
                cmbPatient.Enabled = False
                Txtpatient.Enabled = False
                GridViewVisit()
                cmdCloseVis.Visible = True
                Label11.Visible = True
                Label11.Text = "All Visits For : " & cmbPatient.Text
                txtblood.Enabled = False
                Exit Sub
            End If
        End If
        If rxId = 0 Then
            MsgBox("There is no Data to update ... ")
            clearME()
        Else
            ' Same three checks as Save, but cmbPatient is checked before patientId.
            If cmbPatient.SelectedIndex = 0 Then
                Err.SetError(cmbPatient, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If


            If patientId = 0 Then
                Err.SetError(Txtpatient, "Cannot leave this Field blank")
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


            ' Unit flags use the same 0/1 coding as Save and are written as bare numbers.
            If rbC.Checked = True Then tempchk = 0 Else tempchk = 1
            If rbK.Checked = True Then WeightChk = 0 Else WeightChk = 1
            If RDcm.Checked = True Then HeightChk = 0 Else HeightChk = 1
            State()
            ' Thirteen "?" placeholders follow, filled in order: seven vitals, then complaints,
            ' tests, results, diagnosis, prescription and Treate. Patient, doctor, date and flags
            ' are concatenated.
            Sql = "update rx set rx_patient='" & GetItemData(cmbPatient, -1) & "',rx_doctor='" & GetItemData(cmbDoctor, -1) & "',rx_visited_date='" & Format$(dtpDate.Value, RMadule.LocalFormat) & "',rx_weight=?,rx_height=?,rx_pulse=?,rx_respiration=?,rx_systolic=?,rx_diastolic=?,rx_temperator=?,rx_tempchk=" & tempchk & ",rx_complaints=?" & ",rx_tests=?" & ",rx_results=?" & ",rx_diagnosistxt=?" & ",rx_pres=?" & ",rx_weightch=" & WeightChk & ",Treate=?" & ",rx_hieghtchk=" & HeightChk & " where rxId=" & rxId
            cmd.CommandText = Sql
            cmd.Parameters.Clear()
            ' Unlike Save, blanks are not special-cased here; Val of an empty string is also 0, so
            ' the stored values match.
            cmd.Parameters.AddWithValue("?", Val(Trim(txtWeight.Text)))
            cmd.Parameters.AddWithValue("?", Val(Trim(txtheight.Text)))
            cmd.Parameters.AddWithValue("?", Val(Trim(txtPulse.Text)))
            cmd.Parameters.AddWithValue("?", Val(Trim(txtRespiration.Text)))
            cmd.Parameters.AddWithValue("?", Val(Trim(txtBPSys.Text)))
            cmd.Parameters.AddWithValue("?", Val(Trim(txtBPDias.Text)))
            cmd.Parameters.AddWithValue("?", Val(Trim(txtTemp.Text)))
            cmd.Parameters.AddWithValue("?", Trim(txtCompla.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtTest.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtResults.Text))
            cmd.Parameters.AddWithValue("?", cleantxt(txtDignosis.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtPrescri.Text))
            cmd.Parameters.AddWithValue("?", txttreate.Text)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' Any open reader in Dr is closed before cmd is reused for the Pet_Details update.
            If Dr.IsClosed = False Then Dr.Close()
            Sql = "update Pet_Details set Pet_Vaccination=? where Pet_ID=" & GetItemData(cmbPatient, -1)
            cmd.CommandText = Sql
            cmd.Parameters.AddWithValue("?", Trim(txtblood.Text))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' Returns the form to new-entry mode: Save on, Edit off, combos back to index 0, and
            ' the date set to today and reformatted. Clearing searchtxt makes the next Edit click
            ' open the visit grid again.
            cmdSave.Enabled = True
            cmdEdit.Enabled = False
            cmbPatient.SelectedIndex = 0
            cmbPatient.Enabled = True
            cmbDoctor.SelectedIndex = 0
            cmbDoctor.Enabled = True
            dtpDate.Text = Today.ToShortDateString
            CL_DateFormat(dtpDate)
            ApplyFormat(dtpDate)
            dtpDate.Enabled = True
            searchtxt = ""
            MsgBox(RMadule.msgSuccess, vbOKOnly, RMadule.msgTitle)
            clearME()
            gridView()
        End If

    End Sub

    ''' <summary>
    ''' SearchOpt is set just before the test, so the inner block always runs. The first selection
    ''' change only sets firstaLoadPat and is ignored; later ones set SelectPat from whether
    ''' txtsearchname has text, not from the combo.
    ''' </summary>
    Private Sub cmbSePat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSePat.SelectedIndexChanged
        SearchOpt = True
        If SearchOpt = True Then
            If firstaLoadPat = False Then
                firstaLoadPat = True
                Exit Sub
            End If
            If txtsearchname.Text = "" Then
                SelectPat = False
            Else : SelectPat = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' As with the patient combo, the first change only sets firstaLoadDoc. Later, SelectDoc is
    ''' True only for an index above 0.
    ''' </summary>
    Private Sub cmbSeDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeDoctor.SelectedIndexChanged
        SearchOpt = True
        If SearchOpt = True Then
            If firstaLoadDoc = False Then
                firstaLoadDoc = True
                Exit Sub
            End If
            If cmbSeDoctor.SelectedIndex <= 0 Then
                SelectDoc = False
            Else :
                SelectDoc = True
            End If
        End If
    End Sub

    Private Sub cmdCloseVis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseVis.Click
        clearME()
    End Sub
    ''' <summary>
    ''' Swaps back from the visit list to the main grid, refreshes it, and restores new-entry mode
    ''' with Save enabled and Edit disabled.
    ''' </summary>
    Private Sub closevisGrid()
        gridViewVis.Visible = False
        gridPatMed.Visible = True
        gridView()
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
        Label11.Visible = False
        cmdCloseVis.Visible = False
        cmbPatient.Enabled = True
    End Sub
#End Region

    ''' <summary>
    ''' Loads the clicked visit by fixed cell positions: 0 rxId, 1 patient name, 3 patientId, 4
    ''' doctor, 5 date, 6–12 vitals, 13 temperature flag, 14–16 texts, 18 diagnosis, 19
    ''' prescription, 20 weight flag, 21 Treate, 22 height flag. Cell 17 is not read. Any exception
    ''' ends the load silently, leaving the fields set up to that point.
    ''' </summary>
    Private Sub gridViewVis_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridViewVis.CellClick
        Try
            Dim BloodGType As String
            With gridViewVis
                Dim row As Int16
                Dim tempchkF As Integer
                Dim Weightch As Integer
                Dim HightCh As Integer
                row = CType(.CurrentCell.RowIndex, Int16)
                rxId = .Rows(row).Cells(0).Value.ToString()
                patientId = .Rows(row).Cells(3).Value.ToString
                Txtpatient.Text = .Rows(row).Cells(1).Value.ToString
                ' A null doctor cell becomes 0 before SelectCombo is called.
                SelectCombo(cmbDoctor, CInt(Val(IIf(IsDBNull(.Rows(row).Cells(4).Value) = True, 0, .Rows(row).Cells(4).Value))), "")
                dtpDate.Value = .Rows(row).Cells(5).Value.ToString()
                txtWeight.Text = .Rows(row).Cells(6).Value.ToString()
                txtheight.Text = .Rows(row).Cells(7).Value.ToString()
                txtPulse.Text = .Rows(row).Cells(8).Value.ToString()
                txtRespiration.Text = .Rows(row).Cells(9).Value.ToString()
                txtBPSys.Text = .Rows(row).Cells(10).Value.ToString()
                txtBPDias.Text = .Rows(row).Cells(11).Value.ToString()
                txtTemp.Text = .Rows(row).Cells(12).Value.ToString()
                txtblood.Enabled = True
                ' Flag 0 selects rbC and any other value selects rbF, reversing the coding Save
                ' writes.
                tempchkF = .Rows(row).Cells(13).Value.ToString()
                If tempchkF = 0 Then
                    rbC.Checked = True
                Else
                    rbF.Checked = True
                End If

                txtCompla.Text = .Rows(row).Cells(14).Value.ToString()
                txtTest.Text = .Rows(row).Cells(15).Value.ToString()
                txtResults.Text = .Rows(row).Cells(16).Value.ToString()
                txtDignosis.Text = .Rows(row).Cells(18).Value.ToString()
                txtPrescri.Text = .Rows(row).Cells(19).Value.ToString()
                ' Weight flag 0 selects rbK and any other value selects rbP; the height flag below
                ' works the same way with RDcm and RDft.
                Weightch = .Rows(row).Cells(20).Value.ToString()
                If Weightch = 0 Then
                    rbK.Checked = True
                Else
                    rbP.Checked = True
                End If
                txttreate.Text = .Rows(row).Cells(21).Value.ToString()
                HightCh = .Rows(row).Cells(22).Value
                If HightCh = 0 Then
                    RDcm.Checked = True
                Else
                    RDft.Checked = True
                End If
                If Dr.IsClosed = False Then Dr.Close()
                ' The pet is taken from cmbPatient's current item, not from the clicked row.
                Sql = "select Pet_Vaccination from Pet_Details where Pet_ID=" & GetItemData(cmbPatient, -1)
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                ' The result of Read is not checked; if no pet row matches, reading the item
                ' throws and the Catch leaves txtblood unchanged.
                Dr.Read()
                ' A null Pet_Vaccination shows as an empty box.
                BloodGType = IIf(IsDBNull(Dr.Item("Pet_Vaccination")) = True, "", Dr.Item("Pet_Vaccination"))
                Dr.Close()
                txtblood.Text = BloodGType
            End With
        Catch ex As Exception
        End Try
    End Sub
End Class
