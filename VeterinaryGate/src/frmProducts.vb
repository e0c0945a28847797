''' <summary>
''' The products prescribed and sold. A product needs a form (tablet ...), since the prescription
''' lists join each product to its form. The stock quantity is kept by the invoices; a new product
''' starts at 0.
''' </summary>
Public Class frmProducts

    ' The product picked in the grid; 0 when none is.
    Private productId As Integer

    'an MDI child before it is first shown (under Mono, one made so in its Load hides Main on closing)
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        ' frmLoad runs before the base call, so it acts on the form before the form is first
        ' drawn; hiding skips it.
        If value Then frmLoad(Me)
        MyBase.SetVisibleCore(value)
    End Sub

    Private Sub frmProducts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Clinic & "- Products"
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdDelete.BackColor = colors.cmd_delete
        cmdClear.BackColor = colors.cmd_clear
        cmdClose.BackColor = colors.cmd_close
        ' Filled rejects index 0 and clearMe selects it, so a form must be chosen from a later
        ' entry.
        LoadCombo(cmbForm, "Form", "select Form_Id as code,Form_Name as name from Form order by Form_Name", "-Select-", 0)
        FormValidate(Me)
        ' clearMe also calls gridView, so loading ends with blank fields and the product list
        ' filled.
        clearMe()
    End Sub

    'the prescription gets its product list again
    Private Sub frmProducts_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If frmOpen Then
            If Frm_Enum = FormName.Prescription Then
                PatientPrescription.WindowState = FormWindowState.Normal
                PatientPrescription.gridViewDia()
            End If
            ' The flag is reset on every close that finds it set, so the prescription is refreshed
            ' only once per opening from it.
            frmOpen = False
        End If
    End Sub

    'columns 0 and 8 hold the ids
    Private Sub gridView()
        State()
        ' The command is shared, so parameters left from an earlier query are cleared; clearing
        ' the tables makes the fill replace the old rows instead of adding to them.
        cmd.Parameters.Clear()
        ds.Tables.Clear()
        ' The left join keeps products with no form, showing an empty Form cell. Form_Id comes
        ' last, at column 8, where gridProducts_CellClick reads it.
        cmd.CommandText = "select Products.Product_Id, Products.Item_Name as Product, Products.Generic, Form.Form_Name as Form, Products.Item_stregnth as Strength, Products.Item_size as [Size], Products.Item_Dosage as Dosage, Products.Quantity, Products.Form_Id from Products left join Form on Products.Form_Id = Form.Form_Id order by Products.Item_Name"
        ad.SelectCommand = cmd
        ad.Fill(ds, "Products")
        gridProducts.DataSource = ds.Tables("Products")
        gridProducts.Columns(0).Visible = False
        gridProducts.Columns(8).Visible = False
    End Sub

    Private Sub clearMe()
        ' With productId at 0, Edit and Delete do nothing until a grid row is clicked.
        productId = 0
        txtName.Text = ""
        txtGeneric.Text = ""
        cmbForm.SelectedIndex = 0
        txtStrength.Text = ""
        txtSize.Text = ""
        txtDosage.Text = ""
        gridView()
        txtName.Focus()
    End Sub

    Private Function Filled() As Boolean
        If Trim(txtName.Text) = "" Then
            MsgBox("Enter the product name", MsgBoxStyle.Exclamation, Clinic)
            txtName.Focus()
            Return False
        End If
        ' Both -1 (nothing selected) and 0 (the first entry) count as no form.
        If cmbForm.SelectedIndex <= 0 Then
            MsgBox("Select the form of the product", MsgBoxStyle.Exclamation, Clinic)
            Return False
        End If
        Return True
    End Function

    Private Sub gridProducts_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridProducts.CellClick
        ' A click on the header row gives RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        With gridProducts.Rows(e.RowIndex)
            productId = .Cells(0).Value
            ' Appending "" turns a null cell into empty text.
            txtName.Text = .Cells(1).Value & ""
            txtGeneric.Text = .Cells(2).Value & ""
            txtStrength.Text = .Cells(4).Value & ""
            txtSize.Text = .Cells(5).Value & ""
            txtDosage.Text = .Cells(6).Value & ""
            ' The combo is reset first, so a product with no form does not keep the form of the
            ' product shown before it.
            cmbForm.SelectedIndex = 0
            If Not IsDBNull(.Cells(8).Value) Then SelectCombo(cmbForm, .Cells(8).Value)
        End With
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not Filled() Then Exit Sub
        ' Values are given in the order of the "?" marks; the stock quantity is fixed at 0 in the
        ' SQL text.
        RunSql("insert into Products (Item_Name, Generic, Form_Id, Item_stregnth, Item_size, Item_Dosage, Quantity) values (?, ?, ?, ?, ?, ?, 0)", _
            Trim(txtName.Text), Trim(txtGeneric.Text), CInt(GetItemData(cmbForm)), Trim(txtStrength.Text), Trim(txtSize.Text), Trim(txtDosage.Text))
        MsgBox(msgSuccess, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' OrElse stops Filled from showing its messages when no product is picked.
        If productId = 0 OrElse Not Filled() Then Exit Sub
        ' productId is passed last because it fills the "?" in the where clause.
        RunSql("update Products set Item_Name = ?, Generic = ?, Form_Id = ?, Item_stregnth = ?, Item_size = ?, Item_Dosage = ? where Product_Id = ?", _
            Trim(txtName.Text), Trim(txtGeneric.Text), CInt(GetItemData(cmbForm)), Trim(txtStrength.Text), Trim(txtSize.Text), Trim(txtDosage.Text), productId)
        MsgBox(msgEdited, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If productId = 0 Then Exit Sub
        ' Any answer other than Yes leaves the product in place.
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, Clinic) <> MsgBoxResult.Yes Then Exit Sub
        RunSql("delete from Products where Product_Id = ?", productId)
        MsgBox(msgDeleted, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clearMe()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
