''' <summary>
''' Holds shared connection settings, the product code and version, and per-feature access flags.
''' Code elsewhere reads and changes them.
''' </summary>
Module MoSch
  ''' <summary>
  ''' These three fields have no As clause, so they are typed Object. UserPassword is a String.
  ''' </summary>
  Public ConnectionString = ""
  Public ServerName = ""
  Public UserName = ""
  Public UserPassword As String = ""
  Public ProductCode As String
  Public MyVersion As Version_Type
  Public ClickLink As Boolean = False

  Public EncodeNum As Short

  ''' <summary>
  ''' Every flag, ISTrial included, starts True, so each feature stays enabled until code sets its
  ''' flag to False.
  ''' </summary>
  Public Access_Insurance As Boolean = True, Access_ExpCat As Boolean = True, Access_Providers As Boolean = True, Access_XRay As Boolean = True, _
         Access_Follow As Boolean = True, Access_Events As Boolean = True, Access_Expenses As Boolean = True, Access_Purchases As Boolean = True, _
         Access_Dispense As Boolean = True, Access_Returnus As Boolean = True, Access_Profit As Boolean = True, Access_Suppliers As Boolean = True, _
         Access_Referrals As Boolean = True, Access_ProdCat As Boolean = True, Access_Products As Boolean = True, Access_PatMedical As Boolean = True, _
         Access_Pres As Boolean = True, Access_Invoices As Boolean = True, Access_Treatments As Boolean = True, ISTrial As Boolean = True, _
         Access_Vaccination As Boolean = True, Access_LabTest As Boolean = True, Access_Animal_Vaccination As Boolean = True, Access_Animal_LabTest As Boolean = True
#Region "Versions"
  ''' <summary>
  ''' The members are numbered 0 to 3 in order, so an unset MyVersion is Advanced (0).
  ''' </summary>
  Enum Version_Type
    Advanced
    Standard
    Basic
    Trial
  End Enum
#End Region


#Region "Enum"
  ''' <summary>
  ''' Sunday is 0 and Saturday is 6, which matches the numbering of System.DayOfWeek.
  ''' </summary>
  Enum DaysOfTheWeek
    Sunday
    Monday
    Tuesday
    Wednesday
    Thursday
    Friday
    Saturday
  End Enum
#End Region

End Module
