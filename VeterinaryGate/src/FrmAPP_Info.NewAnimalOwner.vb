' Handles the row click in the owner search grid on FrmAPP_Info. It records the chosen owner's id,
' refills the pet combo, then loads that owner's row from PATIENT_DETAILS into either the person
' fields or the company fields. Finally it calls loadClinicData. Any exception ends the handler
' with a message box.
Imports MySql.Data.MySqlClient
Partial Public Class FrmAPP_Info
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Id from column 0 of the clicked grid row. It is used right away in the PATIENT_DETAILS
    ''' query.
    ''' </summary>
    Private NewPatID As Integer

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        Try
            With Me.DataGridView1
                .ReadOnly = True
                Dim IsrowIndex As Integer = .CurrentCell.RowIndex
                NewPatID = CInt(.Rows(IsrowIndex).Cells(0).Value)
                TextBox1.Text = .Rows(IsrowIndex).Cells(1).Value.ToString
            End With
            Panel2.Visible = False

            ' A PatientId of 0 lists every pet for All_Doctors. Otherwise the list is limited to
            ' pets whose Pet_Owner_Id equals PatientId.
            If PatientId = 0 Then

                LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & All_Doctors & ") order by Pet_Name", "-Select-", 0)
            Else

                LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & All_Doctors & ") and Pet_Owner_Id = " & PatientId & " order by Pet_Name", "-Select-", 0)

            End If

            Call State()

            Strsql = "select * from PATIENT_DETAILS where patientid = " & NewPatID
            cmd.CommandText = Strsql
            Dr = cmd.ExecuteReader
            Dr.Read()
            GroupBox5.Enabled = True
            GroupBox4.Enabled = True
            ' With no matching owner row the handler stops here, after enabling both group boxes
            ' but before loadClinicData runs.
            If Dr.HasRows = False Then
                Exit Sub
            End If


            ' A Pet_Owner_SP of 0 fills the person fields, and 1 puts patient_firstname into the
            ' company name. Any other value fills neither set of fields.
            If Dr("Pet_Owner_SP") = 0 Then
                RDPerson.Checked = True
                TXTMob.Text = Dr("patient_mobile")
                SelectCombo(cmbTitle, CInt(Dr("patient_title")), "")
                TXTFirst.Text = IIf(IsDBNull(Dr("patient_firstname")) = True, "", Dr("patient_firstname"))
                TXTLast.Text = IIf(IsDBNull(Dr("patient_lastname")) = True, "", Dr("patient_lastname"))
            ElseIf Dr("Pet_Owner_SP") = 1 Then
                RDCompany.Checked = True
                txtCompanyName.Text = Dr("patient_firstname")
                TXTCompanymb.Text = Dr("patient_mobile")
            End If
            Call loadClinicData()

        Catch ex As Exception
            MsgBox(ex.Message, vbInformation, msgTitle)
        End Try
    End Sub
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
    Private Sub Label35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label35.Click
        PnlPatient.Visible = False
    End Sub
End Class
