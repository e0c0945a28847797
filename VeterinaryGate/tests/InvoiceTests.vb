Public Class InvoiceTests

    ' One owner with one dog of the seeded doctor, taxes of 10 and 5 percent, and the invoice form
    ' opened from the main window's menu.
    Private Function Open(Optional ByVal insurer As Integer = 0) As frmInvoice
        TestDb.Fresh()
        Employee = "Admin Doctor"
        State()
        For Each q As String In {"insert into PATIENT_DETAILS (patient_firstname, patient_lastname, patient_mobile, Pet_Owner_SP, patient_doctor) values ('JOHN', 'SMITH', '5551234', 0, 1)",
                                 "insert into Pet_Details (Pet_Owner_Id, Pet_Name, Pet_Doctor, Pet_Ins_Co, Pet_Ins_Number, Pet_Provider) values (1, 'REX', 1, " & insurer & ", 'PI-7', 0)",
                                 "update Setup set Setup_Tax1 = 10, Setup_Tax2 = 5"}
            cmd.CommandText = q
            cmd.ExecuteNonQuery()
        Next
        ' What the last test's closed windows left in the queue would end the next message box.
        Application.DoEvents()
        Forms.Main.Show()
        Forms.Main.mnuInvoice.PerformClick()
        Return Forms.frmInvoice
    End Function

    ' The report windows and the main window close, and what they leave in the queue is handled.
    Private Sub Done()
        ReportState()
        CloseMain()
        Application.DoEvents()
    End Sub

    ' A click the way the control raises it, for labels and grids that have no PerformClick.
    Private Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        c.GetType.GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(c, {e})
    End Sub

    Private Sub ClickRow(ByVal grid As DataGridView, ByVal row As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
        Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(grid.CurrentCell.ColumnIndex, row))
    End Sub

    ' The owner is found by last name, as the form searches by default, and the dog is chosen.
    Private Sub ChooseRex(ByVal frm As frmInvoice)
        frm.Txtpatient.Text = "SMI"
        ClickRow(frm.grdpatient, 0)
        frm.cmbPatient.SelectedIndex = frm.cmbPatient.FindStringExact("REX")
    End Sub

    Private Sub AddLine(ByVal frm As frmInvoice, ByVal charge As String, ByVal qty As String)
        frm.CmbTreat.SelectedIndex = frm.CmbTreat.FindStringExact(charge)
        frm.TxtAmount.Text = qty
        Raise(frm.LBLAdd, "OnClick", EventArgs.Empty)
    End Sub

    ' Consultation 2 x 50 and a blood test 30, less 10 percent, plus 10 and 5 percent tax.
    Private Sub SaveTwoLines(ByVal frm As frmInvoice)
        ChooseRex(frm)
        AddLine(frm, "Consultation", "2")
        AddLine(frm, "Blood test", "1")
        frm.txtDiscount.Text = "10"
        frm.txtPaid.Text = "50"
        frm.cmbPayMode.SelectedIndex = 1
        frm.cmdSave.PerformClick()
    End Sub

    <Fact>
    Public Sub AnInvoiceOfTwoLinesTotalsWithDiscountAndTaxAndIsStored()
        Dim frm As frmInvoice = Open()
        ChooseRex(frm)
        Assert.Equal("JOHN SMITH", frm.Txtpatient.Text)
        Assert.False(frm.PnlPatient.Visible)
        Assert.Equal("Admin Doctor", frm.cmbDoctor.Text)
        AddLine(frm, "Consultation", "2")
        AddLine(frm, "Blood test", "1")
        Assert.Equal("130", frm.txtFees.Text)
        frm.txtDiscount.Text = "10"
        Assert.Equal("134.55", frm.txtNetFees.Text)
        frm.txtPaid.Text = "50"
        Assert.Equal("84.55", frm.txtBalance.Text)
        Assert.Equal("Partially Paid", frm.txtStatus.Text)
        frm.cmbPayMode.SelectedIndex = 1
        frm.cmdSave.PerformClick()
        Assert.Contains(msgSuccess, Messages)
        Assert.Equal(84.55, Scalar("select Inv_Balance from Invoices where inv_patientid = 1 and Inv_PetId = 1 and Inv_NetTotal = 134.55"))
        Assert.Equal(2L, Scalar("select count(*) from inv_treatments where inv_id = 1"))
        Assert.Equal(50.0, Scalar("select inv_pay_pat from inv_payments where inv_id = 1"))
        Done()
    End Sub

    <Fact>
    Public Sub RemovingPartOfALineLowersTheTotal()
        Dim frm As frmInvoice = Open()
        ChooseRex(frm)
        AddLine(frm, "Consultation", "2")
        AddLine(frm, "Blood test", "1")
        ClickRow(frm.GRDT, 0)
        frm.TxtAmount.Text = "1"
        Raise(frm.LBLRemove, "OnClick", EventArgs.Empty)
        Assert.Equal("80", frm.txtFees.Text)
        Assert.Equal(1, frm.GRDT.Rows(0).Cells(4).Value)
        ' A charge added again is priced anew over its whole quantity, cents kept: 3 x 12.5.
        frm.CmbTreat.SelectedIndex = frm.CmbTreat.FindStringExact("Blood test")
        frm.TxtPrice.Text = "12.5"
        frm.TxtAmount.Text = "2"
        Raise(frm.LBLAdd, "OnClick", EventArgs.Empty)
        Assert.Equal("87.5", frm.txtFees.Text)
        Done()
    End Sub

    <Fact>
    Public Sub AnInvoiceWithoutLinesIsRefused()
        Dim frm As frmInvoice = Open()
        ChooseRex(frm)
        frm.cmbPayMode.SelectedIndex = 1
        frm.cmdSave.PerformClick()
        Assert.Equal("Cannot leave this Field blank", frm.Err.GetError(frm.txtFees))
        Assert.Equal(0L, Scalar("select count(*) from Invoices"))
        Done()
    End Sub

    <Fact>
    Public Sub AnInvoiceFoundByItsOwnerPrintsAndPayingOffItsBalanceStoresItPaid()
        Dim frm As frmInvoice = Open()
        SaveTwoLines(frm)
        Assert.Equal(2L, Scalar("select inv_status from Invoices"))
        frm.TextBox2.Text = "SMI"
        ClickRow(frm.GrdSePatient, 0)
        frm.CmdSearch.PerformClick()
        ClickRow(frm.gridViewInv, 0)
        Assert.Equal("INV1", frm.txtinvoice.Text)
        Assert.Equal("REX", frm.cmbPatient.Text)
        frm.cmdPrintInvo.PerformClick()
        Assert.Contains("Parameter Pm-INVOICES.inv_id = 1", Forms.frmReport.rptViewer.ShownLines)
        ' A logo that is not there still prints the invoice on the invoice report.
        Scalar("update Setup set setup_logo = 'missing.jpg'")
        frm.cmdPrintInvo.PerformClick()
        Assert.Contains("Logo not found in the path!", Messages)
        Assert.Equal(RMadule.ReportsType.INVOICE_BRITISH_logo, Gd_Report)
        frm.cmbScrType.SelectedIndex = 3
        frm.TxtPpaid.Text = "84.55"
        Assert.Equal("0", frm.txtBalance.Text)
        frm.cmdEdit.PerformClick()
        Assert.Contains(msgEdited, Messages)
        Assert.Equal(0.0, Scalar("select Inv_Balance from Invoices"))
        Assert.Equal(1L, Scalar("select inv_status from Invoices"))
        Assert.Equal(134.55, Scalar("select sum(inv_pay_pat) from inv_payments"))
        ' A receipt made from the paid-off invoice is a new row, stored as paid too.
        frm.CmdSearch.PerformClick()
        ClickRow(frm.gridViewInv, 0)
        frm.cmbScrType.SelectedIndex = 2
        frm.cmdEdit.PerformClick()
        Assert.Equal(1L, Scalar("select inv_status from Invoices where Inv_Inv = 2"))
        ' A quotation has no payment row. Clicked after the paid invoice it shows nothing paid,
        ' and the paid invoice clicked after it offers no balance payment.
        frm.cmdClear.PerformClick()
        ChooseRex(frm)
        AddLine(frm, "Blood test", "1")
        frm.cmbScrType.SelectedIndex = 1
        frm.cmbPayMode.SelectedIndex = 1
        frm.cmdSave.PerformClick()
        frm.CmdSearch.PerformClick()
        ClickRow(frm.gridViewInv, 2)
        ClickRow(frm.gridViewInv, 0)
        Assert.Equal("0", frm.txtPaid.Text)
        Assert.Equal("Unpaid", frm.txtStatus.Text)
        ClickRow(frm.gridViewInv, 2)
        Assert.Equal(3, frm.cmbScrType.Items.Count)
        ' With a charge chosen the rows keep their columns, the animal among them.
        frm.cmbSearTreatment.SelectedIndex = frm.cmbSearTreatment.FindStringExact("Blood test")
        frm.CmdSearch.PerformClick()
        Assert.Equal("REX", frm.gridViewInv.Rows(0).Cells(3).Value)
        ClickRow(frm.gridViewInv, 0)
        Assert.Equal("Print Qoutation", frm.cmdPrintInvo.Text)
        Done()
    End Sub

    <Fact>
    Public Sub APetsInsurerChoosesTheChargesAndTheirPrices()
        Dim frm As frmInvoice = Open(1)
        State()
        cmd.CommandText = "insert into Treate_Insurance values (1, 1)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "update Treatments set Ins = 45 where treatId = 1"
        cmd.ExecuteNonQuery()
        ChooseRex(frm)
        Assert.Equal("Pet Insurance", frm.cmbInsurance.Text)
        Assert.Equal("PI-7", frm.txtInsurance.Text)
        Assert.Equal(2, frm.CmbTreat.Items.Count)
        AddLine(frm, "Consultation", "2")
        Assert.Equal("90", frm.txtFees.Text)
        Done()
    End Sub
End Class
