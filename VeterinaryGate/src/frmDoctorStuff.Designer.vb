<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDoctorStuff
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbDesignation = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbDept = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbSlot = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbStartDay = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.dtpStart = New System.Windows.Forms.DateTimePicker
        Me.Label8 = New System.Windows.Forms.Label
        Me.dtpClose = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.dtpBreakFrom = New System.Windows.Forms.DateTimePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.dtpBreakTo = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.clbDayOff = New System.Windows.Forms.CheckedListBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.gridDoctors = New System.Windows.Forms.DataGridView
        CType(Me.gridDoctors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "First name"
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(110, 12)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(300, 20)
        Me.txtFirstName.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Last name"
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(110, 39)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(300, 20)
        Me.txtLastName.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Designation"
        '
        'cmbDesignation
        '
        Me.cmbDesignation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDesignation.Items.AddRange(New Object() {"Doctor", "Staff"})
        Me.cmbDesignation.Location = New System.Drawing.Point(110, 66)
        Me.cmbDesignation.Name = "cmbDesignation"
        Me.cmbDesignation.Size = New System.Drawing.Size(300, 21)
        Me.cmbDesignation.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Department"
        '
        'cmbDept
        '
        Me.cmbDept.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDept.Location = New System.Drawing.Point(110, 93)
        Me.cmbDept.Name = "cmbDept"
        Me.cmbDept.Size = New System.Drawing.Size(300, 21)
        Me.cmbDept.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Slot length"
        '
        'cmbSlot
        '
        Me.cmbSlot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSlot.Items.AddRange(New Object() {"10 minutes", "15 minutes", "20 minutes", "30 minutes", "60 minutes"})
        Me.cmbSlot.Location = New System.Drawing.Point(110, 120)
        Me.cmbSlot.Name = "cmbSlot"
        Me.cmbSlot.Size = New System.Drawing.Size(300, 21)
        Me.cmbSlot.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 150)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Week starts"
        '
        'cmbStartDay
        '
        Me.cmbStartDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStartDay.Items.AddRange(New Object() {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"})
        Me.cmbStartDay.Location = New System.Drawing.Point(110, 147)
        Me.cmbStartDay.Name = "cmbStartDay"
        Me.cmbStartDay.Size = New System.Drawing.Size(300, 21)
        Me.cmbStartDay.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(430, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Starts at"
        '
        'dtpStart
        '
        Me.dtpStart.CustomFormat = "HH:mm"
        Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStart.ShowUpDown = True
        Me.dtpStart.Location = New System.Drawing.Point(530, 12)
        Me.dtpStart.Name = "dtpStart"
        Me.dtpStart.Size = New System.Drawing.Size(300, 21)
        Me.dtpStart.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(430, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Closes at"
        '
        'dtpClose
        '
        Me.dtpClose.CustomFormat = "HH:mm"
        Me.dtpClose.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpClose.ShowUpDown = True
        Me.dtpClose.Location = New System.Drawing.Point(530, 39)
        Me.dtpClose.Name = "dtpClose"
        Me.dtpClose.Size = New System.Drawing.Size(300, 21)
        Me.dtpClose.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(430, 69)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Break from"
        '
        'dtpBreakFrom
        '
        Me.dtpBreakFrom.CustomFormat = "HH:mm"
        Me.dtpBreakFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpBreakFrom.ShowUpDown = True
        Me.dtpBreakFrom.Location = New System.Drawing.Point(530, 66)
        Me.dtpBreakFrom.Name = "dtpBreakFrom"
        Me.dtpBreakFrom.Size = New System.Drawing.Size(300, 21)
        Me.dtpBreakFrom.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(430, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Break to"
        '
        'dtpBreakTo
        '
        Me.dtpBreakTo.CustomFormat = "HH:mm"
        Me.dtpBreakTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpBreakTo.ShowUpDown = True
        Me.dtpBreakTo.Location = New System.Drawing.Point(530, 93)
        Me.dtpBreakTo.Name = "dtpBreakTo"
        Me.dtpBreakTo.Size = New System.Drawing.Size(300, 21)
        Me.dtpBreakTo.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(430, 123)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Days off"
        '
        'clbDayOff
        '
        Me.clbDayOff.CheckOnClick = True
        Me.clbDayOff.Items.AddRange(New Object() {"Saturday", "Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday"})
        Me.clbDayOff.Location = New System.Drawing.Point(530, 120)
        Me.clbDayOff.Name = "clbDayOff"
        Me.clbDayOff.Size = New System.Drawing.Size(300, 102)
        Me.clbDayOff.TabIndex = 10
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(12, 234)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 11
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(93, 234)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(75, 23)
        Me.cmdEdit.TabIndex = 12
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(174, 234)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(75, 23)
        Me.cmdDelete.TabIndex = 13
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(255, 234)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(75, 23)
        Me.cmdClear.TabIndex = 14
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(763, 234)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 15
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'gridDoctors
        '
        Me.gridDoctors.AllowUserToAddRows = False
        Me.gridDoctors.AllowUserToDeleteRows = False
        Me.gridDoctors.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridDoctors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridDoctors.Location = New System.Drawing.Point(12, 267)
        Me.gridDoctors.MultiSelect = False
        Me.gridDoctors.Name = "gridDoctors"
        Me.gridDoctors.ReadOnly = True
        Me.gridDoctors.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridDoctors.Size = New System.Drawing.Size(826, 278)
        Me.gridDoctors.TabIndex = 16
        '
        'frmDoctorStuff
        '
        Me.ClientSize = New System.Drawing.Size(850, 557)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbDesignation)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbDept)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbSlot)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbStartDay)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dtpStart)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.dtpClose)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.dtpBreakFrom)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.dtpBreakTo)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.clbDayOff)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.gridDoctors)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmDoctorStuff"
        CType(Me.gridDoctors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbDesignation As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbDept As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbSlot As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbStartDay As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtpClose As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtpBreakFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dtpBreakTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents clbDayOff As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents gridDoctors As System.Windows.Forms.DataGridView
End Class
