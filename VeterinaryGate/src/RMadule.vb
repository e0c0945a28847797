' Holds the program-wide settings and helpers: file paths, message texts, date formats, the
' report-selection state read by the report form, and routines that fill combo and list boxes from
' SQL queries and read back the code stored with each entry. Every query routine here calls State
' first and runs on the command cmd and reader Dr declared elsewhere, so a caller gets its rows
' through that shared pair rather than through objects of its own. List entries are MyList objects
' pairing a display name with a numeric code, which GetItemData later returns for the selected
' entry. The second module builds the list of doctors working today from their day-off settings,
' and exits the application when none are.
Imports Microsoft.VisualBasic
Imports MySql.Data.MySqlClient

Module RMadule

    ''''''''''''''''''''''''''''''''''''''' Directory 
    Public appPath As String = System.AppDomain.CurrentDomain.BaseDirectory
    Public DBPath As String = "C:\"
    Public DataPath As String = appPath & "\Database\VetGate08.mdb"
    Public PI_d As Integer
    ''''''''''''''''''''''''''''''''''''' Messages
    Public msgTitle As String = "VeterinaryGate "
    Public msgDeleted As String = "Your data deleted successfully !!!"
    Public msgSuccess As String = "Your data Saved successfully !!!"
    Public msgEdited As String = "Your data Edited successfully !!!"
    Public msgError As String = "Error while storing data"

    Public gsDateFormat As String = "dd-MM-yyyy"
    Public GsDateDay As String = "dd MMM, yyyy"
    Public GsDateMonth As String = "MMM dd, yyyy"
    Public DateFormate As String '23/04/10
    Public DtpForamt As String '24/04/2010

    ''' <summary>
    ''' Read once, when the module is first used, from the UI culture's short date pattern, so a
    ''' culture change later in the run is not picked up here.
    ''' </summary>
    Public LocalFormat As String = My.Application.UICulture.DateTimeFormat.ShortDatePattern

    Public msgDeleteCo As String = "Are you sure to Delete Selected Data ?"

    'title of application
    Public ClinicTitelAD As String = "VeterinaryGate Advanced  (Trial Version) - "
    Public ClinicTitelADLog As String = "VeterinaryGate  "

    'report
    Public Gs_SelectionFormula As String
    ''' <summary>
    ''' Report to open, set by a form before it opens the report form; aliases in ReportsType mean
    ''' two names can store the same number here.
    ''' </summary>
    Public Gd_Report As ReportsType
    Public Frm_Enum As FormName
    ''' <summary>
    ''' Declared with upper bound 30, so it holds 31 formula strings, indices 0 through 30.
    ''' </summary>
    Public Gs_Formula(30) As String

    Public MySerial As String
    Public insLogin As frmLogin
    Public EmpId As Integer
    Public Employee As String

    Public Sql As String
    Public frmOpen As Boolean = False

    Public FirstLoad As Boolean = True

    ''' <summary>
    ''' Fills a combo box from a query whose rows carry "name" and "code" columns and selects the
    ''' entry whose code equals intValue, or index 0 when none does.
    ''' </summary>
    Public Sub LoadCombo(ByVal cmbBox As ComboBox, ByVal strTable As String, _
            ByVal strQuery As String, _
            Optional ByVal FirstItem As String = "", Optional ByVal intValue As Double = 0)


        Dim dt As New DataTable()
        Dim itemFound As Double = 0

        Connect(cmd, ad, dt, strTable)
        State()

        cmd.CommandText = strQuery
        Dr = cmd.ExecuteReader
        ' The first row is read before the loop, so the loop body always works on an already-read
        ' row and advances at its end.
        Dr.Read()

        cmbBox.Items.Clear()


        ' The optional placeholder entry goes first with code 0, which shifts every query row down
        ' one index.
        If Trim(FirstItem) <> "" Then
            cmbBox.Items.Add(New MyList(FirstItem, 0))
        End If



        ' HasRows is true when the result has any rows at all, so an empty result skips the loop;
        ' otherwise Dr.Read at the bottom ends it after the last row.
        Do While Dr.HasRows

            ' Null names become "" and null codes become 0, so such rows still get an entry.
            cmbBox.Items.Add(New MyList(IIf(IsDBNull(Dr("name")) = True, "", Dr("name")), IIf(IsDBNull(Dr("code")) = True, 0, Dr("code"))))

            ' A later matching row overwrites an earlier one, so the last match wins. Example:
            ' FirstItem "All", codes 5 and 7, intValue 7 gives items All, 5, 7 and itemFound 2.
            If Dr.Item("code") = intValue Then
                itemFound = cmbBox.Items.Count - 1

            End If
            If Not Dr.Read() Then Exit Do

        Loop
        ' With no match itemFound stays 0, which selects the placeholder when one was given, else
        ' the first row.
        If cmbBox.Items.Count > 0 Then cmbBox.SelectedIndex = itemFound
        Dr.Close()

    End Sub

    '''''''''''''''''''' to load Doctor-pat ,doctor speci,doctor insu
    Public Sub LoadComboAdd(ByVal cmbBox As ComboBox, ByVal strTable As String, _
           ByVal strQuery As String, _
           Optional ByVal FirstItem As String = "", Optional ByVal SecondItem As String = "", Optional ByVal intValue As Double = 0)


        ' Same as LoadCombo for combo boxes but allows two placeholder entries, both with code 0;
        ' with both given, query rows start at index 2.
        Dim dt As New DataTable()
        Dim itemFound As Double = 0

        Connect(cmd, ad, dt, strTable)
        State()

        cmd.CommandText = strQuery
        Dr = cmd.ExecuteReader
        Dr.Read()

        cmbBox.Items.Clear()


        If Trim(FirstItem) <> "" Then
            cmbBox.Items.Add(New MyList(FirstItem, 0))
        End If
        If Trim(SecondItem) <> "" Then
            cmbBox.Items.Add(New MyList(SecondItem, 0))
        End If


        Do While Dr.HasRows

            cmbBox.Items.Add(New MyList(IIf(IsDBNull(Dr("name")) = True, "", Dr("name")), IIf(IsDBNull(Dr("code")) = True, 0, Dr("code"))))

            If Dr.Item("code") = intValue Then
                itemFound = cmbBox.Items.Count - 1

            End If
            If Not Dr.Read() Then Exit Do

        Loop
        If cmbBox.Items.Count > 0 Then cmbBox.SelectedIndex = itemFound
        Dr.Close()

    End Sub

    ''' <summary>
    ''' ListBox version of LoadCombo; unlike the ComboBox one it reads no row before the loop and
    ''' adds name and code without null checks.
    ''' </summary>
    Public Sub LoadCombo(ByVal cmbBox As ListBox, ByVal strTable As String, _
                         ByVal strQuery As String, _
                         Optional ByVal FirstItem As String = "", Optional ByVal intValue As Double = 0)

        Dim listCmd As New JetOleDb.OleDbCommand()
        Dim listAd As New JetOleDb.OleDbDataAdapter()
        Dim dt As New DataTable()

        Dim itemFound As Double = 0


        Connect(listCmd, listAd, dt, strTable)
        State()

        cmd.CommandText = strQuery
        Dr = cmd.ExecuteReader

        cmbBox.Items.Clear()

        If Trim(FirstItem) <> "" Then
            cmbBox.Items.Add(New MyList(FirstItem, 0))
        End If


        ' Read advances first and returns False once rows run out, so an empty result adds nothing
        ' and keeps itemFound at 0.
        While Dr.Read
            cmbBox.Items.Add(New MyList(Dr("name"), Dr("code")))

            If Dr("code") = intValue Then
                itemFound = cmbBox.Items.Count - 1
            End If
        End While

        If cmbBox.Items.Count > 0 Then cmbBox.SelectedIndex = itemFound
        Dr.Close()
    End Sub


    ''' <summary>
    ''' Returns the code stored in the MyList entry at intIndex, or at the current selection when
    ''' intIndex is -1.
    ''' </summary>
    Public Function GetItemData(ByVal cmbBox As ComboBox, Optional ByRef intIndex As Integer = -1) As Double
        Dim obj As MyList

        ' intIndex is ByRef, so when the caller passes a variable holding -1 it comes back holding
        ' the selected index.
        If intIndex = -1 Then intIndex = cmbBox.SelectedIndex

        ' With nothing selected the index stays -1, no Return runs and the function gives the
        ' Double default 0, the same code the placeholder entries carry.
        If intIndex >= 0 Then
            obj = cmbBox.Items.Item(intIndex)
            Return obj.ItemData
        End If
    End Function

    ''' <summary>
    ''' Also used for CheckedListBox, which derives from ListBox; every item must be a MyList or the
    ''' CType cast throws.
    ''' </summary>
    Public Function GetItemData(ByVal cmbBox As ListBox, Optional ByRef intIndex As Integer = -1) As Double
        Dim obj As MyList

        If intIndex = -1 Then intIndex = cmbBox.SelectedIndex

        If intIndex >= 0 Then
            obj = CType(cmbBox.Items.Item(intIndex), MyList)
            Return obj.ItemData
        End If
    End Function

    ''' <summary>
    ''' Lists the first three letters of each month name in the current culture, index 0 being the
    ''' first month.
    ''' </summary>
    Public Sub LoadMonthCombo(ByVal cmbBox As ComboBox, Optional ByVal selIdx As Double = -1, Optional ByVal selText As String = "")
        Dim i As Integer

        cmbBox.Items.Clear()

        For i = 1 To 12
            cmbBox.Items.Add(Left(MonthName(i, False), 3))
        Next i

        If selIdx >= 0 Then
            cmbBox.SelectedIndex = selIdx
        ElseIf Trim(selText) <> "" Then
            ' selText is taken as an index number, not a month name: "3" selects the fourth entry.
            cmbBox.SelectedIndex = CInt(selText)
        End If
    End Sub

    ''' <summary>
    ''' Fills a combo box with consecutive years; YearFrom and YearTo of 0 mean not given.
    ''' </summary>
    Public Sub LoadYearCombo(ByVal cmbBox As ComboBox, Optional ByVal selIdx As Double = -1, Optional ByVal selText As String = "", Optional ByVal YearsBack As Double = 5, Optional ByVal YearsAfter As Double = 5, Optional ByVal YearFrom As Double = 0, Optional ByVal YearTo As Double = 0)
        Dim i As Integer

        cmbBox.Items.Clear()

        ' With the defaults and current year Y, the range is Y-5 through Y+5, eleven entries.
        If YearFrom = 0 Then YearFrom = DateAndTime.Year(Now) - YearsBack
        If YearTo = 0 Then YearTo = DateAndTime.Year(Now) + YearsAfter

        For i = CInt(YearFrom) To CInt(YearTo)
            cmbBox.Items.Add(i)
        Next

        If selIdx >= 0 Then
            cmbBox.SelectedIndex = selIdx
        ElseIf Trim(selText) <> "" Then
            ' The year is set as text rather than by index, so the caller need not know where the
            ' range starts.
            cmbBox.Text = selText
        End If
    End Sub

    ''' <summary>
    ''' Returns one more than the largest value in strColumn of strTable, or 1 when there is none.
    ''' </summary>
    Public Function getSerialRecordId(ByVal strTable As String, ByVal strColumn As String) As Long

        Dim newRecid As Long

        State()

        ' MAX over an empty table still returns one row holding NULL, which the DBNull branch
        ' below turns into 1; a maximum of 41 gives 42.
        Sql = "select max(" & strColumn & ") as maxno from " & strTable
        cmd.CommandText = Sql

        Dr = cmd.ExecuteReader
        Dr.Read()

        If Dr.HasRows Then
            If IsDBNull(Dr("maxno")) = True Then
                newRecid = 1
            Else
                newRecid = Dr("maxno") + 1
            End If
        Else
            newRecid = 1
        End If

        Return newRecid

    End Function


    ''' <summary>
    ''' Sets the check state of items matched either by text or by stored code.
    ''' </summary>
    Public Sub CheckItem(ByVal lstBox As CheckedListBox, ByVal blnCheck As Boolean, ByVal intVal As Integer, Optional ByVal strValue As String = "")
        Dim i As Integer

        For i = 0 To lstBox.Items.Count - 1
            ' Text matching compares the trimmed item text to strValue as given and changes every
            ' matching item.
            If Trim(strValue) <> "" Then
                If Trim(CStr(lstBox.Items(i))) = strValue Then
                    lstBox.SetItemChecked(i, blnCheck)
                End If
            Else
                ' i is not -1, so GetItemData leaves it unchanged; code matching stops at the
                ' first item found.
                If GetItemData(lstBox, i) = intVal Then
                    lstBox.SetItemChecked(i, blnCheck)
                    Exit Sub
                End If
            End If
        Next i
    End Sub

    Public Sub ClearReport()
        Gs_SelectionFormula = ""
        For i As Integer = 0 To 10
            Gs_Formula(i) = ""
        Next
    End Sub

    ''' <summary>
    ''' Members without an explicit value number on from the previous one, starting with Deposit at
    ''' 0, so inserting a member earlier shifts every later number.
    ''' </summary>
    Enum ReportsType
       
        ''' <summary>
        ''' Deposit is 0, PresList 1 and Treatment 2; the alias COMPANY_Deposit also equals 0.
        ''' </summary>
        Deposit
        PresList
        Treatment
        TreatmentTR
        TreatmentGR
        TreatmentINC
        Treatmentspec
        DoctorStuff
        InsuranceCompanies
        PatientGroup
        Specialities
        Referral
        Suppliers
        Disease
        PatientFile
        Pet_Owner
        Pet_Doctor
        Pet_Insurance
        Pet_Provider
        Pet_Type
        Pet_Sex
        Pet_Breed
        OwnerType
        Patient_Country
        PetFile
        PatFileStateName
        PatientInfo
        PatientMedical
        Prescription
        DocPresDiffPatnt
        DocPresDiffPatnt_logo
        Appointment
        AppointmentAll
        AppointmentPatnt
        AppointmentAllPatnt
        DoctorPatientMedReportttt
        PatMidAllNames
        DocMidAllNames
        Expenses
        Invoices
        PInvoice
        PBalance
        GrStatistics
        GRExpcateg_month
        Profit
        PatPhoto
        GRExp
        GRExpYear
        groups
        GROneDocApp
        GRDoctorApp
        GRSex
        GrProviderpat
        GRPatientGroups
        GRWeight
        GrLabTest
        GRTreatment
        GrNationality
        Grpat_City
        GRDisease
        GRDVaccination
        GrInvoice
        Product
        ProdCat
        ProdForm
        ProdSize
        ProdStrength
        ProdPrice
        ProdDate
        Dispense
        Dispense_Info
        Dispense_Info_logo
        Dispense_Balance
        Purchase
        Purchase_Info
        Purchase_Info_logo
        Purchase_Product
        Patient_Doctor
        Patient_Insurance
        Patient_Nationality
        Patient_City
        Patient_Disease
        Patient_DoctorView
        Patient_InsuranceView
        Patient_NationalityView
        Patient_DiseaseView
        Patients_Referral
        Patient_Referral_view
        Patient_Group_view
        Patient_Group

        'advanced
        PROFIT_LOSS
        invoice_insurance 'gr 11
        invoice_provider
        invoice_dtreatment
        invoice_doctor
        pres
        pres_logo
        ProdRetailPrice

        'product
        Prodsupp
        Genitic
        Country

        Genitic_view
        Country_view

        'british invoice logo
        INVOICE_BRITISH_logo
        Qoutation_BRITISH_logo

        'groped Graph Report
        Inv_Doc_Graph
        Inv_spec_Graph
        Inv_Insu_Graph
        Inv_Prov_Graph
        Inv_pay_Graph
        Inv_treat_Graph
        graph_pres_prod


        'invoices reports nov 22
        invoices_pay
        invoices_patient
        invoices_pet

        invoices_type
        invoices_status

        Purchase_supplier
        Purchase_doctor

        Despense_doctor
        Despense_patient
        Despense_Pet
        Dis_product
        Stock

        reminder_birth
        remind_invoice
        remind_follow
        remind_event
        remind_unpaidexpenses
        remind_advanexpenses
        remind_reorder
        BALANCES_reminder

        Vaccination_Master
        Vaccination
        Vaccination_Pet
        Vaccination_Owner
        Vaccination_Doctor
        Vaccination_Vaccination

        LabTest

        ' The names frmReport chooses by. Where a form sets an older name above for the same
        ' report class, the new name takes that value, so both open the same report.
        COMPANY_Deposit = Deposit
        PRESCRIPTION_LIST = PresList
        TREATMENT_charge_LIST = Treatment
        TREATMENT_GR = TreatmentGR
        TREATMENT_TR = TreatmentTR
        TREATMENT_INSURANCE = TreatmentINC
        TREATMENT_SPECIALITY = Treatmentspec
        Doctor_STUFF = DoctorStuff
        INSURANCE_LIST = InsuranceCompanies
        PETGROUP_LIST = PatientGroup
        SPECIALITY_LIST = Specialities
        REFERRAL_LIST = Referral
        SUPPLIER_LIST = Suppliers
        DISEASE_LIST = Disease
        GR_PATIENTFILE = PatientFile
        Pet_FILE = PetFile
        Patient_Declartion_INFO = PatientInfo
        PATIENT_MEDICAL_Info = PatientMedical
        APPOINTMENT_LIST = Appointment
        APPOINTMENT_LIST_BY_DOCTOR = AppointmentAll
        APPOINTMENT_LIST_Patient = AppointmentPatnt
        APPOINTMENT_LIST_BY_DOCTOR_All_Patient = AppointmentAllPatnt
        Doctor_Patient_Medical_Report = DoctorPatientMedReportttt
        PRESCRIPTION_ALL = DocPresDiffPatnt
        BY_STATE_GR_PATIENTFILE = PatFileStateName
        Patient_All_Info = PatMidAllNames
        Doctor_All_Info = DocMidAllNames
        Expenses_LIST = Expenses
        Expenses_Categ = GRExp
        Expenses_Categ_Year = GRExpYear
        Invoices_LIST = Invoices
        BALANCES = PBalance
        PETGROUP_Grp = groups
        Expenses_CATEG_MONTH = GRExpcateg_month
        APPOINTMENT_LIST_BY_one_DOCTOR_gr = GROneDocApp
        APPOINTMENT_LIST_BY_Doctor_gr = GRDoctorApp
        BY_sex = GRSex
        BY_provider = GrProviderpat
        BIOLOGIC = GRWeight
        TREATMNTS_DOCTOR = GRTreatment
        BY_NATION = GrNationality
        BY_CITY = Grpat_City
        BY_DISEASE = GRDisease
        Products_LIST = Product
        Products_LIST_CAT = ProdCat
        Products_LIST_FORM = ProdForm
        Products_LIST_Size = ProdSize
        Products_LIST_Strength = ProdStrength
        Products_LIST_Price = ProdPrice
        DESPENSE_ALL = Dispense
        DESPENSE_INFO = Dispense_Info
        balance_dispence = Dispense_Balance
        Purchase_LIST = Purchase
        Purchase_LIST_info = Purchase_Info
        Purchase_LIST_product = Purchase_Product
        PATIENTS_Country = Patient_Country
        PATIENTS_CITY = Patient_City
        PATIENTS_OWNERTYPE = OwnerType
        PAT_BY_DOC = Patient_DoctorView
        BY_patient = Pet_Owner
        BY_DOCTOR = Pet_Doctor
        Pet_BY_INSURANCE = Pet_Insurance
        Pet_BY_PROVIDER = Pet_Provider
        BY_BREED = Pet_Breed
        BY_PETTYpe = Pet_Type
        BY_GENDER = Pet_Sex
        INV_ByDR = invoice_doctor
        INV_ByTREAT = invoice_dtreatment
        INV_ByINSURANCE = invoice_insurance
        INV_ByPROV = invoice_provider
        PRODRETAILL = ProdRetailPrice
        PROD_SUPPPLIER = Prodsupp
        PRESCRIPTION_logo = pres_logo
        PRESCRIPTION_ALL_logo = DocPresDiffPatnt_logo
        Purchase_LIST_info_LOGO = Purchase_Info_logo
        DESPENSE_INFO_LOGO = Dispense_Info_logo
        Invoice_Qoutation_logo = Qoutation_BRITISH_logo
        INV_BY_DOC_WITH_GRAPH = Inv_Doc_Graph
        INV_BY_SPEC_WITH_GRAPH = Inv_spec_Graph
        INV_BY_INSUR_WITH_GRAPH = Inv_Insu_Graph
        INV_BY_PROV_WITH_GRAPH = Inv_Prov_Graph
        INV_BY_PAY_WITH_GRAPH = Inv_pay_Graph
        INV_BY_TREAT_WITH_GRAPH = Inv_treat_Graph
        PRODUCT_PRES_GRAPH = graph_pres_prod
        Dispense_doctor = Despense_doctor
        Dispense_patient = Despense_patient
        Dispense_pet = Despense_Pet
        Dispense_pro = Dis_product
        stock_all = Stock
        remind_follow_up = remind_follow
        VACCINATION_LIST = Vaccination
        VACCINATION_LIST_PETS = Vaccination_Pet
        VACCINATION_LIST_OWNER = Vaccination_Owner
        VACCINATION_LIST_DOCTOR = Vaccination_Doctor
        VACCINATION_LIST_Vaccination = Vaccination_Vaccination
        ANIMAL_LAB_TEST = LabTest
        BY_LABTEST = GrLabTest
        BY_Insurance = GRPatientGroups
        Invoice_patient = invoices_patient
        ' No older name picks these report classes; they take the next free values.
        INVOICE_BRITISH = LabTest + 1
        ''' <summary>
        ''' Takes LabTest + 2. Since aliases share numbers with other members, ToString on such a
        ''' value may return either name.
        ''' </summary>
        PRFIT_LOSS_DTEAL
    End Enum


    ''' <summary>
    ''' Numbered on its own from 0, so a name here does not share the value of the same name in
    ''' ReportsType: Treatment is 0 here but 2 there.
    ''' </summary>
    Enum FormName
        Treatment
        DoctorStuff
        InsuranceCompanies
        PatientGroup
        Specialities
        Referral
        Suppliers
        Disease
        PatientFile
        PatFileStateName
        PatientInfo
        PatientMedical
        Prescription
        DocPresDiffPatnt
        Appointment
        AppointmentAll
        AppointmentPatnt
        AppointmentAllPatnt
        DoctorPatientMedReportttt
        Expenses
        GRExp
        GRExpYear
        GRExpcateg_month
        PatPhoto
        Appgraph_onedoctor
        frmGrstatistics
        Product
        PROFIT_LOSS

        invoice_insurance 'gr 11
        invoice_dtreatment
        invoice_doctor

        Invoice
        Purchase
        Dispense
        Returns

        newpatphoto
    End Enum

