''' <summary>
''' Binds the embedded Crpt_Inv_Group_Graph.rpt layout to a typed report class and adds a
''' cache-aware component that builds it. Crpt_Inv_Group_Graph names its layout through ResourceName
''' and exposes five sections: ReportHeaderSection1 at index 0, then Section2 to Section5 at indexes
''' 1 to 4. CachedCrpt_Inv_Group_Graph reports fixed ICachedReport settings and returns a new
''' Crpt_Inv_Group_Graph from CreateReport. Setters throughout discard their values.
''' </summary>
Public Class Crpt_Inv_Group_Graph
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Names the resource the layout is loaded from. The setter is a no-op, so the report is tied
    ''' to Crpt_Inv_Group_Graph.rpt unless this string changes.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "Crpt_Inv_Group_Graph.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Section accessors index the layout's section collection by fixed position and are hidden
    ''' from the property grid and generated designer code. Their meaning depends entirely on the
    ''' section order inside the .rpt file.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public Overloads ReadOnly Property ReportHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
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

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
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
''' Implements ICachedReport around this report, letting the engine decide on caching and create
''' instances on demand.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedCrpt_Inv_Group_Graph
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport


    Public Sub New()


        MyBase.New()
    End Sub

    ''' <summary>
    ''' IsCacheable, ShareDBLogonInfo and CacheTimeOut return constants (true, false and
    ''' DEFAULT_TIMEOUT), and their setters ignore any new value.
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
        Dim rpt As Crpt_Inv_Group_Graph = New Crpt_Inv_Group_Graph()
        ' Copying the Site hands the new report this component's container and services.
        rpt.Site = Me.Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The request parameter is unused, so the key cannot vary with the request.
        Dim key As String = Nothing

        ' If you do not need to customize the cache key (and you would
        ' rather rely on the internal, built-in default), simply return
        ' null (Nothing in Visual Basic).
        Return key
    End Function
End Class
