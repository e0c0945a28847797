' Declares the form's controls as WithEvents fields, plus form-level ids, prices, rates, amounts
' and flags that any method of the class can share between calls. Option Strict On forbids
' implicit narrowing conversions and late binding. Text read from these text boxes therefore needs
' an explicit parse or conversion before it can go into the Double or Integer fields.
Option Strict On

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents, so any method whose Handles clause names it is
    ''' wired up automatically. Assigning a different control to the field detaches those handlers
    ''' from the old instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents LBLRemove As System.Windows.Forms.Label
    Friend WithEvents TxtSpeciality As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents GRDT As System.Windows.Forms.DataGridView
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtPrice As System.Windows.Forms.TextBox
    Friend WithEvents TxtTotal As System.Windows.Forms.TextBox
    Friend WithEvents LBLAdd As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TxtAmount As System.Windows.Forms.TextBox
    Friend WithEvents CmbTreat As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPriBala As System.Windows.Forms.Button
    Friend WithEvents cmdPrintInvo As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtNetFees As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDiscount As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtFees As System.Windows.Forms.TextBox
    Friend WithEvents cmbScrType As System.Windows.Forms.ComboBox
    Friend WithEvents lAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents pAdd As System.Windows.Forms.Panel
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents nCurr As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdprintgraph As System.Windows.Forms.Button
    Friend WithEvents dtt As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtf As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbgraph As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents cmbgraphtreat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbgraphspec As System.Windows.Forms.ComboBox
    Friend WithEvents txtchgprice As System.Windows.Forms.TextBox
    Friend WithEvents cmbsegroupby As System.Windows.Forms.ComboBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents PicDelete As System.Windows.Forms.PictureBox
    Friend WithEvents Label78 As Label
    Friend WithEvents PnlSePatient As Panel
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label69 As Label
    Friend WithEvents GrdSePatient As DataGridView
    Friend WithEvents PicSeClose As PictureBox
    Friend WithEvents ChkPatient As CheckBox
    Friend WithEvents CmbPatientType As ComboBox
    Friend WithEvents Label71 As Label
    Friend WithEvents Labl_onHandTxt As Label
    Friend WithEvents Lbl_onHand As Label

    ''' <summary>
    ''' Dim at class level declares Private fields. Until assigned, the String fields hold Nothing
    ''' and the numeric fields hold 0, so reading them early yields those defaults rather than an
    ''' error.
    ''' </summary>
    Dim chkTretment As String
    Dim InsNum As String
    Dim inv_ID As Integer
    Dim PatId As Integer
    Dim DocId As Integer
    Dim InsId As Integer
    Dim LoadOthers As Integer
    Dim RowID As Integer
    Dim Temp_ID As Integer
    Dim GroupId As Integer
    ''' <summary>
    ''' These Double fields use binary floating point, so a sum such as 0.1 + 0.2 gives
    ''' 0.30000000000000004. Shown totals need rounding or formatting to look like currency.
    ''' </summary>
    Dim InsPrice As Double
    Dim InsPercent As Double
    Dim GroupPrice As Double
    Dim groupPercent As Double
    Dim Tax1 As Double
    Dim tax2 As Double
    Dim Ins As Double
    Dim GRP As Double
    Dim ServicePrice As Double 'for multiline
    Dim Price As Double 'for one line
    Dim PayEdit As Double

    ''' <summary>
    ''' Amount, TotalAmount, Discount and Balance are instance fields, so values left by one
    ''' calculation stay in place until something overwrites them.
    ''' </summary>
    Dim Amount As Double
    Dim TotalAmount As Double
    Dim Discount As Double
    Dim Balance As Double

    ''' <summary>
    ''' Byte fields hold only 0 to 255. Under Option Strict an Integer must be converted explicitly,
    ''' for example with CByte, before it is stored, and CByte(256) raises an OverflowException.
    ''' </summary>
    Private Inv As Byte
    ''' <summary>
    ''' The brackets escape the reserved word Type so it can serve as a field name. Other references
    ''' to it may need the brackets as well.
    ''' </summary>
    Private [Type] As Byte
    Private Type2 As Byte
    ''' <summary>
    ''' Kept apart from the Dim field Discount above. Both start at 0 and are separate storage, so
    ''' changing one leaves the other as it was.
    ''' </summary>
    Private MyDiscount As Double
    ''' <summary>
    ''' Public, so code outside the form can read or set it while the form instance exists. It
    ''' starts at 0.
    ''' </summary>
    Public PaidApp As Integer

    ''' <summary>
    ''' Private here has the same effect as Dim on the fields above: both are reachable only inside
    ''' frmInvoice.
    ''' </summary>
    Private Tax1Val As Double
    Private Tax2Val As Double

    '***** variable for Auto Complete for menu *******'

    '**** to help make menu as a selct ********
    ''' <summary>
    ''' Public like PaidApp, so outside code can set it. The Private SepatientId below is a
    ''' separate field that only this class can reach.
    ''' </summary>
    Public patientId As Integer

    ''' <summary>
    ''' Starts at 0 like every Integer field here, so 0 is what code sees until a value is stored.
    ''' </summary>
    Private SepatientId As Integer

End Class