End Module

''' <summary>
''' Shared values set by other forms, plus the daily filter of available doctors.
''' </summary>
Module Doctors_Ava
    ''' <summary>
    ''' Comma-separated ids of doctors working today, filled by AvailableDoc and empty until it
    ''' runs.
    ''' </summary>
    Public allEmp As String = ""
    Public PublicTax1, PublicTax2 As Double
    Public PublicAlais1, PublicAlais12 As String
    Public PublicTaxType As Byte
    Public INV_ID_RE As Integer = 0
    'get Available Doctors from Employee Table
    Public Sub AvailableDoc()
        Try

            ' DayOfWeek gives Sunday 0 to Saturday 6; this maps Saturday to 0 and shifts the rest
            ' up one, so Sunday is 1 and Monday 2, the numbering stored in emp_dayoff.
            Dim day As Integer = Now.DayOfWeek
            If day = 6 Then day = 0 Else day = day + 1
            Dim head As String = ""
            Dim empdayoff As String 'employee day off
            Dim doctorId As Integer 'employee id
            Dim flag As Boolean 'flag for dayoff

            'to close all conected connection in database
            State()

            ' All_Doctors is placed into the IN list as text, so it must already be a
            ' comma-separated id list.
            Sql = "Select empid,emp_dayoff from employees where empid in (" & All_Doctors & ") "
            cmd.CommandText = Sql

            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read
                    doctorId = Dr("empId") 'store the employee id
                    ' If reading the column throws, the doctor counts as having no day off.
                    Try
                        empdayoff = Dr("emp_dayoff") 'empolyee dayoff
                    Catch ex As Exception
                        empdayoff = ""
                    End Try
                    flag = False
                    If empdayoff.Equals("") Then
                        head = head & "," & doctorId 'no dayoff for this empolyee
                    Else
                        'split the dayoff for employee by |
                        For Each day_row As String In empdayoff.Split("|")
                            ' emp_dayoff holds day numbers split by "|"; tokens are compared
                            ' exactly without trimming, so "1|2" matches Sunday and Monday only.
                            If day_row.Equals("" & day) Then 'this is the employee dayoff
                                flag = True
                                Exit For
                            End If
                        Next
                        If flag Then
                            'no action for this day
                        Else 'this is not dayoff for empolyee
                            head = head & "," & doctorId
                        End If
                    End If
                    
                End While
                ' head starts with a comma, which Substring drops: ids 3, 5 and 8 with 5 off give
                ' ",3,8" and then "3,8".
                allEmp = If(head = "", "", head.Substring(1, head.Length - 1))
                If allEmp = "" Then
                    ' Application.Exit does not end this method, so the reader is still closed
                    ' below before the exit takes effect.
                    MsgBox("All Staff is day off today, Application will exit now!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Clinic)
                    Application.Exit()
                End If
            End If
            Dr.Close()
        Catch ex As Exception
            ' An error exits only while allEmp is empty; after an earlier successful run the
            ' previous list is kept and the error passes silently.
            If allEmp = "" Then
                MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Clinic)
                Application.Exit()
            End If
        End Try

    End Sub
End Module
