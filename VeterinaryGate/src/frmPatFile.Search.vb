' Builds a patient search filter from the search controls and runs it against the patient query.
' Matches are saved in one of two ways: the patient ids go into PatientRelation under a numeric
' tag, or the PatDet view is recreated from the same filter. The click handler prints the current
' owner or pet as a report with its photo attached. Every search control's change handler enables
' the list button and disables the single-record print. All of this works through form and module
' state: SCond, NameS, NoName, groupType, Gs_SelectionFormula and the shared cmd command with its
' Dr reader.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports MySql.Data.MySqlClient


Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends "where"/"and" clauses to SCond from each search control in a fixed order, then picks
    ''' a save path from the flags. SCond is never cleared on entry, so it keeps whatever it held
    ''' when called. It is cleared only when a search finds nothing.
    ''' </summary>
    Private Sub DO_Search()
        'sub to find the criteria to search on the patient table
        Gs_SelectionFormula = ""       'the selection formula can not be empty then it's a search on patient table , if empty then listing.
        Dim PatFirstName As String
        Dim PatId As Integer
        Dim PatLName As String
        Dim PatientArray As ArrayList
        Dim doctorFlag, groupFlag, insuFlag, sexFlag, countryFlag As Boolean
        Dim Group, Inso, Sex, Doctor, Nationality As Integer
        Dim NameFlag, nameFlag1, nameFlag2, telFlag As Boolean
        Dim i As Integer


        ' Search mode 0 is an exact match on both names and needs both boxes filled. If either is
        ' blank, no name clause is added. Single quotes are doubled, so O'Neil becomes O''Neil and
        ' the SQL literal stays closed.
        If cmbSePatient.SelectedIndex = 0 Then
            If Trim(txtSePatient.Text) = "" Or Trim(PatLastName.Text) = "" Then 'if the search is on the name will take place 
                NameFlag = False
            Else
                PatFirstName = Replace(Trim(txtSePatient.Text), "'", "''")
                PatLName = Replace(Trim(PatLastName.Text), "'", "''")


                NameFlag = True
                If NameFlag = True Then
                    ' Every filter block uses this same pattern: start with "where" if SCond is
                    ' empty, otherwise append " and". This lets any combination of filters join
                    ' into one valid condition.
                    If SCond = "" Then
                        SCond = "where patient_firstname = '" & PatFirstName & "' and patient_lastname = '" & PatLName & "' "
                    Else
                        SCond = SCond & " and patient_firstname = '" & PatFirstName & "' and patient_lastname = '" & PatLName & "' "
                    End If
                End If
            End If
        Else
            ' Mode 1 is a prefix match on the first name, so typing "Sa" produces like 'Sa%'.
            If cmbSePatient.SelectedIndex = 1 Then
                If Trim(txtSePatient.Text) = "" Then

                    nameFlag1 = False
                Else
                    If SCond = "" Then
                        SCond = "where patient_firstname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%'"
                    Else
                        SCond = SCond & " and patient_firstname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%'"
                    End If
                    nameFlag1 = True
                End If
            Else
                ' Mode 2 is the same prefix match on the last name.
                If cmbSePatient.SelectedIndex = 2 Then
                    If Trim(txtSePatient.Text) = "" Then
                        nameFlag2 = False
                    Else

                        If SCond = "" Then

                            SCond = "where patient_lastname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%' "
                        Else

                            SCond = SCond & " and patient_lastname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%' "
                        End If
                        nameFlag2 = True
                    End If
                Else
                    ' Mode 3 matches the prefix against either name. The two tests sit inside
                    ' parentheses so the "or" cannot escape the surrounding "and" clauses.
                    If cmbSePatient.SelectedIndex = 3 Then
                        If Trim(txtSePatient.Text) = "" Then
                            telFlag = False
                        Else
                            If SCond = "" Then
                                SCond = "where (patient_firstname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%' or patient_lastname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%')"
                            Else
                                SCond = SCond & " and (patient_firstname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%' or patient_lastname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%')"
                            End If

                            telFlag = True
                        End If
                    End If
                End If
            End If
        End If

        ' Index 0 of each filter combo means no choice was made. Any other index adds an equality
        ' clause using the id from GetItemData.
        If cmbSeDoctor.SelectedIndex > 0 Then
            'restore the employee name from the combo box instead of doing a cursor(it take more time on the memory)
            doctorFlag = True
            'Now get the employeeId and store it in the patient variable          
            Doctor = GetItemData(cmbSeDoctor)
            If doctorFlag = True Then
                If SCond = "" Then
                    SCond = "where Patient_doctor = " & Doctor
                Else
                    SCond = SCond & " and patient_doctor = " & Doctor
                End If
            End If

        Else
            ' With no doctor chosen, the clause restricts results to the doctors listed in allEmp
            ' instead. SCond is therefore non-empty after this block in every case, even though
            ' doctorFlag stays False.
            doctorFlag = False
            If SCond = "" Then
                'output the doctor from the connected on duty
                SCond = "where patient_doctor in (" & allEmp & ")"
            Else
                SCond = SCond & " and patient_doctor in (" & allEmp & ")"
            End If
        End If
        'end of cmbDoctor

        If cmbSeGroup.SelectedIndex > 0 Then
            ' Group, insurance, sex and country each add one equality clause, but only when
            ' something other than the first entry is selected.
            groupFlag = True
            Group = GetItemData(cmbSeGroup)
            If groupFlag = True Then
                If SCond = "" Then
                    SCond = "where patient_group = " & Group
                Else
                    SCond = SCond & " and patient_group = " & Group
                End If
            End If
        Else
            groupFlag = False
        End If

        If cmbSeInsuCo.SelectedIndex > 0 Then
            insuFlag = True
            Inso = GetItemData(cmbSeInsuCo)
            If insuFlag = True Then

                If SCond = "" Then
                    SCond = "where patient_insurance = " & Inso
                Else
                    SCond = SCond & " and patient_insurance = " & Inso
                End If
            End If
        Else
            insuFlag = False
        End If

        If cmbSeSex.SelectedIndex > 0 Then
            sexFlag = True
            Sex = GetItemData(cmbSeSex)
            If sexFlag = True Then

                If SCond = "" Then
                    SCond = "where patient_sex = " & Sex
                Else
                    SCond = SCond & " and patient_sex = " & Sex
                End If
            End If
        Else
            sexFlag = False
        End If

        If cmbSeCountry.SelectedIndex > 0 Then
            countryFlag = True
            Nationality = GetItemData(cmbSeCountry)
            If countryFlag = True Then

                If SCond = "" Then
                    SCond = "where patient_country = " & Nationality
                Else
                    SCond = SCond & " and patient_country = " & Nationality
                End If
            End If
        Else
            countryFlag = False
        End If


        ' groupType keeps the grouping combo's index, and 0 means no grouping.
        If cmbGroupBy.SelectedIndex > 0 Then
            groupType = cmbGroupBy.SelectedIndex
        Else
            groupType = 0
        End If

        ' NameS tags the saved results, with earlier checks taking precedence: first-name prefix
        ' 1, last-name prefix 2, either-name prefix 3, nothing chosen 4. An exact-name search, or
        ' any search using only the other filters, skips all four and takes the view path below.
        ' For example, choosing only a group leaves NameS unchanged and rebuilds PatDet.
        If nameFlag1 = True Then
            NameS = 1
        Else
            If nameFlag2 = True Then
                NameS = 2
            Else
                If telFlag = True Then
                    NameS = 3
                Else
                    ' True only when no name mode and no combo filter was used, so the search
                    ' covers just the default doctor restriction.
                    If NameFlag = False And nameFlag1 = False And nameFlag2 = False And telFlag = False And doctorFlag = False _
                    And groupFlag = False And insuFlag = False And sexFlag = False And countryFlag = False Then
                        NameS = 4
                    Else
                        NoName = 1
                        ' The filtered query runs once first, only to check that it returns rows
                        ' before the view is replaced.
                        Sql = SelectQ & SCond
                        cmd.CommandText = Sql
                        Dr = cmd.ExecuteReader
                        If Dr.HasRows = True Then
                            ' The reader must be closed before the same command runs another
                            ' statement.
                            If Dr.IsClosed = False Then
                                Dr.Close()
                            End If


                            ' The old view is dropped first so that a view with the same name can
                            ' be created from the new filter.
                            Sql = "Drop view PatDet"
                            cmd.CommandText = Sql
                            cmd.ExecuteNonQuery()
                            SelectQ1 = "create view PatDet as " & SelectQ & SCond
                            cmd.CommandText = SelectQ1
                            cmd.ExecuteNonQuery()
                        Else
                            ' On no rows, SCond and the selection formula are cleared so the next
                            ' search starts from an empty condition.
                            MsgBox("Sorry, Your Search was Failed. Try Again Later  .... ", MsgBoxStyle.Information, Clinic)
                            txtSePatient.Focus()
                            Dr.Close()
                            SCond = ""
                            Gs_SelectionFormula = ""
                            Exit Sub
                        End If
                        ' The view path ends here and never touches PatientRelation.
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' NoName 0 marks that the results were stored in PatientRelation rather than in the view.
        NoName = 0

        PatientArray = New ArrayList
        Sql = SelectQ & SCond

        cmd.CommandText = Sql
        ' The ids are collected into a list first, because the reader has to be closed before the
        ' delete and insert statements can run on cmd.
        Dr = cmd.ExecuteReader
        If Dr.HasRows = True Then

            While Dr.Read
                PatId = Dr("patientId")
                PatientArray.Add(PatId)
            End While
            Dr.Close()
            ' Rows tagged 0 to 4 are cleared, which covers every tag value this method writes, so
            ' only the current result remains under them.
            Sql = "Delete * from PatientRelation where RelId = " & 0
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Sql = "Delete * from PatientRelation where RelId = " & 1
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Sql = "Delete * from PatientRelation where RelId = " & 2
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Sql = "Delete * from PatientRelation where RelId = " & 3
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Sql = "Delete * from PatientRelation where RelId = " & 4
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            i = 0
            While i < PatientArray.Count
                ' One row is added per matching id, all carrying the current NameS. For example,
                ' three matches in last-name mode produce three rows with RelID 2.
                Sql = "insert into PatientRelation(RelID,patientId) values (" & NameS & "," & PatientArray(i) & ")"

                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                i = i + 1
            End While

        Else

            ' On no matches, the message is shown, the stored condition is cleared and NameS is
            ' reset to 0.
            MsgBox("Sorry, Your Search was Failed. Try Again Later  .... ", MsgBoxStyle.Information, Clinic)
            txtSePatient.Focus()
            Dr.Close()
            SCond = ""
            NameFlag = False
            nameFlag1 = False
            nameFlag2 = False
            telFlag = False
            doctorFlag = False
            groupFlag = False
            insuFlag = False
            sexFlag = False
            countryFlag = False
            NameS = 0

            Gs_SelectionFormula = ""
        End If

    End Sub



    ''' <summary>
    ''' Prints the selected owner or pet, depending on the button caption. It loads the photo into a
    ''' one-row dataset for the report's sub-report, points every report table at the database, and
    ''' opens the viewer filtered to that single record.
    ''' </summary>
    Private Sub cmdPriPatient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPriPatient.Click
        ReportState()

        Gs_SelectionFormula = ""

        State()

        Dim fs1 As FileStream
        Dim bytes1() As Byte
        Dim br1 As BinaryReader
        Dim Dx As DataRow
        Dim ds1 As DataSet
        Dim dt1 As DataTable
        Dim e1 As Exception
        Dim rp As Object
        Dim ConInfo As ConnectionInfo
        Dim CRTable As CrystalDecisions.CrystalReports.Engine.Table
        Dim LogonInfo As TableLogOnInfo
        Dim TLOInfos As TableLogOnInfos
        Dim CRTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim AnimalRep As Object

        ' A reader left open from earlier work is closed before a new query runs.
        If Dr.IsClosed = False Then Dr.Close()

        If cmdPriPatient.Text = "Print Owner" Then
            Sql = "select PATIENT_DETAILS.patient_image from PATIENT_DETAILS where patientId=" & patientId & ""
        Else
            Sql = "select Pet_Details.Pet_Iamage from Pet_Details where Pet_ID=" & PetId & ""
        End If
        Dim i As String
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        i = ""
        ' If several rows come back, the last value read wins. With no rows, i stays empty.
        While Dr.Read
            i = Dr.Item(0).ToString
        End While

        ' An empty path or "0" means no photo is stored, so the placeholder image is used.
        If i = "0" Or i = "" Then
            i = AppDomain.CurrentDomain.BaseDirectory & "\Images\null.jpg"
        End If

        ' These two default photos are stored as relative paths and get the application folder
        ' prefixed. Any other stored path is used exactly as it is.
        If i = "Images\PatPhoto\man.jpg" Or i = "Images\PatPhoto\female photo.jpg" Then

            i = AppDomain.CurrentDomain.BaseDirectory & i
        End If

        ' If the file cannot be opened for any reason, the placeholder image is loaded instead.
        Try
            fs1 = New FileStream(i, FileMode.Open, FileAccess.Read)
        Catch e1
            fs1 = New FileStream(AppDomain.CurrentDomain.BaseDirectory & "\Images\null.jpg", FileMode.Open, FileAccess.Read)
        End Try

        br1 = New BinaryReader(fs1)
        ' Reads the whole image file into memory.
        bytes1 = br1.ReadBytes(fs1.Length)

        dt1 = New DataTable

        dt1.TableName = "phototo"

        ' The byte-array column holds the raw image for the report.
        dt1.Columns.Add("pho", Type.GetType("System.Byte[]"))

        Dx = dt1.NewRow()
        Dx(0) = bytes1
        dt1.Rows.Add(Dx)

        br1 = Nothing
        fs1.Close()
        fs1 = Nothing

        ds1 = New DataSet
        ds1.Tables.Add(dt1)
        ' The schema of the photo dataset is rewritten to the Database folder on every print.
        ds1.WriteXmlSchema(AppDomain.CurrentDomain.BaseDirectory & "\Database\DSphoto.xsd")
        Me.Cursor = Cursors.WaitCursor


        If cmdPriPatient.Text = "Print Owner" Then
            rp = New crptPatientInfo
        Else
            rp = New crptPetInfo
        End If

        ' rp is declared as Object, so these report calls are late-bound. The sub-report gets the
        ' photo dataset as its data source.
        rp.OpenSubreport("crpttest.rpt").SetDataSource(ds1)

        ConInfo = New ConnectionInfo
        TLOInfos = New CrystalDecisions.Shared.TableLogOnInfos
        LogonInfo = New CrystalDecisions.Shared.TableLogOnInfo
        ' Only the database name is set on the connection info, and it is applied to every table
        ' in the report.
        With ConInfo
            .DatabaseName = "VetGate08.mdb"
        End With
        CRTables = rp.Database.Tables
        For Each CRTable In CRTables

            LogonInfo = CRTable.LogOnInfo
            LogonInfo.ConnectionInfo = ConInfo
            CRTable.ApplyLogOnInfo(LogonInfo)

        Next
        With rp
            ' Every report table's location is then pointed at RMadule.appPath.
            For Each AnimalRep In .Database.Tables
                AnimalRep.Location = RMadule.appPath
            Next
        End With



        If cmdPriPatient.Text = "Print Owner" Then
            ' The Crystal selection formula limits the report to one record. For example,
            ' patientId 42 gives {PATIENT_DETAILS.patientId}=42.
            RMadule.Gs_SelectionFormula = "{PATIENT_DETAILS.patientId}=" & patientId
            frmphotoreport.Text = "Owner File"

        Else
            RMadule.Gs_SelectionFormula = "{PeT_DETAILS.pet_Id}=" & PetId
            frmphotoreport.Text = "Animal File"
        End If


        frmphotoreport.CrystalReportViewer1.ReportSource = rp
        frmphotoreport.Show()

        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' On the first firing this only sets firstLoad1. The later branch also re-enables the search
    ''' box. Exact mode (index 0) shows the last-name box only when Label32 reads "Owner", and
    ''' narrows the first box from 191 to 95 to make room for it. Other modes hide the last-name
    ''' box, clear it and restore the full width.
    ''' </summary>
    Private Sub cmbSePatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSePatient.SelectedIndexChanged
        If firstLoad1 = 0 Then

            firstLoad1 = 1
            If cmbSePatient.SelectedIndex = 0 Then
                If Label32.Text = "Owner" Then
                    PatLastName.Visible = True
                    txtSePatient.Width = "95"
                Else
                    PatLastName.Visible = False
                    txtSePatient.Width = "191"
                End If

            Else

                clickS = False
                PatLastName.Visible = False
                txtSePatient.Width = "191"
                PatLastName.Text = ""

            End If
            ' Changing the mode enables listing and disables single-record printing.
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        Else

            If cmbSePatient.SelectedIndex = 0 Then

                If Label32.Text = "Owner" Then
                    PatLastName.Visible = True
                    txtSePatient.Width = "95"
                Else
                    PatLastName.Visible = False
                    txtSePatient.Width = "191"
                End If
                txtSePatient.Enabled = True
            Else

                clickS = False
                PatLastName.Visible = False
                txtSePatient.Width = "191"
                PatLastName.Text = ""

            End If
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each filter combo's first SelectedIndexChanged only sets its firstLoad flag. Every later
    ''' change enables listing and disables single-record printing.
    ''' </summary>
    Private Sub cmbSeDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeDoctor.SelectedIndexChanged
        If firstLoad2 = 0 Then
            firstLoad2 = 1
        Else
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same handling as the doctor combo, tracked with its own firstLoad3 flag.
    ''' </summary>
    Private Sub cmbSeGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeGroup.SelectedIndexChanged
        If firstLoad3 = 0 Then
            firstLoad3 = 1
        Else
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same handling, tracked with firstLoad4.
    ''' </summary>
    Private Sub cmbSeInsuCo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeInsuCo.SelectedIndexChanged
        If firstLoad4 = 0 Then
            firstLoad4 = 1
        Else
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same handling, tracked with firstLoad5.
    ''' </summary>
    Private Sub cmbSeSex_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeSex.SelectedIndexChanged
        If firstLoad5 = 0 Then
            firstLoad5 = 1
        Else
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same handling, tracked with firstLoad6.
    ''' </summary>
    Private Sub cmbSeCountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeCountry.SelectedIndexChanged
        If firstLoad6 = 0 Then
            firstLoad6 = 1
        Else
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Simply entering the search box is enough to enable listing and disable single-record
    ''' printing.
    ''' </summary>
    Private Sub txtSePatient_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSePatient.Enter
        cmdPriList.Enabled = True
        cmdPriPatient.Enabled = False
    End Sub

End Class
