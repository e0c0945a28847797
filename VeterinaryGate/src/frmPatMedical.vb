' Holds the designer-side declarations of the patient medical form. The constructor runs
' InitializeComponent, and Dispose releases the designer's component container before handing off
' to the base form. The class declares the controls and the per-instance state that this class's
' event handlers work with. Controls are Friend WithEvents fields, so handlers can attach to them
' through Handles clauses. The private fields below them keep search, selection and identifier
' values across calls for the life of one form instance.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Management
Imports System.Data.SqlClient
Imports System.Drawing.Image

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPatMedical
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first so the control fields are assigned before any other code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose runs even if disposing the container throws,
        ' so the form's own resources are still released.
        Try
            ' disposing is False when the call comes from the finalizer, where other managed
            ' objects must not be touched. The Nothing check skips the container when no
            ' components were registered in it.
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
    ''' WithEvents lets methods bind to these controls' events with Handles clauses, so renaming or
    ''' removing one of these declarations breaks every handler that names it.
    ''' </summary>
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtsearchname As System.Windows.Forms.TextBox
    Friend WithEvents pansepat As System.Windows.Forms.Panel
    Friend WithEvents picExit As System.Windows.Forms.PictureBox
    Friend WithEvents Gridsepat As System.Windows.Forms.DataGridView
    Friend WithEvents PnlDiag As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtdisg As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtdcode As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PicSave As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txttreate As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtblood As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RDft As System.Windows.Forms.RadioButton
    Friend WithEvents RDcm As System.Windows.Forms.RadioButton
    Friend WithEvents Cmbvitals As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtsevalue As System.Windows.Forms.TextBox
    Friend WithEvents cmblogical As System.Windows.Forms.ComboBox
    Friend WithEvents cmbsesex As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbsetxtsearch As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents PicDelete As System.Windows.Forms.PictureBox
    Friend WithEvents PicAddNew As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents CmbOwner As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cmbseowner As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cmbsepet As System.Windows.Forms.ComboBox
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
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GrdSePatient As System.Windows.Forms.DataGridView
    Friend WithEvents PicSeClose As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' At class level, Dim means Private. rxId is set to 0 explicitly, while icd9ID and vis get the
    ''' same 0 from the Integer default.
    ''' </summary>
    Dim rxId As Integer = 0
    Dim icd9ID As Integer
    Dim vis As Integer
    Private patientId As Integer
    Private PatNameLa As String
    Private SelectQ As String
    Private SelectQ1 As String
    Private Cond As String
    Private SearchOpt As Boolean
    Private firstaLoadDoc As Boolean
    Private firstaLoadPat As Boolean
    Private SelectDoc As Boolean
    Private SelectPat As Boolean
    Private count As Integer
    ''' <summary>
    ''' Unlike SelectQ, SelectQ1 and Cond, which start as Nothing, these two begin as empty strings.
    ''' VB's = "" comparison treats Nothing and an empty string alike, but calling an instance
    ''' member such as Length on a string that is still Nothing would throw.
    ''' </summary>
    Private wCond As String = ""
    Private searchtxt As String = ""

    ''' <summary>
    ''' PetId is explicitly 0 and SepatientId defaults to 0, so both read as zero until they are
    ''' assigned.
    ''' </summary>
    Private PetId As Integer = 0
    Private SepatientId As Integer

End Class
