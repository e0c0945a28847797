' The report classes that the forms name. Each one only gives the resource name of its .rpt
' layout, like Crpt_Inv_Doc_Graph; the layouts are not here, and the report stand-in reads none.
Imports CrystalDecisions.CrystalReports.Engine

Public Class CrptCompanyDeposit
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CrptCompanyDeposit.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CrptPresList
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CrptPresList.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptTreatment
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptTreatment.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptTreatmentGR
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptTreatmentGR.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptTreatmentTR
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptTreatmentTR.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptTreatmentINC
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptTreatmentINC.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptTreatmentspec
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptTreatmentspec.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptDoctorStuff
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptDoctorStuff.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptInsuranceCompanies
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptInsuranceCompanies.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPatientGroup
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPatientGroup.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptSpecialities
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptSpecialities.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptReferral
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptReferral.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptSuppliers
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptSuppliers.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptDisease
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptDisease.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPatientFile
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPatientFile.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPetFile
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPetFile.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPatientInfo
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPatientInfo.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPatientMedical
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPatientMedical.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPres
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPres.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptApp
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptApp.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptAppointmentAll
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptAppointmentAll.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptAppointmentPatntl
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptAppointmentPatntl.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptAppointmentAllPatnt
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptAppointmentAllPatnt.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class DoctorPatientMedReport
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "DoctorPatientMedReport.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class DocPresDiffPatnt
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "DocPresDiffPatnt.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPatFileStateName
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPatFileStateName.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPatMidAllNames
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPatMidAllNames.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptDocMidAllNames
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptDocMidAllNames.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptexpenses
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptexpenses.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptGRExp
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptGRExp.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CrptGrExpYear
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CrptGrExpYear.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class Crptinvoices
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "Crptinvoices.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CRT_INVOICE_BRITISH
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CRT_INVOICE_BRITISH.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CRT_BALANCES
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CRT_BALANCES.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CRT_BALANCES_reminder
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CRT_BALANCES_reminder.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CRT_PROFIT_LOSS
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CRT_PROFIT_LOSS.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class Crptgroup
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "Crptgroup.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptGRExpcateg_month
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptGRExpcateg_month.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptGROneDocApp
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptGROneDocApp.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptGRDoctorApp
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptGRDoctorApp.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptGRSex
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptGRSex.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptGRPatProvider
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptGRPatProvider.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptGRPatInsurance
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptGRPatInsurance.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptGRWeight
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptGRWeight.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptGRTreatment
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptGRTreatment.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CrptGrNationality
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CrptGrNationality.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CrptGrpat_City
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CrptGrpat_City.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptGRDisease
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptGRDisease.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptProduct
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptProduct.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptProdCat
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptProdCat.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptProdForm
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptProdForm.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptProdSize
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptProdSize.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptProdStrength
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptProdStrength.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptProdPrice
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptProdPrice.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptDespense
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptDespense.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptDespence_info
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptDespence_info.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptdisp_balance
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptdisp_balance.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CrptPurchase
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CrptPurchase.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPurchase_info
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPurchase_info.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CrptPurchaseProduct
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CrptPurchaseProduct.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CRT_Patient_Country_view
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CRT_Patient_Country_view.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CRT_PATIENTS_City_View
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CRT_PATIENTS_City_View.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CRT_PATIENTS_OwnerType_View
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CRT_PATIENTS_OwnerType_View.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CRT_PATIENTS_DOCTOR_View
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CRT_PATIENTS_DOCTOR_View.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPetFile_Owner_View
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPetFile_Owner_View.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPetFile_Doctor_View
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPetFile_Doctor_View.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPetFile_Insurance_View
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPetFile_Insurance_View.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPetFile_Provider_View
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPetFile_Provider_View.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPetFile_Breed_View
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPetFile_Breed_View.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPetFile_PetType_View
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPetFile_PetType_View.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPetFile_Sex_View
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPetFile_Sex_View.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CrptProfit_Loss
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CrptProfit_Loss.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptinvoice_doctor
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptinvoice_doctor.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptinvoice_dtreatment
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptinvoice_dtreatment.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptinvoice_insurance
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptinvoice_insurance.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptinvoice_provider
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptinvoice_provider.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class Crptinvoices_pet
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "Crptinvoices_pet.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CrptProdRetailPrice
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CrptProdRetailPrice.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CrptProdsupp
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CrptProdsupp.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPres_logo
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPres_logo.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class DocPresDiffPatnt_logo
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "DocPresDiffPatnt_logo.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPurchase_info_logo
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPurchase_info_logo.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptDespence_info_logo
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptDespence_info_logo.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CRT_INVOICE_BRITISH_logo
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CRT_INVOICE_BRITISH_logo.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CRT_Qoutation_BRITISH_logo
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CRT_Qoutation_BRITISH_logo.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class Crpt_Inv_spec_Graph
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "Crpt_Inv_spec_Graph.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class Crpt_Inv_Prov_Graph
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "Crpt_Inv_Prov_Graph.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class Crpt_Inv_treat_Graph
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "Crpt_Inv_treat_Graph.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class Crptinvoices_patient
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "Crptinvoices_patient.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class Crptinvoices_type
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "Crptinvoices_type.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class Crptinvoices_pay
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "Crptinvoices_pay.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class Crptinvoices_status
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "Crptinvoices_status.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CrptPurchase_supplier
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CrptPurchase_supplier.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CrptPurchase_doctor
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CrptPurchase_doctor.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptDespense_doctor
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptDespense_doctor.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptDespense_patient
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptDespense_patient.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptDespense_pet
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptDespense_pet.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptDis_product
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptDis_product.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CrptStock
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CrptStock.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crpt_remind_follow
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crpt_remind_follow.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crpt_remind_event
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crpt_remind_event.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crpt_remind_unpaidexpenses
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crpt_remind_unpaidexpenses.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crpt_remind_advanexpenses
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crpt_remind_advanexpenses.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crpt_remind_reorder
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crpt_remind_reorder.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class Crpt_Vaccination
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "Crpt_Vaccination.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class Crpt_Vaccination_Pet
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "Crpt_Vaccination_Pet.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class Crpt_Vaccination_Owner
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "Crpt_Vaccination_Owner.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class Crpt_Vaccination_Doctor
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "Crpt_Vaccination_Doctor.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class Crpt_Vaccination_Vaccination
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "Crpt_Vaccination_Vaccination.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptGRLabTest
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptGRLabTest.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class CRT_Qoutation_BRITISH
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "CRT_Qoutation_BRITISH.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class crptPetInfo
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "crptPetInfo.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Cache wrapper for DocPresDiffPatnt; PatientPrescription's designer creates one.
''' </summary>
Public Class CachedDocPresDiffPatnt
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Property IsCacheable As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Return New DocPresDiffPatnt With {.Site = Site}
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
End Class
