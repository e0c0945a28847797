Partial Class PatientPrescription
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PatientPrescription))
        Me.cmbSeDoctor = New System.Windows.Forms.ComboBox
        Me.Err = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbSePat = New System.Windows.Forms.ComboBox
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdPrintPres = New System.Windows.Forms.Button
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.GrpSearch = New System.Windows.Forms.GroupBox
        Me.TxtSePatient = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.cmbsepet = New System.Windows.Forms.ComboBox
        Me.panseprod = New System.Windows.Forms.Panel
        Me.btnex = New System.Windows.Forms.PictureBox
        Me.gridseprod = New System.Windows.Forms.DataGridView
        Me.cmdprintgr = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.Dtto = New System.Windows.Forms.DateTimePicker
        Me.Dtfrom = New System.Windows.Forms.DateTimePicker
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtseproduct = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmbseowner = New System.Windows.Forms.ComboBox
        Me.pansepat = New System.Windows.Forms.Panel
        Me.picExit = New System.Windows.Forms.PictureBox
        Me.gridsepat = New System.Windows.Forms.DataGridView
        Me.txtsepat = New System.Windows.Forms.TextBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.gridPatMed = New System.Windows.Forms.DataGridView
        Me.txtPrescri = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PnlPatient = New System.Windows.Forms.Panel
        Me.cmbrec = New System.Windows.Forms.ComboBox
        Me.cmbpn = New System.Windows.Forms.ComboBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.grdpatient = New System.Windows.Forms.DataGridView
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Txtpatient = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.PicDelete = New System.Windows.Forms.PictureBox
        Me.PicAddNew = New System.Windows.Forms.PictureBox
        Me.PnlDiag = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.gridViewDiagnosis = New System.Windows.Forms.DataGridView
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbDiagnosis = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbDoctor = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbPatient = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.CmbOwner = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CachedDocPresDiffPatnt1 = New VeterinaryGate.CachedDocPresDiffPatnt
        Me.PnlSePatient = New System.Windows.Forms.Panel
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.GrdSePatient = New System.Windows.Forms.DataGridView
        Me.PicSeClose = New System.Windows.Forms.PictureBox
        CType(Me.Err, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSearch.SuspendLayout()
        Me.panseprod.SuspendLayout()
        CType(Me.btnex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridseprod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pansepat.SuspendLayout()
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridsepat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridPatMed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.PnlPatient.SuspendLayout()
        CType(Me.grdpatient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicAddNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlDiag.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewDiagnosis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.PnlSePatient.SuspendLayout()
        CType(Me.GrdSePatient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSeClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbSeDoctor
        '
        Me.cmbSeDoctor.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSeDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeDoctor.FormattingEnabled = True
        Me.cmbSeDoctor.Location = New System.Drawing.Point(89, 78)
        Me.cmbSeDoctor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbSeDoctor.Name = "cmbSeDoctor"
        Me.cmbSeDoctor.Size = New System.Drawing.Size(174, 21)
        Me.cmbSeDoctor.TabIndex = 2
        '
        'Err
        '
        Me.Err.ContainerControl = Me
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = ""
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(395, 39)
        Me.dtpDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(169, 20)
        Me.dtpDate.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(347, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "Date"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 13)
        Me.Label9.TabIndex = 63
        Me.Label9.Text = "Prescription"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(38, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "Doctor"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(241, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "Pet Name"
        '
        'cmbSePat
        '
        Me.cmbSePat.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSePat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSePat.FormattingEnabled = True
        Me.cmbSePat.Location = New System.Drawing.Point(578, 97)
        Me.cmbSePat.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbSePat.Name = "cmbSePat"
        Me.cmbSePat.Size = New System.Drawing.Size(38, 21)
        Me.cmbSePat.TabIndex = 23
        Me.cmbSePat.Visible = False
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(6, 97)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(44, 23)
        Me.cmdPrint.TabIndex = 18
        Me.cmdPrint.Text = "Print By Doctor"
        Me.cmdPrint.UseVisualStyleBackColor = True
        Me.cmdPrint.Visible = False
        '
        'cmdPrintPres
        '
        Me.cmdPrintPres.Location = New System.Drawing.Point(182, 104)
        Me.cmdPrintPres.Name = "cmdPrintPres"
        Me.cmdPrintPres.Size = New System.Drawing.Size(122, 23)
        Me.cmdPrintPres.TabIndex = 8
        Me.cmdPrintPres.Text = "Print List"
        Me.cmdPrintPres.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(84, 104)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(88, 23)
        Me.cmdSearch.TabIndex = 7
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'GrpSearch
        '
        Me.GrpSearch.BackColor = System.Drawing.Color.DarkGray
        Me.GrpSearch.Controls.Add(Me.TxtSePatient)
        Me.GrpSearch.Controls.Add(Me.Label33)
        Me.GrpSearch.Controls.Add(Me.Label35)
        Me.GrpSearch.Controls.Add(Me.cmbsepet)
        Me.GrpSearch.Controls.Add(Me.panseprod)
        Me.GrpSearch.Controls.Add(Me.cmdprintgr)
        Me.GrpSearch.Controls.Add(Me.Label13)
        Me.GrpSearch.Controls.Add(Me.Dtto)
        Me.GrpSearch.Controls.Add(Me.Dtfrom)
        Me.GrpSearch.Controls.Add(Me.Button1)
        Me.GrpSearch.Controls.Add(Me.txtseproduct)
        Me.GrpSearch.Controls.Add(Me.cmdSearch)
        Me.GrpSearch.Controls.Add(Me.Label3)
        Me.GrpSearch.Controls.Add(Me.cmbSeDoctor)
        Me.GrpSearch.Controls.Add(Me.cmbSePat)
        Me.GrpSearch.Controls.Add(Me.cmdPrint)
        Me.GrpSearch.Controls.Add(Me.cmdPrintPres)
        Me.GrpSearch.Controls.Add(Me.Label12)
        Me.GrpSearch.Controls.Add(Me.Label14)
        Me.GrpSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSearch.ForeColor = System.Drawing.Color.Navy
        Me.GrpSearch.Location = New System.Drawing.Point(3, 258)
        Me.GrpSearch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrpSearch.Name = "GrpSearch"
        Me.GrpSearch.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrpSearch.Size = New System.Drawing.Size(619, 132)
        Me.GrpSearch.TabIndex = 5
        Me.GrpSearch.TabStop = False
        Me.GrpSearch.Text = "Search"
        '
        'TxtSePatient
        '
        Me.TxtSePatient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSePatient.Location = New System.Drawing.Point(89, 13)
        Me.TxtSePatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtSePatient.Name = "TxtSePatient"
        Me.TxtSePatient.Size = New System.Drawing.Size(174, 20)
        Me.TxtSePatient.TabIndex = 121
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Navy
        Me.Label33.Location = New System.Drawing.Point(9, 15)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(79, 13)
        Me.Label33.TabIndex = 110
        Me.Label33.Text = "Owner Name"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Navy
        Me.Label35.Location = New System.Drawing.Point(39, 45)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(44, 13)
        Me.Label35.TabIndex = 108
        Me.Label35.Text = "Animal"
        '
        'cmbsepet
        '
        Me.cmbsepet.BackColor = System.Drawing.Color.White
        Me.cmbsepet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsepet.FormattingEnabled = True
        Me.cmbsepet.Location = New System.Drawing.Point(89, 48)
        Me.cmbsepet.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbsepet.Name = "cmbsepet"
        Me.cmbsepet.Size = New System.Drawing.Size(174, 21)
        Me.cmbsepet.TabIndex = 1
        '
        'panseprod
        '
        Me.panseprod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panseprod.Controls.Add(Me.btnex)
        Me.panseprod.Controls.Add(Me.gridseprod)
        Me.panseprod.Location = New System.Drawing.Point(352, 42)
        Me.panseprod.Name = "panseprod"
        Me.panseprod.Size = New System.Drawing.Size(252, 84)
        Me.panseprod.TabIndex = 4
        Me.panseprod.Visible = False
        '
        'btnex
        '
        Me.btnex.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnex.Image = My.Resources.Resources.close
        Me.btnex.InitialImage = CType(resources.GetObject("btnex.InitialImage"), System.Drawing.Image)
        Me.btnex.Location = New System.Drawing.Point(232, 3)
        Me.btnex.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnex.Name = "btnex"
        Me.btnex.Size = New System.Drawing.Size(18, 16)
        Me.btnex.TabIndex = 112
        Me.btnex.TabStop = False
        Me.btnex.Visible = False
        '
        'gridseprod
        '
        Me.gridseprod.AllowUserToAddRows = False
        Me.gridseprod.AllowUserToResizeRows = False
        Me.gridseprod.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridseprod.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridseprod.Location = New System.Drawing.Point(1, 2)
        Me.gridseprod.Name = "gridseprod"
        Me.gridseprod.Size = New System.Drawing.Size(230, 78)
        Me.gridseprod.TabIndex = 14
        Me.gridseprod.Visible = False
        '
        'cmdprintgr
        '
        Me.cmdprintgr.Location = New System.Drawing.Point(437, 103)
        Me.cmdprintgr.Name = "cmdprintgr"
        Me.cmdprintgr.Size = New System.Drawing.Size(106, 23)
        Me.cmdprintgr.TabIndex = 10
        Me.cmdprintgr.Text = "Print Graph"
        Me.cmdprintgr.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(471, 57)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 13)
        Me.Label13.TabIndex = 90
        Me.Label13.Text = "To"
        '
        'Dtto
        '
        Me.Dtto.CustomFormat = "dd/MMM/yyyy"
        Me.Dtto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Dtto.Location = New System.Drawing.Point(499, 53)
        Me.Dtto.Name = "Dtto"
        Me.Dtto.Size = New System.Drawing.Size(100, 20)
        Me.Dtto.TabIndex = 6
        '
        'Dtfrom
        '
        Me.Dtfrom.CustomFormat = "dd/MMM/yyyy"
        Me.Dtfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Dtfrom.Location = New System.Drawing.Point(351, 53)
        Me.Dtfrom.Name = "Dtfrom"
        Me.Dtfrom.Size = New System.Drawing.Size(102, 20)
        Me.Dtfrom.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(311, 103)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Print Prescription"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtseproduct
        '
        Me.txtseproduct.Location = New System.Drawing.Point(351, 20)
        Me.txtseproduct.Name = "txtseproduct"
        Me.txtseproduct.Size = New System.Drawing.Size(248, 20)
        Me.txtseproduct.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(295, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 87
        Me.Label12.Text = "Product"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(312, 56)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 13)
        Me.Label14.TabIndex = 91
        Me.Label14.Text = "From"
        '
        'cmbseowner
        '
        Me.cmbseowner.BackColor = System.Drawing.Color.White
        Me.cmbseowner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbseowner.FormattingEnabled = True
        Me.cmbseowner.Location = New System.Drawing.Point(25, 230)
        Me.cmbseowner.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbseowner.Name = "cmbseowner"
        Me.cmbseowner.Size = New System.Drawing.Size(27, 21)
        Me.cmbseowner.TabIndex = 0
        Me.cmbseowner.Visible = False
        '
        'pansepat
        '
        Me.pansepat.Controls.Add(Me.picExit)
        Me.pansepat.Controls.Add(Me.gridsepat)
        Me.pansepat.Controls.Add(Me.Label8)
        Me.pansepat.Controls.Add(Me.txtsepat)
        Me.pansepat.Location = New System.Drawing.Point(276, 25)
        Me.pansepat.Name = "pansepat"
        Me.pansepat.Size = New System.Drawing.Size(306, 87)
        Me.pansepat.TabIndex = 12
        Me.pansepat.Visible = False
        '
        'picExit
        '
        Me.picExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picExit.Image = My.Resources.Resources.close
        Me.picExit.InitialImage = CType(resources.GetObject("picExit.InitialImage"), System.Drawing.Image)
        Me.picExit.Location = New System.Drawing.Point(241, 3)
        Me.picExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picExit.Name = "picExit"
        Me.picExit.Size = New System.Drawing.Size(18, 16)
        Me.picExit.TabIndex = 111
        Me.picExit.TabStop = False
        Me.picExit.Visible = False
        '
        'gridsepat
        '
        Me.gridsepat.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridsepat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridsepat.Location = New System.Drawing.Point(3, 3)
        Me.gridsepat.Name = "gridsepat"
        Me.gridsepat.RowHeadersWidth = 35
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridsepat.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.gridsepat.RowTemplate.Height = 20
        Me.gridsepat.Size = New System.Drawing.Size(239, 78)
        Me.gridsepat.TabIndex = 12
        Me.gridsepat.Visible = False
        '
        'txtsepat
        '
        Me.txtsepat.Location = New System.Drawing.Point(279, 39)
        Me.txtsepat.Name = "txtsepat"
        Me.txtsepat.Size = New System.Drawing.Size(16, 20)
        Me.txtsepat.TabIndex = 11
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.Navy
        Me.cmdClose.Location = New System.Drawing.Point(534, 230)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 10
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        Me.cmdClose.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.Navy
        Me.cmdDelete.Location = New System.Drawing.Point(380, 228)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(75, 23)
        Me.cmdDelete.TabIndex = 4
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.Navy
        Me.cmdEdit.Location = New System.Drawing.Point(215, 228)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(75, 23)
        Me.cmdEdit.TabIndex = 2
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.Color.Navy
        Me.cmdClear.Location = New System.Drawing.Point(133, 228)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(75, 23)
        Me.cmdClear.TabIndex = 1
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.Navy
        Me.cmdSave.Location = New System.Drawing.Point(298, 228)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'gridPatMed
        '
        Me.gridPatMed.AllowUserToAddRows = False
        Me.gridPatMed.AllowUserToDeleteRows = False
        Me.gridPatMed.AllowUserToOrderColumns = True
        Me.gridPatMed.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridPatMed.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPatMed.Location = New System.Drawing.Point(3, 5)
        Me.gridPatMed.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gridPatMed.MultiSelect = False
        Me.gridPatMed.Name = "gridPatMed"
        Me.gridPatMed.ReadOnly = True
        Me.gridPatMed.RowTemplate.Height = 26
        Me.gridPatMed.Size = New System.Drawing.Size(613, 113)
        Me.gridPatMed.TabIndex = 24
        '
        'txtPrescri
        '
        Me.txtPrescri.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrescri.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrescri.Location = New System.Drawing.Point(104, 93)
        Me.txtPrescri.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtPrescri.Multiline = True
        Me.txtPrescri.Name = "txtPrescri"
        Me.txtPrescri.Size = New System.Drawing.Size(490, 117)
        Me.txtPrescri.TabIndex = 6
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox2.Controls.Add(Me.PnlPatient)
        Me.GroupBox2.Controls.Add(Me.Txtpatient)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.PicDelete)
        Me.GroupBox2.Controls.Add(Me.PicAddNew)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.PnlDiag)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.cmbDiagnosis)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.dtpDate)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtPrescri)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cmbDoctor)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmbPatient)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(6, 1)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(614, 220)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'PnlPatient
        '
        Me.PnlPatient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlPatient.Controls.Add(Me.cmbrec)
        Me.PnlPatient.Controls.Add(Me.cmbpn)
        Me.PnlPatient.Controls.Add(Me.Label78)
        Me.PnlPatient.Controls.Add(Me.grdpatient)
        Me.PnlPatient.Controls.Add(Me.PictureBox3)
        Me.PnlPatient.Location = New System.Drawing.Point(103, 33)
        Me.PnlPatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PnlPatient.Name = "PnlPatient"
        Me.PnlPatient.Size = New System.Drawing.Size(295, 114)
        Me.PnlPatient.TabIndex = 138
        Me.PnlPatient.Visible = False
        '
        'cmbrec
        '
        Me.cmbrec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbrec.FormattingEnabled = True
        Me.cmbrec.Items.AddRange(New Object() {"All   Records", "10   Record", "20   Record", "100 Record", "500 Record"})
        Me.cmbrec.Location = New System.Drawing.Point(171, 89)
        Me.cmbrec.Name = "cmbrec"
        Me.cmbrec.Size = New System.Drawing.Size(104, 21)
        Me.cmbrec.TabIndex = 119
        '
        'cmbpn
        '
        Me.cmbpn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpn.FormattingEnabled = True
        Me.cmbpn.Items.AddRange(New Object() {"Firtst Name", "Last Name"})
        Me.cmbpn.Location = New System.Drawing.Point(56, 89)
        Me.cmbpn.Name = "cmbpn"
        Me.cmbpn.Size = New System.Drawing.Size(108, 21)
        Me.cmbpn.TabIndex = 120
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(4, 93)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(50, 13)
        Me.Label78.TabIndex = 118
        Me.Label78.Text = "Options"
        '
        'grdpatient
        '
        Me.grdpatient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdpatient.Location = New System.Drawing.Point(1, 3)
        Me.grdpatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grdpatient.Name = "grdpatient"
        Me.grdpatient.RowTemplate.Height = 26
        Me.grdpatient.Size = New System.Drawing.Size(272, 82)
        Me.grdpatient.TabIndex = 114
        '
        'PictureBox3
        '
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = My.Resources.Resources.close
        Me.PictureBox3.InitialImage = CType(resources.GetObject("PictureBox3.InitialImage"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(275, 2)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(18, 16)
        Me.PictureBox3.TabIndex = 111
        Me.PictureBox3.TabStop = False
        '
        'Txtpatient
        '
        Me.Txtpatient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtpatient.Location = New System.Drawing.Point(103, 13)
        Me.Txtpatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Txtpatient.Name = "Txtpatient"
        Me.Txtpatient.Size = New System.Drawing.Size(181, 20)
        Me.Txtpatient.TabIndex = 137
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(91, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(12, 13)
        Me.Label16.TabIndex = 136
        Me.Label16.Text = "*"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 13)
        Me.Label15.TabIndex = 135
        Me.Label15.Text = "Owner Name"
        '
        'PicDelete
        '
        Me.PicDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicDelete.Image = My.Resources.Resources.delete1
        Me.PicDelete.Location = New System.Drawing.Point(434, 63)
        Me.PicDelete.Name = "PicDelete"
        Me.PicDelete.Size = New System.Drawing.Size(16, 21)
        Me.PicDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicDelete.TabIndex = 133
        Me.PicDelete.TabStop = False
        Me.PicDelete.Tag = "Delete"
        Me.PicDelete.Visible = False
        '
        'PicAddNew
        '
        Me.PicAddNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicAddNew.Image = My.Resources.Resources.addnew
        Me.PicAddNew.Location = New System.Drawing.Point(403, 63)
        Me.PicAddNew.Name = "PicAddNew"
        Me.PicAddNew.Size = New System.Drawing.Size(16, 21)
        Me.PicAddNew.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicAddNew.TabIndex = 132
        Me.PicAddNew.TabStop = False
        Me.PicAddNew.Tag = "Add New"
        '
        'PnlDiag
        '
        Me.PnlDiag.BackColor = System.Drawing.Color.Gainsboro
        Me.PnlDiag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlDiag.Controls.Add(Me.PictureBox2)
        Me.PnlDiag.Controls.Add(Me.gridViewDiagnosis)
        Me.PnlDiag.Location = New System.Drawing.Point(104, 86)
        Me.PnlDiag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PnlDiag.Name = "PnlDiag"
        Me.PnlDiag.Size = New System.Drawing.Size(345, 130)
        Me.PnlDiag.TabIndex = 5
        Me.PnlDiag.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = My.Resources.Resources.close
        Me.PictureBox2.InitialImage = CType(resources.GetObject("PictureBox2.InitialImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(325, 2)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(18, 16)
        Me.PictureBox2.TabIndex = 110
        Me.PictureBox2.TabStop = False
        '
        'gridViewDiagnosis
        '
        Me.gridViewDiagnosis.AllowUserToAddRows = False
        Me.gridViewDiagnosis.AllowUserToDeleteRows = False
        Me.gridViewDiagnosis.AllowUserToOrderColumns = True
        Me.gridViewDiagnosis.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridViewDiagnosis.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.gridViewDiagnosis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridViewDiagnosis.Location = New System.Drawing.Point(3, 2)
        Me.gridViewDiagnosis.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gridViewDiagnosis.Name = "gridViewDiagnosis"
        Me.gridViewDiagnosis.ReadOnly = True
        Me.gridViewDiagnosis.RowTemplate.Height = 26
        Me.gridViewDiagnosis.Size = New System.Drawing.Size(321, 124)
        Me.gridViewDiagnosis.TabIndex = 4
        Me.gridViewDiagnosis.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = My.Resources.Resources.Add_record_16x16x8b
        Me.PictureBox1.Location = New System.Drawing.Point(456, 63)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(18, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 80
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Tag = "Add Product"
        Me.PictureBox1.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(44, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 78
        Me.Label11.Text = "Product"
        '
        'cmbDiagnosis
        '
        Me.cmbDiagnosis.BackColor = System.Drawing.SystemColors.Window
        Me.cmbDiagnosis.DropDownHeight = 1
        Me.cmbDiagnosis.DropDownWidth = 1
        Me.cmbDiagnosis.FormattingEnabled = True
        Me.cmbDiagnosis.IntegralHeight = False
        Me.cmbDiagnosis.Location = New System.Drawing.Point(104, 64)
        Me.cmbDiagnosis.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbDiagnosis.Name = "cmbDiagnosis"
        Me.cmbDiagnosis.Size = New System.Drawing.Size(293, 21)
        Me.cmbDiagnosis.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(92, 91)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 13)
        Me.Label10.TabIndex = 72
        Me.Label10.Text = "*"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(50, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Doctor"
        '
        'cmbDoctor
        '
        Me.cmbDoctor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDoctor.BackColor = System.Drawing.Color.White
        Me.cmbDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoctor.FormattingEnabled = True
        Me.cmbDoctor.Location = New System.Drawing.Point(103, 38)
        Me.cmbDoctor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbDoctor.Name = "cmbDoctor"
        Me.cmbDoctor.Size = New System.Drawing.Size(180, 21)
        Me.cmbDoctor.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(337, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Animal"
        '
        'cmbPatient
        '
        Me.cmbPatient.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPatient.BackColor = System.Drawing.Color.White
        Me.cmbPatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPatient.FormattingEnabled = True
        Me.cmbPatient.Location = New System.Drawing.Point(395, 12)
        Me.cmbPatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbPatient.Name = "cmbPatient"
        Me.cmbPatient.Size = New System.Drawing.Size(169, 21)
        Me.cmbPatient.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(381, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(12, 13)
        Me.Label6.TabIndex = 70
        Me.Label6.Text = "*"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(381, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 13)
        Me.Label5.TabIndex = 69
        Me.Label5.Text = "*"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(93, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(12, 13)
        Me.Label7.TabIndex = 71
        Me.Label7.Text = "*"
        '
        'CmbOwner
        '
        Me.CmbOwner.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmbOwner.BackColor = System.Drawing.Color.White
        Me.CmbOwner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOwner.FormattingEnabled = True
        Me.CmbOwner.Location = New System.Drawing.Point(67, 228)
        Me.CmbOwner.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbOwner.Name = "CmbOwner"
        Me.CmbOwner.Size = New System.Drawing.Size(24, 21)
        Me.CmbOwner.TabIndex = 0
        Me.CmbOwner.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pansepat)
        Me.Panel1.Controls.Add(Me.gridPatMed)
        Me.Panel1.ForeColor = System.Drawing.Color.Navy
        Me.Panel1.Location = New System.Drawing.Point(3, 392)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(619, 123)
        Me.Panel1.TabIndex = 87
        '
        'PnlSePatient
        '
        Me.PnlSePatient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlSePatient.Controls.Add(Me.ComboBox1)
        Me.PnlSePatient.Controls.Add(Me.ComboBox2)
        Me.PnlSePatient.Controls.Add(Me.Label17)
        Me.PnlSePatient.Controls.Add(Me.GrdSePatient)
        Me.PnlSePatient.Controls.Add(Me.PicSeClose)
        Me.PnlSePatient.Location = New System.Drawing.Point(91, 291)
        Me.PnlSePatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PnlSePatient.Name = "PnlSePatient"
        Me.PnlSePatient.Size = New System.Drawing.Size(301, 115)
        Me.PnlSePatient.TabIndex = 124
        Me.PnlSePatient.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"All   Records", "10   Record", "20   Record", "100 Record", "500 Record"})
        Me.ComboBox1.Location = New System.Drawing.Point(171, 88)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(104, 21)
        Me.ComboBox1.TabIndex = 122
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"Firtst Name", "Last Name"})
        Me.ComboBox2.Location = New System.Drawing.Point(56, 88)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(108, 21)
        Me.ComboBox2.TabIndex = 123
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 92)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(44, 13)
        Me.Label17.TabIndex = 121
        Me.Label17.Text = "Options"
        '
        'GrdSePatient
        '
        Me.GrdSePatient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdSePatient.Location = New System.Drawing.Point(3, 2)
        Me.GrdSePatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrdSePatient.Name = "GrdSePatient"
        Me.GrdSePatient.RowTemplate.Height = 26
        Me.GrdSePatient.Size = New System.Drawing.Size(272, 82)
        Me.GrdSePatient.TabIndex = 114
        '
        'PicSeClose
        '
        Me.PicSeClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicSeClose.Image = My.Resources.Resources.close
        Me.PicSeClose.InitialImage = CType(resources.GetObject("PicSeClose.InitialImage"), System.Drawing.Image)
        Me.PicSeClose.Location = New System.Drawing.Point(281, 2)
        Me.PicSeClose.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PicSeClose.Name = "PicSeClose"
        Me.PicSeClose.Size = New System.Drawing.Size(18, 16)
        Me.PicSeClose.TabIndex = 111
        Me.PicSeClose.TabStop = False
        '
        'PatientPrescription
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 516)
        Me.Controls.Add(Me.PnlSePatient)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmbseowner)
        Me.Controls.Add(Me.GrpSearch)
        Me.Controls.Add(Me.CmbOwner)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "PatientPrescription"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Animal Prescription"
        CType(Me.Err, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSearch.ResumeLayout(False)
        Me.GrpSearch.PerformLayout()
        Me.panseprod.ResumeLayout(False)
        CType(Me.btnex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridseprod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pansepat.ResumeLayout(False)
        Me.pansepat.PerformLayout()
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridsepat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridPatMed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PnlPatient.ResumeLayout(False)
        Me.PnlPatient.PerformLayout()
        CType(Me.grdpatient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicAddNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlDiag.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewDiagnosis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.PnlSePatient.ResumeLayout(False)
        Me.PnlSePatient.PerformLayout()
        CType(Me.GrdSePatient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSeClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
