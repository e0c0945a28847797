''' <summary>
''' The charges form (frmTreatment), opened from the main window's Clinic > Charges entry.
''' </summary>
Public Class TreatmentTests

    ''' <summary>
    ''' Each test starts from a fresh database and opens the form through the main menu, returning
    ''' the default instance that the menu showed.
    ''' </summary>
    Private Function Open() As frmTreatment
        TestDb.Fresh()
        Forms.Main.Show()
        Forms.Main.mnuTreatment.PerformClick()
        Return Forms.frmTreatment
    End Function

    ' The grid's click on a row, as the mouse raises it.
    Private Sub ClickRow(ByVal f As frmTreatment, ByVal row As Integer)
        ' CurrentCell is set first so the form's handler sees the clicked row as current;
        ' OnCellClick is protected, so reflection raises it.
        f.gridTreatment.CurrentCell = f.gridTreatment.Rows(row).Cells(1)
        f.gridTreatment.GetType.GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.gridTreatment, {New DataGridViewCellEventArgs(1, row)})
    End Sub

    <Fact>
    Public Sub ASavedChargeComesBackAsEnteredAndIsEditedInPlace()
        Dim f As frmTreatment = Open()
        f.cmbCharge.SelectedIndex = 2
        f.cmbVaccination.SelectedIndex = 1
        f.txtPrice.Text = "40"
        f.clbSpiciality.SetItemChecked(0, True)
        f.cbGroups.Checked = True
        f.ClbCompany.SetItemChecked(0, True)
        f.rbGroPrice.Checked = True
        f.txtGroPrice.Text = "30"
        f.cmdSave.PerformClick()
        ' Answer is None, so the question box is noted and closed as if by its close box.
        Assert.Contains(msgSuccess & "Do you want to add more service to the same department?!", Messages)

        f.cmdClear.PerformClick()
        ClickRow(f, 0)
        ' The fresh database holds four charges, the count checked in the next test, so the saved
        ' one is the fifth and gets code T5; row 0 is where it is expected to show.
        Assert.Equal("T5", f.Txtcode.Text)
        Assert.Equal("Rabies", f.cmbVaccination.Text)
        Assert.Equal("40", f.txtPrice.Text)
        Assert.Equal("30", f.txtGroPrice.Text)
        Assert.True(f.cbGroups.Checked And f.rbGroPrice.Checked And f.ClbCompany.GetItemChecked(0) And f.clbSpiciality.GetItemChecked(0))
        Assert.False(f.cbInsPrice.Checked Or f.ClbIns.GetItemChecked(0))

        f.txtPrice.Text = "45"
        f.cmdEdit.PerformClick()
        Assert.Contains(msgEdited, Messages)
        ' The stored row after the edit: the price is 45, the group price 30 sits in both
        ' gropPrice and Grp, and Companies holds 1.
        Assert.Equal("T5|45.0|30.0|30.0|1", TestDb.Scalar("select Code||'|'||treat_price||'|'||gropPrice||'|'||Grp||'|'||Companies from Treatments where treatId=5"))
        CloseMain()
    End Sub

    <Fact>
    Public Sub PriceFieldsAndSaveRefuseWhatTheirChecksRefuse()
        Dim f As frmTreatment = Open()
        For Each box As TextBox In {f.txtPrice, f.txtInsPrice, f.txtInsPercent, f.txtGroPrice, f.txtGroPercent}
            ' "1a2.5.0'" comes out as "12.50": the letter, the second decimal point and the quote
            ' are dropped from each price box.
            box.Text = "1a2.5.0'"
            Assert.Equal("12.50", box.Text)
        Next

        f.cmdClear.PerformClick()
        f.cmdSave.PerformClick()
        ' On an emptied form, Save marks the speciality list as missing a choice.
        Assert.Equal("Select an Item", f.Err.GetError(f.clbSpiciality))

        f.txtTreatment.Text = "CHECKUP"
        f.txtPrice.Text = "200"
        f.clbSpiciality.SetItemChecked(0, True)
        f.cbInsPrice.Checked = True
        f.ClbIns.SetItemChecked(0, True)
        f.rbInsPercent.Checked = True
        f.txtInsPercent.Text = "60"
        f.cmdSave.PerformClick()
        ' A 60 percent insurance share is over the 50 percent limit, so the box is flagged and
        ' emptied and the count of four shows nothing was saved.
        Assert.Equal("Must Be <= 50% ", f.Err.GetError(f.txtInsPercent))
        Assert.Equal("", f.txtInsPercent.Text)
        Assert.Equal(4L, TestDb.Scalar("select count(*) from Treatments"))
        CloseMain()
    End Sub

    <Fact>
    Public Sub APercentGivesThePriceLessThatShare()
        Dim f As frmTreatment = Open()
        f.txtTreatment.Text = "CHECKUP"
        f.txtPrice.Text = "200"
        f.clbSpiciality.SetItemChecked(0, True)
        f.cbInsPrice.Checked = True
        f.ClbIns.SetItemChecked(0, True)
        f.rbInsPercent.Checked = True
        f.txtInsPercent.Text = "10"
        f.cbGroups.Checked = True
        f.ClbCompany.SetItemChecked(0, True)
        f.rbGroPercent.Checked = True
        f.txtGroPercent.Text = "25"
        f.cmdSave.PerformClick()
        ' A 200 price less 10 percent gives 180 for Ins, and less 25 percent gives 150 for Grp.
        Assert.Equal("180.0|150.0", TestDb.Scalar("select Ins||'|'||Grp from Treatments where Code='T5'"))
        CloseMain()
    End Sub
End Class
