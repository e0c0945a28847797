' Manages the treatment list on the form: clicking a grid row copies that row's columns into the
' editing controls, the search button and speciality combo reload the grid through subGridView,
' and Delete removes the selected treatment along with any invoices linked to it. The row click
' sets treatmentID, which the delete handler then reads, so a row must be clicked before Delete
' does anything. The shared cmd and Dr objects carry every query. Deletion runs children before
' parents: invoice payments, amounts and invoices first, then the treatment's invoice lines, the
' treatment row and its link tables.
Imports System.Data.SqlClient
Partial Public Class frmTreatment
    Inherits System.Windows.Forms.Form

    Private specialityID As Integer

    ''' <summary>
    ''' Loads the clicked row into the editor by fixed column position, so these indexes must follow
    ''' the grid's column order. Any exception ends the loading with a message and leaves Edit
    ''' disabled; Delete still works on the row's id.
    ''' </summary>
    Private Sub gridTreatment_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridTreatment.CellClick
        ' Holds whether a checked list box starts fully ticked, and is reused in turn for the
        ' speciality, insurance and company lists.
        Dim chk As Boolean = True
        Try
            With gridTreatment
                Dim y As Int16

                ' The row index is an Int16, so a row past 32767 overflows and ends in the Catch
                ' block.
                y = .CurrentCell.RowIndex
                treatmentID = .Rows(y).Cells(0).Value.ToString
                Txtcode.Text = .Rows(y).Cells(1).Value.ToString
                'Set The Auto Number
                If Txtcode.Text = "" Then
                    Dim FileNoType As Object
                    State()
                    cmd.CommandText = "select * from setup"
                    Dr = cmd.ExecuteReader
                    Dr.Read()
                    ' If the setup table has no row, the code falls back to FileNoNone with an
                    ' empty prefix.
                    If Dr.HasRows Then
                        FileNoType = Dr("setup_menu_file_no")
                        Gs_Menu_File_Prefix = Dr("setup_menu_file_prefix")
                    Else
                        FileNoType = MainModule.FileNoType.FileNoNone
                        Gs_Menu_File_Prefix = ""
                    End If
                    ' The code box can be typed into only when numbering is FileNoManual. Any other
                    ' type gets a generated code.
                    Txtcode.Enabled = FileNoType = MainModule.FileNoType.FileNoManual
                    Txtcode.Text = Gfn_GenerateFileNo("Treatments", "Code", FileNoType, Gs_Menu_File_Prefix)
                End If

                ' Column 23 holds the charge kind, 0 to 3. It sets the combo index and decides
                ' which single input is shown. Any other value leaves visibility unchanged, and a
                ' value outside the Byte range throws.
                Dim cmp As Byte = .Rows(y).Cells(23).Value
                cmbCharge.SelectedIndex = cmp
                Select Case cmp
                    Case 0
                        txtTreatment.Visible = True
                        txtTreatment.Text = .Rows(y).Cells(2).Value.ToString
                        cmbLab.Visible = False
                        cmbVaccination.Visible = False
                        CmbProduct.Visible = False
                    Case 1
                        cmbLab.Visible = True
                        SelectCombo(cmbLab, .Rows(y).Cells(24).Value, "")
                        txtTreatment.Visible = False
                        cmbVaccination.Visible = False
                        CmbProduct.Visible = False
                    Case 2
                        cmbVaccination.Visible = True
                        SelectCombo(cmbVaccination, .Rows(y).Cells(25).Value, "")
                        txtTreatment.Visible = False
                        cmbLab.Visible = False
                        CmbProduct.Visible = False
                    Case 3
                        CmbProduct.Visible = True
                        SelectCombo(CmbProduct, .Rows(y).Cells(28).Value, "")
                        txtTreatment.Visible = False
                        cmbLab.Visible = False
                        cmbVaccination.Visible = False
                End Select

                txtPrice.Text = .Rows(y).Cells(3).Value.ToString

                txtInsPrice.Text = .Rows(y).Cells(7).Value.ToString
                txtInsPercent.Text = .Rows(y).cells(8).value.tostring


                txtGroPrice.Text = .Rows(y).cells(11).value.ToString
                txtGroPercent.Text = .Rows(y).cells(12).value.ToString

                specialityID = .Rows(y).Cells(28).Value

                Dim Checked As Integer = .Rows(y).Cells(9).Value.ToString
                If Checked = 1 Then
                    cbInsAll.Checked = True
                Else
                    cbInsAll.Checked = False
                End If

                Dim Checked2 As Integer = .Rows(y).Cells(13).Value.ToString
                If Checked2 = 1 Then
                    cbGroupsAll.Checked = True
                Else
                    cbGroupsAll.Checked = False

                End If


                ' These four blocks run in order, so later ones override earlier ones. For group
                ' price 10 and percent 5, the first block picks price and the third picks percent,
                ' so percent wins. When both are 0, the first picks percent and the third picks
                ' price. The insurance pair works the same way.
                If Val(txtGroPrice.Text) <> 0 Then
                    rbGroPrice.Checked = True
                Else
                    rbGroPercent.Checked = True

                End If

                If Val(txtInsPrice.Text) <> 0 Then
                    rbInsPrice.Checked = True
                Else
                    rbInsPercent.Checked = True

                End If

                If Val(txtGroPercent.Text) <> 0 Then
                    rbGroPercent.Checked = True
                Else
                    rbGroPrice.Checked = True
                End If

                If Val(txtInsPercent.Text) <> 0 Then
                    rbInsPercent.Checked = True
                Else
                    rbInsPrice.Checked = True
                End If

                Dim i As Integer

                ' Column 14 is a comma-separated list of speciality ids. A leading 0 ticks every
                ' item. Otherwise all items are cleared and only the listed ids are ticked, so
                ' "3,7" ticks items 3 and 7. This first entry is compared as a number, while the
                ' two lists below compare it as text.
                Dim adj As Object = Split(.Rows(y).Cells(14).Value, ",")
                If adj(0) = 0 Then
                    chk = True
                Else
                    chk = False
                End If
                For i = 0 To clbSpiciality.Items.Count - 1
                    clbSpiciality.SetItemChecked(i, chk)
                Next

                For i = 0 To UBound(adj)
                    CheckItem(clbSpiciality, True, adj(i), "")
                Next


                Dim adjm As Object = Split(.Rows(y).Cells(29).Value, ",")
                If adjm(0) = "0" Then
                    chk = True
                Else
                    chk = False
                End If
                For i = 0 To ClbIns.Items.Count - 1
                    ClbIns.SetItemChecked(i, chk)
                Next

                For i = 0 To UBound(adjm)
                    ' Val turns each entry into a number, so padded or empty entries still
                    ' convert, and an empty entry becomes 0.
                    CheckItem(ClbIns, True, Val(adjm(i)), "")
                Next

                Dim adjmg As Object = Split(.Rows(y).Cells(30).Value, ",")
                If adjmg(0) = "0" Then
                    chk = True
                Else
                    chk = False
                End If
                For i = 0 To ClbCompany.Items.Count - 1
                    ClbCompany.SetItemChecked(i, chk)
                Next

                For i = 0 To UBound(adjmg)
                    CheckItem(ClbCompany, True, Val(adjmg(i)), "")
                Next


            End With
        Catch ex As Exception
            ' Controls filled before the failing column keep their new values, so the editor can
            ' show part of the clicked row.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, msgTitle)
            cmdEdit.Enabled = False
            cmdDelete.Enabled = AR_Delete
            Exit Sub
        End Try
        ' Runs only after a successful load. The box is ticked when either value is neither blank
        ' nor exactly "0", so "0.00" counts as set.
        If (Trim(txtInsPrice.Text) = "" Or Trim(txtInsPrice.Text) = "0") And (Trim(txtInsPercent.Text) = "" Or Trim(txtInsPercent.Text) = "0") Then
            cbInsPrice.Checked = False
        Else : cbInsPrice.Checked = True
        End If

        If (Trim(txtGroPrice.Text) = "" Or Trim(txtGroPrice.Text) = "0") And (Trim(txtGroPercent.Text) = "" Or Trim(txtGroPercent.Text) = "0") Then
            cbGroups.Checked = False
        Else : cbGroups.Checked = True
        End If

        ' Save is turned off after FormValidate runs, so it stays off whatever that call sets.
        cmdEdit.Enabled = True
        cmdDelete.Enabled = True
        FormValidate(Me)
        cmdSave.Enabled = False
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        subGridView()
    End Sub

    Private Sub cmbSpeciality_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSeSpeciality.SelectedIndexChanged

        ' While OnLoadMe is True, the jump to label 10 skips the grid reload entirely.
        If OnLoadMe = True Then
            GoTo 10
        End If

        Err.Clear()
        subGridView()
10:
    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this runs only if it is attached with AddHandler.
    ''' </summary>
    Private Sub txtSearchTret_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        subGridView()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' A treatmentID of 0 means no row has been loaded yet, so nothing is deleted.
        If treatmentID = 0 Then
            Exit Sub
        End If

        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
            ' Invoice ids are collected in full and the reader is closed before any delete,
            ' because the shared command cannot run another statement on the connection while its
            ' reader is open.
            Dim lstArry As New ArrayList

            State()
            Sql = "Select inv_id from inv_treatments where inv_treatid = " & treatmentID

            cmd.CommandText = (Sql)
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read
                    lstArry.Add(Dr("inv_id"))
                End While
            End If
            Dr.Close()

            ' The second prompt appears only when linked invoices exist, and answering No stops
            ' before any row is removed.
            If Not lstArry.Count = 0 Then
                If MsgBox("This Treatement is linked whith Invoice, Do you like to continue deleting?!", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If


            Dim Inv_id As Integer = 0
            ' Each linked invoice is removed whole, with its payments and amounts deleted before
            ' the invoice row itself.
            For Each Inv_id In lstArry
                'Delete payments
                Sql = "delete from inv_payments where inv_id=" & Inv_id
                cmd.CommandText = (Sql)
                cmd.ExecuteNonQuery()
                'Delete amounts
                Sql = "delete from inv_amounts where inv_id=" & Inv_id
                cmd.CommandText = (Sql)
                cmd.ExecuteNonQuery()
                'Delete invoice
                Sql = "delete from Invoices where inv_id=" & Inv_id
                cmd.CommandText = (Sql)
                cmd.ExecuteNonQuery()
            Next

            State()
            ' Statements run one at a time with no transaction, so an exception stops the sequence
            ' with the earlier deletes already applied.
            Sql = "delete from inv_treatments where inv_treatid=" & treatmentID
            cmd.CommandText = (Sql)
            cmd.ExecuteNonQuery()

            State()
            Sql = "delete from Treatments where treatId=" & treatmentID
            cmd.CommandText = (Sql)
            cmd.ExecuteNonQuery()

            Sql = "delete from Treate_spec where treate_Id=" & treatmentID
            cmd.CommandText = (Sql)
            cmd.ExecuteNonQuery()

            Sql = "delete from Treate_Insurance where treate_Id=" & treatmentID
            cmd.CommandText = (Sql)
            cmd.ExecuteNonQuery()

            Sql = "delete from Treate_Company where treate_Id=" & treatmentID
            cmd.CommandText = (Sql)
            cmd.ExecuteNonQuery()

            MsgBox("Data Was Deleted Successfuly", 0 + 0, msgTitle)
            ' The form is cleared and the grid reloaded so the deleted row disappears. The
            ' speciality list is then unticked, and clearMe runs once more at the end.
            clearMe()
            subGridView()

            For i As Object = 0 To clbSpiciality.Items.Count - 1
                clbSpiciality.SetItemChecked(i, False)
            Next
        Else
            Exit Sub
        End If
        clearMe()
    End Sub
End Class
