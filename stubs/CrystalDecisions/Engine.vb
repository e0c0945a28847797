' Stand-in for the report engine (CrystalDecisions.CrystalReports.Engine). It reads no .rpt layout:
' a report only keeps what the program hands it (parameter values, data source tables, subreports
' opened by name) so that the viewer can list them.
Imports System.ComponentModel

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        ''' <summary>The layout's resource name; the generated report classes override it.</summary>
        Public Overridable Property ResourceName As String = ""
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property Database As New Database

        Friend ReadOnly Parameters As New Dictionary(Of String, Object)
        Friend ReadOnly Data As New List(Of DataTable)
        Friend ReadOnly Subreports As New Dictionary(Of String, ReportDocument)(StringComparer.OrdinalIgnoreCase)

        Public Sub SetParameterValue(ByVal name As String, ByVal value As Object)
            Parameters(name) = value
        End Sub

        Public Sub SetDataSource(ByVal source As DataSet)
            Data.Clear()
            Data.AddRange(source.Tables.Cast(Of DataTable)())
        End Sub

        ''' <summary>The same subreport object comes back for the same name.</summary>
        Public Function OpenSubreport(ByVal name As String) As ReportDocument
            If Not Subreports.ContainsKey(name) Then Subreports(name) = New ReportDocument With {.ResourceName = name}
            Return Subreports(name)
        End Function
    End Class

    Public Class ReportClass
        Inherits ReportDocument
    End Class

    Public Class ReportDefinition
        ''' <summary>Empty: the bands would come from the layout, which is not read.</summary>
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class Section
    End Class

    Public Class Database
        ''' <summary>Empty: the tables would come from the layout, which is not read.</summary>
        Public ReadOnly Property Tables As New Tables
    End Class

    Public Class Tables
        Inherits List(Of Table)
    End Class

    Public Class Table
        Public Property Location As String
        Public ReadOnly Property LogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo

        Public Sub ApplyLogOnInfo(ByVal info As CrystalDecisions.Shared.TableLogOnInfo)
            LogOnInfo.ConnectionInfo = info.ConnectionInfo
        End Sub
    End Class
End Namespace
