' Partial Windows Forms class for a patient prescription screen, holding its control fields and
' private state, with the designer-generated attribute marking it as tool-maintained code. The
' constructor calls InitializeComponent, and Dispose releases the component container before the
' base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PatientPrescription
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The WithEvents control fields start as Nothing, so code that uses them belongs after the
    ''' InitializeComponent call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form's Dispose run even if disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose call with a container present;
            ' a finalizer call skips it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and reassigning a field moves
    ''' those handlers to the new control.
    ''' </summary>
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Txtpatient As System.Windows.Forms.TextBox
    Friend WithEvents PnlPatient As System.Windows.Forms.Panel
    Friend WithEvents grdpatient As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtSePatient As System.Windows.Forms.TextBox
    Friend WithEvents cmbrec As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpn As System.Windows.Forms.ComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents PnlSePatient As System.Windows.Forms.Panel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GrdSePatient As System.Windows.Forms.DataGridView
    Friend WithEvents PicSeClose As System.Windows.Forms.PictureBox

    Private rxId As Integer = 0
    Private icd9ID As Integer
    Private vis As Integer
    Private patientId As Integer
    Private Product_Id As Integer
    Private PatNameLa As String

    Private SelectQ As String
    Private Cond As String
    Private SelectQ1 As String

    Private SearchOpt As Boolean
    Private firstaLoadDoc As Boolean
    Private firstaLoadPat As Boolean
    Private SelectDoc As Boolean
    Private SelectPat As Boolean
    Private count As Integer
    Private wCond As String = ""
    Private photopath As String = ""
    Private SepatientId As Integer
End Class
