''' <summary>
''' Checks shared helpers directly, without opening the program's windows: file-number generation,
''' enabling of buttons by rights, the character filters on typed text, and the owner search. Tests
''' that read tables start with TestDb.Fresh and add rows through the shared cmd after State(); the
''' button test needs no database.
''' </summary>
Public Class MainModuleTests

    <Fact>
    Public Sub FileNumbersFollowTheirTypeAndTheLastNumber()
        TestDb.Fresh()
        Assert.Equal("", Gfn_GenerateFileNo("Pet_Details", "Pet_File", FileNoType.FileNoNone, "P"))
        Assert.Equal("", Gfn_GenerateFileNo("Pet_Details", "Pet_File", FileNoType.FileNoManual, "P"))
        Assert.Equal("P1", Gfn_GenerateFileNo("Pet_Details", "Pet_File", FileNoType.FileNoPrefix, "P"))
        State()
        cmd.CommandText = "insert into Pet_Details (Pet_File, Pet_Name, Pet_Owner_Id) values ('P9', 'Rex', 1)"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "insert into Pet_Details (Pet_File, Pet_Name, Pet_Owner_Id) values ('12', 'Tom', 1)"
        cmd.ExecuteNonQuery()
        ' With 'P9' and '12' stored, the prefix type gives P10 and the auto type gives 13, so each
        ' type continues from the numbers of its own form: 9 + 1 behind the prefix, 12 + 1 as a
        ' bare number.
        Assert.Equal("P10", Gfn_GenerateFileNo("Pet_Details", "Pet_File", FileNoType.FileNoPrefix, "P"))
        Assert.Equal("13", Gfn_GenerateFileNo("Pet_Details", "Pet_File", FileNoType.FileNoAuto, "P"))
    End Sub

    <Fact>
    Public Sub ButtonsFollowTheRights()
        Dim frm As New Form
        Dim pnl As New Panel
        Dim save As New Button With {.Name = "cmdSave"}, delete As New Button With {.Name = "cmdDelete"}
        ' The delete button sits inside a panel, so its False shows that FormValidate reaches
        ' controls below the form's top level.
        pnl.Controls.Add(delete)
        frm.Controls.AddRange({save, pnl})
        AR_Add = True : AR_Delete = False
        FormValidate(frm)
        Assert.True(save.Enabled)
        Assert.False(delete.Enabled)
    End Sub

    <Fact>
    Public Sub TextChecksRefuseWhatBreaksTheSql()
        TestDb.Fresh()
        ' Letters are dropped and only the first decimal point is kept: "1a2.5.x" becomes "12.5".
        Assert.Equal("12.5", checkDouble("1a2.5.x"))
        Dim txt As New TextBox With {.Text = "3x5"}
        IsNumber(txt)
        Assert.Equal("35", txt.Text)
        txt.Text = "O'Neil"
        checkChars(txt, 1, txt.Text.Length)
        Assert.Equal("ONeil", txt.Text)
        Dim frm As New Form
        frm.Controls.Add(New TextBox With {.Text = "it's"})
        Assert.False(TextValidation(frm))
        frm.Controls(0).Text = "fine"
        Assert.True(TextValidation(frm))
    End Sub

    <Fact>
    Public Sub PatientSearchFindsAnOwnerByNameAndByNumber()
        TestDb.Fresh()
        State()
        cmd.CommandText = "insert into PATIENT_DETAILS (patient_firstname, patient_lastname, patient_mobile, Pet_Owner_SP, patient_doctor) values ('JOHN', 'SMITH', '5551234', 0, 1)"
        cmd.ExecuteNonQuery()
        Assert.Equal("JOHN SMITH", PatientSearch(False, 0, 0, "jo").Rows(0)("Owner"))
        Assert.Equal(1, PatientSearch(False, 1, 1, "smi").Rows.Count)
        Assert.Equal(0, PatientSearch(False, 1, 0, "jo").Rows.Count)
        Assert.Equal("JOHN SMITH", PatientSearch(True, 0, 0, "555").Rows(0)("Owner"))
    End Sub
End Class
