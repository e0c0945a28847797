Imports System.Reflection

Public Class AppointmentTests

    ' Two owners with one pet each, the week grid open for the seeded doctor (08:00 to 20:00 in
    ' 30-minute rows, a break at 13:00, the week starting on Monday); dayOff as emp_dayoff holds it.
    Private Function OpenGrid(Optional ByVal dayOff As String = "") As AxMSFlexGridLib.AxMSFlexGrid
        TestDb.Fresh()
        ' The update has no where clause, so every employee gets dayOff; the pet rows point at
        ' owners 1 and 2, the ids the two owners just inserted are expected to receive.
        For Each sql In {"update EMPLOYEES set emp_dayoff = '" & dayOff & "'",
                         "insert into PATIENT_DETAILS (patient_title, patient_firstname, patient_mi, patient_lastname, patient_mobile, Pet_Owner_SP, patient_doctor) values (1, 'JOHN', '', 'SMITH', '5551234', 0, 1), (1, 'MARY', '', 'JONES', '5559876', 0, 1)",
                         "insert into Pet_Details (Pet_Owner_Id, Pet_Name, Pet_Doctor) values (1, 'Rex', 1), (2, 'Tom', 1)"}
            Scalar(sql)
        Next
        ' Takes the quit message that closing Main in an earlier test left, or it ends the next message box.
        Application.DoEvents()
        Forms.Main.Show()
        Forms.frmApp.MdiParent = Forms.Main
        Forms.frmApp.Show()
        Return Forms.frmApp.grd_Apps
    End Function

    ' A left click on a cell of the grid, as the mouse gives it.
    Private Sub Click(ByVal g As AxMSFlexGridLib.AxMSFlexGrid, ByVal row As Integer, ByVal col As Integer)
        ' ColWidth and RowHeight are in twips, 15 to a pixel, and every data column and row is
        ' taken to be as wide or high as column 1 and row 1; with ColWidth(0)=1500 and
        ' ColWidth(1)=1200, col 2 gives x = 2700 \ 15 + 5 = 185, just inside the cell.
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, (g.ColWidth(0) + (col - 1) * g.ColWidth(1)) \ 15 + 5, (g.RowHeight(0) + (row - 1) * g.RowHeight(1)) \ 15 + 3, 0)
        For Each name In {"OnMouseMove", "OnMouseDown", "OnMouseUp"}
            ' The handlers are protected, so reflection calls them in the order a real click
            ' raises them.
            GetType(AxMSFlexGridLib.AxMSFlexGrid).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {e})
        Next
    End Sub

    ' The owner found by the form's search, and the pet chosen from the owner's pets.
    Private Sub ChoosePet(ByVal f As FrmAPP_Info, ByVal owner As String, ByVal pet As String)
        f.Txtpatient.Text = owner
        f.grdpatient.CurrentCell = f.grdpatient.Rows(0).Cells(1)
        ' Setting CurrentCell raises no CellClick, so the private handler is invoked for the same
        ' column 1 and row 0.
        GetType(FrmAPP_Info).GetMethod("grdpatient_CellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.grdpatient, New DataGridViewCellEventArgs(1, 0)})
        f.cmbPatient.Text = pet
    End Sub

    <Fact>
    Public Sub AnAppointmentBookedInAFreeCellIsStoredShownAndEdited()
        Dim g = OpenGrid()
        ' (DayOfWeek + 6) Mod 7 counts days since Monday: on a Thursday (4) it gives 3, and today
        ' - 3 + 1 is Tuesday, the date of grid column 2.
        Dim tuesday As Date = Date.Today.AddDays(-((Date.Today.DayOfWeek + 6) Mod 7) + 1)
        Click(g, 3, 2)
        Dim f = Forms.FrmAPP_Info
        Assert.Equal(tuesday, f.DtPicker.Value.Date)
        ' Row 3 is 09:00, rows being 30 minutes from 08:00 in row 1, and the form proposes one
        ' row, to 09:30.
        Assert.Equal({"Admin Doctor", "09:00", "09:30"}, {f.cmbDoctor.Text, f.CmbFrom.Text, f.CmbTo.Text})
        ChoosePet(f, "SMITH", "Rex")
        f.CmbStatus.Text = "Booked"
        ' Ending at 10:00 covers rows 3 and 4, as the checks below expect, leaving rows 2 and 5
        ' and Monday's cell empty.
        f.CmbTo.Text = "10:00"
        f.cmdSave.PerformClick()
        Assert.Contains("Data Saved Successfully!!!", Messages)
        Assert.Equal(tuesday, CDate(Scalar("select app_date_modified from appointments where app_pet_Id = 1 and app_patientId = 1")))
        Assert.Equal("09:00 10:00 1", Scalar("select app_time_from || ' ' || app_time_to || ' ' || app_status from appointments"))
        Assert.StartsWith("Rex" & vbCr & "Owner:JOHN SMITH", g.TextMatrix(3, 2))
        Assert.StartsWith("Rex", g.TextMatrix(4, 2))
        Assert.Equal({"", "", ""}, {g.TextMatrix(2, 2), g.TextMatrix(5, 2), g.TextMatrix(3, 1)})

        ' Row 4, the visit's second half, opens the same stored appointment.
        Click(g, 4, 2)
        f = Forms.FrmAPP_Info
        Assert.Equal({"Rex", "09:00", "10:00"}, {f.cmbPatient.Text, f.CmbFrom.Text, f.CmbTo.Text})
        f.CmbFrom.Text = "11:00"
        f.CmbTo.Text = "11:30"
        f.cmdEdit.PerformClick()
        Assert.Contains("Data Edited Successfully!!!", Messages)
        Assert.Equal("11:00 11:30", Scalar("select app_time_from || ' ' || app_time_to from appointments"))
        ' Row 7 is 11:00, six rows after 08:00.
        Assert.Equal({"", "Rex"}, {g.TextMatrix(3, 2), g.TextMatrix(7, 2).Split(vbCr)(0)})
        Forms.frmApp.Close()
    End Sub

    <Fact>
    Public Sub SaveRefusesNoPetAndATimeTheDoctorHasBooked()
        Dim g = OpenGrid()
        ' The first save, with no pet, is refused; the second books Rex on Monday at 09:00.
        Click(g, 3, 1)
        Dim f = Forms.FrmAPP_Info
        f.cmdSave.PerformClick()
        Assert.Equal("Please Select Animal", f.ErrProvider.GetError(f.cmbPatient))
        ChoosePet(f, "SMITH", "Rex")
        f.CmbStatus.Text = "Booked"
        f.cmdSave.PerformClick()

        ' Row 5 opens 10:00 to 10:30, so a 09:00 start covers Rex's whole visit.
        Click(g, 5, 1)
        f = Forms.FrmAPP_Info
        ChoosePet(f, "JONES", "Tom")
        f.CmbStatus.Text = "Booked"
        f.CmbFrom.Text = "09:00"
        f.cmdSave.PerformClick()
        Assert.Contains("This Doctor Has An Appointment with Animal,please select another time", Messages)
        Assert.Equal(1L, Scalar("select count(*) from appointments"))
        ' A time that starts inside the booked one and ends after it is refused as well.
        f.CmbFrom.Text = "09:15"
        f.CmbTo.Text = "10:00"
        f.cmdSave.PerformClick()
        Assert.Contains("This Doctor Has An Appointment with Another Animal,please select another time", Messages)
        Assert.Equal(1L, Scalar("select count(*) from appointments"))

        ' Tom at 10:00; a follow-up of Rex's visit at that time is refused for the doctor.
        f.CmbFrom.Text = "10:00"
        f.CmbTo.Text = "10:30"
        f.cmdSave.PerformClick()
        ' The Tom save succeeds, hence a count of 2; row 3 then reopens Rex's visit for the
        ' follow-up.
        Click(g, 3, 1)
        f = Forms.FrmAPP_Info
        f.CmbFrom.Text = "10:00"
        f.CmbTo.Text = "10:30"
        f.CmdFollow.PerformClick()
        Assert.Contains("This Doctor Has An Appointment with Animal ,please select another time", Messages)
        Assert.Equal(2L, Scalar("select count(*) from appointments"))
        Forms.frmApp.Close()
    End Sub

    <Fact>
    Public Sub ADoctorsDayOffClosesItsColumn()
        ' In the program's numbering, Saturday 0 to Friday 6, day off 3 is Tuesday, grid column 2.
        Dim g = OpenGrid("3")
        Assert.StartsWith("Tuesday", g.TextMatrix(0, 2))
        Assert.Equal("Weekend", g.TextMatrix(1, 2))
        Assert.Equal("Weekend", g.TextMatrix(g.Rows - 1, 2))
        Assert.Equal("", g.TextMatrix(1, 3))
        ' The closed Tuesday cell opens no appointment form.
        Click(g, 3, 2)
        Assert.Empty(Forms.Main.MdiChildren.OfType(Of FrmAPP_Info))
        Click(g, 3, 1)
        ' Moving the Monday form to Tuesday is refused and resets the doctor to index 0.
        Forms.FrmAPP_Info.DtPicker.Value = Forms.FrmAPP_Info.DtPicker.Value.AddDays(1)
        Assert.Contains("That Day Is Day Off For That Doctor", Messages)
        Assert.Equal(0, Forms.FrmAPP_Info.cmbDoctor.SelectedIndex)
        Forms.frmApp.Close()
    End Sub
End Class
