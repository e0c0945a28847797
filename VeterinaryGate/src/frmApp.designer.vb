Partial Class frmApp
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApp))
        Me.DtPicker = New System.Windows.Forms.DateTimePicker()
        Me.cmbDoctor = New System.Windows.Forms.ComboBox()
        Me.AppToolTipe = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmdRefresh = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GrbGraph = New System.Windows.Forms.GroupBox()
        Me.PnlPatient = New System.Windows.Forms.Panel()
        Me.cmbrec = New System.Windows.Forms.ComboBox()
        Me.cmbpn = New System.Windows.Forms.ComboBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.grdpatient = New System.Windows.Forms.DataGridView()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.GrbPrint = New System.Windows.Forms.GroupBox()
        Me.Txtpatient = New System.Windows.Forms.TextBox()
        Me.lblowner = New System.Windows.Forms.Label()
        Me.cmbseowner = New System.Windows.Forms.ComboBox()
        Me.lblpet = New System.Windows.Forms.Label()
        Me.cmbsepet = New System.Windows.Forms.ComboBox()
        Me.ChkGroup = New System.Windows.Forms.CheckBox()
        Me.CmdPrint = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.DTFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.DtTo = New System.Windows.Forms.DateTimePicker()
        Me.cmbdoc = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.RDALL = New System.Windows.Forms.RadioButton()
        Me.RDONEDOC = New System.Windows.Forms.RadioButton()
        Me.RDGPrint = New System.Windows.Forms.RadioButton()
        Me.RDPrint = New System.Windows.Forms.RadioButton()
        Me.ErrProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GrbSearch = New System.Windows.Forms.GroupBox()
        Me.GRbApp = New System.Windows.Forms.GroupBox()
        Me.PnlPrint = New System.Windows.Forms.Panel()
        Me.CmdClosePrint = New System.Windows.Forms.Label()
        Me.grd_Apps = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.TMRAPPRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.PnlSearch = New System.Windows.Forms.Panel()
        Me.PnlCloseSearch = New System.Windows.Forms.Label()
        Me.PnlGraph = New System.Windows.Forms.Panel()
        Me.CmdCloseGraph = New System.Windows.Forms.Label()
        Me.PnlMenue = New System.Windows.Forms.Panel()
        Me.LblOptions = New System.Windows.Forms.Label()
        Me.LblGraph = New System.Windows.Forms.Label()
        Me.LblPrint = New System.Windows.Forms.Label()
        Me.LblSearach = New System.Windows.Forms.Label()
        Me.PnlOptions = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmdOptCancel = New System.Windows.Forms.Button()
        Me.CmdOptOk = New System.Windows.Forms.Button()
        Me.GrbOptions = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CmdOptDefault = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtCellWidth = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtCellHight = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbOptDoctor = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.GrbGraph.SuspendLayout()
        Me.PnlPatient.SuspendLayout()
        CType(Me.grdpatient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrbPrint.SuspendLayout()
        CType(Me.ErrProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrbSearch.SuspendLayout()
        Me.GRbApp.SuspendLayout()
        Me.PnlPrint.SuspendLayout()
        CType(Me.grd_Apps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlSearch.SuspendLayout()
        Me.PnlGraph.SuspendLayout()
        Me.PnlMenue.SuspendLayout()
        Me.PnlOptions.SuspendLayout()
        Me.GrbOptions.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DtPicker
        '
        Me.DtPicker.Location = New System.Drawing.Point(6, 31)
        Me.DtPicker.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DtPicker.Name = "DtPicker"
        Me.DtPicker.Size = New System.Drawing.Size(220, 23)
        Me.DtPicker.TabIndex = 1
        '
        'cmbDoctor
        '
        Me.cmbDoctor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbDoctor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoctor.FormattingEnabled = True
        Me.cmbDoctor.Location = New System.Drawing.Point(6, 91)
        Me.cmbDoctor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbDoctor.Name = "cmbDoctor"
        Me.cmbDoctor.Size = New System.Drawing.Size(220, 25)
        Me.cmbDoctor.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Date"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Doctor"
        '
        'CmdRefresh
        '
        Me.CmdRefresh.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.CmdRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefresh.Location = New System.Drawing.Point(240, 85)
        Me.CmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdRefresh.Name = "CmdRefresh"
        Me.CmdRefresh.Size = New System.Drawing.Size(104, 33)
        Me.CmdRefresh.TabIndex = 4
        Me.CmdRefresh.Text = "Refresh"
        Me.CmdRefresh.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(240, 28)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 33)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Today"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'GrbGraph
        '
        Me.GrbGraph.Controls.Add(Me.PnlPatient)
        Me.GrbGraph.Controls.Add(Me.GrbPrint)
        Me.GrbGraph.Controls.Add(Me.RDGPrint)
        Me.GrbGraph.Controls.Add(Me.RDPrint)
        Me.GrbGraph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrbGraph.ForeColor = System.Drawing.Color.Navy
        Me.GrbGraph.Location = New System.Drawing.Point(6, 4)
        Me.GrbGraph.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrbGraph.Name = "GrbGraph"
        Me.GrbGraph.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrbGraph.Size = New System.Drawing.Size(496, 273)
        Me.GrbGraph.TabIndex = 0
        Me.GrbGraph.TabStop = False
        Me.GrbGraph.Text = "Print Reports"
        '
        'PnlPatient
        '
        Me.PnlPatient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlPatient.Controls.Add(Me.cmbrec)
        Me.PnlPatient.Controls.Add(Me.cmbpn)
        Me.PnlPatient.Controls.Add(Me.Label78)
        Me.PnlPatient.Controls.Add(Me.grdpatient)
        Me.PnlPatient.Controls.Add(Me.PictureBox3)
        Me.PnlPatient.Location = New System.Drawing.Point(104, 23)
        Me.PnlPatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PnlPatient.Name = "PnlPatient"
        Me.PnlPatient.Size = New System.Drawing.Size(344, 142)
        Me.PnlPatient.TabIndex = 118
        Me.PnlPatient.Visible = False
        '
        'cmbrec
        '
        Me.cmbrec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbrec.FormattingEnabled = True
        Me.cmbrec.Items.AddRange(New Object() {"All   Records", "10   Record", "20   Record", "100 Record", "500 Record"})
        Me.cmbrec.Location = New System.Drawing.Point(201, 111)
        Me.cmbrec.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbrec.Name = "cmbrec"
        Me.cmbrec.Size = New System.Drawing.Size(121, 25)
        Me.cmbrec.TabIndex = 119
        '
        'cmbpn
        '
        Me.cmbpn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpn.FormattingEnabled = True
        Me.cmbpn.Items.AddRange(New Object() {"Firtst Name", "Last Name"})
        Me.cmbpn.Location = New System.Drawing.Point(66, 111)
        Me.cmbpn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbpn.Name = "cmbpn"
        Me.cmbpn.Size = New System.Drawing.Size(125, 25)
        Me.cmbpn.TabIndex = 120
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(6, 116)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(64, 17)
        Me.Label78.TabIndex = 118
        Me.Label78.Text = "Options"
        '
        'grdpatient
        '
        Me.grdpatient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdpatient.Location = New System.Drawing.Point(1, 4)
        Me.grdpatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grdpatient.Name = "grdpatient"
        Me.grdpatient.RowTemplate.Height = 26
        Me.grdpatient.Size = New System.Drawing.Size(317, 101)
        Me.grdpatient.TabIndex = 114
        '
        'PictureBox3
        '
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = My.Resources.Resources.close
        Me.PictureBox3.InitialImage = CType(resources.GetObject("PictureBox3.InitialImage"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(321, 2)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(21, 20)
        Me.PictureBox3.TabIndex = 111
        Me.PictureBox3.TabStop = False
        '
        'GrbPrint
        '
        Me.GrbPrint.Controls.Add(Me.Txtpatient)
        Me.GrbPrint.Controls.Add(Me.lblowner)
        Me.GrbPrint.Controls.Add(Me.cmbseowner)
        Me.GrbPrint.Controls.Add(Me.lblpet)
        Me.GrbPrint.Controls.Add(Me.cmbsepet)
        Me.GrbPrint.Controls.Add(Me.ChkGroup)
        Me.GrbPrint.Controls.Add(Me.CmdPrint)
        Me.GrbPrint.Controls.Add(Me.btn1)
        Me.GrbPrint.Controls.Add(Me.btn2)
        Me.GrbPrint.Controls.Add(Me.DTFrom)
        Me.GrbPrint.Controls.Add(Me.Label30)
        Me.GrbPrint.Controls.Add(Me.DtTo)
        Me.GrbPrint.Controls.Add(Me.cmbdoc)
        Me.GrbPrint.Controls.Add(Me.Label31)
        Me.GrbPrint.Controls.Add(Me.Label32)
        Me.GrbPrint.Controls.Add(Me.RDALL)
        Me.GrbPrint.Controls.Add(Me.RDONEDOC)
        Me.GrbPrint.Location = New System.Drawing.Point(12, 46)
        Me.GrbPrint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrbPrint.Name = "GrbPrint"
        Me.GrbPrint.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrbPrint.Size = New System.Drawing.Size(458, 220)
        Me.GrbPrint.TabIndex = 35
        Me.GrbPrint.TabStop = False
        Me.GrbPrint.Text = "Graph Print"
        '
        'Txtpatient
        '
        Me.Txtpatient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtpatient.Location = New System.Drawing.Point(91, 122)
        Me.Txtpatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Txtpatient.Name = "Txtpatient"
        Me.Txtpatient.Size = New System.Drawing.Size(166, 23)
        Me.Txtpatient.TabIndex = 114
        '
        'lblowner
        '
        Me.lblowner.AutoSize = True
        Me.lblowner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblowner.ForeColor = System.Drawing.Color.Navy
        Me.lblowner.Location = New System.Drawing.Point(33, 122)
        Me.lblowner.Name = "lblowner"
        Me.lblowner.Size = New System.Drawing.Size(54, 17)
        Me.lblowner.TabIndex = 110
        Me.lblowner.Text = "Owner"
        '
        'cmbseowner
        '
        Me.cmbseowner.BackColor = System.Drawing.Color.White
        Me.cmbseowner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbseowner.FormattingEnabled = True
        Me.cmbseowner.Location = New System.Drawing.Point(409, 162)
        Me.cmbseowner.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbseowner.Name = "cmbseowner"
        Me.cmbseowner.Size = New System.Drawing.Size(26, 25)
        Me.cmbseowner.TabIndex = 8
        Me.cmbseowner.Visible = False
        '
        'lblpet
        '
        Me.lblpet.AutoSize = True
        Me.lblpet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpet.ForeColor = System.Drawing.Color.Navy
        Me.lblpet.Location = New System.Drawing.Point(31, 159)
        Me.lblpet.Name = "lblpet"
        Me.lblpet.Size = New System.Drawing.Size(56, 17)
        Me.lblpet.TabIndex = 108
        Me.lblpet.Text = "Animal"
        '
        'cmbsepet
        '
        Me.cmbsepet.BackColor = System.Drawing.Color.White
        Me.cmbsepet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsepet.FormattingEnabled = True
        Me.cmbsepet.Location = New System.Drawing.Point(91, 155)
        Me.cmbsepet.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbsepet.Name = "cmbsepet"
        Me.cmbsepet.Size = New System.Drawing.Size(166, 25)
        Me.cmbsepet.TabIndex = 9
        '
        'ChkGroup
        '
        Me.ChkGroup.AutoSize = True
        Me.ChkGroup.Location = New System.Drawing.Point(91, 191)
        Me.ChkGroup.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChkGroup.Name = "ChkGroup"
        Me.ChkGroup.Size = New System.Drawing.Size(151, 21)
        Me.ChkGroup.TabIndex = 10
        Me.ChkGroup.Text = "Group By Doctor"
        Me.ChkGroup.UseVisualStyleBackColor = True
        '
        'CmdPrint
        '
        Me.CmdPrint.BackColor = System.Drawing.Color.SpringGreen
        Me.CmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdPrint.Location = New System.Drawing.Point(343, 112)
        Me.CmdPrint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdPrint.Name = "CmdPrint"
        Me.CmdPrint.Size = New System.Drawing.Size(93, 33)
        Me.CmdPrint.TabIndex = 13
        Me.CmdPrint.Text = "Print"
        Me.CmdPrint.UseVisualStyleBackColor = False
        '
        'btn1
        '
        Me.btn1.Location = New System.Drawing.Point(294, 82)
        Me.btn1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(126, 28)
        Me.btn1.TabIndex = 12
        Me.btn1.Text = "Print Graph"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Location = New System.Drawing.Point(212, 79)
        Me.btn2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(93, 28)
        Me.btn2.TabIndex = 11
        Me.btn2.Text = "Print Graph"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'DTFrom
        '
        Me.DTFrom.Location = New System.Drawing.Point(91, 46)
        Me.DTFrom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTFrom.Name = "DTFrom"
        Me.DTFrom.Size = New System.Drawing.Size(142, 23)
        Me.DTFrom.TabIndex = 5
        Me.DTFrom.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(30, 87)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(56, 17)
        Me.Label30.TabIndex = 16
        Me.Label30.Text = "Doctor"
        Me.Label30.Visible = False
        '
        'DtTo
        '
        Me.DtTo.Location = New System.Drawing.Point(294, 47)
        Me.DtTo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DtTo.Name = "DtTo"
        Me.DtTo.Size = New System.Drawing.Size(142, 23)
        Me.DtTo.TabIndex = 6
        Me.DtTo.Visible = False
        '
        'cmbdoc
        '
        Me.cmbdoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdoc.FormattingEnabled = True
        Me.cmbdoc.Location = New System.Drawing.Point(91, 84)
        Me.cmbdoc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbdoc.Name = "cmbdoc"
        Me.cmbdoc.Size = New System.Drawing.Size(166, 25)
        Me.cmbdoc.TabIndex = 7
        Me.cmbdoc.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(43, 50)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(44, 17)
        Me.Label31.TabIndex = 13
        Me.Label31.Text = "From"
        Me.Label31.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(259, 52)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(27, 17)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "To"
        Me.Label32.Visible = False
        '
        'RDALL
        '
        Me.RDALL.AutoSize = True
        Me.RDALL.Location = New System.Drawing.Point(254, 18)
        Me.RDALL.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RDALL.Name = "RDALL"
        Me.RDALL.Size = New System.Drawing.Size(211, 21)
        Me.RDALL.TabIndex = 4
        Me.RDALL.Text = "All Doctors Appointments"
        Me.RDALL.UseVisualStyleBackColor = True
        Me.RDALL.Visible = False
        '
        'RDONEDOC
        '
        Me.RDONEDOC.AutoSize = True
        Me.RDONEDOC.Location = New System.Drawing.Point(27, 18)
        Me.RDONEDOC.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RDONEDOC.Name = "RDONEDOC"
        Me.RDONEDOC.Size = New System.Drawing.Size(215, 21)
        Me.RDONEDOC.TabIndex = 3
        Me.RDONEDOC.Text = "One Doctor Appointments"
        Me.RDONEDOC.UseVisualStyleBackColor = True
        Me.RDONEDOC.Visible = False
        '
        'RDGPrint
        '
        Me.RDGPrint.AutoSize = True
        Me.RDGPrint.Location = New System.Drawing.Point(190, 23)
        Me.RDGPrint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RDGPrint.Name = "RDGPrint"
        Me.RDGPrint.Size = New System.Drawing.Size(113, 21)
        Me.RDGPrint.TabIndex = 2
        Me.RDGPrint.Text = "Graph Print"
        Me.RDGPrint.UseVisualStyleBackColor = True
        '
        'RDPrint
        '
        Me.RDPrint.AutoSize = True
        Me.RDPrint.Checked = True
        Me.RDPrint.Location = New System.Drawing.Point(22, 23)
        Me.RDPrint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RDPrint.Name = "RDPrint"
        Me.RDPrint.Size = New System.Drawing.Size(63, 21)
        Me.RDPrint.TabIndex = 1
        Me.RDPrint.TabStop = True
        Me.RDPrint.Text = "Print"
        Me.RDPrint.UseVisualStyleBackColor = True
        '
        'ErrProvider
        '
        Me.ErrProvider.ContainerControl = Me
        '
        'GrbSearch
        '
        Me.GrbSearch.BackColor = System.Drawing.Color.Lavender
        Me.GrbSearch.Controls.Add(Me.Button1)
        Me.GrbSearch.Controls.Add(Me.CmdRefresh)
        Me.GrbSearch.Controls.Add(Me.Label2)
        Me.GrbSearch.Controls.Add(Me.Label1)
        Me.GrbSearch.Controls.Add(Me.cmbDoctor)
        Me.GrbSearch.Controls.Add(Me.DtPicker)
        Me.GrbSearch.Location = New System.Drawing.Point(3, 6)
        Me.GrbSearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrbSearch.Name = "GrbSearch"
        Me.GrbSearch.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrbSearch.Size = New System.Drawing.Size(350, 128)
        Me.GrbSearch.TabIndex = 0
        Me.GrbSearch.TabStop = False
        '
        'GRbApp
        '
        Me.GRbApp.Controls.Add(Me.PnlPrint)
        Me.GRbApp.Controls.Add(Me.grd_Apps)
        Me.GRbApp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GRbApp.Location = New System.Drawing.Point(2, 44)
        Me.GRbApp.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GRbApp.Name = "GRbApp"
        Me.GRbApp.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GRbApp.Size = New System.Drawing.Size(1027, 700)
        Me.GRbApp.TabIndex = 35
        Me.GRbApp.TabStop = False
        Me.GRbApp.Text = "Appointments"
        '
        'PnlPrint
        '
        Me.PnlPrint.BackColor = System.Drawing.Color.Lavender
        Me.PnlPrint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlPrint.Controls.Add(Me.CmdClosePrint)
        Me.PnlPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlPrint.Location = New System.Drawing.Point(632, 164)
        Me.PnlPrint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PnlPrint.Name = "PnlPrint"
        Me.PnlPrint.Size = New System.Drawing.Size(318, 134)
        Me.PnlPrint.TabIndex = 37
        Me.PnlPrint.Visible = False
        '
        'CmdClosePrint
        '
        Me.CmdClosePrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdClosePrint.Image = CType(resources.GetObject("CmdClosePrint.Image"), System.Drawing.Image)
        Me.CmdClosePrint.Location = New System.Drawing.Point(294, -1)
        Me.CmdClosePrint.Name = "CmdClosePrint"
        Me.CmdClosePrint.Size = New System.Drawing.Size(22, 20)
        Me.CmdClosePrint.TabIndex = 35
        '
        'grd_Apps
        '
        Me.grd_Apps.Location = New System.Drawing.Point(3, 16)
        Me.grd_Apps.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grd_Apps.Name = "grd_Apps"
        Me.grd_Apps.OcxState = CType(resources.GetObject("grd_Apps.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grd_Apps.Size = New System.Drawing.Size(874, 550)
        Me.grd_Apps.TabIndex = 0
        '
        'TMRAPPRefresh
        '
        Me.TMRAPPRefresh.Interval = 300000
        '
        'PnlSearch
        '
        Me.PnlSearch.BackColor = System.Drawing.Color.Lavender
        Me.PnlSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlSearch.Controls.Add(Me.PnlCloseSearch)
        Me.PnlSearch.Controls.Add(Me.GrbSearch)
        Me.PnlSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlSearch.Location = New System.Drawing.Point(1, 30)
        Me.PnlSearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PnlSearch.Name = "PnlSearch"
        Me.PnlSearch.Size = New System.Drawing.Size(382, 137)
        Me.PnlSearch.TabIndex = 0
        Me.PnlSearch.Visible = False
        '
        'PnlCloseSearch
        '
        Me.PnlCloseSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PnlCloseSearch.Image = CType(resources.GetObject("PnlCloseSearch.Image"), System.Drawing.Image)
        Me.PnlCloseSearch.Location = New System.Drawing.Point(358, 0)
        Me.PnlCloseSearch.Name = "PnlCloseSearch"
        Me.PnlCloseSearch.Size = New System.Drawing.Size(22, 20)
        Me.PnlCloseSearch.TabIndex = 29
        '
        'PnlGraph
        '
        Me.PnlGraph.BackColor = System.Drawing.Color.Lavender
        Me.PnlGraph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlGraph.Controls.Add(Me.CmdCloseGraph)
        Me.PnlGraph.Controls.Add(Me.GrbGraph)
        Me.PnlGraph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlGraph.Location = New System.Drawing.Point(125, 30)
        Me.PnlGraph.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PnlGraph.Name = "PnlGraph"
        Me.PnlGraph.Size = New System.Drawing.Size(513, 291)
        Me.PnlGraph.TabIndex = 38
        Me.PnlGraph.Visible = False
        '
        'CmdCloseGraph
        '
        Me.CmdCloseGraph.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdCloseGraph.Image = CType(resources.GetObject("CmdCloseGraph.Image"), System.Drawing.Image)
        Me.CmdCloseGraph.Location = New System.Drawing.Point(489, 0)
        Me.CmdCloseGraph.Name = "CmdCloseGraph"
        Me.CmdCloseGraph.Size = New System.Drawing.Size(22, 20)
        Me.CmdCloseGraph.TabIndex = 36
        '
        'PnlMenue
        '
        Me.PnlMenue.BackColor = System.Drawing.Color.Lavender
        Me.PnlMenue.Controls.Add(Me.LblOptions)
        Me.PnlMenue.Controls.Add(Me.LblGraph)
        Me.PnlMenue.Controls.Add(Me.LblPrint)
        Me.PnlMenue.Controls.Add(Me.LblSearach)
        Me.PnlMenue.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlMenue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlMenue.Location = New System.Drawing.Point(0, 0)
        Me.PnlMenue.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PnlMenue.Name = "PnlMenue"
        Me.PnlMenue.Size = New System.Drawing.Size(1034, 27)
        Me.PnlMenue.TabIndex = 0
        '
        'LblOptions
        '
        Me.LblOptions.AutoSize = True
        Me.LblOptions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblOptions.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblOptions.Location = New System.Drawing.Point(185, 4)
        Me.LblOptions.Name = "LblOptions"
        Me.LblOptions.Size = New System.Drawing.Size(64, 17)
        Me.LblOptions.TabIndex = 3
        Me.LblOptions.Text = "Options"
        '
        'LblGraph
        '
        Me.LblGraph.AutoSize = True
        Me.LblGraph.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblGraph.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblGraph.Location = New System.Drawing.Point(121, 4)
        Me.LblGraph.Name = "LblGraph"
        Me.LblGraph.Size = New System.Drawing.Size(42, 17)
        Me.LblGraph.TabIndex = 2
        Me.LblGraph.Text = "Print"
        '
        'LblPrint
        '
        Me.LblPrint.AutoSize = True
        Me.LblPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblPrint.Location = New System.Drawing.Point(605, 4)
        Me.LblPrint.Name = "LblPrint"
        Me.LblPrint.Size = New System.Drawing.Size(42, 17)
        Me.LblPrint.TabIndex = 1
        Me.LblPrint.Text = "Print"
        Me.LblPrint.Visible = False
        '
        'LblSearach
        '
        Me.LblSearach.AutoSize = True
        Me.LblSearach.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblSearach.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblSearach.Location = New System.Drawing.Point(30, 4)
        Me.LblSearach.Name = "LblSearach"
        Me.LblSearach.Size = New System.Drawing.Size(64, 17)
        Me.LblSearach.TabIndex = 1
        Me.LblSearach.Text = "Doctors"
        '
        'PnlOptions
        '
        Me.PnlOptions.BackColor = System.Drawing.Color.Lavender
        Me.PnlOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlOptions.Controls.Add(Me.Label3)
        Me.PnlOptions.Controls.Add(Me.CmdOptCancel)
        Me.PnlOptions.Controls.Add(Me.CmdOptOk)
        Me.PnlOptions.Controls.Add(Me.GrbOptions)
        Me.PnlOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlOptions.Location = New System.Drawing.Point(191, 30)
        Me.PnlOptions.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PnlOptions.Name = "PnlOptions"
        Me.PnlOptions.Size = New System.Drawing.Size(337, 291)
        Me.PnlOptions.TabIndex = 38
        Me.PnlOptions.Visible = False
        '
        'Label3
        '
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
        Me.Label3.Location = New System.Drawing.Point(313, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 20)
        Me.Label3.TabIndex = 37
        '
        'CmdOptCancel
        '
        Me.CmdOptCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOptCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdOptCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOptCancel.Location = New System.Drawing.Point(159, 244)
        Me.CmdOptCancel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdOptCancel.Name = "CmdOptCancel"
        Me.CmdOptCancel.Size = New System.Drawing.Size(93, 33)
        Me.CmdOptCancel.TabIndex = 36
        Me.CmdOptCancel.Text = "Cancel"
        Me.CmdOptCancel.UseVisualStyleBackColor = False
        '
        'CmdOptOk
        '
        Me.CmdOptOk.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOptOk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdOptOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOptOk.Location = New System.Drawing.Point(58, 244)
        Me.CmdOptOk.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdOptOk.Name = "CmdOptOk"
        Me.CmdOptOk.Size = New System.Drawing.Size(93, 33)
        Me.CmdOptOk.TabIndex = 23
        Me.CmdOptOk.Text = "Ok"
        Me.CmdOptOk.UseVisualStyleBackColor = False
        '
        'GrbOptions
        '
        Me.GrbOptions.Controls.Add(Me.GroupBox3)
        Me.GrbOptions.Controls.Add(Me.GroupBox2)
        Me.GrbOptions.Controls.Add(Me.GroupBox1)
        Me.GrbOptions.Location = New System.Drawing.Point(3, 4)
        Me.GrbOptions.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrbOptions.Name = "GrbOptions"
        Me.GrbOptions.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrbOptions.Size = New System.Drawing.Size(307, 234)
        Me.GrbOptions.TabIndex = 34
        Me.GrbOptions.TabStop = False
        Me.GrbOptions.Text = "Options"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CmdOptDefault)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.TxtCellWidth)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.TxtCellHight)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 118)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(289, 111)
        Me.GroupBox3.TabIndex = 41
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Grid Options"
        '
        'CmdOptDefault
        '
        Me.CmdOptDefault.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOptDefault.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdOptDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOptDefault.Location = New System.Drawing.Point(105, 76)
        Me.CmdOptDefault.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdOptDefault.Name = "CmdOptDefault"
        Me.CmdOptDefault.Size = New System.Drawing.Size(73, 25)
        Me.CmdOptDefault.TabIndex = 22
        Me.CmdOptDefault.Text = "Defaults"
        Me.CmdOptDefault.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(141, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 17)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Cell Width(pt)"
        '
        'TxtCellWidth
        '
        Me.TxtCellWidth.Location = New System.Drawing.Point(145, 46)
        Me.TxtCellWidth.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TxtCellWidth.Name = "TxtCellWidth"
        Me.TxtCellWidth.Size = New System.Drawing.Size(116, 23)
        Me.TxtCellWidth.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 17)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Cell Hieght(pt)"
        '
        'TxtCellHight
        '
        Me.TxtCellHight.Location = New System.Drawing.Point(9, 46)
        Me.TxtCellHight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TxtCellHight.Name = "TxtCellHight"
        Me.TxtCellHight.Size = New System.Drawing.Size(116, 23)
        Me.TxtCellHight.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.CmbOptDoctor)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 23)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(289, 87)
        Me.GroupBox2.TabIndex = 41
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Start Up"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(156, 17)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Start up With Doctor"
        '
        'CmbOptDoctor
        '
        Me.CmbOptDoctor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbOptDoctor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbOptDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOptDoctor.FormattingEnabled = True
        Me.CmbOptDoctor.Location = New System.Drawing.Point(14, 48)
        Me.CmbOptDoctor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbOptDoctor.Name = "CmbOptDoctor"
        Me.CmbOptDoctor.Size = New System.Drawing.Size(264, 25)
        Me.CmbOptDoctor.TabIndex = 36
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 233)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(289, 17)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Appointments Type"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(23, 27)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(85, 21)
        Me.RadioButton3.TabIndex = 38
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Doctors"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(23, 73)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(65, 21)
        Me.RadioButton4.TabIndex = 39
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Days"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'frmApp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1034, 748)
        Me.Controls.Add(Me.PnlGraph)
        Me.Controls.Add(Me.PnlOptions)
        Me.Controls.Add(Me.PnlSearch)
        Me.Controls.Add(Me.PnlMenue)
        Me.Controls.Add(Me.GRbApp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "frmApp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Appointments"
        Me.GrbGraph.ResumeLayout(False)
        Me.GrbGraph.PerformLayout()
        Me.PnlPatient.ResumeLayout(False)
        Me.PnlPatient.PerformLayout()
        CType(Me.grdpatient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrbPrint.ResumeLayout(False)
        Me.GrbPrint.PerformLayout()
        CType(Me.ErrProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrbSearch.ResumeLayout(False)
        Me.GrbSearch.PerformLayout()
        Me.GRbApp.ResumeLayout(False)
        Me.PnlPrint.ResumeLayout(False)
        CType(Me.grd_Apps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlSearch.ResumeLayout(False)
        Me.PnlGraph.ResumeLayout(False)
        Me.PnlMenue.ResumeLayout(False)
        Me.PnlMenue.PerformLayout()
        Me.PnlOptions.ResumeLayout(False)
        Me.GrbOptions.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
