' The report classes that the forms name. Each one only gives the resource name of its .rpt
' layout, like Crpt_Inv_Doc_Graph; the layouts are not here, and the report stand-in reads none.
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' A report whose layout is the .rpt named after its class. Assignments are dropped.
''' </summary>
Public MustInherit Class NamedReport
    Inherits ReportClass
    ''' <summary>
    ''' The getter works out the name from the object's runtime type on every read. Each subclass
    ''' therefore gets its own resource name without overriding anything. The empty setter means
    ''' assigning a name never changes what is returned.
    ''' </summary>
    Public Overrides Property ResourceName As String
        Get
            ' GetType.Name is the simple class name, with no namespace and with its case and
            ' underscores kept. For crptPetFile this returns "crptPetFile.rpt". Renaming a class
            ' changes which layout it points to.
            Return Me.GetType.Name & ".rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Every subclass below has an empty body, so its class name alone selects its layout. Here that
''' gives "CrptCompanyDeposit.rpt".
''' </summary>
Public Class CrptCompanyDeposit
    Inherits NamedReport
End Class

Public Class CrptPresList
    Inherits NamedReport
End Class

''' <summary>
''' crptTreatment and the crptTreatment… classes after it are separate types. Each resolves to its
''' own file, such as "crptTreatmentGR.rpt" for the next one.
''' </summary>
Public Class crptTreatment
    Inherits NamedReport
End Class

Public Class crptTreatmentGR
    Inherits NamedReport
End Class

Public Class crptTreatmentTR
    Inherits NamedReport
End Class

Public Class crptTreatmentINC
    Inherits NamedReport
End Class

Public Class crptTreatmentspec
    Inherits NamedReport
End Class

Public Class crptDoctorStuff
    Inherits NamedReport
End Class

Public Class crptInsuranceCompanies
    Inherits NamedReport
End Class

Public Class crptPatientGroup
    Inherits NamedReport
End Class

Public Class crptSpecialities
    Inherits NamedReport
End Class

Public Class crptReferral
    Inherits NamedReport
End Class

Public Class crptSuppliers
    Inherits NamedReport
End Class

Public Class crptDisease
    Inherits NamedReport
End Class

Public Class crptPatientFile
    Inherits NamedReport
End Class

Public Class crptPetFile
    Inherits NamedReport
End Class

Public Class crptPatientInfo
    Inherits NamedReport
End Class

Public Class crptPatientMedical
    Inherits NamedReport
End Class

Public Class crptPres
    Inherits NamedReport
End Class

Public Class crptApp
    Inherits NamedReport
End Class

Public Class crptAppointmentAll
    Inherits NamedReport
End Class

Public Class crptAppointmentPatntl
    Inherits NamedReport
End Class

Public Class crptAppointmentAllPatnt
    Inherits NamedReport
End Class

