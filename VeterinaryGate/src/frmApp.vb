' Holds the frmApp form's construction, disposal and form-level state: designer controls such as
' combo boxes, a patient panel and grid, plus colors, lists, counters and flags kept for the
' form's lifetime.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Math
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmApp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Construction only calls InitializeComponent, so no other setup runs when the form is
    ''' created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container is Nothing when the designer added no components, and
            ' disposing is False during finalization, so managed components are released only on
            ' an explicit Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this is in Finally, the base Form is disposed even if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents connects Handles clauses to whatever control is assigned to these fields.
    ''' </summary>
    Friend WithEvents cmbseowner As System.Windows.Forms.ComboBox
    Friend WithEvents lblpet As System.Windows.Forms.Label
    Friend WithEvents cmbsepet As System.Windows.Forms.ComboBox
    Friend WithEvents Txtpatient As System.Windows.Forms.TextBox
    Friend WithEvents PnlPatient As System.Windows.Forms.Panel
    Friend WithEvents grdpatient As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents cmbrec As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpn As System.Windows.Forms.ComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label

    ''' <summary>
    ''' These colors are fixed at creation; the integers start at zero and the Boolean flags start
    ''' False unless set here.
    ''' </summary>
    Dim BreakRow As New ArrayList
    Dim BreakColor As Color = Color.LightGray
    Dim DayOffColor As Color = Color.Pink
    Dim HolidayColor As Color = Color.DarkGreen
    Dim BooKedColor As Color = Color.LightGreen
    Dim WaitingColor As Color = Color.PaleTurquoise
    Dim CanceledColor As Color = Color.LightPink
    Dim CurrentDay As Color = Color.PeachPuff
    Dim GridColor As Color = Color.PaleGoldenrod
    Dim HasInvoice As Color = Color.Khaki
    Dim DocID As Integer = 0
    Dim Holidays As Integer
    Dim DayOff As Integer
    Dim Vacations As Integer
    Dim ARHolidays As New ArrayList
    Dim ARDayOff As New ArrayList
    Dim MoveCol As Integer
    Dim MoveRow As Integer
    Dim LoadingNow As Boolean = False
    ''' <summary>
    ''' Dates(6) has seven slots, indexes 0 through 6.
    ''' </summary>
    Dim Dates(6) As DateTime
    ''' <summary>
    ''' Apoint is declared without bounds and stays Nothing until an array is assigned.
    ''' </summary>
    Dim Apoint As Object(,)
    Dim ThisCol As Integer = 0
    Dim Notes As String = ""
    Dim CLN As Integer
    Dim StartDoc As Integer = 0
    Dim Ld_AppIds As Object
    Dim Lb_Loading As Boolean
    Dim Lb_AppLoaded As Boolean
    Dim Ld_Start As Double
End Class
