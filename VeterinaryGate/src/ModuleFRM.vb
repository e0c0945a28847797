Module ModuleFRM
    Public Sub ResetForm(ByVal FormToReset As Form)
        ' Loops through all of the controls on the form.
        Dim aControl As Control
        For Each aControl In FormToReset.Controls
            ResetControl(aControl)
        Next aControl
    End Sub

    ''' <summary>
    ''' The parent is cleared before its children, and a "skip" tag on a container does not stop its
    ''' child controls from being cleared.
    ''' </summary>
    Public Sub ResetControl(ByVal ControlToReset As Control)
        ' Clears the contents of the control.
        ClearControl(ControlToReset)
        ' Loops through any subcontrols, if defined.
        If ControlToReset.Controls.Count > 0 Then
            Dim CurrentSubControl As Integer
            ' Counts from 1 but indexes Count - 1, because the Controls collection is zero-based.
            For CurrentSubControl = 1 To ControlToReset.Controls.Count
                ResetControl(ControlToReset.Controls.Item(CurrentSubControl - 1))
            Next CurrentSubControl
        End If
    End Sub

    ''' <summary>
    ''' The match is case-insensitive and on any substring, so "Skip" or "noskip" also protects a
    ''' control. A control with no Tag makes InStr return 0, so it is cleared.
    ''' </summary>
    Public Sub ClearControl(ByVal ControlToClear As Control)
        ' Any control with the tag "skip" should not be cleared.
        If InStr(ControlToClear.Tag, "skip", CompareMethod.Text) = 0 Then
            'WHICH CONTROL BEING REFRESHED
            ' Handles all TextBox objects.
            If TypeOf ControlToClear Is TextBox Then
                ControlToClear.Text = ""
                ' Handles all CheckBox objects.
            ElseIf TypeOf ControlToClear Is CheckBox Then
                Dim NewCheckBox As CheckBox
                NewCheckBox = ControlToClear
                NewCheckBox.Checked = False
                ' Handles ComboBox objects.
            ElseIf TypeOf ControlToClear Is ComboBox Then
                Dim NewComboBox As ComboBox
                NewComboBox = ControlToClear
                NewComboBox.SelectedIndex = -1
            End If
        End If
    End Sub
End Module
