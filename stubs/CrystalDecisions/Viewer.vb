' Stand-in for the report viewer control (CrystalDecisions.Windows.Forms). It renders no layout; it
' lists in a read-only text box what the program handed it: the report's resource name, the
' selection formula, the parameter values and the rows of the data source tables, subreports too.
Imports System.Drawing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits Control

        Private ReadOnly box As New TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False,
            .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .BackColor = SystemColors.Window}
        Private source As Object
        Private formula As String = ""
        Private shown As String() = {}

        ''' <summary>
        ''' The view-time formula and the flags from here to ActiveViewIndex are only stored, and
        ''' nothing here reads them, whereas the real viewer uses them to filter records and to show
        ''' or hide its toolbar buttons and group tree.
        ''' </summary>
        Public Property ViewTimeSelectionFormula As String = ""
        Public Property ShowGotoPageButton As Boolean = True
        Public Property ShowGroupTreeButton As Boolean = True
        Public Property DisplayGroupTree As Boolean = True
        Public Property ActiveViewIndex As Integer = -1

        Public Sub New()
            Controls.Add(box)
        End Sub

        Public Property ReportSource As Object
            Get
                Return source
            End Get
            Set(ByVal value As Object)
                source = value
                ShowReport()
            End Set
        End Property

        Public Property SelectionFormula As String
            Get
                Return formula
            End Get
            Set(ByVal value As String)
                formula = If(value, "")
                ShowReport()
            End Set
        End Property

        Public Property BorderStyle As BorderStyle
            Get
                Return box.BorderStyle
            End Get
            Set(ByVal value As BorderStyle)
                box.BorderStyle = value
            End Set
        End Property

        ''' <summary>The lines the viewer shows now, one per line of its text box.</summary>
        Public ReadOnly Property ShownLines As String()
            Get
                Return CType(shown.Clone(), String())
            End Get
        End Property

        ''' <summary>Scales the text to the given percentage of the control's font.</summary>
        Public Sub Zoom(ByVal percent As Integer)
            ' Any value scales the font by that percentage here, unlike the real viewer, where 1
            ' and 2 mean page width and whole page.
            box.Font = New Font(Font.FontFamily, Font.Size * percent / 100)
        End Sub

        Private Sub ShowReport()
            Dim lines As New List(Of String)
            Dim rpt = TryCast(source, ReportDocument)
            If rpt IsNot Nothing Then
                lines.Add("Report: " & rpt.ResourceName)
                If formula <> "" Then lines.Add("Selection formula: " & formula)
                AddContents(lines, rpt, "")
            End If
            shown = lines.ToArray()
            box.Lines = shown
        End Sub

        Private Shared Sub AddContents(ByVal lines As List(Of String), ByVal rpt As ReportDocument, ByVal indent As String)
            For Each p In rpt.Parameters
                lines.Add(indent & "Parameter " & p.Key & " = " & Convert.ToString(p.Value))
            Next
            For Each t In rpt.Data
                lines.Add(indent & "Table " & t.TableName & ": " & String.Join(" | ", t.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                For Each r As DataRow In t.Rows
                    lines.Add(indent & "  " & String.Join(" | ", r.ItemArray.Select(AddressOf Cell)))
                Next
            Next
            For Each s In rpt.Subreports
                If s.Value.Parameters.Count + s.Value.Data.Count = 0 Then Continue For
                lines.Add(indent & "Subreport " & s.Key)
                AddContents(lines, s.Value, indent & "  ")
            Next
        End Sub

        Private Shared Function Cell(ByVal value As Object) As String
            If TypeOf value Is Byte() Then Return "(" & CType(value, Byte()).Length & " bytes)"
            Return Convert.ToString(value)
        End Function
    End Class
End Namespace
