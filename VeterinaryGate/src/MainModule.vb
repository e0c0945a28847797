Module MainModule

    ''''''''''''''''''''''''''''''''''''''' Database
    ' One connection, command, adapter and reader are shared by every form.
    Public cn As New JetOleDb.OleDbConnection
    Public cmd As New JetOleDb.OleDbCommand
    Public ad As New JetOleDb.OleDbDataAdapter
    Public Dr As New JetOleDb.OleDbDataReader
    Public ds As New DataSet
    Public dbs As New DataSet

    ''''''''''''''''''''''''''''''''''''''' Clinic setup
    Public Clinic As String = msgTitle
    Public Gs_Menu_File_Prefix, Gs_Invoice_File_Prefix, Gs_Patient_File_Prefix As String
    Public Gd_Invoice_File_No, Gd_Patient_File_No As Integer

    ''''''''''''''''''''''''''''''''''''''' Values handed between forms
    Public x_datefrom, x_dateto As String
    Public r, rec, frec As Object
    Public CrptDateFrom, CrptDateTo As Date
    Public CrptDoctor As String
    Public globalfinal As String = ""

    ''''''''''''''''''''''''''''''''''''''' Updates
    Public same_Version As Boolean = False
    ' The update subscription is not paid.
    Public IsUpdateP As Boolean = False
    Public UpdateFilePath As String = ""

    ' How the file numbers of owners, invoices and charges are made (setup_..._file_no).
    Enum FileNoType
        FileNoNone
        FileNoManual
        FileNoAuto
        FileNoPrefix
    End Enum

    ' Characters that would break the SQL text the forms build.
    Private Const BadChars As String = "'"""

    'open the clinic database at appPath
    Public Sub Connect(Optional ByVal cmdX As JetOleDb.OleDbCommand = Nothing, Optional ByVal adX As JetOleDb.OleDbDataAdapter = Nothing, _
                       Optional ByVal dt As DataTable = Nothing, Optional ByVal strTable As String = "")
        If cn.State <> ConnectionState.Closed Then cn.Close()
        cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & appPath
        cn.Open()
        If cmdX IsNot Nothing Then cmdX.Connection = cn
        If adX IsNot Nothing Then adX.SelectCommand = cmdX
        If dt IsNot Nothing Then dt.TableName = strTable
    End Sub

    'close the last reader and make cmd ready on the open connection
    Public Sub State()
        If Not Dr.IsClosed Then Dr.Close()
        If cn.State = ConnectionState.Closed Then Connect()
        cmd.Connection = cn
        cmd.CommandType = CommandType.Text
    End Sub

    'run one statement on cmd, its values bound to the ? marks in order
    Public Sub RunSql(ByVal strSql As String, ByVal ParamArray values() As Object)
        State()
        cmd.CommandText = strSql
        cmd.Parameters.Clear()
        For Each value As Object In values
            cmd.Parameters.AddWithValue("?", value)
        Next
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
    End Sub

    'a report window shows the report chosen when it loads, so an open one is closed first
    Public Sub ReportState()
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray
            If TypeOf frm Is frmReport Or TypeOf frm Is frmphotoreport Then frm.Close()
        Next
        ClearReport()
    End Sub

    ''''''''''''''''''''''''''''''''''''''' Windows
    Public Sub frmLoad(ByVal frm As Form)
        If Not frm.IsMdiChild Then frm.MdiParent = Main
    End Sub

    Public Sub closeall()
        For Each frm As Form In Main.MdiChildren
            frm.Close()
        Next
    End Sub

    'close the other windows and put this one aside while the form it opens is used
    Public Sub closeallButNotThis(ByVal frmThis As Form, ByVal frmName As FormName, ByVal blnOpen As Boolean)
        For Each frm As Form In Main.MdiChildren
            If frm IsNot frmThis Then frm.Close()
        Next
        frmThis.WindowState = FormWindowState.Minimized
        Frm_Enum = frmName
        frmOpen = blnOpen
    End Sub

    Public Sub Normalizeall()
        For Each frm As Form In Main.MdiChildren
            frm.WindowState = FormWindowState.Normal
        Next
    End Sub

    ''''''''''''''''''''''''''''''''''''''' Dates
    'clear a date picker's own format back to the short date
    Public Sub CL_DateFormat(ByVal dtp As DateTimePicker)
        dtp.Format = DateTimePickerFormat.Short
    End Sub

    'the clinic's date format for a date picker

    Public Sub ApplyFormat(ByVal dtp As DateTimePicker)
        dtp.Format = DateTimePickerFormat.Custom
        dtp.CustomFormat = DtpForamt
    End Sub

    ''''''''''''''''''''''''''''''''''''''' Combos
    Public Sub SelectCombo(ByVal cmbBox As ComboBox, ByVal intValue As Double, Optional ByVal strText As String = "")
        Dim i As Integer
        For i = 0 To cmbBox.Items.Count - 1
            If Trim(strText) <> "" Then
                If cmbBox.Items(i).ToString = strText Then cmbBox.SelectedIndex = i : Exit Sub
            ElseIf GetItemData(cmbBox, i) = intValue Then
                cmbBox.SelectedIndex = i
                Exit Sub
            End If
        Next i
    End Sub

    ''''''''''''''''''''''''''''''''''''''' Validation
    'the buttons follow the rights of the employee
    Public Sub FormValidate(ByVal ctlParent As Control)
        For Each ctl As Control In ctlParent.Controls
            Select Case LCase(ctl.Name)
                Case "cmdsave" : ctl.Enabled = AR_Add
                Case "cmdedit" : ctl.Enabled = AR_Edit
                Case "cmddelete" : ctl.Enabled = AR_Delete
                Case "cmdsearch" : ctl.Enabled = AR_Search
            End Select
            FormValidate(ctl)
        Next
    End Sub

    'no text box may hold a character that breaks the SQL
    Public Function TextValidation(ByVal ctlParent As Control) As Boolean
        For Each ctl As Control In ctlParent.Controls
            If TypeOf ctl Is TextBox AndAlso ctl.Text.IndexOfAny(BadChars.ToCharArray) >= 0 Then
                MsgBox("This field can not contain ' or "" characters", MsgBoxStyle.Exclamation, Clinic)
                ctl.Focus()
                Return False
            End If
            If Not TextValidation(ctl) Then Return False
        Next
        Return True
    End Function

    'keep only the digits and the first decimal point
    Public Function checkDouble(ByVal strText As String) As String
        Dim strResult As String = ""
        For Each ch As Char In strText
            If Char.IsDigit(ch) Or (ch = "." And InStr(strResult, ".") = 0) Then strResult &= ch
        Next
        Return strResult
    End Function

    Public Sub IsNumber(ByVal txt As TextBox)
        If txt.Text <> "" And Not IsNumeric(txt.Text) Then
            txt.Text = checkDouble(txt.Text)
            txt.SelectionStart = txt.Text.Length
        End If
    End Sub

    'drop the characters that break the SQL from part of a text box
    Public Sub checkChars(ByVal txt As TextBox, ByVal intStart As Integer, ByVal intLength As Integer)
        Dim strPart As String = Mid(txt.Text, intStart, intLength)
        For Each ch As Char In BadChars
            strPart = Replace(strPart, ch, "")
        Next
        If strPart <> Mid(txt.Text, intStart, intLength) Then
            txt.Text = Left(txt.Text, intStart - 1) & strPart & Mid(txt.Text, intStart + intLength)
            txt.SelectionStart = txt.Text.Length
        End If
    End Sub

    Public Function upper(ByVal strText As String) As String
        Return UCase(strText)
    End Function

    Public Function cleantxt(ByVal strText As String) As String
        Return strText.Trim(" "c, vbCr, vbLf, vbTab)
    End Function

    'globalfinal gets the coded text, each character moved on by its place
    Public Sub encryption(ByVal strText As String)
        Dim i As Integer
        For i = 1 To Len(strText)
            globalfinal &= ChrW(AscW(Mid(strText, i, 1)) + i)
        Next
    End Sub

    ''''''''''''''''''''''''''''''''''''''' File numbers
    Public Function Gfn_GenerateFileNo(ByVal strTable As String, ByVal strColumn As String, ByVal lngType As Integer, ByVal strPrefix As String) As String
        Dim lngMax As Long = 0
        If lngType <> FileNoType.FileNoAuto And lngType <> FileNoType.FileNoPrefix Then Return ""
        If lngType = FileNoType.FileNoAuto Then strPrefix = ""
        State()
        cmd.CommandText = "select " & strColumn & " from " & strTable
        Dr = cmd.ExecuteReader
        While Dr.Read
            Dim strNo As String = IIf(IsDBNull(Dr(0)), "", Dr(0))
            If strNo.StartsWith(strPrefix, StringComparison.OrdinalIgnoreCase) AndAlso IsNumeric(Mid(strNo, Len(strPrefix) + 1)) Then
                lngMax = Math.Max(lngMax, CLng(Mid(strNo, Len(strPrefix) + 1)))
            End If
        End While
        Dr.Close()
        Return strPrefix & (lngMax + 1)
    End Function

    ''''''''''''''''''''''''''''''''''''''' Search
    'owners by number (file or mobile) or by first or last name; intTop 0 is all, then 10, 20, 100, 500 rows
    Public Function PatientSearch(ByVal blnNumber As Boolean, ByVal intField As Integer, ByVal intTop As Integer, ByVal strText As String) As DataTable
        Dim strWhere As String
        If blnNumber Then
            strWhere = "PATIENT_DETAILS.patient_regno like ? or PATIENT_DETAILS.patient_mobile like ?"
        ElseIf intField = 1 Then
            strWhere = "PATIENT_DETAILS.patient_lastname like ? or PATIENT_DETAILS.patient_lastname like ?"
        Else
            strWhere = "PATIENT_DETAILS.patient_firstname like ? or PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like ?"
        End If
        Return Search("SELECT " & TopRows(intTop) & "PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM PATIENT_DETAILS where (" & strWhere & ") and PATIENT_DETAILS.patient_doctor in (" & allEmp & ") ORDER BY PATIENT_DETAILS.patient_firstname", strText, "PATIENT_DETAILS")
    End Function

    'animals by file, tag or microchip number, or by name
    Public Function PatientSearch1(ByVal blnNumber As Boolean, ByVal intField As Integer, ByVal intTop As Integer, ByVal strText As String) As DataTable
        Dim strWhere As String = "PeT_DETAILS.Pet_Name like ? or PeT_DETAILS.Pet_Name like ?"
        If blnNumber Then strWhere = "PeT_DETAILS.Pet_Number like ? or PeT_DETAILS.Pet_SilcScreen like ? or PeT_DETAILS.Pet_File like ?"
        Return Search("Select " & TopRows(intTop) & "PeT_DETAILS.Pet_ID,PeT_DETAILS.Pet_Owner_Id,PeT_DETAILS.Pet_Name,PeT_DETAILS.Pet_Number, PeT_DETAILS.Pet_SilcScreen from PeT_DETAILS where (" & strWhere & ") and PeT_DETAILS.Pet_Doctor in (" & allEmp & ") ORDER BY PeT_DETAILS.Pet_File Desc", strText, "PET_DETAILS")
    End Function

    Private Function TopRows(ByVal intTop As Integer) As String
        Dim intRows() As Integer = {0, 10, 20, 100, 500}
        If intTop <= 0 Or intTop >= intRows.Length Then Return ""
        Return "TOP " & intRows(intTop) & " "
    End Function

    Private Function Search(ByVal strSql As String, ByVal strText As String, ByVal strTable As String) As DataTable
        State()
        ds.Tables.Clear()
        cmd.CommandText = strSql
        cmd.Parameters.Clear()
        For i As Integer = 1 To Split(strSql, "?").Length - 1
            cmd.Parameters.AddWithValue("?", strText & "%")
        Next
        ad.SelectCommand = cmd
        ad.Fill(ds, strTable)
        cmd.Parameters.Clear()
        Return ds.Tables(strTable)
    End Function

End Module
