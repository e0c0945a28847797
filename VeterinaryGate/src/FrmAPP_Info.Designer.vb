<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAPP_Info
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAPP_Info))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbDoctor = New System.Windows.Forms.ComboBox
        Me.cmbPatient = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.DtPicker = New System.Windows.Forms.DateTimePicker
        Me.CmbFrom = New System.Windows.Forms.ComboBox
        Me.CmbTo = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.CmbStatus = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CmdInvoice = New System.Windows.Forms.Button
        Me.CmdFollow = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.CmdClear = New System.Windows.Forms.Button
        Me.ErrProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.PnlPatient = New System.Windows.Forms.Panel
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label36 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label35 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GrPerson = New System.Windows.Forms.GroupBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.TXTLast = New System.Windows.Forms.TextBox
        Me.TXTFirst = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.TXTMob = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbTitle = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.RDCompany = New System.Windows.Forms.RadioButton
        Me.RDPerson = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.CmbPetType = New System.Windows.Forms.ComboBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.CmbPetSex = New System.Windows.Forms.ComboBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.TXTPetName = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.CmbDr = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.reg = New System.Windows.Forms.RadioButton
        Me.Nreg = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.TXTPetNumber = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.TXTMed = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TxtMobile = New System.Windows.Forms.TextBox
        Me.Tips = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.TxtNotes = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CmbOwner = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.PnlStatus = New System.Windows.Forms.Panel
        Me.CmdColor = New System.Windows.Forms.Button
        Me.LblColor = New System.Windows.Forms.Label
        Me.LblTest = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.cmdStatus = New System.Windows.Forms.Button
        Me.CDStatus = New System.Windows.Forms.ColorDialog
        Me.Txtpatient = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmbrec = New System.Windows.Forms.ComboBox
        Me.cmbpn = New System.Windows.Forms.ComboBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.grdpatient = New System.Windows.Forms.DataGridView
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.GrCompany = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.TXTCompanymb = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.txtCompanyName = New System.Windows.Forms.TextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        CType(Me.ErrProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlPatient.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GrPerson.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PnlStatus.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.grdpatient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrCompany.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 196)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Doctor"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Animal Name"
        '
        'cmbDoctor
        '
        Me.cmbDoctor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbDoctor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoctor.FormattingEnabled = True
        Me.cmbDoctor.Location = New System.Drawing.Point(12, 227)
        Me.cmbDoctor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbDoctor.Name = "cmbDoctor"
        Me.cmbDoctor.Size = New System.Drawing.Size(385, 25)
        Me.cmbDoctor.TabIndex = 3
        '
        'cmbPatient
        '
        Me.cmbPatient.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPatient.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPatient.FormattingEnabled = True
        Me.cmbPatient.Location = New System.Drawing.Point(12, 99)
        Me.cmbPatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbPatient.Name = "cmbPatient"
        Me.cmbPatient.Size = New System.Drawing.Size(385, 25)
        Me.cmbPatient.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 17)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Owner Mobile"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 265)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 17)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Date"
        '
        'DtPicker
        '
        Me.DtPicker.Location = New System.Drawing.Point(12, 292)
        Me.DtPicker.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DtPicker.Name = "DtPicker"
        Me.DtPicker.Size = New System.Drawing.Size(281, 23)
        Me.DtPicker.TabIndex = 5
        '
        'CmbFrom
        '
        Me.CmbFrom.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbFrom.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbFrom.FormattingEnabled = True
        Me.CmbFrom.Location = New System.Drawing.Point(12, 355)
        Me.CmbFrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbFrom.Name = "CmbFrom"
        Me.CmbFrom.Size = New System.Drawing.Size(179, 25)
        Me.CmbFrom.TabIndex = 6
        '
        'CmbTo
        '
        Me.CmbTo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbTo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbTo.FormattingEnabled = True
        Me.CmbTo.Location = New System.Drawing.Point(228, 354)
        Me.CmbTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbTo.Name = "CmbTo"
        Me.CmbTo.Size = New System.Drawing.Size(179, 25)
        Me.CmbTo.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(231, 330)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 17)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "To"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 330)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 17)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "From "
        '
        'CmbStatus
        '
        Me.CmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbStatus.FormattingEnabled = True
        Me.CmbStatus.Items.AddRange(New Object() {"-Select-", "Booked", "Waiting", "Cancelled"})
        Me.CmbStatus.Location = New System.Drawing.Point(299, 290)
        Me.CmbStatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbStatus.Name = "CmbStatus"
        Me.CmbStatus.Size = New System.Drawing.Size(108, 25)
        Me.CmbStatus.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(296, 265)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 17)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Status"
        '
        'CmdInvoice
        '
        Me.CmdInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdInvoice.ForeColor = System.Drawing.Color.Navy
        Me.CmdInvoice.Location = New System.Drawing.Point(321, 526)
        Me.CmdInvoice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdInvoice.Name = "CmdInvoice"
        Me.CmdInvoice.Size = New System.Drawing.Size(82, 31)
        Me.CmdInvoice.TabIndex = 12
        Me.CmdInvoice.Text = "Invoice"
        Me.CmdInvoice.UseVisualStyleBackColor = True
        '
        'CmdFollow
        '
        Me.CmdFollow.Enabled = False
        Me.CmdFollow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdFollow.ForeColor = System.Drawing.Color.Navy
        Me.CmdFollow.Location = New System.Drawing.Point(228, 526)
        Me.CmdFollow.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdFollow.Name = "CmdFollow"
        Me.CmdFollow.Size = New System.Drawing.Size(82, 31)
        Me.CmdFollow.TabIndex = 11
        Me.CmdFollow.Text = "Follow Up"
        Me.CmdFollow.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.Navy
        Me.cmdSave.Location = New System.Drawing.Point(27, 526)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(82, 31)
        Me.cmdSave.TabIndex = 9
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Enabled = False
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.Navy
        Me.cmdEdit.Location = New System.Drawing.Point(128, 526)
        Me.cmdEdit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(82, 31)
        Me.cmdEdit.TabIndex = 10
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'CmdClear
        '
        Me.CmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClear.ForeColor = System.Drawing.Color.Navy
        Me.CmdClear.Location = New System.Drawing.Point(1572, 513)
        Me.CmdClear.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdClear.Name = "CmdClear"
        Me.CmdClear.Size = New System.Drawing.Size(71, 24)
        Me.CmdClear.TabIndex = 34
        Me.CmdClear.Text = "Clear"
        Me.CmdClear.UseVisualStyleBackColor = True
        Me.CmdClear.Visible = False
        '
        'ErrProvider
        '
        Me.ErrProvider.ContainerControl = Me
        '
        'PnlPatient
        '
        Me.PnlPatient.BackColor = System.Drawing.Color.Gainsboro
        Me.PnlPatient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlPatient.Controls.Add(Me.Button7)
        Me.PnlPatient.Controls.Add(Me.Label36)
        Me.PnlPatient.Controls.Add(Me.TextBox1)
        Me.PnlPatient.Controls.Add(Me.Label34)
        Me.PnlPatient.Controls.Add(Me.Button6)
        Me.PnlPatient.Controls.Add(Me.Label35)
        Me.PnlPatient.Controls.Add(Me.Button2)
        Me.PnlPatient.Controls.Add(Me.GroupBox5)
        Me.PnlPatient.Controls.Add(Me.GroupBox4)
        Me.PnlPatient.Controls.Add(Me.Label20)
        Me.PnlPatient.Controls.Add(Me.Label11)
        Me.PnlPatient.Controls.Add(Me.CmbDr)
        Me.PnlPatient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlPatient.ForeColor = System.Drawing.Color.Navy
        Me.PnlPatient.Location = New System.Drawing.Point(11, 4)
        Me.PnlPatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PnlPatient.Name = "PnlPatient"
        Me.PnlPatient.Size = New System.Drawing.Size(424, 578)
        Me.PnlPatient.TabIndex = 37
        Me.PnlPatient.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(309, 115)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(85, 23)
        Me.Button7.TabIndex = 42
        Me.Button7.Text = "Add New"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(23, 96)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(100, 17)
        Me.Label36.TabIndex = 41
        Me.Label36.Text = "Owner Name"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(25, 115)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(278, 23)
        Me.TextBox1.TabIndex = 40
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(112, 40)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(14, 17)
        Me.Label34.TabIndex = 39
        Me.Label34.Text = "*"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(87, 534)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(101, 30)
        Me.Button6.TabIndex = 7
        Me.Button6.Text = "Clear"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label35.Image = CType(resources.GetObject("Label35.Image"), System.Drawing.Image)
        Me.Label35.Location = New System.Drawing.Point(393, 2)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(25, 25)
        Me.Label35.TabIndex = 6
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(202, 534)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(101, 30)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Save"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.GrCompany)
        Me.GroupBox5.Controls.Add(Me.GrPerson)
        Me.GroupBox5.Controls.Add(Me.RDCompany)
        Me.GroupBox5.Controls.Add(Me.RDPerson)
        Me.GroupBox5.Enabled = False
        Me.GroupBox5.Location = New System.Drawing.Point(11, 144)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(383, 210)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Owner Data"
        '
        'GrPerson
        '
        Me.GrPerson.Controls.Add(Me.Label33)
        Me.GrPerson.Controls.Add(Me.Label32)
        Me.GrPerson.Controls.Add(Me.Label31)
        Me.GrPerson.Controls.Add(Me.Label30)
        Me.GrPerson.Controls.Add(Me.TXTLast)
        Me.GrPerson.Controls.Add(Me.TXTFirst)
        Me.GrPerson.Controls.Add(Me.Label15)
        Me.GrPerson.Controls.Add(Me.Label24)
        Me.GrPerson.Controls.Add(Me.TXTMob)
        Me.GrPerson.Controls.Add(Me.Label12)
        Me.GrPerson.Controls.Add(Me.cmbTitle)
        Me.GrPerson.Controls.Add(Me.Label14)
        Me.GrPerson.Location = New System.Drawing.Point(14, 53)
        Me.GrPerson.Name = "GrPerson"
        Me.GrPerson.Size = New System.Drawing.Size(363, 140)
        Me.GrPerson.TabIndex = 4
        Me.GrPerson.TabStop = False
        Me.GrPerson.Text = "Person"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(51, 23)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(14, 17)
        Me.Label33.TabIndex = 38
        Me.Label33.Text = "*"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(279, 78)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(14, 17)
        Me.Label32.TabIndex = 37
        Me.Label32.Text = "*"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(98, 80)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(14, 17)
        Me.Label31.TabIndex = 36
        Me.Label31.Text = "*"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(246, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(14, 17)
        Me.Label30.TabIndex = 35
        Me.Label30.Text = "*"
        '
        'TXTLast
        '
        Me.TXTLast.AutoCompleteCustomSource.AddRange(New String() {"Ahmed", "Mohammed", "Mahmoud", "Abd Allah ", "Hisham", "Sahar"})
        Me.TXTLast.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TXTLast.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TXTLast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXTLast.Location = New System.Drawing.Point(191, 105)
        Me.TXTLast.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TXTLast.MaxLength = 50
        Me.TXTLast.Name = "TXTLast"
        Me.TXTLast.Size = New System.Drawing.Size(157, 23)
        Me.TXTLast.TabIndex = 11
        '
        'TXTFirst
        '
        Me.TXTFirst.AutoCompleteCustomSource.AddRange(New String() {"Ahmed", "Mohammed", "Mahmoud", "Abd Allah ", "Hisham", "Sahar"})
        Me.TXTFirst.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TXTFirst.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TXTFirst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXTFirst.Location = New System.Drawing.Point(9, 106)
        Me.TXTFirst.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TXTFirst.MaxLength = 50
        Me.TXTFirst.Name = "TXTFirst"
        Me.TXTFirst.Size = New System.Drawing.Size(159, 23)
        Me.TXTFirst.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(188, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 17)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Mobile"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(5, 22)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 17)
        Me.Label24.TabIndex = 34
        Me.Label24.Text = "Title"
        '
        'TXTMob
        '
        Me.TXTMob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXTMob.Location = New System.Drawing.Point(191, 48)
        Me.TXTMob.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TXTMob.MaxLength = 30
        Me.TXTMob.Name = "TXTMob"
        Me.TXTMob.Size = New System.Drawing.Size(157, 23)
        Me.TXTMob.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 79)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 17)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "First Name"
        '
        'cmbTitle
        '
        Me.cmbTitle.BackColor = System.Drawing.Color.White
        Me.cmbTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTitle.FormattingEnabled = True
        Me.cmbTitle.Location = New System.Drawing.Point(9, 46)
        Me.cmbTitle.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbTitle.Name = "cmbTitle"
        Me.cmbTitle.Size = New System.Drawing.Size(159, 25)
        Me.cmbTitle.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(188, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 17)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Last Name"
        '
        'RDCompany
        '
        Me.RDCompany.AutoSize = True
        Me.RDCompany.Location = New System.Drawing.Point(230, 25)
        Me.RDCompany.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RDCompany.Name = "RDCompany"
        Me.RDCompany.Size = New System.Drawing.Size(95, 21)
        Me.RDCompany.TabIndex = 3
        Me.RDCompany.Text = "Company"
        Me.RDCompany.UseVisualStyleBackColor = True
        '
        'RDPerson
        '
        Me.RDPerson.AutoSize = True
        Me.RDPerson.Checked = True
        Me.RDPerson.Location = New System.Drawing.Point(76, 25)
        Me.RDPerson.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RDPerson.Name = "RDPerson"
        Me.RDPerson.Size = New System.Drawing.Size(80, 21)
        Me.RDPerson.TabIndex = 2
        Me.RDPerson.TabStop = True
        Me.RDPerson.Text = "Person"
        Me.RDPerson.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label74)
        Me.GroupBox4.Controls.Add(Me.CmbPetType)
        Me.GroupBox4.Controls.Add(Me.Label71)
        Me.GroupBox4.Controls.Add(Me.Label60)
        Me.GroupBox4.Controls.Add(Me.txtFile)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.Label77)
        Me.GroupBox4.Controls.Add(Me.CmbPetSex)
        Me.GroupBox4.Controls.Add(Me.Label70)
        Me.GroupBox4.Controls.Add(Me.Label54)
        Me.GroupBox4.Controls.Add(Me.TXTPetName)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Enabled = False
        Me.GroupBox4.Location = New System.Drawing.Point(11, 381)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(383, 143)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Animal Data"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label74.Location = New System.Drawing.Point(113, 80)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(14, 17)
        Me.Label74.TabIndex = 107
        Me.Label74.Text = "*"
        '
        'CmbPetType
        '
        Me.CmbPetType.BackColor = System.Drawing.SystemColors.Window
        Me.CmbPetType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPetType.FormattingEnabled = True
        Me.CmbPetType.Location = New System.Drawing.Point(14, 109)
        Me.CmbPetType.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbPetType.Name = "CmbPetType"
        Me.CmbPetType.Size = New System.Drawing.Size(163, 25)
        Me.CmbPetType.TabIndex = 105
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(11, 80)
        Me.Label71.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(97, 17)
        Me.Label71.TabIndex = 106
        Me.Label71.Text = "Animal Type"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(60, 24)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(14, 17)
        Me.Label60.TabIndex = 104
        Me.Label60.Text = "*"
        '
        'txtFile
        '
        Me.txtFile.BackColor = System.Drawing.Color.White
        Me.txtFile.Location = New System.Drawing.Point(14, 48)
        Me.txtFile.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(163, 23)
        Me.txtFile.TabIndex = 102
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(11, 24)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(34, 17)
        Me.Label26.TabIndex = 103
        Me.Label26.Text = "File"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label77.Location = New System.Drawing.Point(278, 89)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(14, 17)
        Me.Label77.TabIndex = 101
        Me.Label77.Text = "*"
        '
        'CmbPetSex
        '
        Me.CmbPetSex.BackColor = System.Drawing.Color.White
        Me.CmbPetSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPetSex.FormattingEnabled = True
        Me.CmbPetSex.Location = New System.Drawing.Point(211, 109)
        Me.CmbPetSex.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbPetSex.Name = "CmbPetSex"
        Me.CmbPetSex.Size = New System.Drawing.Size(162, 25)
        Me.CmbPetSex.TabIndex = 99
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(208, 89)
        Me.Label70.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(34, 17)
        Me.Label70.TabIndex = 100
        Me.Label70.Text = "Sex"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label54.Location = New System.Drawing.Point(278, 24)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(14, 17)
        Me.Label54.TabIndex = 70
        Me.Label54.Text = "*"
        '
        'TXTPetName
        '
        Me.TXTPetName.BackColor = System.Drawing.Color.White
        Me.TXTPetName.Location = New System.Drawing.Point(211, 48)
        Me.TXTPetName.Margin = New System.Windows.Forms.Padding(2)
        Me.TXTPetName.MaxLength = 50
        Me.TXTPetName.Name = "TXTPetName"
        Me.TXTPetName.Size = New System.Drawing.Size(162, 23)
        Me.TXTPetName.TabIndex = 68
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(208, 24)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(56, 17)
        Me.Label25.TabIndex = 69
        Me.Label25.Text = "Animal"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(23, 42)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 17)
        Me.Label20.TabIndex = 9
        Me.Label20.Text = "Doctor"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(3, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(124, 17)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Pet has no file yet!"
        '
        'CmbDr
        '
        Me.CmbDr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbDr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbDr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDr.FormattingEnabled = True
        Me.CmbDr.Location = New System.Drawing.Point(25, 62)
        Me.CmbDr.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbDr.Name = "CmbDr"
        Me.CmbDr.Size = New System.Drawing.Size(352, 25)
        Me.CmbDr.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Location = New System.Drawing.Point(1509, 305)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(43, 19)
        Me.GroupBox2.TabIndex = 73
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Owner Data"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(298, 127)
        Me.Button4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(82, 31)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Continue"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.reg)
        Me.GroupBox3.Controls.Add(Me.Nreg)
        Me.GroupBox3.Location = New System.Drawing.Point(170, 73)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(49, 46)
        Me.GroupBox3.TabIndex = 147
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "The patient ( register / non-register )"
        '
        'reg
        '
        Me.reg.AutoSize = True
        Me.reg.Location = New System.Drawing.Point(10, 20)
        Me.reg.Name = "reg"
        Me.reg.Size = New System.Drawing.Size(85, 21)
        Me.reg.TabIndex = 145
        Me.reg.TabStop = True
        Me.reg.Text = "register"
        Me.reg.UseVisualStyleBackColor = True
        '
        'Nreg
        '
        Me.Nreg.AutoSize = True
        Me.Nreg.Location = New System.Drawing.Point(267, 19)
        Me.Nreg.Name = "Nreg"
        Me.Nreg.Size = New System.Drawing.Size(118, 21)
        Me.Nreg.TabIndex = 146
        Me.Nreg.TabStop = True
        Me.Nreg.Text = "non-register"
        Me.Nreg.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.TXTPetNumber)
        Me.GroupBox1.Location = New System.Drawing.Point(1582, 432)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(18, 14)
        Me.GroupBox1.TabIndex = 72
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Animal Data"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(209, 43)
        Me.Label47.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(93, 17)
        Me.Label47.TabIndex = 69
        Me.Label47.Text = "Pet Number"
        '
        'TXTPetNumber
        '
        Me.TXTPetNumber.BackColor = System.Drawing.Color.White
        Me.TXTPetNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXTPetNumber.Location = New System.Drawing.Point(202, 58)
        Me.TXTPetNumber.Margin = New System.Windows.Forms.Padding(2)
        Me.TXTPetNumber.MaxLength = 30
        Me.TXTPetNumber.Name = "TXTPetNumber"
        Me.TXTPetNumber.Size = New System.Drawing.Size(180, 23)
        Me.TXTPetNumber.TabIndex = 68
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(1572, 557)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(21, 10)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "Create File"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TXTMed
        '
        Me.TXTMed.AutoCompleteCustomSource.AddRange(New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.TXTMed.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TXTMed.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TXTMed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXTMed.Location = New System.Drawing.Point(1572, 486)
        Me.TXTMed.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TXTMed.MaxLength = 1
        Me.TXTMed.Name = "TXTMed"
        Me.TXTMed.Size = New System.Drawing.Size(28, 23)
        Me.TXTMed.TabIndex = 10
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(1567, 471)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 17)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "MI"
        '
        'TxtMobile
        '
        Me.TxtMobile.Location = New System.Drawing.Point(12, 165)
        Me.TxtMobile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtMobile.Name = "TxtMobile"
        Me.TxtMobile.Size = New System.Drawing.Size(384, 23)
        Me.TxtMobile.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.BackgroundImage = Global.VeterinaryGate.My.Resources.Resources.imBrush
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(406, 290)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 23)
        Me.Button1.TabIndex = 140
        Me.Tips.SetToolTip(Me.Button1, "Change Color")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(72, 198)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 17)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "*"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(356, 263)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 17)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "*"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(72, 263)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(14, 17)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "*"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(77, 331)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(14, 17)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "*"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(296, 330)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(14, 17)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "*"
        '
        'TxtNotes
        '
        Me.TxtNotes.Location = New System.Drawing.Point(20, 419)
        Me.TxtNotes.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtNotes.MaxLength = 90
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNotes.Size = New System.Drawing.Size(385, 90)
        Me.TxtNotes.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 392)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 17)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Notes"
        '
        'CmbOwner
        '
        Me.CmbOwner.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CmbOwner.BackColor = System.Drawing.Color.White
        Me.CmbOwner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOwner.FormattingEnabled = True
        Me.CmbOwner.Location = New System.Drawing.Point(818, 491)
        Me.CmbOwner.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbOwner.Name = "CmbOwner"
        Me.CmbOwner.Size = New System.Drawing.Size(23, 25)
        Me.CmbOwner.TabIndex = 0
        Me.CmbOwner.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(9, 14)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 17)
        Me.Label19.TabIndex = 139
        Me.Label19.Text = "Owner Name"
        '
        'PnlStatus
        '
        Me.PnlStatus.BackColor = System.Drawing.Color.Thistle
        Me.PnlStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlStatus.Controls.Add(Me.CmdColor)
        Me.PnlStatus.Controls.Add(Me.LblColor)
        Me.PnlStatus.Controls.Add(Me.LblTest)
        Me.PnlStatus.Controls.Add(Me.Label23)
        Me.PnlStatus.Controls.Add(Me.Label28)
        Me.PnlStatus.Controls.Add(Me.cmdStatus)
        Me.PnlStatus.Location = New System.Drawing.Point(179, 271)
        Me.PnlStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.PnlStatus.Name = "PnlStatus"
        Me.PnlStatus.Size = New System.Drawing.Size(256, 76)
        Me.PnlStatus.TabIndex = 141
        Me.PnlStatus.Visible = False
        '
        'CmdColor
        '
        Me.CmdColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdColor.Location = New System.Drawing.Point(46, 9)
        Me.CmdColor.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdColor.Name = "CmdColor"
        Me.CmdColor.Size = New System.Drawing.Size(90, 26)
        Me.CmdColor.TabIndex = 2
        Me.CmdColor.Text = "Pick Color"
        Me.CmdColor.UseVisualStyleBackColor = True
        '
        'LblColor
        '
        Me.LblColor.AutoSize = True
        Me.LblColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LblColor.Location = New System.Drawing.Point(79, 20)
        Me.LblColor.Name = "LblColor"
        Me.LblColor.Size = New System.Drawing.Size(73, 19)
        Me.LblColor.TabIndex = 50
        Me.LblColor.Text = "Pick Color"
        Me.LblColor.Visible = False
        '
        'LblTest
        '
        Me.LblTest.Location = New System.Drawing.Point(136, 10)
        Me.LblTest.Name = "LblTest"
        Me.LblTest.Size = New System.Drawing.Size(86, 26)
        Me.LblTest.TabIndex = 49
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(1, 13)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(46, 17)
        Me.Label23.TabIndex = 48
        Me.Label23.Text = "Color"
        '
        'Label28
        '
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label28.Image = CType(resources.GetObject("Label28.Image"), System.Drawing.Image)
        Me.Label28.Location = New System.Drawing.Point(230, 0)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(25, 25)
        Me.Label28.TabIndex = 5
        '
        'cmdStatus
        '
        Me.cmdStatus.Location = New System.Drawing.Point(97, 39)
        Me.cmdStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdStatus.Name = "cmdStatus"
        Me.cmdStatus.Size = New System.Drawing.Size(75, 24)
        Me.cmdStatus.TabIndex = 3
        Me.cmdStatus.Text = "Save"
        Me.cmdStatus.UseVisualStyleBackColor = True
        '
        'Txtpatient
        '
        Me.Txtpatient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtpatient.Location = New System.Drawing.Point(12, 38)
        Me.Txtpatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Txtpatient.Name = "Txtpatient"
        Me.Txtpatient.Size = New System.Drawing.Size(384, 23)
        Me.Txtpatient.TabIndex = 143
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmbrec)
        Me.Panel1.Controls.Add(Me.cmbpn)
        Me.Panel1.Controls.Add(Me.Label78)
        Me.Panel1.Controls.Add(Me.grdpatient)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Location = New System.Drawing.Point(11, 62)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(384, 199)
        Me.Panel1.TabIndex = 144
        Me.Panel1.Visible = False
        '
        'cmbrec
        '
        Me.cmbrec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbrec.FormattingEnabled = True
        Me.cmbrec.Items.AddRange(New Object() {"All   Records", "10   Record", "20   Record", "100 Record", "500 Record"})
        Me.cmbrec.Location = New System.Drawing.Point(193, 164)
        Me.cmbrec.Name = "cmbrec"
        Me.cmbrec.Size = New System.Drawing.Size(104, 25)
        Me.cmbrec.TabIndex = 119
        '
        'cmbpn
        '
        Me.cmbpn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpn.FormattingEnabled = True
        Me.cmbpn.Items.AddRange(New Object() {"Firtst Name", "Last Name"})
        Me.cmbpn.Location = New System.Drawing.Point(78, 164)
        Me.cmbpn.Name = "cmbpn"
        Me.cmbpn.Size = New System.Drawing.Size(108, 25)
        Me.cmbpn.TabIndex = 120
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(8, 168)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(64, 17)
        Me.Label78.TabIndex = 118
        Me.Label78.Text = "Options"
        '
        'grdpatient
        '
        Me.grdpatient.AllowUserToAddRows = False
        Me.grdpatient.AllowUserToDeleteRows = False
        Me.grdpatient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdpatient.Location = New System.Drawing.Point(3, 4)
        Me.grdpatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grdpatient.Name = "grdpatient"
        Me.grdpatient.ReadOnly = True
        Me.grdpatient.RowTemplate.Height = 26
        Me.grdpatient.Size = New System.Drawing.Size(354, 148)
        Me.grdpatient.TabIndex = 114
        '
        'PictureBox3
        '
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = Global.VeterinaryGate.My.Resources.Resources.close
        Me.PictureBox3.InitialImage = CType(resources.GetObject("PictureBox3.InitialImage"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(361, 2)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(18, 16)
        Me.PictureBox3.TabIndex = 111
        Me.PictureBox3.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(125, 70)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(14, 17)
        Me.Label21.TabIndex = 148
        Me.Label21.Text = "*"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(125, 137)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 17)
        Me.Label22.TabIndex = 149
        Me.Label22.Text = "*"
        '
        'GrCompany
        '
        Me.GrCompany.Controls.Add(Me.Label29)
        Me.GrCompany.Controls.Add(Me.Label27)
        Me.GrCompany.Controls.Add(Me.TXTCompanymb)
        Me.GrCompany.Controls.Add(Me.Label56)
        Me.GrCompany.Controls.Add(Me.Label61)
        Me.GrCompany.Controls.Add(Me.txtCompanyName)
        Me.GrCompany.Location = New System.Drawing.Point(13, 50)
        Me.GrCompany.Name = "GrCompany"
        Me.GrCompany.Size = New System.Drawing.Size(363, 148)
        Me.GrCompany.TabIndex = 150
        Me.GrCompany.TabStop = False
        Me.GrCompany.Text = "Company"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(80, 88)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(14, 17)
        Me.Label29.TabIndex = 31
        Me.Label29.Text = "*"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(19, 88)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 17)
        Me.Label27.TabIndex = 30
        Me.Label27.Text = "Mobile"
        '
        'TXTCompanymb
        '
        Me.TXTCompanymb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXTCompanymb.Location = New System.Drawing.Point(22, 110)
        Me.TXTCompanymb.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TXTCompanymb.MaxLength = 30
        Me.TXTCompanymb.Name = "TXTCompanymb"
        Me.TXTCompanymb.Size = New System.Drawing.Size(304, 23)
        Me.TXTCompanymb.TabIndex = 29
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label56.Location = New System.Drawing.Point(149, 31)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(14, 17)
        Me.Label56.TabIndex = 28
        Me.Label56.Text = "*"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(19, 32)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(120, 17)
        Me.Label61.TabIndex = 27
        Me.Label61.Text = "Company Name"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.BackColor = System.Drawing.Color.White
        Me.txtCompanyName.Location = New System.Drawing.Point(22, 55)
        Me.txtCompanyName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtCompanyName.MaxLength = 100
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(304, 23)
        Me.txtCompanyName.TabIndex = 26
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(234, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(164, 32)
        Me.Button5.TabIndex = 151
        Me.Button5.Text = "Add New Animal File"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.ComboBox1)
        Me.Panel2.Controls.Add(Me.ComboBox2)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.DataGridView1)
        Me.Panel2.Location = New System.Drawing.Point(36, 145)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(383, 186)
        Me.Panel2.TabIndex = 152
        Me.Panel2.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"All   Records", "10   Record", "20   Record", "100 Record", "500 Record"})
        Me.ComboBox1.Location = New System.Drawing.Point(192, 155)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(104, 25)
        Me.ComboBox1.TabIndex = 122
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"Firtst Name", "Last Name"})
        Me.ComboBox2.Location = New System.Drawing.Point(77, 155)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(108, 25)
        Me.ComboBox2.TabIndex = 123
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(7, 159)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(64, 17)
        Me.Label38.TabIndex = 121
        Me.Label38.Text = "Options"
        '
        'Label37
        '
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label37.Image = CType(resources.GetObject("Label37.Image"), System.Drawing.Image)
        Me.Label37.Location = New System.Drawing.Point(354, 6)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(25, 25)
        Me.Label37.TabIndex = 7
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(3, 5)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 26
        Me.DataGridView1.Size = New System.Drawing.Size(350, 141)
        Me.DataGridView1.TabIndex = 0
        '
        'FrmAPP_Info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 592)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PnlPatient)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CmdClear)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TXTMed)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.PnlStatus)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CmbOwner)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtMobile)
        Me.Controls.Add(Me.CmdInvoice)
        Me.Controls.Add(Me.CmdFollow)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.CmbStatus)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CmbFrom)
        Me.Controls.Add(Me.CmbTo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DtPicker)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbPatient)
        Me.Controls.Add(Me.cmbDoctor)
        Me.Controls.Add(Me.Txtpatient)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Button5)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAPP_Info"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Appointments"
        CType(Me.ErrProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlPatient.ResumeLayout(False)
        Me.PnlPatient.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GrPerson.ResumeLayout(False)
        Me.GrPerson.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PnlStatus.ResumeLayout(False)
        Me.PnlStatus.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grdpatient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrCompany.ResumeLayout(False)
        Me.GrCompany.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
