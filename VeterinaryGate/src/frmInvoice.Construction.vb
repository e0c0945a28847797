' Declares the invoice form's instance state (untyped ArrayLists, Boolean and Byte flags, two
' autocomplete collections and a DataTable) along with its constructor and disposal. Field
' initializers run before the constructor body, so every field already holds its starting value
' when InitializeComponent executes.
Imports MySql.Data.MySqlClient
Imports MySql.Data.Common
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

#Region " My Variables "
    ''' <summary>
    ''' ArrayList stores items as Object, so values read back from these lists need converting to
    ''' their numeric type.
    ''' </summary>
    Private AInsPrice As New System.Collections.ArrayList
    Private AGrpPrice As New System.Collections.ArrayList
    Private AServicePrice As New System.Collections.ArrayList
    Private ATax1 As New System.Collections.ArrayList
    Private Atax2 As New System.Collections.ArrayList
    Private ABPrice As New System.Collections.ArrayList
    Private ATPrice As New System.Collections.ArrayList
    Private Tax1Txt As New System.Collections.ArrayList
    Private Tax2Txt As New System.Collections.ArrayList
    Private Checked As Boolean = False
    Private Out As Boolean = False
    Private Loads As Boolean = True
    Private Loading As Boolean = True
    Private OnLoadMe As Boolean = True
    Private OnLoading As Boolean = True
    Private Clear As Boolean = False
    Private APrice As New System.Collections.ArrayList
    Private ATreatId As New System.Collections.ArrayList
    Private AInvId As New System.Collections.ArrayList
    Private Click As Boolean = False
    Private fload As Integer = 0
    Private fload5 As Integer = 0
    Private ColMenuCat As New AutoCompleteStringCollection()
    Private ColMenuCatId As New AutoCompleteStringCollection()
    Private NowView As Boolean = False
    Private InvRefund As Byte = 0
    Private InvOut As Byte = 0
    Private MyTempDt As New DataTable
#End Region

    ''' <summary>
    ''' The constructor only builds the designer controls through InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form disposal still runs even if disposing the component
        ' container throws.
        Try
            ' The component container is disposed only on an explicit Dispose call, not during
            ' finalization, and only if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
