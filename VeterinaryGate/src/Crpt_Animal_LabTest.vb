''' <summary>
''' Binds the embedded Crpt_Animal_LabTest.rpt layout to a typed report class and pairs it with a
''' cache-aware component that builds it. Crpt_Animal_LabTest names its layout through ResourceName
''' and exposes the layout's seven sections by position. CachedCrpt_Animal_LabTest answers the
''' ICachedReport settings with fixed values and creates a fresh Crpt_Animal_LabTest in
''' CreateReport. Every setter in both classes discards the value it is given, so none of these
''' settings can be changed at run time.
''' </summary>
Public Class Crpt_Animal_LabTest
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Gives the name of the .rpt resource the engine loads the layout from. The setter ignores its
    ''' value, so this report always loads Crpt_Animal_LabTest.rpt, and renaming that file means
    ''' changing this string.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "Crpt_Animal_LabTest.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Each section property returns the section at a fixed position in the loaded layout and is
    ''' hidden from the property grid and from designer-generated code. The index, not the name,
    ''' decides which section comes back, so reordering sections in the .rpt shifts what every
    ''' property returns.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public Overloads ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overloads ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    ''' <summary>
    ''' GroupHeaderSection1 sits at index 2, between Section2 and Section3. From here on the digit
    ''' in a name no longer matches its index: Section3 is Sections(3) and Section5 is Sections(6).
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public Overloads ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overloads ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public Overloads ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public Overloads ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public Overloads ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property
End Class

''' <summary>
''' This is the component form of the report. It implements ICachedReport so the engine can ask
''' about caching and then get report instances on demand.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedCrpt_Animal_LabTest
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport


    Public Sub New()


        MyBase.New()
    End Sub

    ''' <summary>
    ''' IsCacheable, ShareDBLogonInfo and CacheTimeOut are fixed. The report is cacheable, does not
    ''' share database logon details, and uses the library's DEFAULT_TIMEOUT; each setter drops any
    ''' assigned value.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As System.TimeSpan)
            ' Do nothing
        End Set
    End Property

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As Crpt_Animal_LabTest = New Crpt_Animal_LabTest()
        ' Passing on this component's Site gives the new report the same container and services as
        ' the component that created it.
        rpt.Site = Me.Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' Returning Nothing leaves the cache key to the library's built-in default. The request
        ' argument is not read.
        Dim key As String = Nothing
        Return key
    End Function
End Class