''' <summary>
''' Names without a crpt prefix are used exactly as written, giving "DoctorPatientMedReport.rpt".
''' </summary>
Public Class DoctorPatientMedReport
    Inherits NamedReport
End Class

''' <summary>
''' CachedDocPresDiffPatnt at the end of this file builds instances of this type. Renaming it
''' affects both the resource name and that wrapper.
''' </summary>
Public Class DocPresDiffPatnt
    Inherits NamedReport
End Class

Public Class crptPatFileStateName
    Inherits NamedReport
End Class

Public Class crptPatMidAllNames
    Inherits NamedReport
End Class

Public Class crptDocMidAllNames
    Inherits NamedReport
End Class

Public Class crptexpenses
    Inherits NamedReport
End Class

Public Class crptGRExp
    Inherits NamedReport
End Class

Public Class CrptGrExpYear
    Inherits NamedReport
End Class

''' <summary>
''' Crptinvoices and Crptinvoices_pet further down give two distinct names: "Crptinvoices.rpt" and
''' "Crptinvoices_pet.rpt".
''' </summary>
Public Class Crptinvoices
    Inherits NamedReport
End Class

Public Class CRT_INVOICE_BRITISH
    Inherits NamedReport
End Class

Public Class CRT_BALANCES
    Inherits NamedReport
End Class

Public Class CRT_BALANCES_reminder
    Inherits NamedReport
End Class

''' <summary>
''' CRT_PROFIT_LOSS and CrptProfit_Loss are two different classes. They resolve to
''' "CRT_PROFIT_LOSS.rpt" and "CrptProfit_Loss.rpt".
''' </summary>
Public Class CRT_PROFIT_LOSS
    Inherits NamedReport
End Class

Public Class Crptgroup
    Inherits NamedReport
End Class

Public Class crptGRExpcateg_month
    Inherits NamedReport
End Class

Public Class crptGROneDocApp
    Inherits NamedReport
End Class

Public Class crptGRDoctorApp
    Inherits NamedReport
End Class

Public Class crptGRSex
    Inherits NamedReport
End Class

Public Class crptGRPatProvider
    Inherits NamedReport
End Class

Public Class crptGRPatInsurance
    Inherits NamedReport
End Class

Public Class crptGRWeight
    Inherits NamedReport
End Class

Public Class crptGRTreatment
    Inherits NamedReport
End Class

Public Class CrptGrNationality
    Inherits NamedReport
End Class

Public Class CrptGrpat_City
    Inherits NamedReport
End Class

Public Class crptGRDisease
    Inherits NamedReport
End Class

Public Class crptProduct
    Inherits NamedReport
End Class

Public Class crptProdCat
    Inherits NamedReport
End Class

Public Class crptProdForm
    Inherits NamedReport
End Class

Public Class crptProdSize
    Inherits NamedReport
End Class

Public Class crptProdStrength
    Inherits NamedReport
End Class

Public Class crptProdPrice
    Inherits NamedReport
End Class

''' <summary>
''' The spelling of each class name is taken literally. crptDespense and crptDespence_info look for
''' layouts whose names differ in that letter.
''' </summary>
Public Class crptDespense
    Inherits NamedReport
End Class

Public Class crptDespence_info
    Inherits NamedReport
End Class

Public Class crptdisp_balance
    Inherits NamedReport
End Class

Public Class CrptPurchase
    Inherits NamedReport
End Class

Public Class crptPurchase_info
    Inherits NamedReport
End Class

Public Class CrptPurchaseProduct
    Inherits NamedReport
End Class

Public Class CRT_Patient_Country_view
    Inherits NamedReport
End Class

Public Class CRT_PATIENTS_City_View
    Inherits NamedReport
End Class

Public Class CRT_PATIENTS_OwnerType_View
    Inherits NamedReport
End Class

Public Class CRT_PATIENTS_DOCTOR_View
    Inherits NamedReport
End Class

Public Class crptPetFile_Owner_View
    Inherits NamedReport
End Class

Public Class crptPetFile_Doctor_View
    Inherits NamedReport
End Class

Public Class crptPetFile_Insurance_View
    Inherits NamedReport
End Class

Public Class crptPetFile_Provider_View
    Inherits NamedReport
End Class

Public Class crptPetFile_Breed_View
    Inherits NamedReport
End Class

Public Class crptPetFile_PetType_View
    Inherits NamedReport
End Class

Public Class crptPetFile_Sex_View
    Inherits NamedReport
End Class

Public Class CrptProfit_Loss
    Inherits NamedReport
End Class

Public Class crptinvoice_doctor
    Inherits NamedReport
End Class

Public Class crptinvoice_dtreatment
    Inherits NamedReport
End Class

Public Class crptinvoice_insurance
    Inherits NamedReport
End Class

Public Class crptinvoice_provider
    Inherits NamedReport
End Class

Public Class Crptinvoices_pet
    Inherits NamedReport
End Class

Public Class CrptProdRetailPrice
    Inherits NamedReport
End Class

Public Class CrptProdsupp
    Inherits NamedReport
End Class

Public Class crptPres_logo
    Inherits NamedReport
End Class

Public Class DocPresDiffPatnt_logo
    Inherits NamedReport
End Class

Public Class crptPurchase_info_logo
    Inherits NamedReport
End Class

Public Class crptDespence_info_logo
    Inherits NamedReport
End Class

''' <summary>
''' Suffixes are part of the name, so this class resolves to "CRT_INVOICE_BRITISH_logo.rpt" and not
''' to the file of CRT_INVOICE_BRITISH.
''' </summary>
Public Class CRT_INVOICE_BRITISH_logo
    Inherits NamedReport
End Class

Public Class CRT_Qoutation_BRITISH_logo
    Inherits NamedReport
End Class

Public Class Crpt_Inv_spec_Graph
    Inherits NamedReport
End Class

Public Class Crpt_Inv_Prov_Graph
    Inherits NamedReport
End Class

Public Class Crpt_Inv_treat_Graph
    Inherits NamedReport
End Class

Public Class Crptinvoices_patient
    Inherits NamedReport
End Class

Public Class Crptinvoices_type
    Inherits NamedReport
End Class

Public Class Crptinvoices_pay
    Inherits NamedReport
End Class

Public Class Crptinvoices_status
    Inherits NamedReport
End Class

Public Class CrptPurchase_supplier
    Inherits NamedReport
End Class

Public Class CrptPurchase_doctor
    Inherits NamedReport
End Class

Public Class crptDespense_doctor
    Inherits NamedReport
End Class

Public Class crptDespense_patient
    Inherits NamedReport
End Class

Public Class crptDespense_pet
    Inherits NamedReport
End Class

Public Class crptDis_product
    Inherits NamedReport
End Class

Public Class CrptStock
    Inherits NamedReport
End Class

Public Class crpt_remind_follow
    Inherits NamedReport
End Class

Public Class crpt_remind_event
    Inherits NamedReport
End Class

Public Class crpt_remind_unpaidexpenses
    Inherits NamedReport
End Class

Public Class crpt_remind_advanexpenses
    Inherits NamedReport
End Class

Public Class crpt_remind_reorder
    Inherits NamedReport
End Class

Public Class Crpt_Vaccination
    Inherits NamedReport
End Class

Public Class Crpt_Vaccination_Pet
    Inherits NamedReport
End Class

Public Class Crpt_Vaccination_Owner
    Inherits NamedReport
End Class

Public Class Crpt_Vaccination_Doctor
    Inherits NamedReport
End Class

Public Class Crpt_Vaccination_Vaccination
    Inherits NamedReport
End Class

Public Class crptGRLabTest
    Inherits NamedReport
End Class

Public Class CRT_Qoutation_BRITISH
    Inherits NamedReport
End Class

Public Class crptPetInfo
    Inherits NamedReport
End Class

''' <summary>
''' Cache wrapper for DocPresDiffPatnt; PatientPrescription's designer creates one.
''' </summary>
Public Class CachedDocPresDiffPatnt
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    ''' <summary>
    ''' The getter ignores any stored state, so caching is reported as on whatever a caller assigns.
    ''' </summary>
    Public Overridable Property IsCacheable As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' The value is fixed here, and the empty setter discards assignments.
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' As with IsCacheable, setting this property has no effect on the value read back.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' The value is fixed at False regardless of assignment.
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' The timeout can only be changed by editing this getter, because the setter drops its value.
    ''' </summary>
    Public Overridable Property CacheTimeOut As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' The timeout comes from the library's own default constant rather than a value set on
            ' this object.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
        End Set
    End Property

    ''' <summary>
    ''' The caching framework calls this when it needs a report. Each call builds a new
    ''' DocPresDiffPatnt rather than returning a shared one.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' The new report is given this component's Site, so it sits in the same container as the
        ' wrapper. When the wrapper is not sited, Site is Nothing and the report is not sited
        ' either.
        Return New DocPresDiffPatnt With {.Site = Site}
    End Function

    ''' <summary>
    ''' The request argument is never read, so the result is the same for every request.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' Returning Nothing supplies no custom cache key for any request.
        Return Nothing
    End Function
End Class
