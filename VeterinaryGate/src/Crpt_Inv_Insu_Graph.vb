''' <summary>
''' Binds the embedded Crpt_Inv_Insu_Graph.rpt layout to a typed report class and adds a cache-aware
''' component that builds it. Crpt_Inv_Insu_Graph names its layout through ResourceName and exposes
''' five sections: ReportHeaderSection1 at index 0 and Section2 to Section5 at indexes 1 to 4.
''' CachedCrpt_Inv_Insu_Graph gives fixed ICachedReport answers and constructs a new
''' Crpt_Inv_Insu_Graph in CreateReport. Setters discard what they are given.
''' </summary>
Public Class Crpt_Inv_Insu_Graph
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The layout resource name is a constant. Setting it has no effect, so renaming
    ''' Crpt_Inv_Insu_Graph.rpt requires editing this return value.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "Crpt_Inv_Insu_Graph.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Each accessor returns the section at one fixed index and is hidden from the property grid
    ''' and designer serialization. If sections are added or reordered in the .rpt, these indexes
    ''' silently point at different sections.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overloads ReadOnly Property ReportHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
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

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public Overloads ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overloads ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overloads ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
End Class

''' <summary>
''' ICachedReport implementation for this report, through which the engine can query caching
''' settings and obtain fresh report instances.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedCrpt_Inv_Insu_Graph
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport


    Public Sub New()


        MyBase.New()
    End Sub

    ''' <summary>
    ''' Caching settings are hard-wired: cacheable, no shared database logon information, and the
    ''' library's DEFAULT_TIMEOUT. Writes to any of the three are ignored.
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
        Dim rpt As Crpt_Inv_Insu_Graph = New Crpt_Inv_Insu_Graph()
        ' The report takes over this component's Site, so it sees the same container and services.
        rpt.Site = Me.Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The request is not consulted, so every request gets the same treatment here.
        Dim key As String = Nothing

        ' If you do not need to customize the cache key (and you would
        ' rather rely on the internal, built-in default), simply return
        ' null (Nothing in Visual Basic).
        Return key
    End Function
End Class
