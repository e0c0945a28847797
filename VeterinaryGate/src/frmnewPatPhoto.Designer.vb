<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmnewPatPhoto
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmnewPatPhoto))
        Me.op = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PnlPatient = New System.Windows.Forms.Panel
        Me.cmbrec = New System.Windows.Forms.ComboBox
        Me.cmbpn = New System.Windows.Forms.ComboBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.grdpatient = New System.Windows.Forms.DataGridView
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Txtpatient = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbdoctor = New System.Windows.Forms.ComboBox
        Me.lvImgs = New System.Windows.Forms.ListView
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.cmbPatient = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.CmbOwner = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.gridPatPhoto = New System.Windows.Forms.DataGridView
        Me.imgPD = New System.Drawing.Printing.PrintDocument
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmdprint = New System.Windows.Forms.Button
        Me.cmbSePatient = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSePatient = New System.Windows.Forms.TextBox
        Me.tmrSShow = New System.Windows.Forms.Timer(Me.components)
        Me.Err = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.cmbsepet = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbsedoctor = New System.Windows.Forms.ComboBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.cmbseowner = New System.Windows.Forms.ComboBox
        Me.panpat = New System.Windows.Forms.Panel
        Me.picExit = New System.Windows.Forms.PictureBox
        Me.gridsepat = New System.Windows.Forms.DataGridView
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtsepat = New System.Windows.Forms.TextBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdimport = New System.Windows.Forms.Button
        Me.cmdClearList = New System.Windows.Forms.Button
        Me.cmdedit2 = New System.Windows.Forms.Button
        Me.PnlSePatient = New System.Windows.Forms.Panel
        Me.GrdSePatient = New System.Windows.Forms.DataGridView
        Me.PicSeClose = New System.Windows.Forms.PictureBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.PnlPatient.SuspendLayout()
        CType(Me.grdpatient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridPatPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.panpat.SuspendLayout()
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridsepat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlSePatient.SuspendLayout()
        CType(Me.GrdSePatient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSeClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'op
        '
        Me.op.FileName = "OpenFileDialog1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PnlPatient)
        Me.GroupBox1.Controls.Add(Me.Txtpatient)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbdoctor)
        Me.GroupBox1.Controls.Add(Me.lvImgs)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtNotes)
        Me.GroupBox1.Controls.Add(Me.dtpDate)
        Me.GroupBox1.Controls.Add(Me.cmbPatient)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label52)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(9, 2)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(676, 213)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'PnlPatient
        '
        Me.PnlPatient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlPatient.Controls.Add(Me.cmbrec)
        Me.PnlPatient.Controls.Add(Me.cmbpn)
        Me.PnlPatient.Controls.Add(Me.Label78)
        Me.PnlPatient.Controls.Add(Me.grdpatient)
        Me.PnlPatient.Controls.Add(Me.PictureBox3)
        Me.PnlPatient.Location = New System.Drawing.Point(97, 35)
        Me.PnlPatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PnlPatient.Name = "PnlPatient"
        Me.PnlPatient.Size = New System.Drawing.Size(295, 117)
        Me.PnlPatient.TabIndex = 141
        Me.PnlPatient.Visible = False
        '
        'cmbrec
        '
        Me.cmbrec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbrec.FormattingEnabled = True
        Me.cmbrec.Items.AddRange(New Object() {"All   Records", "10   Record", "20   Record", "100 Record", "500 Record"})
        Me.cmbrec.Location = New System.Drawing.Point(171, 90)
        Me.cmbrec.Name = "cmbrec"
        Me.cmbrec.Size = New System.Drawing.Size(104, 21)
        Me.cmbrec.TabIndex = 119
        '
        'cmbpn
        '
        Me.cmbpn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpn.FormattingEnabled = True
        Me.cmbpn.Items.AddRange(New Object() {"Firtst Name", "Last Name"})
        Me.cmbpn.Location = New System.Drawing.Point(56, 90)
        Me.cmbpn.Name = "cmbpn"
        Me.cmbpn.Size = New System.Drawing.Size(108, 21)
        Me.cmbpn.TabIndex = 120
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(4, 94)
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
        Me.Txtpatient.Location = New System.Drawing.Point(97, 14)
        Me.Txtpatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Txtpatient.Name = "Txtpatient"
        Me.Txtpatient.Size = New System.Drawing.Size(180, 20)
        Me.Txtpatient.TabIndex = 140
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(46, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 13)
        Me.Label15.TabIndex = 138
        Me.Label15.Text = "Owner"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(87, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(12, 13)
        Me.Label16.TabIndex = 139
        Me.Label16.Text = "*"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(85, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(12, 13)
        Me.Label8.TabIndex = 86
        Me.Label8.Text = "*"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(44, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 85
        Me.Label4.Text = "Doctor"
        '
        'cmbdoctor
        '
        Me.cmbdoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdoctor.FormattingEnabled = True
        Me.cmbdoctor.Location = New System.Drawing.Point(97, 38)
        Me.cmbdoctor.Name = "cmbdoctor"
        Me.cmbdoctor.Size = New System.Drawing.Size(180, 21)
        Me.cmbdoctor.TabIndex = 2
        '
        'lvImgs
        '
        Me.lvImgs.Location = New System.Drawing.Point(10, 96)
        Me.lvImgs.Name = "lvImgs"
        Me.lvImgs.Size = New System.Drawing.Size(660, 112)
        Me.lvImgs.TabIndex = 5
        Me.lvImgs.UseCompatibleStateImageBehavior = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(349, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Notes"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(56, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Date"
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(400, 42)
        Me.txtNotes.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtNotes.MaxLength = 50
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(172, 18)
        Me.txtNotes.TabIndex = 3
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = "dd MMM,yyyy"
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(97, 64)
        Me.dtpDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(125, 20)
        Me.dtpDate.TabIndex = 5
        '
        'cmbPatient
        '
        Me.cmbPatient.BackColor = System.Drawing.Color.White
        Me.cmbPatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPatient.FormattingEnabled = True
        Me.cmbPatient.Location = New System.Drawing.Point(400, 12)
        Me.cmbPatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbPatient.Name = "cmbPatient"
        Me.cmbPatient.Size = New System.Drawing.Size(171, 21)
        Me.cmbPatient.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(345, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Animal"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(390, 9)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(12, 13)
        Me.Label52.TabIndex = 82
        Me.Label52.Text = "*"
        '
        'CmbOwner
        '
        Me.CmbOwner.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmbOwner.BackColor = System.Drawing.Color.White
        Me.CmbOwner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOwner.FormattingEnabled = True
        Me.CmbOwner.Location = New System.Drawing.Point(86, 235)
        Me.CmbOwner.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbOwner.Name = "CmbOwner"
        Me.CmbOwner.Size = New System.Drawing.Size(20, 21)
        Me.CmbOwner.TabIndex = 0
        Me.CmbOwner.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Navy
        Me.Button1.Location = New System.Drawing.Point(471, 219)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "View Photo"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.Navy
        Me.cmdDelete.Location = New System.Drawing.Point(395, 253)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(102, 23)
        Me.cmdDelete.TabIndex = 6
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.Navy
        Me.cmdClose.Location = New System.Drawing.Point(507, 253)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 23)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "Clear"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.Navy
        Me.cmdSave.Location = New System.Drawing.Point(178, 253)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(89, 23)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Enabled = False
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.Navy
        Me.cmdEdit.Location = New System.Drawing.Point(228, 219)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(98, 23)
        Me.cmdEdit.TabIndex = 2
        Me.cmdEdit.Text = "Insert Photo"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.Color.Navy
        Me.cmdClear.Location = New System.Drawing.Point(543, 55)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(97, 23)
        Me.cmdClear.TabIndex = 17
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = False
        Me.cmdClear.Visible = False
        '
        'gridPatPhoto
        '
        Me.gridPatPhoto.AllowUserToAddRows = False
        Me.gridPatPhoto.AllowUserToDeleteRows = False
        Me.gridPatPhoto.AllowUserToOrderColumns = True
        Me.gridPatPhoto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridPatPhoto.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridPatPhoto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPatPhoto.Location = New System.Drawing.Point(9, 370)
        Me.gridPatPhoto.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gridPatPhoto.MultiSelect = False
        Me.gridPatPhoto.Name = "gridPatPhoto"
        Me.gridPatPhoto.ReadOnly = True
        Me.gridPatPhoto.RowTemplate.Height = 26
        Me.gridPatPhoto.Size = New System.Drawing.Size(676, 118)
        Me.gridPatPhoto.TabIndex = 13
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdprint)
        Me.GroupBox2.Controls.Add(Me.cmbSePatient)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtSePatient)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(6, 300)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(679, 49)
        Me.GroupBox2.TabIndex = 78
        Me.GroupBox2.TabStop = False
        '
        'cmdprint
        '
        Me.cmdprint.Location = New System.Drawing.Point(439, 21)
        Me.cmdprint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdprint.Name = "cmdprint"
        Me.cmdprint.Size = New System.Drawing.Size(98, 19)
        Me.cmdprint.TabIndex = 34
        Me.cmdprint.Text = "Print"
        Me.cmdprint.UseVisualStyleBackColor = True
        '
        'cmbSePatient
        '
        Me.cmbSePatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSePatient.FormattingEnabled = True
        Me.cmbSePatient.Items.AddRange(New Object() {"Exactly", "Begin with", "End With", "Any where"})
        Me.cmbSePatient.Location = New System.Drawing.Point(271, 18)
        Me.cmbSePatient.Name = "cmbSePatient"
        Me.cmbSePatient.Size = New System.Drawing.Size(99, 21)
        Me.cmbSePatient.TabIndex = 33
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(43, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Patient:"
        '
        'txtSePatient
        '
        Me.txtSePatient.Location = New System.Drawing.Point(100, 18)
        Me.txtSePatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtSePatient.Multiline = True
        Me.txtSePatient.Name = "txtSePatient"
        Me.txtSePatient.Size = New System.Drawing.Size(168, 20)
        Me.txtSePatient.TabIndex = 6
        '
        'tmrSShow
        '
        Me.tmrSShow.Interval = 1000
        '
        'Err
        '
        Me.Err.ContainerControl = Me
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.DarkGray
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.cmbsepet)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.cmbsedoctor)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.cmdClear)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(6, 281)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox3.Size = New System.Drawing.Size(676, 78)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(67, 16)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(178, 20)
        Me.TextBox1.TabIndex = 121
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Navy
        Me.Label33.Location = New System.Drawing.Point(21, 19)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(43, 13)
        Me.Label33.TabIndex = 114
        Me.Label33.Text = "Owner"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Navy
        Me.Label35.Location = New System.Drawing.Point(252, 19)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(44, 13)
        Me.Label35.TabIndex = 112
        Me.Label35.Text = "Animal"
        '
        'cmbsepet
        '
        Me.cmbsepet.BackColor = System.Drawing.Color.White
        Me.cmbsepet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsepet.FormattingEnabled = True
        Me.cmbsepet.Location = New System.Drawing.Point(301, 15)
        Me.cmbsepet.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbsepet.Name = "cmbsepet"
        Me.cmbsepet.Size = New System.Drawing.Size(153, 21)
        Me.cmbsepet.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(460, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "Doctor"
        '
        'cmbsedoctor
        '
        Me.cmbsedoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsedoctor.FormattingEnabled = True
        Me.cmbsedoctor.Location = New System.Drawing.Point(511, 16)
        Me.cmbsedoctor.Name = "cmbsedoctor"
        Me.cmbsedoctor.Size = New System.Drawing.Size(137, 21)
        Me.cmbsedoctor.TabIndex = 11
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(264, 45)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(106, 23)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "Search"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cmbseowner
        '
        Me.cmbseowner.BackColor = System.Drawing.Color.White
        Me.cmbseowner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbseowner.FormattingEnabled = True
        Me.cmbseowner.Location = New System.Drawing.Point(48, 235)
        Me.cmbseowner.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbseowner.Name = "cmbseowner"
        Me.cmbseowner.Size = New System.Drawing.Size(22, 21)
        Me.cmbseowner.TabIndex = 9
        Me.cmbseowner.Visible = False
        '
        'panpat
        '
        Me.panpat.Controls.Add(Me.picExit)
        Me.panpat.Controls.Add(Me.gridsepat)
        Me.panpat.Controls.Add(Me.Label7)
        Me.panpat.Controls.Add(Me.txtsepat)
        Me.panpat.Controls.Add(Me.ComboBox1)
        Me.panpat.Location = New System.Drawing.Point(659, 504)
        Me.panpat.Name = "panpat"
        Me.panpat.Size = New System.Drawing.Size(260, 78)
        Me.panpat.TabIndex = 15
        Me.panpat.Visible = False
        '
        'picExit
        '
        Me.picExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picExit.Image = My.Resources.Resources.close
        Me.picExit.InitialImage = CType(resources.GetObject("picExit.InitialImage"), System.Drawing.Image)
        Me.picExit.Location = New System.Drawing.Point(230, 1)
        Me.picExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picExit.Name = "picExit"
        Me.picExit.Size = New System.Drawing.Size(18, 16)
        Me.picExit.TabIndex = 112
        Me.picExit.TabStop = False
        Me.picExit.Visible = False
        '
        'gridsepat
        '
        Me.gridsepat.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridsepat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridsepat.Location = New System.Drawing.Point(0, 1)
        Me.gridsepat.Name = "gridsepat"
        Me.gridsepat.Size = New System.Drawing.Size(228, 73)
        Me.gridsepat.TabIndex = 15
        Me.gridsepat.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(227, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Patient"
        '
        'txtsepat
        '
        Me.txtsepat.Location = New System.Drawing.Point(234, 46)
        Me.txtsepat.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtsepat.Multiline = True
        Me.txtsepat.Name = "txtsepat"
        Me.txtsepat.Size = New System.Drawing.Size(30, 20)
        Me.txtsepat.TabIndex = 14
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Exactly", "Begin with", "End With", "Any where"})
        Me.ComboBox1.Location = New System.Drawing.Point(17, 0)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(99, 21)
        Me.ComboBox1.TabIndex = 18
        Me.ComboBox1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.ForeColor = System.Drawing.Color.Navy
        Me.Panel1.Location = New System.Drawing.Point(6, 367)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(679, 131)
        Me.Panel1.TabIndex = 79
        '
        'cmdimport
        '
        Me.cmdimport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdimport.ForeColor = System.Drawing.Color.Navy
        Me.cmdimport.Location = New System.Drawing.Point(122, 219)
        Me.cmdimport.Name = "cmdimport"
        Me.cmdimport.Size = New System.Drawing.Size(89, 23)
        Me.cmdimport.TabIndex = 1
        Me.cmdimport.Text = "Import Photo"
        Me.cmdimport.UseVisualStyleBackColor = True
        '
        'cmdClearList
        '
        Me.cmdClearList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClearList.ForeColor = System.Drawing.Color.Navy
        Me.cmdClearList.Location = New System.Drawing.Point(339, 219)
        Me.cmdClearList.Name = "cmdClearList"
        Me.cmdClearList.Size = New System.Drawing.Size(127, 23)
        Me.cmdClearList.TabIndex = 3
        Me.cmdClearList.Text = "Delete Photo"
        Me.cmdClearList.UseVisualStyleBackColor = False
        '
        'cmdedit2
        '
        Me.cmdedit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdedit2.ForeColor = System.Drawing.Color.Navy
        Me.cmdedit2.Location = New System.Drawing.Point(284, 253)
        Me.cmdedit2.Name = "cmdedit2"
        Me.cmdedit2.Size = New System.Drawing.Size(98, 23)
        Me.cmdedit2.TabIndex = 5
        Me.cmdedit2.Text = "Edit"
        Me.cmdedit2.UseVisualStyleBackColor = True
        '
        'PnlSePatient
        '
        Me.PnlSePatient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlSePatient.Controls.Add(Me.ComboBox2)
        Me.PnlSePatient.Controls.Add(Me.ComboBox3)
        Me.PnlSePatient.Controls.Add(Me.Label9)
        Me.PnlSePatient.Controls.Add(Me.GrdSePatient)
        Me.PnlSePatient.Controls.Add(Me.PicSeClose)
        Me.PnlSePatient.Location = New System.Drawing.Point(72, 318)
        Me.PnlSePatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PnlSePatient.Name = "PnlSePatient"
        Me.PnlSePatient.Size = New System.Drawing.Size(298, 115)
        Me.PnlSePatient.TabIndex = 124
        Me.PnlSePatient.Visible = False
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
        Me.PicSeClose.Location = New System.Drawing.Point(277, 2)
        Me.PicSeClose.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PicSeClose.Name = "PicSeClose"
        Me.PicSeClose.Size = New System.Drawing.Size(18, 16)
        Me.PicSeClose.TabIndex = 111
        Me.PicSeClose.TabStop = False
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"All   Records", "10   Record", "20   Record", "100 Record", "500 Record"})
        Me.ComboBox2.Location = New System.Drawing.Point(172, 89)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(104, 21)
        Me.ComboBox2.TabIndex = 122
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"Firtst Name", "Last Name"})
        Me.ComboBox3.Location = New System.Drawing.Point(57, 89)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(108, 21)
        Me.ComboBox3.TabIndex = 123
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 93)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 13)
        Me.Label9.TabIndex = 121
        Me.Label9.Text = "Options"
        '
        'frmnewPatPhoto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 493)
        Me.Controls.Add(Me.PnlSePatient)
        Me.Controls.Add(Me.panpat)
        Me.Controls.Add(Me.cmbseowner)
        Me.Controls.Add(Me.CmbOwner)
        Me.Controls.Add(Me.cmdedit2)
        Me.Controls.Add(Me.cmdClearList)
        Me.Controls.Add(Me.cmdimport)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.gridPatPhoto)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "frmnewPatPhoto"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Animal Photo Record & X-Ray"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PnlPatient.ResumeLayout(False)
        Me.PnlPatient.PerformLayout()
        CType(Me.grdpatient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridPatPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.panpat.ResumeLayout(False)
        Me.panpat.PerformLayout()
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridsepat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlSePatient.ResumeLayout(False)
        Me.PnlSePatient.PerformLayout()
        CType(Me.GrdSePatient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSeClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents op As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbPatient As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents gridPatPhoto As System.Windows.Forms.DataGridView
    Friend WithEvents imgPD As System.Drawing.Printing.PrintDocument
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSePatient As System.Windows.Forms.TextBox
    Friend WithEvents cmbSePatient As System.Windows.Forms.ComboBox
    Friend WithEvents cmdprint As System.Windows.Forms.Button
    Friend WithEvents tmrSShow As System.Windows.Forms.Timer
    Friend WithEvents Err As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtsepat As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents panpat As System.Windows.Forms.Panel
    Friend WithEvents gridsepat As System.Windows.Forms.DataGridView
    Friend WithEvents picExit As System.Windows.Forms.PictureBox
    Friend WithEvents lvImgs As System.Windows.Forms.ListView
    Friend WithEvents cmdimport As System.Windows.Forms.Button
    Friend WithEvents cmdClearList As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbdoctor As System.Windows.Forms.ComboBox
    Friend WithEvents cmbsedoctor As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdedit2 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CmbOwner As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cmbseowner As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cmbsepet As System.Windows.Forms.ComboBox
    Friend WithEvents Txtpatient As System.Windows.Forms.TextBox
    Friend WithEvents PnlPatient As System.Windows.Forms.Panel
    Friend WithEvents grdpatient As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PnlSePatient As System.Windows.Forms.Panel
    Friend WithEvents GrdSePatient As System.Windows.Forms.DataGridView
    Friend WithEvents PicSeClose As System.Windows.Forms.PictureBox
    Friend WithEvents cmbrec As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpn As System.Windows.Forms.ComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
