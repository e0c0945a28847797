' Maintains treatment charge records. On load it colours the buttons, fills the lookup lists and
' search combos from database tables, and reads the setup row to choose between a typed code and a
' generated one. It then shows the ten highest-numbered Treatments rows in a grid. subGridView
' turns the search combos into both a SQL WHERE clause and a report selection formula, the latter
' kept in the shared Gs_SelectionFormula. clearMe restores the new-entry state and refreshes the
' grid; Load and Clear both call it. The shared cmd, Dr, ad and ds objects are used only after
' State() has been called.
Imports System.Drawing.Point
Imports System.Drawing.Font
Imports System.Drawing.Color
Imports MySql.Data.MySqlClient
Partial Public Class frmTreatment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Becomes 0 through the Nothing assignment in clearMe.
    ''' </summary>
    Dim treatmentID As Integer
    ''' <summary>
    ''' Set to False by clearMe.
    ''' </summary>
    Dim iPut As Boolean
    ''' <summary>
    ''' Holds the selected index of cmbse after each grid refresh, or 0 when nothing past the first
    ''' item is chosen.
    ''' </summary>
    Dim grtype As Integer
    ''' <summary>
    ''' Set to False only as the last step of Load, after every list has been filled.
    ''' </summary>
    Dim OnLoadMe As Boolean

    ''' <summary>
    ''' Declared WithEvents so that event handlers can attach to these controls through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents cbGroups As System.Windows.Forms.CheckBox
    Friend WithEvents cmbGroups As System.Windows.Forms.ComboBox
    Friend WithEvents cbInsAll As System.Windows.Forms.CheckBox
    Friend WithEvents cmbIns As System.Windows.Forms.ComboBox
    Friend WithEvents cbGroupsAll As System.Windows.Forms.CheckBox

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs after any close, whether it comes from cmdClose or from the window's own close box.
    ''' </summary>
    Private Sub frmTreatment_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Normalizeall()
    End Sub
    Private Sub frmTreatment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Button colours come from the shared colors palette.
        cmdClear.BackColor = colors.cmd_clear
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdClose.BackColor = colors.cmd_close
        cmdDelete.BackColor = colors.cmd_delete
        cmdSearch.BackColor = colors.cmd_search
        cmdPrint.BackColor = colors.cmd_print
        Call State()
        ' The checked lists get an empty placeholder argument, and the search combos get
        ' "-Select-". For the search combos, index 0 therefore means no filter, which is why
        ' subGridView tests SelectedIndex > 0.
        LoadCombo(clbSpiciality, "DEPARTMENTS", "select deptId as code,dept_name as name from DEPARTMENTS order by dept_name", "", 0)
        ' Needs at least one DEPARTMENTS row, because setting index 0 on an empty list raises an
        ' exception.
        clbSpiciality.SelectedIndex = 0
        LoadCombo(ClbIns, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "", 0)
        LoadCombo(ClbCompany, "groubs", "select groub_id as code,groub_name as name from groubs order by groub_name", "", 0)

        LoadCombo(cmbSeIns, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "-Select-", 0)
        LoadCombo(cmbSeVaccination, "groubs", "select groub_id as code,groub_name as name from groubs order by groub_name", "Select-", 0)
        LoadCombo(cmbSeSpeciality, "DEPARTMENTS", "select deptId as code,dept_name as name from DEPARTMENTS order by dept_name", "-Select-", 0)
        LoadCombo(cmbLab, "LabTest", "select Id as code,LabTest as name from LabTest", "-Select-", 0)
        LoadCombo(cmbVaccination, "Vaccination", "select VaccinationId as code,Vaccination_name as name from Vaccination order by Vaccination_name", "-Select-", 0)
        LoadCombo(CmbProduct, "Products", "select Product_Id as code,Item_Name as name from Products order by Item_Name", "-Select-", 0)
        LoadCombo(cmbSeLab, "LabTest", "select Id as code,LabTest as name from LabTest", "-Select-", 0)
        LoadCombo(cmbSeVaccination, "Vaccination", "select VaccinationId as code,Vaccination_name as name from Vaccination ", "-Select-", 0)
        State()
        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader
        ' Left untyped, so it holds an Object that is compared with the FileNoType values.
        Dim lg_File_No_Type
        Dr.Read()
        ' With no setup row the form falls back to FileNoNone and an empty prefix.
        If Dr.HasRows Then
            lg_File_No_Type = Dr("setup_menu_file_no")
            Gs_Menu_File_Prefix = CStr(Dr("setup_menu_file_prefix"))
        Else
            lg_File_No_Type = FileNoType.FileNoNone
            Gs_Menu_File_Prefix = ""
        End If

        Txtcode.Enabled = lg_File_No_Type = FileNoType.FileNoManual
        ' The table name, the column, the numbering type and the prefix are all passed so the next
        ' code can be produced for Treatments.Code.
        Txtcode.Text = Gfn_GenerateFileNo("Treatments", "Code", lg_File_No_Type, Gs_Menu_File_Prefix)

        subGridView()
        Dim i
        ' Clears every speciality tick before clearMe runs.
        For i = 0 To clbSpiciality.Items.Count - 1
            clbSpiciality.SetItemChecked(i, False)
        Next
        ' clearMe reads the setup row and reloads the grid again, so the final code and grid come
        ' from this call.
        clearMe()
        cmbSeCharge.SelectedIndex = 0
        ' Label8 hidden and Label7 shown is the same label state that clearMe sets for a new
        ' entry.
        Label8.Visible = False
        Label7.Visible = True
        OnLoadMe = False
    End Sub
    ''' <summary>
    ''' The SQL clause and the selection formula are built side by side. The first active filter
    ''' opens with "where" (or with nothing, for the formula), and each later filter is joined with
    ''' "and".
    ''' </summary>
    Private Sub subGridView()

        Dim Ls_Sql As String = ""
        Gs_SelectionFormula = ""

        If cmbSeCharge.SelectedIndex > 0 Then
            If Ls_Sql = "" Then
                ' The charge combo's first item means all, so the index is shifted down by one.
                ' Index 1 filters Charge_Id 0 and index 3 filters Charge_Id 2.
                Ls_Sql = " where Treatments.Charge_Id=" & cmbSeCharge.SelectedIndex - 1
            Else
                Ls_Sql = Ls_Sql + " and Treatments.Charge_Id=" & cmbSeCharge.SelectedIndex - 1
            End If
            If Gs_SelectionFormula = "" Then
                ' The same condition in brace syntax, {Table.Field}, for the report selection
                ' formula.
                Gs_SelectionFormula = "{Treatments.Charge_Id}=" & cmbSeCharge.SelectedIndex - 1
            Else
                Gs_SelectionFormula = Gs_SelectionFormula + " and {Treatments.Charge_Id}=" & cmbSeCharge.SelectedIndex - 1
            End If
        End If
        If cmbSeLab.SelectedIndex > 0 Then
            If Ls_Sql = "" Then
                ' The lab filter value comes from GetItemData on the selected lab item.
                Ls_Sql = " where Treatments.Lab_Id=" & GetItemData(cmbSeLab, -1)
            Else
                Ls_Sql = Ls_Sql + " and Treatments.Lab_Id=" & GetItemData(cmbSeLab, -1)
            End If
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{Treatments.Lab_Id}=" & GetItemData(cmbSeLab, -1)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula + " and {Treatments.Lab_Id}=" & GetItemData(cmbSeLab, -1)
            End If
        End If

        If cmbSeVaccination.SelectedIndex > 0 Then
            If Ls_Sql = "" Then
                Ls_Sql = " where Treatments.Vaccination_Id=" & GetItemData(cmbSeVaccination, -1)
            Else
                Ls_Sql = Ls_Sql + " and Treatments.Vaccination_Id=" & GetItemData(cmbSeVaccination, -1)
            End If
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{Treatments.Vaccination_Id}=" & GetItemData(cmbSeVaccination, -1)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula + " and {Treatments.Vaccination_Id}=" & GetItemData(cmbSeVaccination, -1)
            End If
        End If
        If cmbse.SelectedIndex > 0 Then
            grtype = cmbse.SelectedIndex
        Else
            ' Nothing assigned to an Integer stores 0.
            grtype = Nothing
        End If

        State()
        ' Clearing first stops Fill from adding fresh rows to the table left over from the
        ' previous search.
        ds.Tables.Clear()
        If cmbSeSpeciality.SelectedIndex > 0 Then
            ' The nested IIf picks the display name by Charge_Id: 0 gives treat_name, 1 gives
            ' LabTest, 2 gives the vaccination name, and any other value gives the product name.
            ' The LEFT JOINs keep treatments that have no matching lab, vaccination or product
            ' row.
            cmd.CommandText = "SELECT Top 10 Treatments.treatId, Treatments.Code, IIf(Treatments.Charge_Id=0,Treatments.treat_name,IIf(Treatments.Charge_Id=1,LabTest.LabTest,IIf(Treatments.Charge_Id=2,Vaccination.Vaccination_name,Products.Item_name))) AS [Service Name], Treatments.treat_price, Treatments.treat_date_created, Treatments.treat_date_modified, Treatments.inscompany, Treatments.insPrice, Treatments.insPercent, Treatments.insAll, Treatments.gropCo AS Expr1, Treatments.gropPrice, Treatments.groupPercent, Treatments.groupAll, Treatments.T_S_Id, Treatments.Alias1 AS Expr2, Treatments.Alias2, Treatments.Ins AS Expr3, Treatments.Grp, Round(Treatments.treat_price,2) AS Service, Round(Treatments.Ins,2) AS InsP, Round(Treatments.Grp,2) AS GrpP, Treatments.T_D_Id, Treatments.Charge_Id, Treatments.Lab_Id, Treatments.Vaccination_Id, Vaccination.Vaccination_name AS Expr4, LabTest.LabTest, Treatments.Product_Id, Treatments.Insurances, Treatments.Companies FROM ((Treatments LEFT JOIN LabTest ON Treatments.Lab_Id = LabTest.Id) LEFT JOIN Vaccination ON Treatments.Vaccination_Id = Vaccination.VaccinationId) LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id " & Ls_Sql & " ORDER BY Treatments.treatId DESC"
        Else
            cmd.CommandText = "SELECT top 10 Treatments.treatId, Treatments.Code, IIf(Treatments.Charge_Id=0,Treatments.treat_name,IIf(Treatments.Charge_Id=1,LabTest.LabTest,IIf(Treatments.Charge_Id=2,Vaccination.Vaccination_name,Products.Item_name))) AS [Service Name], Treatments.treat_price, Treatments.treat_date_created, Treatments.treat_date_modified, Treatments.inscompany, Treatments.insPrice, Treatments.insPercent, Treatments.insAll, Treatments.gropCo AS Expr1, Treatments.gropPrice, Treatments.groupPercent, Treatments.groupAll, Treatments.T_S_Id, Treatments.Alias1 AS Expr2, Treatments.Alias2, Treatments.Ins AS Expr3, Treatments.Grp, Round(Treatments.treat_price,2) AS Service, Round(Treatments.Ins,2) AS InsP, Round(Treatments.Grp,2) AS GrpP, Treatments.T_D_Id, Treatments.Charge_Id, Treatments.Lab_Id, Treatments.Vaccination_Id, Vaccination.Vaccination_name AS Expr4, LabTest.LabTest, Treatments.Product_Id, Treatments.Insurances, Treatments.Companies FROM ((Treatments LEFT JOIN LabTest ON Treatments.Lab_Id = LabTest.Id) LEFT JOIN Vaccination ON Treatments.Vaccination_Id = Vaccination.VaccinationId) LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id " & Ls_Sql & " ORDER BY Treatments.treatId DESC"
        End If
        ad.SelectCommand = cmd
        ad.Fill(ds, "Treatments")
        ' Column positions follow the select list. Column 0 is treatId, 1 is Code, 2 is Service
        ' Name and 3 is treat_price.
        gridTreatment.DataSource = ds.Tables("Treatments")

        With gridTreatment
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Code #"
            .Columns(2).HeaderCell.Value = "Charge"
            .Columns(3).HeaderCell.Value = "Price"
            .Columns(4).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
            .Columns(8).Visible = False
            .Columns(9).Visible = False
            .Columns(10).Visible = False
            .Columns(11).Visible = False
            .Columns(12).Visible = False
            .Columns(13).Visible = False
            .Columns(14).Visible = False
            .Columns(15).Visible = False
            .Columns(16).Visible = False
            ' Column 17 is Treatments.Ins (aliased Expr3) and column 18 is Treatments.Grp, both
            ' unrounded.
            .Columns(17).HeaderCell.Value = "Insurance Price"
            .Columns(18).HeaderCell.Value = "Provider Price"
            .Columns(19).Visible = False
            .Columns(20).Visible = False
            .Columns(21).Visible = False
            .Columns(22).Visible = False
            .Columns(23).Visible = False
            .Columns(24).Visible = False
            .Columns(28).Visible = False
            .Columns(25).Visible = False
            .Columns(26).Visible = False
            .Columns(27).Visible = False
            .Columns(29).Visible = False
            .Columns(30).Visible = False
            ' The select list yields 31 columns, indexed 0 to 30. Index 31 is therefore out of
            ' range, and the Catch discards the exception.
            Try : .Columns(31).Visible = False
            Catch ex As Exception
            End Try
        End With
    End Sub
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ' Clear resets the form and then unticks the speciality list as a separate step.
        clearMe()
        Dim i
        For i = 0 To clbSpiciality.Items.Count - 1
            clbSpiciality.SetItemChecked(i, False)
        Next
    End Sub
    ''' <summary>
    ''' Resets the form for a new entry. ResetForm(Me) runs first, and the explicit resets after it set
    ''' the defaults that ResetForm does not set. The reset then regenerates the code, refreshes the
    ''' grid and leaves only Save enabled.
    ''' </summary>
    Private Sub clearMe()
        ResetForm(Me)
        txtPrice.Enabled = True
        cmbCharge.SelectedIndex = 0
        ' No record is selected once this is 0.
        treatmentID = Nothing
        clbSpiciality.SelectedIndex = 0
        Txtcode.Text = ""
        cbInsPrice.Checked = False
        cbGroups.Checked = False
        rbInsPrice.Checked = False
        rbInsPercent.Checked = False
        cmbSeCharge.SelectedIndex = 0
        cmbseTreatment.SelectedIndex = 0
        txtInsPrice.Text = ""
        txtInsPercent.Text = ""
        cbInsAll.Checked = False
        rbGroPrice.Checked = False
        rbGroPercent.Checked = False
        txtGroPrice.Text = ""
        txtGroPercent.Text = ""
        State()
        ' Repeats the setup read from Load so the code box state and the generated code are
        ' rebuilt on every reset.
        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader
        Dim lg_File_No_Type
        Dr.Read()
        If Dr.HasRows Then
            lg_File_No_Type = Dr("setup_menu_file_no")
            Gs_Menu_File_Prefix = CStr(Dr("setup_menu_file_prefix"))
        Else
            lg_File_No_Type = FileNoType.FileNoNone
            Gs_Menu_File_Prefix = ""
        End If
        ' The code box is editable only when the setup type equals FileNoManual.
        Txtcode.Enabled = lg_File_No_Type = FileNoType.FileNoManual
        Txtcode.Text = Gfn_GenerateFileNo("Treatments", "Code", lg_File_No_Type, Gs_Menu_File_Prefix)
        cbGroupsAll.Checked = False
        cbGroupsAll.Checked = False
        txtInsPrice.Text = ""
        subGridView()
        ' Resets the Visual Basic Err object, so no earlier error state remains after the reset.
        Err.Clear()
        iPut = False
        txtTreatment.ReadOnly = False
        clbSpiciality.Enabled = True
        Label8.Visible = False
        Label7.Visible = True
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        ' This method only ever disables these group boxes and never re-enables them.
        If Access_Insurance = False Then GroupBox3.Enabled = False
        If Access_Providers = False Then GroupBox4.Enabled = False
        Dim i
        ' Unticks every insurance entry and every company entry, so a new record starts with no
        ' links.
        For i = 0 To ClbIns.Items.Count - 1
            ClbIns.SetItemChecked(i, False)
        Next
        For i = 0 To ClbCompany.Items.Count - 1
            ClbCompany.SetItemChecked(i, False)
        Next
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closing the form raises FormClosed, which runs Normalizeall.
        Me.Close()
    End Sub
End Class
