Partial Class frmPatFile
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPatFile))
        Me.cmbDoctor = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RDCompany = New System.Windows.Forms.RadioButton()
        Me.RDPerson = New System.Windows.Forms.RadioButton()
        Me.txtoccupation = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtemployeer = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cmbNationality = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GrbPerson = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtMI = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbCountry = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtMobile = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFirstname = New System.Windows.Forms.TextBox()
        Me.cmbTitle = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GrbCompany = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtcontactmail = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.TxtContactMob = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.CmbCoCountry = New System.Windows.Forms.ComboBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtCompanyFax = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtCompanyEmail = New System.Windows.Forms.TextBox()
        Me.TxtCompanyZipCode = New System.Windows.Forms.TextBox()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.TxtComoanyPhone = New System.Windows.Forms.TextBox()
        Me.txtCompanyCity = New System.Windows.Forms.TextBox()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.txtCompanyState = New System.Windows.Forms.TextBox()
        Me.cmbmarital = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.cmbSex = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.clbDisease = New System.Windows.Forms.CheckedListBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmbGenitic = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtMedication = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbReferral = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbGroup = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtInsurance = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbInsurance = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.dtpEntry = New System.Windows.Forms.DateTimePicker()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.GrpSearch = New System.Windows.Forms.GroupBox()
        Me.Dtto = New System.Windows.Forms.DateTimePicker()
        Me.CmbSePetType = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.CmbBreed = New System.Windows.Forms.ComboBox()
        Me.Dtfrom = New System.Windows.Forms.DateTimePicker()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.PatLastName = New System.Windows.Forms.TextBox()
        Me.CmdPets = New System.Windows.Forms.Button()
        Me.cmdPriList = New System.Windows.Forms.Button()
        Me.cmbGroupBy = New System.Windows.Forms.ComboBox()
        Me.cmdPriPatient = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmdgr = New System.Windows.Forms.Button()
        Me.lb1 = New System.Windows.Forms.Label()
        Me.cmbgrpat = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Cmbgraph = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbSeSex = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.cmbSeCountry = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cmbSeInsuCo = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmbSeGroup = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cmbSeDoctor = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtSePatient = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.ChkPets = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cmbSePatient = New System.Windows.Forms.ComboBox()
        Me.gridPatient = New System.Windows.Forms.DataGridView()
        Me.cmdUpload = New System.Windows.Forms.Button()
        Me.cmdClearPh = New System.Windows.Forms.Button()
        Me.ofdPatientPhoto = New System.Windows.Forms.OpenFileDialog()
        Me.Err = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.pbPatient = New PhotoBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.CmbSexStatus = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.nCurr = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.lAdd = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TxtSilcScreen = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.PicDelete = New System.Windows.Forms.PictureBox()
        Me.PicAddNew = New System.Windows.Forms.PictureBox()
        Me.CmbPetType = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.CmbPetSex = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.TXTPetName = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TXTPetNumber = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.PicDeleteDesease = New System.Windows.Forms.PictureBox()
        Me.PicAddNewDisease = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpBirth = New System.Windows.Forms.DateTimePicker()
        Me.CmdAddPet = New System.Windows.Forms.Button()
        Me.gridViewPets = New System.Windows.Forms.DataGridView()
        Me.LblPets = New System.Windows.Forms.Label()
        Me.cmdClosePets = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PnlDisease = New System.Windows.Forms.Panel()
        Me.Disease = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtdisease = New System.Windows.Forms.TextBox()
        Me.pPoss = New System.Windows.Forms.Panel()
        Me.cmbrec = New System.Windows.Forms.ComboBox()
        Me.cmbpn = New System.Windows.Forms.ComboBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.gridResult = New System.Windows.Forms.DataGridView()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GrbPerson.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrbCompany.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.GrpSearch.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.gridPatient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.pbPatient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PicDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicAddNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PicDeleteDesease, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicAddNewDisease, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewPets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PnlDisease.SuspendLayout()
        Me.pPoss.SuspendLayout()
        CType(Me.gridResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbDoctor
        '
        Me.cmbDoctor.BackColor = System.Drawing.Color.White
        Me.cmbDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoctor.FormattingEnabled = True
        Me.cmbDoctor.Location = New System.Drawing.Point(139, 18)
        Me.cmbDoctor.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbDoctor.Name = "cmbDoctor"
        Me.cmbDoctor.Size = New System.Drawing.Size(152, 21)
        Me.cmbDoctor.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(87, 23)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Doctor"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RDCompany)
        Me.GroupBox2.Controls.Add(Me.RDPerson)
        Me.GroupBox2.Controls.Add(Me.txtoccupation)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.txtemployeer)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.cmbNationality)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.GrbPerson)
        Me.GroupBox2.Controls.Add(Me.GrbCompany)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(4, 108)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(726, 183)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Owner Data"
        '
        'RDCompany
        '
        Me.RDCompany.AutoSize = True
        Me.RDCompany.Location = New System.Drawing.Point(384, 14)
        Me.RDCompany.Name = "RDCompany"
        Me.RDCompany.Size = New System.Drawing.Size(76, 17)
        Me.RDCompany.TabIndex = 1
        Me.RDCompany.Text = "Company"
        Me.RDCompany.UseVisualStyleBackColor = True
        '
        'RDPerson
        '
        Me.RDPerson.AutoSize = True
        Me.RDPerson.Checked = True
        Me.RDPerson.Location = New System.Drawing.Point(252, 14)
        Me.RDPerson.Name = "RDPerson"
        Me.RDPerson.Size = New System.Drawing.Size(64, 17)
        Me.RDPerson.TabIndex = 0
        Me.RDPerson.TabStop = True
        Me.RDPerson.Text = "Person"
        Me.RDPerson.UseVisualStyleBackColor = True
        '
        'txtoccupation
        '
        Me.txtoccupation.BackColor = System.Drawing.SystemColors.Window
        Me.txtoccupation.Location = New System.Drawing.Point(616, 288)
        Me.txtoccupation.Margin = New System.Windows.Forms.Padding(2)
        Me.txtoccupation.MaxLength = 50
        Me.txtoccupation.Name = "txtoccupation"
        Me.txtoccupation.Size = New System.Drawing.Size(127, 20)
        Me.txtoccupation.TabIndex = 28
        Me.txtoccupation.Visible = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(540, 291)
        Me.Label43.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(72, 13)
        Me.Label43.TabIndex = 85
        Me.Label43.Text = "Occupation"
        Me.Label43.Visible = False
        '
        'txtemployeer
        '
        Me.txtemployeer.BackColor = System.Drawing.SystemColors.Window
        Me.txtemployeer.Location = New System.Drawing.Point(405, 289)
        Me.txtemployeer.Margin = New System.Windows.Forms.Padding(2)
        Me.txtemployeer.MaxLength = 50
        Me.txtemployeer.Name = "txtemployeer"
        Me.txtemployeer.Size = New System.Drawing.Size(134, 20)
        Me.txtemployeer.TabIndex = 27
        Me.txtemployeer.Visible = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(341, 292)
        Me.Label42.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(58, 13)
        Me.Label42.TabIndex = 83
        Me.Label42.Text = "Employer"
        Me.Label42.Visible = False
        '
        'cmbNationality
        '
        Me.cmbNationality.BackColor = System.Drawing.SystemColors.Window
        Me.cmbNationality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNationality.FormattingEnabled = True
        Me.cmbNationality.Location = New System.Drawing.Point(144, 289)
        Me.cmbNationality.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbNationality.Name = "cmbNationality"
        Me.cmbNationality.Size = New System.Drawing.Size(131, 21)
        Me.cmbNationality.TabIndex = 26
        Me.cmbNationality.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(69, 292)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "Nationality"
        Me.Label7.Visible = False
        '
        'GrbPerson
        '
        Me.GrbPerson.Controls.Add(Me.PictureBox3)
        Me.GrbPerson.Controls.Add(Me.PictureBox4)
        Me.GrbPerson.Controls.Add(Me.Label16)
        Me.GrbPerson.Controls.Add(Me.Label31)
        Me.GrbPerson.Controls.Add(Me.Label52)
        Me.GrbPerson.Controls.Add(Me.Label40)
        Me.GrbPerson.Controls.Add(Me.txtAddress2)
        Me.GrbPerson.Controls.Add(Me.txtMI)
        Me.GrbPerson.Controls.Add(Me.Label26)
        Me.GrbPerson.Controls.Add(Me.Label25)
        Me.GrbPerson.Controls.Add(Me.cmbCountry)
        Me.GrbPerson.Controls.Add(Me.Label21)
        Me.GrbPerson.Controls.Add(Me.txtState)
        Me.GrbPerson.Controls.Add(Me.Label19)
        Me.GrbPerson.Controls.Add(Me.txtCity)
        Me.GrbPerson.Controls.Add(Me.Label20)
        Me.GrbPerson.Controls.Add(Me.txtAddress1)
        Me.GrbPerson.Controls.Add(Me.Label17)
        Me.GrbPerson.Controls.Add(Me.txtEmail)
        Me.GrbPerson.Controls.Add(Me.Label13)
        Me.GrbPerson.Controls.Add(Me.txtZip)
        Me.GrbPerson.Controls.Add(Me.Label18)
        Me.GrbPerson.Controls.Add(Me.txtMobile)
        Me.GrbPerson.Controls.Add(Me.Label12)
        Me.GrbPerson.Controls.Add(Me.txtFax)
        Me.GrbPerson.Controls.Add(Me.Label10)
        Me.GrbPerson.Controls.Add(Me.txtPhone)
        Me.GrbPerson.Controls.Add(Me.Label9)
        Me.GrbPerson.Controls.Add(Me.Label5)
        Me.GrbPerson.Controls.Add(Me.txtFirstname)
        Me.GrbPerson.Controls.Add(Me.cmbTitle)
        Me.GrbPerson.Controls.Add(Me.Label3)
        Me.GrbPerson.Controls.Add(Me.txtLastName)
        Me.GrbPerson.Controls.Add(Me.Label4)
        Me.GrbPerson.Location = New System.Drawing.Point(8, 30)
        Me.GrbPerson.Name = "GrbPerson"
        Me.GrbPerson.Size = New System.Drawing.Size(707, 142)
        Me.GrbPerson.TabIndex = 2
        Me.GrbPerson.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = My.Resources.Resources.delete1
        Me.PictureBox3.Location = New System.Drawing.Point(688, 80)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 21)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 115
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Tag = "Delete"
        '
        'PictureBox4
        '
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Image = My.Resources.Resources.addnew
        Me.PictureBox4.Location = New System.Drawing.Point(670, 80)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 21)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 114
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Tag = "Add New"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(161, 47)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(12, 13)
        Me.Label16.TabIndex = 79
        Me.Label16.Text = "*"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(31, 17)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(12, 13)
        Me.Label31.TabIndex = 78
        Me.Label31.Text = "*"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(160, 16)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(12, 13)
        Me.Label52.TabIndex = 76
        Me.Label52.Text = "*"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(385, 16)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(12, 13)
        Me.Label40.TabIndex = 65
        Me.Label40.Text = "*"
        '
        'txtAddress2
        '
        Me.txtAddress2.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress2.Location = New System.Drawing.Point(582, 175)
        Me.txtAddress2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(10, 20)
        Me.txtAddress2.TabIndex = 49
        Me.txtAddress2.Visible = False
        '
        'txtMI
        '
        Me.txtMI.BackColor = System.Drawing.Color.White
        Me.txtMI.Location = New System.Drawing.Point(299, 23)
        Me.txtMI.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMI.MaxLength = 1
        Me.txtMI.Name = "txtMI"
        Me.txtMI.Size = New System.Drawing.Size(26, 20)
        Me.txtMI.TabIndex = 2
        Me.txtMI.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(543, 197)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(63, 13)
        Me.Label26.TabIndex = 50
        Me.Label26.Text = "Address 2"
        Me.Label26.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(277, 26)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(21, 13)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "MI"
        Me.Label25.Visible = False
        '
        'cmbCountry
        '
        Me.cmbCountry.BackColor = System.Drawing.SystemColors.Window
        Me.cmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCountry.FormattingEnabled = True
        Me.cmbCountry.Location = New System.Drawing.Point(564, 80)
        Me.cmbCountry.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Size = New System.Drawing.Size(104, 21)
        Me.cmbCountry.TabIndex = 10
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(508, 84)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 13)
        Me.Label21.TabIndex = 45
        Me.Label21.Text = "Country"
        '
        'txtState
        '
        Me.txtState.BackColor = System.Drawing.SystemColors.Window
        Me.txtState.Location = New System.Drawing.Point(173, 81)
        Me.txtState.Margin = New System.Windows.Forms.Padding(2)
        Me.txtState.MaxLength = 50
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(106, 20)
        Me.txtState.TabIndex = 8
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(126, 84)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(37, 13)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "State"
        '
        'txtCity
        '
        Me.txtCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtCity.Location = New System.Drawing.Point(397, 81)
        Me.txtCity.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCity.MaxLength = 50
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(104, 20)
        Me.txtCity.TabIndex = 9
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(358, 84)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(28, 13)
        Me.Label20.TabIndex = 43
        Me.Label20.Text = "City"
        '
        'txtAddress1
        '
        Me.txtAddress1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress1.Location = New System.Drawing.Point(397, 110)
        Me.txtAddress1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAddress1.MaxLength = 100
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(274, 20)
        Me.txtAddress1.TabIndex = 12
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(334, 114)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(52, 13)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Address"
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.Location = New System.Drawing.Point(564, 22)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(2)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(104, 20)
        Me.txtEmail.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(523, 26)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "Email"
        '
        'txtZip
        '
        Me.txtZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtZip.Location = New System.Drawing.Point(173, 110)
        Me.txtZip.Margin = New System.Windows.Forms.Padding(2)
        Me.txtZip.MaxLength = 30
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(106, 20)
        Me.txtZip.TabIndex = 11
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(64, 114)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(99, 13)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "Zip/Postal Code"
        '
        'txtMobile
        '
        Me.txtMobile.BackColor = System.Drawing.Color.White
        Me.txtMobile.Location = New System.Drawing.Point(173, 53)
        Me.txtMobile.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMobile.MaxLength = 30
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(104, 20)
        Me.txtMobile.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(124, 56)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 13)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Mobile"
        '
        'txtFax
        '
        Me.txtFax.BackColor = System.Drawing.Color.White
        Me.txtFax.Location = New System.Drawing.Point(564, 53)
        Me.txtFax.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFax.MaxLength = 30
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(104, 20)
        Me.txtFax.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(533, 56)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Fax"
        '
        'txtPhone
        '
        Me.txtPhone.BackColor = System.Drawing.Color.White
        Me.txtPhone.Location = New System.Drawing.Point(397, 53)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPhone.MaxLength = 30
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(104, 20)
        Me.txtPhone.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(348, 56)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Phone"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 23)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Title"
        '
        'txtFirstname
        '
        Me.txtFirstname.BackColor = System.Drawing.Color.White
        Me.txtFirstname.Location = New System.Drawing.Point(173, 23)
        Me.txtFirstname.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFirstname.MaxLength = 50
        Me.txtFirstname.Name = "txtFirstname"
        Me.txtFirstname.Size = New System.Drawing.Size(104, 20)
        Me.txtFirstname.TabIndex = 1
        '
        'cmbTitle
        '
        Me.cmbTitle.BackColor = System.Drawing.Color.White
        Me.cmbTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTitle.FormattingEnabled = True
        Me.cmbTitle.Location = New System.Drawing.Point(43, 24)
        Me.cmbTitle.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbTitle.Name = "cmbTitle"
        Me.cmbTitle.Size = New System.Drawing.Size(58, 21)
        Me.cmbTitle.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(327, 24)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Last Name"
        '
        'txtLastName
        '
        Me.txtLastName.BackColor = System.Drawing.Color.White
        Me.txtLastName.Location = New System.Drawing.Point(397, 20)
        Me.txtLastName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLastName.MaxLength = 50
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(104, 20)
        Me.txtLastName.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(103, 24)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "First Name"
        '
        'GrbCompany
        '
        Me.GrbCompany.Controls.Add(Me.PictureBox1)
        Me.GrbCompany.Controls.Add(Me.PictureBox2)
        Me.GrbCompany.Controls.Add(Me.Label56)
        Me.GrbCompany.Controls.Add(Me.GroupBox8)
        Me.GrbCompany.Controls.Add(Me.CmbCoCountry)
        Me.GrbCompany.Controls.Add(Me.Label61)
        Me.GrbCompany.Controls.Add(Me.Label62)
        Me.GrbCompany.Controls.Add(Me.Label63)
        Me.GrbCompany.Controls.Add(Me.Label64)
        Me.GrbCompany.Controls.Add(Me.Label65)
        Me.GrbCompany.Controls.Add(Me.Label66)
        Me.GrbCompany.Controls.Add(Me.Label67)
        Me.GrbCompany.Controls.Add(Me.txtCompanyFax)
        Me.GrbCompany.Controls.Add(Me.Label68)
        Me.GrbCompany.Controls.Add(Me.Label69)
        Me.GrbCompany.Controls.Add(Me.txtCompanyEmail)
        Me.GrbCompany.Controls.Add(Me.TxtCompanyZipCode)
        Me.GrbCompany.Controls.Add(Me.txtAddress)
        Me.GrbCompany.Controls.Add(Me.TxtComoanyPhone)
        Me.GrbCompany.Controls.Add(Me.txtCompanyCity)
        Me.GrbCompany.Controls.Add(Me.txtCompanyName)
        Me.GrbCompany.Controls.Add(Me.txtCompanyState)
        Me.GrbCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrbCompany.ForeColor = System.Drawing.Color.Navy
        Me.GrbCompany.Location = New System.Drawing.Point(8, 30)
        Me.GrbCompany.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrbCompany.Name = "GrbCompany"
        Me.GrbCompany.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrbCompany.Size = New System.Drawing.Size(712, 146)
        Me.GrbCompany.TabIndex = 2
        Me.GrbCompany.TabStop = False
        Me.GrbCompany.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = My.Resources.Resources.delete1
        Me.PictureBox1.Location = New System.Drawing.Point(308, 75)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 21)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 121
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Tag = "Delete"
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = My.Resources.Resources.addnew
        Me.PictureBox2.Location = New System.Drawing.Point(290, 75)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 21)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 120
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Tag = "Add New"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label56.Location = New System.Drawing.Point(124, 17)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(12, 13)
        Me.Label56.TabIndex = 25
        Me.Label56.Text = "*"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label55)
        Me.GroupBox8.Controls.Add(Me.txtcontactmail)
        Me.GroupBox8.Controls.Add(Me.Label57)
        Me.GroupBox8.Controls.Add(Me.txtName)
        Me.GroupBox8.Controls.Add(Me.TxtContactMob)
        Me.GroupBox8.Controls.Add(Me.Label58)
        Me.GroupBox8.Controls.Add(Me.Label59)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox8.Location = New System.Drawing.Point(8, 100)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox8.Size = New System.Drawing.Size(699, 42)
        Me.GroupBox8.TabIndex = 9
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Contact Person"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label55.Location = New System.Drawing.Point(409, 10)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(12, 13)
        Me.Label55.TabIndex = 26
        Me.Label55.Text = "*"
        '
        'txtcontactmail
        '
        Me.txtcontactmail.Location = New System.Drawing.Point(587, 14)
        Me.txtcontactmail.MaxLength = 50
        Me.txtcontactmail.Name = "txtcontactmail"
        Me.txtcontactmail.Size = New System.Drawing.Size(104, 20)
        Me.txtcontactmail.TabIndex = 11
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(543, 17)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(37, 13)
        Me.Label57.TabIndex = 19
        Me.Label57.Text = "Email"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(131, 15)
        Me.txtName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(150, 20)
        Me.txtName.TabIndex = 9
        '
        'TxtContactMob
        '
        Me.TxtContactMob.Location = New System.Drawing.Point(427, 11)
        Me.TxtContactMob.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtContactMob.MaxLength = 30
        Me.TxtContactMob.Name = "TxtContactMob"
        Me.TxtContactMob.Size = New System.Drawing.Size(104, 20)
        Me.TxtContactMob.TabIndex = 10
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(79, 18)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(39, 13)
        Me.Label58.TabIndex = 15
        Me.Label58.Text = "Name"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(369, 17)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(44, 13)
        Me.Label59.TabIndex = 14
        Me.Label59.Text = "Mobile"
        '
        'CmbCoCountry
        '
        Me.CmbCoCountry.BackColor = System.Drawing.Color.White
        Me.CmbCoCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCoCountry.FormattingEnabled = True
        Me.CmbCoCountry.Location = New System.Drawing.Point(139, 75)
        Me.CmbCoCountry.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbCoCountry.Name = "CmbCoCountry"
        Me.CmbCoCountry.Size = New System.Drawing.Size(149, 21)
        Me.CmbCoCountry.TabIndex = 6
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(28, 19)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(94, 13)
        Me.Label61.TabIndex = 16
        Me.Label61.Text = "Company Name"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(552, 51)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(37, 13)
        Me.Label62.TabIndex = 15
        Me.Label62.Text = "State"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(386, 21)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(43, 13)
        Me.Label63.TabIndex = 14
        Me.Label63.Text = "Phone"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(401, 46)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(28, 13)
        Me.Label64.TabIndex = 13
        Me.Label64.Text = "City"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(330, 74)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(99, 13)
        Me.Label65.TabIndex = 12
        Me.Label65.Text = "Zip/Postal Code"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(562, 20)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(27, 13)
        Me.Label66.TabIndex = 11
        Me.Label66.Text = "Fax"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(70, 48)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(52, 13)
        Me.Label67.TabIndex = 10
        Me.Label67.Text = "Address"
        '
        'txtCompanyFax
        '
        Me.txtCompanyFax.Location = New System.Drawing.Point(595, 18)
        Me.txtCompanyFax.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtCompanyFax.MaxLength = 30
        Me.txtCompanyFax.Name = "txtCompanyFax"
        Me.txtCompanyFax.Size = New System.Drawing.Size(104, 20)
        Me.txtCompanyFax.TabIndex = 2
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(552, 78)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(37, 13)
        Me.Label68.TabIndex = 9
        Me.Label68.Text = "Email"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(72, 74)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(50, 13)
        Me.Label69.TabIndex = 8
        Me.Label69.Text = "Country"
        '
        'txtCompanyEmail
        '
        Me.txtCompanyEmail.Location = New System.Drawing.Point(595, 74)
        Me.txtCompanyEmail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtCompanyEmail.MaxLength = 50
        Me.txtCompanyEmail.Name = "txtCompanyEmail"
        Me.txtCompanyEmail.Size = New System.Drawing.Size(104, 20)
        Me.txtCompanyEmail.TabIndex = 8
        '
        'TxtCompanyZipCode
        '
        Me.TxtCompanyZipCode.Location = New System.Drawing.Point(435, 71)
        Me.TxtCompanyZipCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtCompanyZipCode.MaxLength = 30
        Me.TxtCompanyZipCode.Name = "TxtCompanyZipCode"
        Me.TxtCompanyZipCode.Size = New System.Drawing.Size(104, 20)
        Me.TxtCompanyZipCode.TabIndex = 7
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(139, 48)
        Me.txtAddress.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtAddress.MaxLength = 100
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(149, 20)
        Me.txtAddress.TabIndex = 3
        '
        'TxtComoanyPhone
        '
        Me.TxtComoanyPhone.Location = New System.Drawing.Point(435, 17)
        Me.TxtComoanyPhone.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtComoanyPhone.MaxLength = 30
        Me.TxtComoanyPhone.Name = "TxtComoanyPhone"
        Me.TxtComoanyPhone.Size = New System.Drawing.Size(104, 20)
        Me.TxtComoanyPhone.TabIndex = 1
        '
        'txtCompanyCity
        '
        Me.txtCompanyCity.Location = New System.Drawing.Point(435, 44)
        Me.txtCompanyCity.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtCompanyCity.MaxLength = 50
        Me.txtCompanyCity.Name = "txtCompanyCity"
        Me.txtCompanyCity.Size = New System.Drawing.Size(104, 20)
        Me.txtCompanyCity.TabIndex = 4
        '
        'txtCompanyName
        '
        Me.txtCompanyName.BackColor = System.Drawing.Color.White
        Me.txtCompanyName.Location = New System.Drawing.Point(139, 17)
        Me.txtCompanyName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtCompanyName.MaxLength = 100
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(149, 20)
        Me.txtCompanyName.TabIndex = 0
        '
        'txtCompanyState
        '
        Me.txtCompanyState.Location = New System.Drawing.Point(595, 47)
        Me.txtCompanyState.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtCompanyState.MaxLength = 50
        Me.txtCompanyState.Name = "txtCompanyState"
        Me.txtCompanyState.Size = New System.Drawing.Size(104, 20)
        Me.txtCompanyState.TabIndex = 5
        '
        'cmbmarital
        '
        Me.cmbmarital.BackColor = System.Drawing.SystemColors.Window
        Me.cmbmarital.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmarital.FormattingEnabled = True
        Me.cmbmarital.Location = New System.Drawing.Point(811, 423)
        Me.cmbmarital.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbmarital.Name = "cmbmarital"
        Me.cmbmarital.Size = New System.Drawing.Size(21, 21)
        Me.cmbmarital.TabIndex = 7
        Me.cmbmarital.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(721, 372)
        Me.Label39.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(73, 13)
        Me.Label39.TabIndex = 81
        Me.Label39.Text = "Marital Status"
        Me.Label39.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label53.Location = New System.Drawing.Point(807, 393)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(12, 13)
        Me.Label53.TabIndex = 77
        Me.Label53.Text = "*"
        Me.Label53.Visible = False
        '
        'cmbSex
        '
        Me.cmbSex.BackColor = System.Drawing.Color.White
        Me.cmbSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSex.FormattingEnabled = True
        Me.cmbSex.Location = New System.Drawing.Point(819, 399)
        Me.cmbSex.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSex.Name = "cmbSex"
        Me.cmbSex.Size = New System.Drawing.Size(10, 21)
        Me.cmbSex.TabIndex = 5
        Me.cmbSex.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(784, 402)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 13)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Sex"
        Me.Label2.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label46.Location = New System.Drawing.Point(560, 15)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(12, 13)
        Me.Label46.TabIndex = 86
        Me.Label46.Text = "*"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label49.Location = New System.Drawing.Point(127, 14)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(12, 13)
        Me.Label49.TabIndex = 73
        Me.Label49.Text = "*"
        '
        'clbDisease
        '
        Me.clbDisease.CheckOnClick = True
        Me.clbDisease.FormattingEnabled = True
        Me.clbDisease.Location = New System.Drawing.Point(572, 15)
        Me.clbDisease.Margin = New System.Windows.Forms.Padding(2)
        Me.clbDisease.Name = "clbDisease"
        Me.clbDisease.Size = New System.Drawing.Size(115, 49)
        Me.clbDisease.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(509, 15)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 13)
        Me.Label23.TabIndex = 39
        Me.Label23.Text = "Disease"
        '
        'cmbGenitic
        '
        Me.cmbGenitic.BackColor = System.Drawing.SystemColors.Window
        Me.cmbGenitic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGenitic.FormattingEnabled = True
        Me.cmbGenitic.Location = New System.Drawing.Point(590, 42)
        Me.cmbGenitic.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbGenitic.Name = "cmbGenitic"
        Me.cmbGenitic.Size = New System.Drawing.Size(104, 21)
        Me.cmbGenitic.TabIndex = 8
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(546, 45)
        Me.Label41.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(40, 13)
        Me.Label41.TabIndex = 45
        Me.Label41.Text = "Breed"
        '
        'txtMedication
        '
        Me.txtMedication.BackColor = System.Drawing.SystemColors.Window
        Me.txtMedication.Location = New System.Drawing.Point(139, 44)
        Me.txtMedication.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMedication.MaxLength = 50
        Me.txtMedication.Name = "txtMedication"
        Me.txtMedication.Size = New System.Drawing.Size(152, 20)
        Me.txtMedication.TabIndex = 3
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(63, 47)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(69, 13)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "Medication"
        '
        'cmbReferral
        '
        Me.cmbReferral.BackColor = System.Drawing.SystemColors.Window
        Me.cmbReferral.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReferral.FormattingEnabled = True
        Me.cmbReferral.Location = New System.Drawing.Point(368, 15)
        Me.cmbReferral.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbReferral.Name = "cmbReferral"
        Me.cmbReferral.Size = New System.Drawing.Size(136, 21)
        Me.cmbReferral.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(309, 18)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 13)
        Me.Label24.TabIndex = 55
        Me.Label24.Text = "Referral"
        '
        'cmbGroup
        '
        Me.cmbGroup.BackColor = System.Drawing.SystemColors.Window
        Me.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.Location = New System.Drawing.Point(590, 72)
        Me.cmbGroup.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(104, 21)
        Me.cmbGroup.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(533, 75)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "Provider"
        '
        'txtInsurance
        '
        Me.txtInsurance.BackColor = System.Drawing.SystemColors.Window
        Me.txtInsurance.Location = New System.Drawing.Point(400, 73)
        Me.txtInsurance.Margin = New System.Windows.Forms.Padding(2)
        Me.txtInsurance.MaxLength = 50
        Me.txtInsurance.Name = "txtInsurance"
        Me.txtInsurance.Size = New System.Drawing.Size(104, 20)
        Me.txtInsurance.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Err.SetIconAlignment(Me.Label14, System.Windows.Forms.ErrorIconAlignment.TopLeft)
        Me.Label14.Location = New System.Drawing.Point(318, 78)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(75, 13)
        Me.Label14.TabIndex = 54
        Me.Label14.Text = "Insurance #"
        '
        'cmbInsurance
        '
        Me.cmbInsurance.BackColor = System.Drawing.SystemColors.Window
        Me.cmbInsurance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInsurance.FormattingEnabled = True
        Me.cmbInsurance.Location = New System.Drawing.Point(95, 74)
        Me.cmbInsurance.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbInsurance.Name = "cmbInsurance"
        Me.cmbInsurance.Size = New System.Drawing.Size(105, 21)
        Me.cmbInsurance.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 76)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 13)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "Insurance Co"
        '
        'txtFile
        '
        Me.txtFile.BackColor = System.Drawing.Color.White
        Me.txtFile.Location = New System.Drawing.Point(590, 14)
        Me.txtFile.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(104, 20)
        Me.txtFile.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(559, 17)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 13)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "File"
        '
        'dtpEntry
        '
        Me.dtpEntry.CustomFormat = "dd/MMM/yyyy"
        Me.dtpEntry.Enabled = False
        Me.dtpEntry.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEntry.Location = New System.Drawing.Point(934, 18)
        Me.dtpEntry.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpEntry.Name = "dtpEntry"
        Me.dtpEntry.Size = New System.Drawing.Size(9, 20)
        Me.dtpEntry.TabIndex = 45
        Me.dtpEntry.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.White
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.Navy
        Me.cmdClose.Location = New System.Drawing.Point(457, 367)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(74, 23)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "Email"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.Navy
        Me.cmdDelete.Location = New System.Drawing.Point(379, 367)
        Me.cmdDelete.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(74, 23)
        Me.cmdDelete.TabIndex = 8
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdEdit
        '
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.Navy
        Me.cmdEdit.Location = New System.Drawing.Point(223, 368)
        Me.cmdEdit.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(74, 23)
        Me.cmdEdit.TabIndex = 6
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.Color.LightGray
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.Color.Navy
        Me.cmdClear.Location = New System.Drawing.Point(145, 367)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(74, 23)
        Me.cmdClear.TabIndex = 5
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.Navy
        Me.cmdSave.Location = New System.Drawing.Point(301, 368)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(74, 23)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'GrpSearch
        '
        Me.GrpSearch.BackColor = System.Drawing.Color.DarkGray
        Me.GrpSearch.Controls.Add(Me.Dtto)
        Me.GrpSearch.Controls.Add(Me.CmbSePetType)
        Me.GrpSearch.Controls.Add(Me.Label45)
        Me.GrpSearch.Controls.Add(Me.Label76)
        Me.GrpSearch.Controls.Add(Me.Label44)
        Me.GrpSearch.Controls.Add(Me.CmbBreed)
        Me.GrpSearch.Controls.Add(Me.Dtfrom)
        Me.GrpSearch.Controls.Add(Me.Label75)
        Me.GrpSearch.Controls.Add(Me.PatLastName)
        Me.GrpSearch.Controls.Add(Me.CmdPets)
        Me.GrpSearch.Controls.Add(Me.cmdPriList)
        Me.GrpSearch.Controls.Add(Me.cmbGroupBy)
        Me.GrpSearch.Controls.Add(Me.cmdPriPatient)
        Me.GrpSearch.Controls.Add(Me.GroupBox5)
        Me.GrpSearch.Controls.Add(Me.Label27)
        Me.GrpSearch.Controls.Add(Me.cmbSeSex)
        Me.GrpSearch.Controls.Add(Me.Label36)
        Me.GrpSearch.Controls.Add(Me.cmdSearch)
        Me.GrpSearch.Controls.Add(Me.cmbSeCountry)
        Me.GrpSearch.Controls.Add(Me.Label37)
        Me.GrpSearch.Controls.Add(Me.cmbSeInsuCo)
        Me.GrpSearch.Controls.Add(Me.Label35)
        Me.GrpSearch.Controls.Add(Me.cmbSeGroup)
        Me.GrpSearch.Controls.Add(Me.Label34)
        Me.GrpSearch.Controls.Add(Me.cmbSeDoctor)
        Me.GrpSearch.Controls.Add(Me.Label33)
        Me.GrpSearch.Controls.Add(Me.txtSePatient)
        Me.GrpSearch.Controls.Add(Me.dtpEntry)
        Me.GrpSearch.Controls.Add(Me.Label38)
        Me.GrpSearch.Controls.Add(Me.Label32)
        Me.GrpSearch.Controls.Add(Me.ChkPets)
        Me.GrpSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSearch.ForeColor = System.Drawing.Color.Navy
        Me.GrpSearch.Location = New System.Drawing.Point(2, 395)
        Me.GrpSearch.Margin = New System.Windows.Forms.Padding(2)
        Me.GrpSearch.Name = "GrpSearch"
        Me.GrpSearch.Padding = New System.Windows.Forms.Padding(2)
        Me.GrpSearch.Size = New System.Drawing.Size(869, 132)
        Me.GrpSearch.TabIndex = 12
        Me.GrpSearch.TabStop = False
        Me.GrpSearch.Text = "Search"
        '
        'Dtto
        '
        Me.Dtto.CustomFormat = "dd/MMM/yyyy"
        Me.Dtto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Dtto.Location = New System.Drawing.Point(707, 36)
        Me.Dtto.Name = "Dtto"
        Me.Dtto.Size = New System.Drawing.Size(121, 20)
        Me.Dtto.TabIndex = 52
        '
        'CmbSePetType
        '
        Me.CmbSePetType.BackColor = System.Drawing.SystemColors.Window
        Me.CmbSePetType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSePetType.FormattingEnabled = True
        Me.CmbSePetType.Location = New System.Drawing.Point(77, 67)
        Me.CmbSePetType.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbSePetType.Name = "CmbSePetType"
        Me.CmbSePetType.Size = New System.Drawing.Size(191, 21)
        Me.CmbSePetType.TabIndex = 8
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(677, 42)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(22, 13)
        Me.Label45.TabIndex = 70
        Me.Label45.Text = "To"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(3, 70)
        Me.Label76.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(76, 13)
        Me.Label76.TabIndex = 66
        Me.Label76.Text = "Animal Type"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(665, 16)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(34, 13)
        Me.Label44.TabIndex = 69
        Me.Label44.Text = "From"
        '
        'CmbBreed
        '
        Me.CmbBreed.BackColor = System.Drawing.SystemColors.Window
        Me.CmbBreed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBreed.FormattingEnabled = True
        Me.CmbBreed.Location = New System.Drawing.Point(327, 67)
        Me.CmbBreed.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbBreed.Name = "CmbBreed"
        Me.CmbBreed.Size = New System.Drawing.Size(124, 21)
        Me.CmbBreed.TabIndex = 9
        '
        'Dtfrom
        '
        Me.Dtfrom.CustomFormat = "dd/MMM/yyyy"
        Me.Dtfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Dtfrom.Location = New System.Drawing.Point(707, 10)
        Me.Dtfrom.Name = "Dtfrom"
        Me.Dtfrom.Size = New System.Drawing.Size(121, 20)
        Me.Dtfrom.TabIndex = 51
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(281, 72)
        Me.Label75.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(40, 13)
        Me.Label75.TabIndex = 64
        Me.Label75.Text = "Breed"
        '
        'PatLastName
        '
        Me.PatLastName.BackColor = System.Drawing.SystemColors.Window
        Me.PatLastName.Location = New System.Drawing.Point(169, 14)
        Me.PatLastName.Margin = New System.Windows.Forms.Padding(2)
        Me.PatLastName.Name = "PatLastName"
        Me.PatLastName.Size = New System.Drawing.Size(99, 20)
        Me.PatLastName.TabIndex = 1
        Me.PatLastName.Visible = False
        '
        'CmdPets
        '
        Me.CmdPets.BackColor = System.Drawing.SystemColors.Control
        Me.CmdPets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdPets.ForeColor = System.Drawing.Color.Navy
        Me.CmdPets.Location = New System.Drawing.Point(511, 99)
        Me.CmdPets.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CmdPets.Name = "CmdPets"
        Me.CmdPets.Size = New System.Drawing.Size(96, 23)
        Me.CmdPets.TabIndex = 11
        Me.CmdPets.Text = "View Animals"
        Me.CmdPets.UseVisualStyleBackColor = False
        '
        'cmdPriList
        '
        Me.cmdPriList.BackColor = System.Drawing.Color.LightGreen
        Me.cmdPriList.Location = New System.Drawing.Point(433, 99)
        Me.cmdPriList.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdPriList.Name = "cmdPriList"
        Me.cmdPriList.Size = New System.Drawing.Size(74, 23)
        Me.cmdPriList.TabIndex = 14
        Me.cmdPriList.Text = "Print List"
        Me.cmdPriList.UseVisualStyleBackColor = False
        '
        'cmbGroupBy
        '
        Me.cmbGroupBy.BackColor = System.Drawing.SystemColors.Window
        Me.cmbGroupBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroupBy.FormattingEnabled = True
        Me.cmbGroupBy.Items.AddRange(New Object() {"None", "Doctor", "Insurance", "City", "Disease", "Referral", "Provider", "Breed", "Country"})
        Me.cmbGroupBy.Location = New System.Drawing.Point(534, 67)
        Me.cmbGroupBy.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbGroupBy.Name = "cmbGroupBy"
        Me.cmbGroupBy.Size = New System.Drawing.Size(112, 21)
        Me.cmbGroupBy.TabIndex = 10
        '
        'cmdPriPatient
        '
        Me.cmdPriPatient.BackColor = System.Drawing.Color.LightGreen
        Me.cmdPriPatient.Location = New System.Drawing.Point(322, 99)
        Me.cmdPriPatient.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdPriPatient.Name = "cmdPriPatient"
        Me.cmdPriPatient.Size = New System.Drawing.Size(106, 23)
        Me.cmdPriPatient.TabIndex = 13
        Me.cmdPriPatient.Text = "Print Owner"
        Me.cmdPriPatient.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmdgr)
        Me.GroupBox5.Controls.Add(Me.lb1)
        Me.GroupBox5.Controls.Add(Me.cmbgrpat)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.Cmbgraph)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox5.Location = New System.Drawing.Point(655, 60)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(182, 67)
        Me.GroupBox5.TabIndex = 13
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Graphic Reports"
        '
        'cmdgr
        '
        Me.cmdgr.Location = New System.Drawing.Point(62, 40)
        Me.cmdgr.Name = "cmdgr"
        Me.cmdgr.Size = New System.Drawing.Size(87, 23)
        Me.cmdgr.TabIndex = 53
        Me.cmdgr.Text = "Print Graph"
        Me.cmdgr.UseVisualStyleBackColor = True
        '
        'lb1
        '
        Me.lb1.AutoSize = True
        Me.lb1.Location = New System.Drawing.Point(6, 107)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(83, 13)
        Me.lb1.TabIndex = 67
        Me.lb1.Text = "Patient Name"
        Me.lb1.Visible = False
        '
        'cmbgrpat
        '
        Me.cmbgrpat.FormattingEnabled = True
        Me.cmbgrpat.Location = New System.Drawing.Point(44, 104)
        Me.cmbgrpat.Name = "cmbgrpat"
        Me.cmbgrpat.Size = New System.Drawing.Size(67, 21)
        Me.cmbgrpat.TabIndex = 54
        Me.cmbgrpat.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(5, 18)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(41, 13)
        Me.Label30.TabIndex = 65
        Me.Label30.Text = "Graph"
        '
        'Cmbgraph
        '
        Me.Cmbgraph.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmbgraph.FormattingEnabled = True
        Me.Cmbgraph.Items.AddRange(New Object() {"- Select -", "Diseases", "City", "Insurances", "Providers", "Sex"})
        Me.Cmbgraph.Location = New System.Drawing.Point(52, 16)
        Me.Cmbgraph.Name = "Cmbgraph"
        Me.Cmbgraph.Size = New System.Drawing.Size(122, 21)
        Me.Cmbgraph.TabIndex = 50
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(472, 70)
        Me.Label27.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(59, 13)
        Me.Label27.TabIndex = 52
        Me.Label27.Text = "Group By"
        '
        'cmbSeSex
        '
        Me.cmbSeSex.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSeSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeSex.FormattingEnabled = True
        Me.cmbSeSex.Location = New System.Drawing.Point(534, 40)
        Me.cmbSeSex.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSeSex.Name = "cmbSeSex"
        Me.cmbSeSex.Size = New System.Drawing.Size(112, 21)
        Me.cmbSeSex.TabIndex = 7
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(502, 46)
        Me.Label36.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(28, 13)
        Me.Label36.TabIndex = 50
        Me.Label36.Text = "Sex"
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.Color.Plum
        Me.cmdSearch.Location = New System.Drawing.Point(243, 99)
        Me.cmdSearch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(75, 23)
        Me.cmdSearch.TabIndex = 12
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.UseVisualStyleBackColor = False
        '
        'cmbSeCountry
        '
        Me.cmbSeCountry.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSeCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeCountry.FormattingEnabled = True
        Me.cmbSeCountry.Location = New System.Drawing.Point(326, 14)
        Me.cmbSeCountry.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSeCountry.Name = "cmbSeCountry"
        Me.cmbSeCountry.Size = New System.Drawing.Size(124, 21)
        Me.cmbSeCountry.TabIndex = 3
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(274, 18)
        Me.Label37.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(50, 13)
        Me.Label37.TabIndex = 47
        Me.Label37.Text = "Country"
        '
        'cmbSeInsuCo
        '
        Me.cmbSeInsuCo.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSeInsuCo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeInsuCo.FormattingEnabled = True
        Me.cmbSeInsuCo.Location = New System.Drawing.Point(535, 15)
        Me.cmbSeInsuCo.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSeInsuCo.Name = "cmbSeInsuCo"
        Me.cmbSeInsuCo.Size = New System.Drawing.Size(112, 21)
        Me.cmbSeInsuCo.TabIndex = 4
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(451, 19)
        Me.Label35.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(82, 13)
        Me.Label35.TabIndex = 37
        Me.Label35.Text = "Insurance Co"
        '
        'cmbSeGroup
        '
        Me.cmbSeGroup.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSeGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeGroup.FormattingEnabled = True
        Me.cmbSeGroup.Location = New System.Drawing.Point(326, 40)
        Me.cmbSeGroup.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSeGroup.Name = "cmbSeGroup"
        Me.cmbSeGroup.Size = New System.Drawing.Size(124, 21)
        Me.cmbSeGroup.TabIndex = 6
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(270, 43)
        Me.Label34.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(54, 13)
        Me.Label34.TabIndex = 35
        Me.Label34.Text = "Provider"
        '
        'cmbSeDoctor
        '
        Me.cmbSeDoctor.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSeDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeDoctor.FormattingEnabled = True
        Me.cmbSeDoctor.Location = New System.Drawing.Point(77, 38)
        Me.cmbSeDoctor.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSeDoctor.Name = "cmbSeDoctor"
        Me.cmbSeDoctor.Size = New System.Drawing.Size(191, 21)
        Me.cmbSeDoctor.TabIndex = 5
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(13, 43)
        Me.Label33.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 13)
        Me.Label33.TabIndex = 33
        Me.Label33.Text = "Doctor"
        '
        'txtSePatient
        '
        Me.txtSePatient.BackColor = System.Drawing.SystemColors.Window
        Me.txtSePatient.Location = New System.Drawing.Point(77, 14)
        Me.txtSePatient.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSePatient.Name = "txtSePatient"
        Me.txtSePatient.Size = New System.Drawing.Size(191, 20)
        Me.txtSePatient.TabIndex = 0
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(180, 70)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(0, 13)
        Me.Label38.TabIndex = 39
        Me.Label38.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(17, 17)
        Me.Label32.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(44, 13)
        Me.Label32.TabIndex = 31
        Me.Label32.Text = "Animal"
        '
        'ChkPets
        '
        Me.ChkPets.AutoSize = True
        Me.ChkPets.Location = New System.Drawing.Point(73, 103)
        Me.ChkPets.Name = "ChkPets"
        Me.ChkPets.Size = New System.Drawing.Size(144, 17)
        Me.ChkPets.TabIndex = 11
        Me.ChkPets.Text = "Search in all Animals"
        Me.ChkPets.UseVisualStyleBackColor = True
        Me.ChkPets.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(12, 421)
        Me.Label28.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(19, 13)
        Me.Label28.TabIndex = 62
        Me.Label28.Text = "By"
        Me.Label28.Visible = False
        '
        'cmbSePatient
        '
        Me.cmbSePatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSePatient.FormattingEnabled = True
        Me.cmbSePatient.Items.AddRange(New Object() {"Exactly", "Begin with", "End With", "Any where"})
        Me.cmbSePatient.Location = New System.Drawing.Point(37, 418)
        Me.cmbSePatient.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbSePatient.Name = "cmbSePatient"
        Me.cmbSePatient.Size = New System.Drawing.Size(55, 21)
        Me.cmbSePatient.TabIndex = 40
        Me.cmbSePatient.Visible = False
        '
        'gridPatient
        '
        Me.gridPatient.AllowUserToAddRows = False
        Me.gridPatient.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridPatient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPatient.Location = New System.Drawing.Point(4, 531)
        Me.gridPatient.Margin = New System.Windows.Forms.Padding(2)
        Me.gridPatient.MultiSelect = False
        Me.gridPatient.Name = "gridPatient"
        Me.gridPatient.ReadOnly = True
        Me.gridPatient.RowTemplate.Height = 26
        Me.gridPatient.Size = New System.Drawing.Size(867, 87)
        Me.gridPatient.TabIndex = 14
        '
        'cmdUpload
        '
        Me.cmdUpload.Location = New System.Drawing.Point(14, 165)
        Me.cmdUpload.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdUpload.Name = "cmdUpload"
        Me.cmdUpload.Size = New System.Drawing.Size(57, 21)
        Me.cmdUpload.TabIndex = 0
        Me.cmdUpload.Text = "Upload"
        Me.cmdUpload.UseVisualStyleBackColor = True
        '
        'cmdClearPh
        '
        Me.cmdClearPh.Location = New System.Drawing.Point(75, 166)
        Me.cmdClearPh.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdClearPh.Name = "cmdClearPh"
        Me.cmdClearPh.Size = New System.Drawing.Size(52, 20)
        Me.cmdClearPh.TabIndex = 1
        Me.cmdClearPh.Text = "Clear"
        Me.cmdClearPh.UseVisualStyleBackColor = True
        '
        'Err
        '
        Me.Err.ContainerControl = Me
        '
        'txtNotes
        '
        Me.txtNotes.HideSelection = False
        Me.txtNotes.Location = New System.Drawing.Point(8, 19)
        Me.txtNotes.MaxLength = 255
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(121, 96)
        Me.txtNotes.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.pbPatient)
        Me.GroupBox3.Controls.Add(Me.cmdClearPh)
        Me.GroupBox3.Controls.Add(Me.cmdUpload)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(736, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(135, 191)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Animal Photo"
        '
        'pbPatient
        '
        Me.pbPatient.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbPatient.Location = New System.Drawing.Point(5, 25)
        Me.pbPatient.Margin = New System.Windows.Forms.Padding(2)
        Me.pbPatient.Name = "pbPatient"
        Me.pbPatient.Size = New System.Drawing.Size(122, 132)
        Me.pbPatient.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbPatient.TabIndex = 32
        Me.pbPatient.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtNotes)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox4.Location = New System.Drawing.Point(736, 196)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(135, 126)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Notes"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label50)
        Me.GroupBox1.Controls.Add(Me.CmbSexStatus)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.TxtSilcScreen)
        Me.GroupBox1.Controls.Add(Me.Label79)
        Me.GroupBox1.Controls.Add(Me.Label77)
        Me.GroupBox1.Controls.Add(Me.Label74)
        Me.GroupBox1.Controls.Add(Me.PicDelete)
        Me.GroupBox1.Controls.Add(Me.PicAddNew)
        Me.GroupBox1.Controls.Add(Me.CmbPetType)
        Me.GroupBox1.Controls.Add(Me.Label71)
        Me.GroupBox1.Controls.Add(Me.Label60)
        Me.GroupBox1.Controls.Add(Me.CmbPetSex)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Controls.Add(Me.Label70)
        Me.GroupBox1.Controls.Add(Me.TXTPetName)
        Me.GroupBox1.Controls.Add(Me.Label48)
        Me.GroupBox1.Controls.Add(Me.TXTPetNumber)
        Me.GroupBox1.Controls.Add(Me.cmbGenitic)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.cmbGroup)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtFile)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.cmbInsurance)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtInsurance)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(4, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(726, 101)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Animal Data"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(351, 14)
        Me.Label50.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(43, 13)
        Me.Label50.TabIndex = 102
        Me.Label50.Text = "Status"
        '
        'CmbSexStatus
        '
        Me.CmbSexStatus.BackColor = System.Drawing.SystemColors.Window
        Me.CmbSexStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSexStatus.FormattingEnabled = True
        Me.CmbSexStatus.Location = New System.Drawing.Point(400, 11)
        Me.CmbSexStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbSexStatus.Name = "CmbSexStatus"
        Me.CmbSexStatus.Size = New System.Drawing.Size(143, 21)
        Me.CmbSexStatus.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Thistle
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label72)
        Me.Panel2.Controls.Add(Me.cmdAdd)
        Me.Panel2.Controls.Add(Me.nCurr)
        Me.Panel2.Controls.Add(Me.Label73)
        Me.Panel2.Controls.Add(Me.lAdd)
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Location = New System.Drawing.Point(398, 42)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(254, 59)
        Me.Panel2.TabIndex = 7
        Me.Panel2.Visible = False
        '
        'Label72
        '
        Me.Label72.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label72.Image = CType(resources.GetObject("Label72.Image"), System.Drawing.Image)
        Me.Label72.Location = New System.Drawing.Point(234, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(19, 16)
        Me.Label72.TabIndex = 5
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(63, 36)
        Me.cmdAdd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(51, 19)
        Me.cmdAdd.TabIndex = 1
        Me.cmdAdd.Text = "Save"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'nCurr
        '
        Me.nCurr.Location = New System.Drawing.Point(80, 10)
        Me.nCurr.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nCurr.Name = "nCurr"
        Me.nCurr.Size = New System.Drawing.Size(148, 20)
        Me.nCurr.TabIndex = 0
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(3, 13)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(76, 13)
        Me.Label73.TabIndex = 0
        Me.Label73.Text = "Animal Type"
        '
        'lAdd
        '
        Me.lAdd.AutoSize = True
        Me.lAdd.LinkColor = System.Drawing.Color.Navy
        Me.lAdd.Location = New System.Drawing.Point(139, 39)
        Me.lAdd.Name = "lAdd"
        Me.lAdd.Size = New System.Drawing.Size(29, 13)
        Me.lAdd.TabIndex = 15
        Me.lAdd.TabStop = True
        Me.lAdd.Text = "Add"
        Me.lAdd.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.RosyBrown
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(170, 39)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(44, 13)
        Me.LinkLabel1.TabIndex = 16
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Delete" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LinkLabel1.Visible = False
        '
        'TxtSilcScreen
        '
        Me.TxtSilcScreen.BackColor = System.Drawing.Color.White
        Me.TxtSilcScreen.Location = New System.Drawing.Point(95, 43)
        Me.TxtSilcScreen.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtSilcScreen.MaxLength = 30
        Me.TxtSilcScreen.Name = "TxtSilcScreen"
        Me.TxtSilcScreen.Size = New System.Drawing.Size(105, 20)
        Me.TxtSilcScreen.TabIndex = 4
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(10, 46)
        Me.Label79.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(74, 13)
        Me.Label79.TabIndex = 100
        Me.Label79.Text = "Microchip #"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label77.Location = New System.Drawing.Point(230, 7)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(12, 13)
        Me.Label77.TabIndex = 98
        Me.Label77.Text = "*"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label74.Location = New System.Drawing.Point(386, 37)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(12, 13)
        Me.Label74.TabIndex = 97
        Me.Label74.Text = "*"
        '
        'PicDelete
        '
        Me.PicDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicDelete.Image = My.Resources.Resources.delete1
        Me.PicDelete.Location = New System.Drawing.Point(527, 43)
        Me.PicDelete.Name = "PicDelete"
        Me.PicDelete.Size = New System.Drawing.Size(16, 21)
        Me.PicDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicDelete.TabIndex = 96
        Me.PicDelete.TabStop = False
        Me.PicDelete.Tag = "Delete"
        '
        'PicAddNew
        '
        Me.PicAddNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicAddNew.Image = My.Resources.Resources.addnew
        Me.PicAddNew.Location = New System.Drawing.Point(509, 43)
        Me.PicAddNew.Name = "PicAddNew"
        Me.PicAddNew.Size = New System.Drawing.Size(16, 21)
        Me.PicAddNew.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicAddNew.TabIndex = 95
        Me.PicAddNew.TabStop = False
        Me.PicAddNew.Tag = "Add New"
        '
        'CmbPetType
        '
        Me.CmbPetType.BackColor = System.Drawing.SystemColors.Window
        Me.CmbPetType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPetType.FormattingEnabled = True
        Me.CmbPetType.Location = New System.Drawing.Point(400, 42)
        Me.CmbPetType.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbPetType.Name = "CmbPetType"
        Me.CmbPetType.Size = New System.Drawing.Size(104, 21)
        Me.CmbPetType.TabIndex = 6
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(319, 45)
        Me.Label71.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(76, 13)
        Me.Label71.TabIndex = 82
        Me.Label71.Text = "Animal Type"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(577, 8)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(12, 13)
        Me.Label60.TabIndex = 80
        Me.Label60.Text = "*"
        '
        'CmbPetSex
        '
        Me.CmbPetSex.BackColor = System.Drawing.Color.White
        Me.CmbPetSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPetSex.FormattingEnabled = True
        Me.CmbPetSex.Location = New System.Drawing.Point(243, 11)
        Me.CmbPetSex.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbPetSex.Name = "CmbPetSex"
        Me.CmbPetSex.Size = New System.Drawing.Size(79, 21)
        Me.CmbPetSex.TabIndex = 1
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label54.Location = New System.Drawing.Point(83, 9)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(12, 13)
        Me.Label54.TabIndex = 67
        Me.Label54.Text = "*"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(205, 17)
        Me.Label70.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(28, 13)
        Me.Label70.TabIndex = 79
        Me.Label70.Text = "Sex"
        '
        'TXTPetName
        '
        Me.TXTPetName.BackColor = System.Drawing.Color.White
        Me.TXTPetName.Location = New System.Drawing.Point(95, 11)
        Me.TXTPetName.Margin = New System.Windows.Forms.Padding(2)
        Me.TXTPetName.MaxLength = 50
        Me.TXTPetName.Name = "TXTPetName"
        Me.TXTPetName.Size = New System.Drawing.Size(105, 20)
        Me.TXTPetName.TabIndex = 0
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(42, 17)
        Me.Label48.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(44, 13)
        Me.Label48.TabIndex = 61
        Me.Label48.Text = "Animal"
        '
        'TXTPetNumber
        '
        Me.TXTPetNumber.BackColor = System.Drawing.Color.White
        Me.TXTPetNumber.Location = New System.Drawing.Point(243, 42)
        Me.TXTPetNumber.Margin = New System.Windows.Forms.Padding(2)
        Me.TXTPetNumber.MaxLength = 30
        Me.TXTPetNumber.Name = "TXTPetNumber"
        Me.TXTPetNumber.Size = New System.Drawing.Size(76, 20)
        Me.TXTPetNumber.TabIndex = 5
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(201, 45)
        Me.Label47.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(41, 13)
        Me.Label47.TabIndex = 59
        Me.Label47.Text = "Tag #"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.PicDeleteDesease)
        Me.GroupBox6.Controls.Add(Me.PicAddNewDisease)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.dtpBirth)
        Me.GroupBox6.Controls.Add(Me.Label46)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.cmbReferral)
        Me.GroupBox6.Controls.Add(Me.cmbDoctor)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.Label49)
        Me.GroupBox6.Controls.Add(Me.txtMedication)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.clbDisease)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox6.Location = New System.Drawing.Point(4, 291)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(726, 71)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Other Data"
        '
        'PicDeleteDesease
        '
        Me.PicDeleteDesease.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicDeleteDesease.Image = My.Resources.Resources.delete1
        Me.PicDeleteDesease.Location = New System.Drawing.Point(707, 15)
        Me.PicDeleteDesease.Name = "PicDeleteDesease"
        Me.PicDeleteDesease.Size = New System.Drawing.Size(16, 21)
        Me.PicDeleteDesease.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicDeleteDesease.TabIndex = 94
        Me.PicDeleteDesease.TabStop = False
        Me.PicDeleteDesease.Tag = "Delete"
        '
        'PicAddNewDisease
        '
        Me.PicAddNewDisease.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicAddNewDisease.Image = My.Resources.Resources.addnew
        Me.PicAddNewDisease.Location = New System.Drawing.Point(689, 15)
        Me.PicAddNewDisease.Name = "PicAddNewDisease"
        Me.PicAddNewDisease.Size = New System.Drawing.Size(16, 21)
        Me.PicAddNewDisease.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicAddNewDisease.TabIndex = 93
        Me.PicAddNewDisease.TabStop = False
        Me.PicAddNewDisease.Tag = "Add New"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(297, 47)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 87
        Me.Label6.Text = "Birth Date"
        '
        'dtpBirth
        '
        Me.dtpBirth.CustomFormat = "dd/MMM/yyyy"
        Me.dtpBirth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpBirth.Location = New System.Drawing.Point(367, 44)
        Me.dtpBirth.Name = "dtpBirth"
        Me.dtpBirth.Size = New System.Drawing.Size(138, 20)
        Me.dtpBirth.TabIndex = 4
        '
        'CmdAddPet
        '
        Me.CmdAddPet.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAddPet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAddPet.ForeColor = System.Drawing.Color.Navy
        Me.CmdAddPet.Location = New System.Drawing.Point(537, 367)
        Me.CmdAddPet.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CmdAddPet.Name = "CmdAddPet"
        Me.CmdAddPet.Size = New System.Drawing.Size(111, 23)
        Me.CmdAddPet.TabIndex = 10
        Me.CmdAddPet.Text = "Add Animal"
        Me.CmdAddPet.UseVisualStyleBackColor = False
        '
        'gridViewPets
        '
        Me.gridViewPets.AllowUserToAddRows = False
        Me.gridViewPets.AllowUserToDeleteRows = False
        Me.gridViewPets.AllowUserToOrderColumns = True
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Moccasin
        Me.gridViewPets.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.gridViewPets.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.gridViewPets.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Moccasin
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridViewPets.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.gridViewPets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Moccasin
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewPets.DefaultCellStyle = DataGridViewCellStyle6
        Me.gridViewPets.GridColor = System.Drawing.SystemColors.Window
        Me.gridViewPets.Location = New System.Drawing.Point(4, 542)
        Me.gridViewPets.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gridViewPets.MultiSelect = False
        Me.gridViewPets.Name = "gridViewPets"
        Me.gridViewPets.ReadOnly = True
        Me.gridViewPets.RowTemplate.Height = 26
        Me.gridViewPets.Size = New System.Drawing.Size(867, 76)
        Me.gridViewPets.TabIndex = 14
        Me.gridViewPets.Visible = False
        '
        'LblPets
        '
        Me.LblPets.AutoSize = True
        Me.LblPets.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPets.ForeColor = System.Drawing.Color.Red
        Me.LblPets.Location = New System.Drawing.Point(334, 526)
        Me.LblPets.Name = "LblPets"
        Me.LblPets.Size = New System.Drawing.Size(134, 19)
        Me.LblPets.TabIndex = 94
        Me.LblPets.Text = "All Animals For : "
        Me.LblPets.Visible = False
        '
        'cmdClosePets
        '
        Me.cmdClosePets.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClosePets.Image = CType(resources.GetObject("cmdClosePets.Image"), System.Drawing.Image)
        Me.cmdClosePets.Location = New System.Drawing.Point(8, 547)
        Me.cmdClosePets.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdClosePets.Name = "cmdClosePets"
        Me.cmdClosePets.Size = New System.Drawing.Size(21, 20)
        Me.cmdClosePets.TabIndex = 95
        Me.cmdClosePets.UseVisualStyleBackColor = False
        Me.cmdClosePets.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Thistle
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Label51)
        Me.Panel1.Controls.Add(Me.Label78)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Location = New System.Drawing.Point(471, 211)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(247, 72)
        Me.Panel1.TabIndex = 111
        Me.Panel1.Visible = False
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(131, 43)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(60, 23)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "Cancel"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(2, 22)
        Me.Label51.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(50, 13)
        Me.Label51.TabIndex = 6
        Me.Label51.Text = "Country"
        '
        'Label78
        '
        Me.Label78.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label78.Image = CType(resources.GetObject("Label78.Image"), System.Drawing.Image)
        Me.Label78.Location = New System.Drawing.Point(225, -1)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(19, 20)
        Me.Label78.TabIndex = 5
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(65, 43)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(60, 23)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Add"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(55, 19)
        Me.TextBox2.MaxLength = 50
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(177, 20)
        Me.TextBox2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Thistle
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.Label80)
        Me.Panel3.Controls.Add(Me.Label81)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Location = New System.Drawing.Point(91, 235)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(247, 72)
        Me.Panel3.TabIndex = 117
        Me.Panel3.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(131, 43)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(2, 22)
        Me.Label80.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(50, 13)
        Me.Label80.TabIndex = 6
        Me.Label80.Text = "Country"
        '
        'Label81
        '
        Me.Label81.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label81.Image = CType(resources.GetObject("Label81.Image"), System.Drawing.Image)
        Me.Label81.Location = New System.Drawing.Point(225, -1)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(19, 20)
        Me.Label81.TabIndex = 5
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(65, 43)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Add"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(55, 19)
        Me.TextBox1.MaxLength = 50
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(177, 20)
        Me.TextBox1.TabIndex = 1
        '
        'PnlDisease
        '
        Me.PnlDisease.BackColor = System.Drawing.Color.Thistle
        Me.PnlDisease.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlDisease.Controls.Add(Me.Disease)
        Me.PnlDisease.Controls.Add(Me.Label82)
        Me.PnlDisease.Controls.Add(Me.Button3)
        Me.PnlDisease.Controls.Add(Me.txtdisease)
        Me.PnlDisease.Location = New System.Drawing.Point(454, 328)
        Me.PnlDisease.Name = "PnlDisease"
        Me.PnlDisease.Size = New System.Drawing.Size(273, 28)
        Me.PnlDisease.TabIndex = 119
        Me.PnlDisease.Visible = False
        '
        'Disease
        '
        Me.Disease.AutoSize = True
        Me.Disease.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Disease.Location = New System.Drawing.Point(2, 16)
        Me.Disease.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Disease.Name = "Disease"
        Me.Disease.Size = New System.Drawing.Size(52, 13)
        Me.Disease.TabIndex = 6
        Me.Disease.Text = "Disease"
        '
        'Label82
        '
        Me.Label82.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label82.Image = CType(resources.GetObject("Label82.Image"), System.Drawing.Image)
        Me.Label82.Location = New System.Drawing.Point(251, -1)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(22, 20)
        Me.Label82.TabIndex = 5
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(59, 39)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(60, 23)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Add"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtdisease
        '
        Me.txtdisease.Location = New System.Drawing.Point(59, 13)
        Me.txtdisease.MaxLength = 50
        Me.txtdisease.Name = "txtdisease"
        Me.txtdisease.Size = New System.Drawing.Size(179, 20)
        Me.txtdisease.TabIndex = 1
        '
        'pPoss
        '
        Me.pPoss.BackColor = System.Drawing.Color.LightGray
        Me.pPoss.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pPoss.Controls.Add(Me.cmbrec)
        Me.pPoss.Controls.Add(Me.cmbpn)
        Me.pPoss.Controls.Add(Me.Label83)
        Me.pPoss.Controls.Add(Me.gridResult)
        Me.pPoss.Controls.Add(Me.Label29)
        Me.pPoss.Location = New System.Drawing.Point(78, 431)
        Me.pPoss.Name = "pPoss"
        Me.pPoss.Size = New System.Drawing.Size(435, 130)
        Me.pPoss.TabIndex = 120
        Me.pPoss.Visible = False
        '
        'cmbrec
        '
        Me.cmbrec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbrec.FormattingEnabled = True
        Me.cmbrec.Items.AddRange(New Object() {"All   Records", "10   Record", "20   Record", "100 Record", "500 Record"})
        Me.cmbrec.Location = New System.Drawing.Point(192, 100)
        Me.cmbrec.Name = "cmbrec"
        Me.cmbrec.Size = New System.Drawing.Size(121, 21)
        Me.cmbrec.TabIndex = 69
        '
        'cmbpn
        '
        Me.cmbpn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpn.FormattingEnabled = True
        Me.cmbpn.Items.AddRange(New Object() {"Firtst Name", "Last Name"})
        Me.cmbpn.Location = New System.Drawing.Point(65, 100)
        Me.cmbpn.Name = "cmbpn"
        Me.cmbpn.Size = New System.Drawing.Size(121, 21)
        Me.cmbpn.TabIndex = 70
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(13, 104)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(44, 13)
        Me.Label83.TabIndex = 68
        Me.Label83.Text = "Options"
        '
        'gridResult
        '
        Me.gridResult.AllowUserToAddRows = False
        Me.gridResult.AllowUserToDeleteRows = False
        Me.gridResult.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridResult.Location = New System.Drawing.Point(3, 3)
        Me.gridResult.Name = "gridResult"
        Me.gridResult.ReadOnly = True
        Me.gridResult.RowTemplate.Height = 26
        Me.gridResult.Size = New System.Drawing.Size(407, 90)
        Me.gridResult.TabIndex = 2
        Me.gridResult.Visible = False
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label29.Image = My.Resources.Resources.close
        Me.Label29.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label29.Location = New System.Drawing.Point(412, 2)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(19, 17)
        Me.Label29.TabIndex = 60
        '
        'frmPatFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(878, 619)
        Me.Controls.Add(Me.pPoss)
        Me.Controls.Add(Me.PnlDisease)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmbmarital)
        Me.Controls.Add(Me.LblPets)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.cmdClosePets)
        Me.Controls.Add(Me.gridViewPets)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.CmdAddPet)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.gridPatient)
        Me.Controls.Add(Me.GrpSearch)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmbSex)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbSePatient)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "frmPatFile"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Animal File"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GrbPerson.ResumeLayout(False)
        Me.GrbPerson.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrbCompany.ResumeLayout(False)
        Me.GrbCompany.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GrpSearch.ResumeLayout(False)
        Me.GrpSearch.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.gridPatient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.pbPatient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PicDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicAddNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.PicDeleteDesease, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicAddNewDisease, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewPets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.PnlDisease.ResumeLayout(False)
        Me.PnlDisease.PerformLayout()
        Me.pPoss.ResumeLayout(False)
        Me.pPoss.PerformLayout()
        CType(Me.gridResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
