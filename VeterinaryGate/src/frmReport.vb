' Opens one Crystal Reports report, chosen by the shared Gd_Report value, and shows it in the
' rptViewer control. On load, the form maps the report type to a report class and a window
' caption. It then points every table of that report at DataPath and appPath and fills in the
' parameters that some report types need from shared values. Last, it applies the shared
' Gs_SelectionFormula and hands the report to the viewer at 75% zoom. Callers must set Gd_Report,
' Gs_SelectionFormula and any date, doctor, employee or invoice values before the form loads,
' because Load reads them only once. Leaving the form clears Gs_SelectionFormula, so the next
' report shown starts without it.
Imports System.Data.Odbc
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports MySql.Data.MySqlClient
Public Class frmReport
    ''' <summary>
    ''' Class-level loop variable for the table-location pass in Load, so it is shared state rather
    ''' than a local.
    ''' </summary>
    Dim myTab As Table
    ''' <summary>
    ''' Caption stem chosen for each report type. Load appends " Report", so it only affects the
    ''' window title, and several report types share the same text.
    ''' </summary>
    Dim myText As String = ""
    ''' <summary>
    ''' Report instance built for the current Gd_Report. It is configured in Load, handed to the
    ''' viewer and then set back to Nothing, so it holds no report between loads.
    ''' </summary>
    Dim crpt As ReportDocument

    ''' <summary>
    ''' Does all setup in a fixed order: choose the report and caption, set database logon, set
    ''' table locations, prepare subreport instances, set parameters, then attach to the viewer.
    ''' Parameters must be set on crpt before the viewer takes it, because the field is cleared at
    ''' the end and no other reference is kept here.
    ''' </summary>
    Private Sub frmReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Each case creates a new report object and picks a caption. Gd_Report must match one of
        ' the cases. With no match, crpt is still Nothing (it is cleared at the end of every
        ' completed load) and myText stays empty, so the later read of crpt.Database raises a
        ' NullReferenceException.
        Select Case Gd_Report
            Case ReportsType.COMPANY_Deposit
                crpt = New CrptCompanyDeposit
                myText = "Companies Deposit"
            Case ReportsType.PRESCRIPTION_LIST
                crpt = New CrptPresList
                myText = "Prescription List"
            Case ReportsType.TREATMENT_charge_LIST
                crpt = New crptTreatment
                myText = "Charges List"
            Case ReportsType.TREATMENT_GR
                crpt = New crptTreatmentGR()
                myText = "Treatments' List By Provider"
            Case ReportsType.TREATMENT_TR
                crpt = New crptTreatmentTR()
                myText = "Treatments' List By Treatment"
            Case ReportsType.TREATMENT_INSURANCE
                crpt = New crptTreatmentINC()
                myText = "Treatments' List By Insurance"
            Case ReportsType.TREATMENT_SPECIALITY
                crpt = New crptTreatmentspec()
                myText = "Treatments' List By Speciality"
            Case ReportsType.Doctor_STUFF
                crpt = New crptDoctorStuff()
                myText = "Doctor & Stuff"
            Case ReportsType.INSURANCE_LIST
                crpt = New crptInsuranceCompanies()
                myText = "Insurances' List"
            Case ReportsType.PETGROUP_LIST
                crpt = New crptPatientGroup()
                myText = "Pet Groups Details"
            Case ReportsType.SPECIALITY_LIST
                crpt = New crptSpecialities()
                myText = "Specialities' List"
            Case ReportsType.REFERRAL_LIST
                crpt = New crptReferral()
                myText = "Referrals' List"
            Case ReportsType.SUPPLIER_LIST
                crpt = New crptSuppliers()
                myText = "Suppliers' List"
            Case ReportsType.DISEASE_LIST
                crpt = New crptDisease()
                myText = "Disease"
            Case ReportsType.GR_PATIENTFILE
                crpt = New crptPatientFile()
                myText = "Owner File"
            Case ReportsType.Pet_FILE
                crpt = New crptPetFile()
                myText = "Pet File"
            Case ReportsType.Patient_Declartion_INFO
                crpt = New crptPatientInfo()
                myText = "Owner File"
            Case ReportsType.PATIENT_MEDICAL_Info
                crpt = New crptPatientMedical()
                myText = "Doctor & Stuff"
            Case ReportsType.PRESCRIPTION
                crpt = New crptPres()
                myText = "Prescription"
            ' APPOINTMENT_LIST and APPOINTMENT_LIST_BY_DOCTOR are two of the four appointment
            ' types that receive DateFrom and DateTo after this switch.
            Case ReportsType.APPOINTMENT_LIST
                crpt = New crptApp()
                myText = "Appointments"
            Case ReportsType.APPOINTMENT_LIST_BY_DOCTOR
                crpt = New crptAppointmentAll()
                myText = "Appointments By Doctor"
            Case ReportsType.APPOINTMENT_LIST_Patient
                crpt = New crptAppointmentPatntl()
                myText = "Doctor & Stuff"
            Case ReportsType.APPOINTMENT_LIST_BY_DOCTOR_All_Patient
                crpt = New crptAppointmentAllPatnt()
                myText = "Doctor & Stuff"
            Case ReportsType.Doctor_Patient_Medical_Report

                crpt = New DoctorPatientMedReport()
                myText = "Pet Medical Report"
            Case ReportsType.PRESCRIPTION_ALL
                crpt = New DocPresDiffPatnt()
                myText = "Prescriptions'"
            Case ReportsType.BY_STATE_GR_PATIENTFILE
                crpt = New crptPatFileStateName()
                myText = "Pets' List"

            Case ReportsType.Patient_All_Info
                crpt = New crptPatMidAllNames()
                myText = "Pet Medical"

            Case ReportsType.Doctor_All_Info
                crpt = New crptDocMidAllNames()
                myText = "Doctor & Stuff"
            Case ReportsType.Expenses_LIST
                crpt = New crptexpenses()
                myText = "Expenses List"
            Case ReportsType.Expenses_Categ
                crpt = New crptGRExp()
                myText = "Expenses"
            Case ReportsType.Expenses_Categ_Year
                crpt = New CrptGrExpYear()
                myText = "Expenses"
            Case ReportsType.Invoices_LIST
                crpt = New Crptinvoices()
                myText = "Invoices List"
            ' Plain invoice layout. Only the logo variant further down receives an invoice id
            ' parameter after the switch.
            Case ReportsType.INVOICE_BRITISH
                crpt = New CRT_INVOICE_BRITISH()
                myText = "Doctor & Stuff"
            Case ReportsType.BALANCES
                crpt = New CRT_BALANCES()
                myText = "Invoices Balance"
            Case ReportsType.BALANCES_reminder
                crpt = New CRT_BALANCES_reminder()
                myText = "Invoices Balance"
            ' This PROFIT_LOSS report is given DateFrom, DateTo and Doctor after the switch. The
            ' PRFIT_LOSS_DTEAL case below uses a different class and gets no parameters here.
            Case ReportsType.PROFIT_LOSS
                crpt = New CRT_PROFIT_LOSS
                myText = "Doctor & Stuff"
            Case ReportsType.PETGROUP_Grp
                crpt = New Crptgroup()
                myText = "Groups'  List"
            Case ReportsType.Expenses_CATEG_MONTH
                crpt = New crptGRExpcateg_month()
                myText = "Expenses"
            Case ReportsType.APPOINTMENT_LIST_BY_one_DOCTOR_gr
                crpt = New crptGROneDocApp()
                myText = "Appointments"
            Case ReportsType.APPOINTMENT_LIST_BY_Doctor_gr
                crpt = New crptGRDoctorApp()
                myText = "Appointments"
            Case ReportsType.BY_sex
                crpt = New crptGRSex()
                myText = "Pets/Sex"
            Case ReportsType.BY_provider
                crpt = New crptGRPatProvider()
                myText = "Pet/Provider"
            Case ReportsType.BY_Insurance
                crpt = New crptGRPatInsurance()
                myText = "Pet/Insurance"
            Case ReportsType.BIOLOGIC

                crpt = New crptGRWeight()
                myText = "Biologic"
            Case ReportsType.TREATMNTS_DOCTOR
                crpt = New crptGRTreatment()
                myText = "Doctor & Stuff"
            Case ReportsType.BY_NATION
                crpt = New CrptGrNationality()
                myText = "Patients/Nationality"
            Case ReportsType.BY_CITY
                crpt = New CrptGrpat_City()
                myText = "Owners/City"
            Case ReportsType.BY_DISEASE
                crpt = New crptGRDisease()
                myText = "Pets/Disease"
            Case ReportsType.Products_LIST
                crpt = New crptProduct()
                myText = "Products'List"
            Case ReportsType.Products_LIST_CAT
                crpt = New crptProdCat()
                myText = "Products'List By Category"
            Case ReportsType.Products_LIST_FORM
                crpt = New crptProdForm()
                myText = "Products'List By Form"
            Case ReportsType.Products_LIST_Size
                crpt = New crptProdSize()
                myText = "Products'List By Size"
            Case ReportsType.Products_LIST_Strength
                crpt = New crptProdStrength()
                myText = "Products'List By Strength"
            Case ReportsType.Products_LIST_Price
                crpt = New crptProdPrice()
                myText = "Products'List By Price"
            Case ReportsType.DESPENSE_ALL
                crpt = New crptDespense()
                myText = "Dispense"
            Case ReportsType.DESPENSE_INFO
                crpt = New crptDespence_info()
                myText = "Dispense'Order"
            Case ReportsType.balance_dispence
                crpt = New crptdisp_balance()
                myText = "Dispense'Balance"
            Case ReportsType.Purchase_LIST
                crpt = New CrptPurchase()
                myText = "Purchase"
            Case ReportsType.Purchase_LIST_info
                crpt = New crptPurchase_info()
                myText = "Purchase'Order"
            Case ReportsType.Purchase_LIST_product
                crpt = New CrptPurchaseProduct()
                myText = "Purchase'Order"
                '''''''''''''''''''''countries'''''''''''''''''''''''''''''
            Case ReportsType.PATIENTS_Country
                crpt = New CRT_Patient_Country_view()
                myText = "Owners List By Countries"
                '''city
            Case ReportsType.PATIENTS_CITY
                crpt = New CRT_PATIENTS_City_View()
                myText = "Owners List By City"
                '''''''ownertypr
            Case ReportsType.PATIENTS_OWNERTYPE
                crpt = New CRT_PATIENTS_OwnerType_View()
                myText = "Owners List By Owner Type"
                '''''''''get patient by doctors
            Case ReportsType.PAT_BY_DOC
                crpt = New CRT_PATIENTS_DOCTOR_View()
                myText = "Owners List By Doctor"

                '''''''''pet folder
            Case ReportsType.BY_patient
                ' Several cases omit the parentheses after the class name. In Visual Basic, New
                ' without an argument list calls the same parameterless constructor as New with
                ' empty parentheses.
                crpt = New crptPetFile_Owner_View

                myText = "Pets List By Owner"

            Case ReportsType.BY_DOCTOR
                crpt = New crptPetFile_Doctor_View

                myText = "Pets List By Doctor"

            Case ReportsType.Pet_BY_INSURANCE
                crpt = New crptPetFile_Insurance_View
                myText = "Pets List By Insurance"
            Case ReportsType.Pet_BY_PROVIDER
                crpt = New crptPetFile_Provider_View
                myText = "Pets List By Provider"
            Case ReportsType.BY_BREED
                crpt = New crptPetFile_Breed_View
                myText = "Pets List By Breed"
            Case ReportsType.BY_PETTYpe
                crpt = New crptPetFile_PetType_View
                myText = "Pets List By Pet Type"
            Case ReportsType.BY_GENDER
                crpt = New crptPetFile_Sex_View
                myText = "Pets List By Pet Sex"
                '''''''''profit loss
            Case ReportsType.PRFIT_LOSS_DTEAL
                crpt = New CrptProfit_Loss


                myText = "Profit & Loss"
                '''invoice by doctor
            Case ReportsType.INV_ByDR
                crpt = New crptinvoice_doctor
                myText = "Invoices By Doctor"
                '''invoice by treatment
            Case ReportsType.INV_ByTREAT
                crpt = New crptinvoice_dtreatment
                myText = "Invoices By Treatment"
                '''invoice by insurance
            Case ReportsType.INV_ByINSURANCE
                crpt = New crptinvoice_insurance
                myText = "Invoices By Insurance"

                '''invoice by provider
            Case ReportsType.INV_ByPROV
                crpt = New crptinvoice_provider
                myText = "Invoices By Provider"
            Case ReportsType.invoices_pet
                crpt = New Crptinvoices_pet
                myText = "Invoices By Animal"
                '''products by retail price
            Case ReportsType.PRODRETAILL
                crpt = New CrptProdRetailPrice()
                myText = "Products By Retail Price"
                '''products by supplier
            Case ReportsType.PROD_SUPPPLIER
                crpt = New CrptProdsupp()
                myText = "Products By Supplier"


                '''''''''letter head
            Case ReportsType.PRESCRIPTION_logo
                crpt = New crptPres_logo()
                myText = "Prescription"

            Case ReportsType.PRESCRIPTION_ALL_logo
                crpt = New DocPresDiffPatnt_logo()
                myText = "Prescription"
            Case ReportsType.Purchase_LIST_info_LOGO
                crpt = New crptPurchase_info_logo()
                myText = "Purchase"
            Case ReportsType.DESPENSE_INFO_LOGO
                crpt = New crptDespence_info_logo()
                myText = "Dispense"
            ' INVOICE_BRITISH_LOGO is matched again after the switch as INVOICE_BRITISH_logo to
            ' set the invoice id. Enum member names in Visual Basic ignore case, so both spellings
            ' are the same value.
            Case ReportsType.INVOICE_BRITISH_LOGO
                crpt = New CRT_INVOICE_BRITISH_logo()
                myText = "Invoice"
            Case ReportsType.Invoice_Qoutation_logo
                crpt = New CRT_Qoutation_BRITISH_logo()
                myText = "Invoice"
            ' Reportstype and ReportsType name the same enum, since Visual Basic identifiers are
            ' not case-sensitive.
            Case Reportstype.INV_BY_DOC_WITH_GRAPH
                crpt = New Crpt_Inv_Doc_Graph()
                myText = "Invoices/Doctor"
            Case Reportstype.INV_BY_SPEC_WITH_GRAPH
                crpt = New Crpt_Inv_spec_Graph()
                myText = "Invoices/Speciality"
            Case Reportstype.INV_BY_INSUR_WITH_GRAPH
                crpt = New Crpt_Inv_Insu_Graph()
                myText = "Invoices/Insurance"
            Case Reportstype.INV_BY_PROV_WITH_GRAPH
                crpt = New Crpt_Inv_Prov_Graph()
                myText = "Invoices/Provider"
            Case Reportstype.INV_BY_PAY_WITH_GRAPH
                crpt = New Crpt_Inv_Pay_Graph()
                myText = "Invoices/Payment Mode"
            Case Reportstype.INV_BY_TREAT_WITH_GRAPH
                crpt = New Crpt_Inv_treat_Graph()
                myText = "Invoices/Treatment"
            Case Reportstype.PRODUCT_PRES_GRAPH
                crpt = New Crpt_graph_pres_prod()
                myText = "Product/Prescription"
            Case Reportstype.Invoice_patient
                crpt = New Crptinvoices_patient()
                myText = "Invoices By Owner"
            Case Reportstype.Invoices_type
                crpt = New Crptinvoices_type()
                myText = "Invoices By Type"
            Case Reportstype.Invoices_pay
                crpt = New Crptinvoices_pay()
                myText = "Invoices By Payment Mode"
            Case Reportstype.Invoices_STATUS
                crpt = New Crptinvoices_status()
                myText = "Invoices By Status"
            Case Reportstype.Purchase_supplier
                crpt = New CrptPurchase_supplier()
                myText = "Purchases By Supplier"
            Case Reportstype.Purchase_doctor
                crpt = New CrptPurchase_doctor()
                myText = "Purchases By Doctor"
            Case Reportstype.Dispense_doctor
                crpt = New crptDespense_doctor()
                myText = "Dispense By Doctor"
            Case Reportstype.Dispense_patient
                crpt = New crptDespense_patient()
                myText = "Dispense By Owner"
            Case Reportstype.Dispense_pet
                crpt = New crptDespense_pet()
                myText = "Dispense By Pet"
            Case Reportstype.Dispense_pro
                crpt = New crptDis_product()
                myText = "Dispense By Product"
            Case Reportstype.stock_all
                crpt = New CrptStock()
                myText = "Stock"
            Case Reportstype.remind_follow_up
                crpt = New crpt_remind_follow()
                myText = "Reminder Follow up Calls"
            Case Reportstype.remind_event
                crpt = New crpt_remind_event()
                myText = "Reminder Events"
            Case Reportstype.remind_unpaidexpenses
                crpt = New crpt_remind_unpaidexpenses()
                myText = "Reminder Unpaid Expenses"
            Case Reportstype.remind_advanexpenses
                crpt = New crpt_remind_advanexpenses()
                myText = "Reminder Advanced Expenses"
            Case Reportstype.remind_reorder
                crpt = New crpt_remind_reorder()
                myText = "Reminder Reorders"
            Case ReportsType.VACCINATION_LIST
                crpt = New Crpt_Vaccination()
                myText = "Vaccination List"
            Case ReportsType.VACCINATION_LIST_PETS
                crpt = New Crpt_Vaccination_Pet()
                myText = "Vaccination List By Animal"
            Case ReportsType.VACCINATION_LIST_OWNER
                crpt = New Crpt_Vaccination_Owner()
                myText = "Vaccination List By Owner"
            Case ReportsType.VACCINATION_LIST_DOCTOR
                crpt = New Crpt_Vaccination_Doctor()
                myText = "Vaccination List By Doctor"
            Case ReportsType.VACCINATION_LIST_Vaccination
                crpt = New Crpt_Vaccination_Vaccination()
                myText = "Vaccination List By Vaccination"
            Case ReportsType.ANIMAL_LAB_TEST
                crpt = New Crpt_Animal_LabTest()
                myText = "Animal Lab Test"
            Case Reportstype.BY_LABTEST
                crpt = New crptGRLabTest
                myText = "Animal Lab Test Trend Graph "

        End Select

        ' Builds the window caption. For example, "Expenses List" becomes "Expenses List Report".
        Me.Text = myText & " Report"

        ' Only DatabaseName is assigned on this connection info. Server, user and password keep
        ' whatever a new ConnectionInfo starts with.
        Dim myConnSols As New ConnectionInfo
        Dim myTable As Table
        Dim myLogOnInfo As New TableLogOnInfo
        Dim myLogOnInfos As New TableLogOnInfos

        Dim mytables As Tables

        ' DataPath becomes the database name for every table of the main report through the loop
        ' below.
        With myConnSols
            .DatabaseName = DataPath

        End With

        ' Covers the main report's tables only. Tables that belong to subreports live in each
        ' subreport's own Database and are not part of this collection.
        mytables = crpt.Database.Tables
        For Each myTable In mytables
            ' Each table's current logon info is read and its connection is replaced with
            ' myConnSols. ApplyLogOnInfo is the call that pushes the changed info back to the
            ' table.
            myLogOnInfo = myTable.LogOnInfo()
            myLogOnInfo.ConnectionInfo = myConnSols

            myTable.ApplyLogOnInfo(myLogOnInfo)
        Next

        ' Second pass over the same tables. It sets each Location to appPath after the logon info
        ' is in place and uses the class-level myTab as its loop variable.
        For Each myTab In crpt.Database.Tables

            myTab.Location = appPath

        Next

        ' Declared without a type, so it is an Object; it serves as the counter in each subreport
        ' loop below.
        Dim i

        ' Six separate report instances are created, each with a named subreport. The blocks below
        ' set every table of that subreport to appPath, one instance per block.
        Dim sr As New crptPurchase_info_logo()
        Dim sr2 As New crptPurchase_info()
        Dim sr3 As New crptDespence_info()
        Dim sr4 As New crptDespence_info_logo()
        Dim sr5 As New CRT_INVOICE_BRITISH()
        Dim sr6 As New CRT_INVOICE_BRITISH_logo()

        With sr
            ' Any exception from opening the subreport or setting a location is caught and
            ' ignored, so a failure here does not stop the form from loading.
            Try

                ' Runs from 0 to Count - 1; for example, three tables give i = 0, 1, 2. A
                ' subreport with no tables runs no iterations. The subreport is opened by name
                ' again on every pass.
                For i = 0 To sr.OpenSubreport("Made").Database.Tables.Count - 1

                    sr.OpenSubreport("Made").Database.Tables.Item(i).Location = appPath

                Next
            Catch ex As Exception

            End Try
        End With

        With sr2
            Try

                ' Same pattern as the block above for the instance without the logo, using the
                ' same subreport name "Made".
                For i = 0 To sr2.OpenSubreport("Made").Database.Tables.Count - 1

                    sr2.OpenSubreport("Made").Database.Tables.Item(i).Location = appPath

                Next
            Catch ex As Exception

            End Try
        End With
        With sr3
            Try

                ' The dispense reports look up their subreport as "Despensepay" rather than
                ' "Made". The name passed to OpenSubreport must match a subreport in that report.
                For i = 0 To sr3.OpenSubreport("Despensepay").Database.Tables.Count - 1

                    sr3.OpenSubreport("Despensepay").Database.Tables.Item(i).Location = appPath

                Next
            Catch ex As Exception

            End Try
        End With
        With sr4
            Try

                ' The logo dispense instance uses the same "Despensepay" subreport name as the one
                ' above.
                For i = 0 To sr4.OpenSubreport("Despensepay").Database.Tables.Count - 1

                    sr4.OpenSubreport("Despensepay").Database.Tables.Item(i).Location = appPath

                Next
            Catch ex As Exception

            End Try
        End With
        With sr5
            Try

                ' The invoice reports look up their payment subreport as "ctr_payment".
                For i = 0 To sr5.OpenSubreport("ctr_payment").Database.Tables.Count - 1

                    sr5.OpenSubreport("ctr_payment").Database.Tables.Item(i).Location = appPath

                Next
            Catch ex As Exception

            End Try
        End With
        With sr6
            Try

                ' The logo invoice instance shares the "ctr_payment" subreport name with the plain
                ' invoice instance.
                For i = 0 To sr6.OpenSubreport("ctr_payment").Database.Tables.Count - 1

                    sr6.OpenSubreport("ctr_payment").Database.Tables.Item(i).Location = appPath

                Next
            Catch ex As Exception

            End Try
        End With
        ' Only the logo invoice takes an invoice id, read from Doctors_Ava.INV_ID_RE. The
        ' parameter name must match the one defined in the report.
        If Gd_Report = ReportsType.INVOICE_BRITISH_logo Then
            crpt.SetParameterValue("Pm-INVOICES.inv_id", Doctors_Ava.INV_ID_RE)
        End If
        ' The profit and loss report gets a date range and a doctor filter. All three values come
        ' from shared fields that are set before this form loads.
        If Gd_Report = ReportsType.PROFIT_LOSS Then
            crpt.SetParameterValue("DateFrom", CrptDateFrom)
            crpt.SetParameterValue("DateTo", CrptDateTo)
            crpt.SetParameterValue("Doctor", CrptDoctor)
        End If
        Select Case Gd_Report

            ' One Case lists the four appointment types that take the same DateFrom and DateTo
            ' pair. Other appointment types, such as APPOINTMENT_LIST_Patient, get no date
            ' parameters here.
            Case ReportsType.APPOINTMENT_LIST, ReportsType.APPOINTMENT_LIST_BY_DOCTOR, ReportsType.APPOINTMENT_LIST_BY_one_DOCTOR_gr, ReportsType.APPOINTMENT_LIST_BY_Doctor_gr
                crpt.SetParameterValue("DateFrom", MainModule.CrptDateFrom)
                crpt.SetParameterValue("DateTo", MainModule.CrptDateTo)

        End Select
        If Gd_Report = ReportsType.Expenses Then

            ' Employee is passed only for this report type.
            crpt.SetParameterValue("Employee", Employee)
        End If
        ' The shared Gs_SelectionFormula is copied to the viewer as its record selection formula.
        ' It is read once here, so changing the shared value after load does not affect this form.
        rptViewer.SelectionFormula = Gs_SelectionFormula
        rptViewer.ReportSource = crpt
        ' Clearing the field does not remove the report from the viewer, which keeps its own
        ' reference through ReportSource.
        crpt = Nothing
        ' Zoom takes a percentage, so the report opens at 75% of full size.
        rptViewer.Zoom(75)

    End Sub

    ''' <summary>
    ''' Clears the shared selection formula when focus leaves the form. A later load of this form
    ''' then reads an empty filter unless the caller sets a new one first.
    ''' </summary>
    Private Sub frmReport_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

        Gs_SelectionFormula = ""

    End Sub

    ''' <summary>
    ''' Empty handler: closing the form does no cleanup itself, and the only reset of shared state
    ''' happens in the Leave handler.
    ''' </summary>
    Private Sub frmReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
End Class
