' Declares the controls and form-level state of a Windows Forms window, with the designer
' attribute marking the class as designer-generated. Because the class is Partial, these fields
' merge with any other declaration of frmPatFile into one type, so code elsewhere in the class
' reads and writes the same fields. The constructor must run InitializeComponent before any
' control field is used, since until then each WithEvents field is Nothing. Dispose releases the
' designer's component container and then the base form.
Imports MySql.Data.MySqlClient
Imports PopupNotifier.PopupNotifier
Imports System.IO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so any handler with a Handles clause on it is attached
    ''' when the field is assigned and moved to the new object if the field is reassigned.
    ''' </summary>
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtInsurance As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbInsurance As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbReferral As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbGroupBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ofdPatientPhoto As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Inside this class the name Err resolves to this ErrorProvider rather than the Visual Basic
    ''' Err object, so Err.Number or Err.Description written here will not compile against it.
    ''' </summary>
    Friend WithEvents Err As System.Windows.Forms.ErrorProvider
    Friend WithEvents PatLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Cmbgraph As System.Windows.Forms.ComboBox
    Friend WithEvents cmdgr As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lb1 As System.Windows.Forms.Label
    Friend WithEvents cmbgrpat As System.Windows.Forms.ComboBox
    Friend WithEvents txtoccupation As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtemployeer As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents cmbmarital As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Dtto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Dtfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TXTPetName As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents TXTPetNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents GrbPerson As System.Windows.Forms.GroupBox
    Friend WithEvents RDCompany As System.Windows.Forms.RadioButton
    Friend WithEvents RDPerson As System.Windows.Forms.RadioButton
    Friend WithEvents GrbCompany As System.Windows.Forms.GroupBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtcontactmail As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents TxtContactMob As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents CmbCoCountry As System.Windows.Forms.ComboBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents PicDeleteDesease As System.Windows.Forms.PictureBox
    Friend WithEvents PicAddNewDisease As System.Windows.Forms.PictureBox
    Friend WithEvents pPoss As System.Windows.Forms.Panel
    Friend WithEvents gridResult As System.Windows.Forms.DataGridView
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cmbrec As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpn As System.Windows.Forms.ComboBox
    Friend WithEvents Label83 As System.Windows.Forms.Label

    ''' <summary>
    ''' In Visual Basic one As clause applies to every name in the list, so all eight are Public
    ''' Integer fields starting at zero.
    ''' </summary>
    Public patientId, firstLoad1, firstLoad2, firstLoad3, firstLoad4, firstLoad5, firstLoad6, firstLoad7 As Integer
    Dim ImagePath As String
    ''' <summary>
    ''' All three take the String type from the shared As clause and start as Nothing until
    ''' assigned.
    ''' </summary>
    Dim SelectQ, SCond, SelectQ1 As String
    ''' <summary>
    ''' FLoad starts True while clickS starts False, so code reading them before any assignment sees
    ''' those defaults.
    ''' </summary>
    Dim FLoad As Boolean = True
    Dim NameS As Integer
    Dim clickS As Boolean = False
    Dim imageCell As String = ""
    ''' <summary>
    ''' ClearI, NoName and OwnerType are Byte, so they hold 0 to 255; with default overflow
    ''' checking, raising one past 255 throws an OverflowException.
    ''' </summary>
    Dim ClearI As Byte = 0
    Dim groupType As Integer = 0
    Dim NoName As Byte = 0
    ''' <summary>
    ''' Evaluated once when the form is constructed; BaseDirectory is the folder the application was
    ''' loaded from, so paths built from it do not depend on the current working directory.
    ''' </summary>
    Dim patpath As String = System.AppDomain.CurrentDomain.BaseDirectory()
    Dim imgname As String = ""
    Dim Path As String = ""
    Dim OwnerName As String = ""
    Dim OwnerType As Byte = 0
    Dim PetId As Integer = 0
    Dim OwnerImage As String = ""
    Dim OwnerDoctor As Integer = 0
    ''' <summary>
    ''' Both names take the Integer type from the shared As clause and start at zero.
    ''' </summary>
    Dim SEPetId, SEOwnerId As Integer
    Dim wCond As String
    Dim I As Integer

    ''' <summary>
    ''' InitializeComponent creates and places the controls; any code added here belongs after it,
    ''' because the control fields are Nothing before that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the components throws.
        Try
            ' components is Nothing when the form holds no designer components, and disposing is
            ' False on the finalizer path, where managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
#Region "A"
#Region "add pateint Group"

#End Region
#End Region
End Class
