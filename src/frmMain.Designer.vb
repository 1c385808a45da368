Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.imBTN = New System.Windows.Forms.ImageList(Me.components)
        Me.Tabmain = New System.Windows.Forms.TabControl()
        Me.TAB1 = New System.Windows.Forms.TabPage()
        Me.gbEmperical = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.chbMEDesign = New System.Windows.Forms.CheckBox()
        Me.gbSI = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.txtRF = New System.Windows.Forms.NumericUpDown()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.chbPriStress = New System.Windows.Forms.CheckBox()
        Me.udNonlinearMethod = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtP0 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.udTFNA = New System.Windows.Forms.NumericUpDown()
        Me.udMNOI = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbEMPERICAL = New System.Windows.Forms.RadioButton()
        Me.rbSI = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.TAB2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnAddLayer = New System.Windows.Forms.Button()
        Me.btnRemoveLayer = New System.Windows.Forms.Button()
        Me.dgvLayers = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ResilientModulus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PoissonsRatio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LayerThickness = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nonlinear = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Model = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Density = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.K0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.K1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.K2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.K3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.K4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SPDepth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PHI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TAB3 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtSlopeNonlinear = New System.Windows.Forms.TextBox()
        Me.txtYNonlinear = New System.Windows.Forms.TextBox()
        Me.txtXNonlinear = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtLoadR = New System.Windows.Forms.TextBox()
        Me.lblLoadR = New System.Windows.Forms.Label()
        Me.txtTW = New System.Windows.Forms.TextBox()
        Me.txtRADI = New System.Windows.Forms.TextBox()
        Me.txtTP = New System.Windows.Forms.TextBox()
        Me.lblTW = New System.Windows.Forms.Label()
        Me.lblTR = New System.Windows.Forms.Label()
        Me.lblTP = New System.Windows.Forms.Label()
        Me.gbTiresConfiguration = New System.Windows.Forms.GroupBox()
        Me.txtDisTire = New System.Windows.Forms.TextBox()
        Me.txtDisAxle = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbTireType = New System.Windows.Forms.ComboBox()
        Me.cmbAxleType = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TAB5 = New System.Windows.Forms.TabPage()
        Me.GB4_3 = New System.Windows.Forms.GroupBox()
        Me.dgvZpoints = New System.Windows.Forms.DataGridView()
        Me.DataGridViewComboBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GB4_2 = New System.Windows.Forms.GroupBox()
        Me.dgvXYpoints = New System.Windows.Forms.DataGridView()
        Me.DataGridViewComboBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GB4_1 = New System.Windows.Forms.GroupBox()
        Me.txtNZ = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNXY = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TAB9 = New System.Windows.Forms.TabPage()
        Me.GB5_1 = New System.Windows.Forms.GroupBox()
        Me.dgvDXY = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GB5_2 = New System.Windows.Forms.GroupBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.dgvDModel = New System.Windows.Forms.DataGridView()
        Me.TAB6 = New System.Windows.Forms.TabPage()
        Me.gbDamageAnalysis = New System.Windows.Forms.GroupBox()
        Me.dgvResults = New System.Windows.Forms.DataGridView()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Z = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xstress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ystress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZStress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.XStrain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.YStrain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZStrain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.XYStress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.XZStress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.YZStress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.XYStrain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.XZStrain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.YZStrain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.XDef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.YDef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZDef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prin1Stress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prin2Stress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prin3Stress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prin1Strain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prin2Strain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prin3Strain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prin1SStress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prin2SStress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prin3SStress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prin1SStrain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prin2SStrain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prin3SStrain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaxshearStress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NormalOctaStress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ShearOctaStress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HPTS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDesignResults = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.TAB4 = New System.Windows.Forms.TabPage()
        Me.RTB = New System.Windows.Forms.RichTextBox()
        Me.TAB7 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtCPUid = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.btnRegister = New System.Windows.Forms.Button()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.imMAIN = New System.Windows.Forms.ImageList(Me.components)
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.SFD = New System.Windows.Forms.SaveFileDialog()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnReport = New System.Windows.Forms.Button()
        Me.btnRUN = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TSSLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewComboBoxColumn2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabmain.SuspendLayout()
        Me.TAB1.SuspendLayout()
        Me.gbEmperical.SuspendLayout()
        Me.gbSI.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.txtRF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udNonlinearMethod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTFNA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udMNOI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TAB2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvLayers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbTiresConfiguration.SuspendLayout()
        Me.TAB5.SuspendLayout()
        Me.GB4_3.SuspendLayout()
        CType(Me.dgvZpoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB4_2.SuspendLayout()
        CType(Me.dgvXYpoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB4_1.SuspendLayout()
        CType(Me.txtNZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNXY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB9.SuspendLayout()
        Me.GB5_1.SuspendLayout()
        CType(Me.dgvDXY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB5_2.SuspendLayout()
        CType(Me.dgvDModel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB6.SuspendLayout()
        Me.gbDamageAnalysis.SuspendLayout()
        CType(Me.dgvResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDesignResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB4.SuspendLayout()
        Me.TAB7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'imBTN
        '
        Me.imBTN.ImageStream = CType(resources.GetObject("imBTN.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imBTN.TransparentColor = System.Drawing.Color.Transparent
        Me.imBTN.Images.SetKeyName(0, "8367.png")
        Me.imBTN.Images.SetKeyName(1, "0701.png")
        Me.imBTN.Images.SetKeyName(2, "1542.png")
        Me.imBTN.Images.SetKeyName(3, "0466.png")
        Me.imBTN.Images.SetKeyName(4, "8075.png")
        '
        'Tabmain
        '
        Me.Tabmain.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.Tabmain.Controls.Add(Me.TAB1)
        Me.Tabmain.Controls.Add(Me.TAB2)
        Me.Tabmain.Controls.Add(Me.TAB3)
        Me.Tabmain.Controls.Add(Me.TAB5)
        Me.Tabmain.Controls.Add(Me.TAB9)
        Me.Tabmain.Controls.Add(Me.TAB6)
        Me.Tabmain.Controls.Add(Me.TAB4)
        Me.Tabmain.Controls.Add(Me.TAB7)
        Me.Tabmain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Tabmain.ImageList = Me.imMAIN
        Me.Tabmain.Location = New System.Drawing.Point(0, 1)
        Me.Tabmain.Multiline = True
        Me.Tabmain.Name = "Tabmain"
        Me.Tabmain.SelectedIndex = 0
        Me.Tabmain.Size = New System.Drawing.Size(1006, 437)
        Me.Tabmain.TabIndex = 13
        '
        'TAB1
        '
        Me.TAB1.Controls.Add(Me.gbEmperical)
        Me.TAB1.Controls.Add(Me.Label40)
        Me.TAB1.Controls.Add(Me.chbMEDesign)
        Me.TAB1.Controls.Add(Me.gbSI)
        Me.TAB1.Controls.Add(Me.GroupBox11)
        Me.TAB1.Controls.Add(Me.GroupBox3)
        Me.TAB1.Controls.Add(Me.GroupBox1)
        Me.TAB1.ImageIndex = 0
        Me.TAB1.Location = New System.Drawing.Point(4, 34)
        Me.TAB1.Name = "TAB1"
        Me.TAB1.Padding = New System.Windows.Forms.Padding(3)
        Me.TAB1.Size = New System.Drawing.Size(998, 399)
        Me.TAB1.TabIndex = 0
        Me.TAB1.Text = "General Settings"
        Me.TAB1.UseVisualStyleBackColor = True
        '
        'gbEmperical
        '
        Me.gbEmperical.Controls.Add(Me.Label23)
        Me.gbEmperical.Controls.Add(Me.Label24)
        Me.gbEmperical.Controls.Add(Me.Label25)
        Me.gbEmperical.Controls.Add(Me.Label26)
        Me.gbEmperical.Controls.Add(Me.Label27)
        Me.gbEmperical.Controls.Add(Me.Label28)
        Me.gbEmperical.Controls.Add(Me.Label29)
        Me.gbEmperical.Controls.Add(Me.Label30)
        Me.gbEmperical.ForeColor = System.Drawing.Color.Navy
        Me.gbEmperical.Location = New System.Drawing.Point(20, 208)
        Me.gbEmperical.Name = "gbEmperical"
        Me.gbEmperical.Size = New System.Drawing.Size(270, 137)
        Me.gbEmperical.TabIndex = 8
        Me.gbEmperical.TabStop = False
        Me.gbEmperical.Text = "Units"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        Me.Label23.Location = New System.Drawing.Point(11, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(137, 13)
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "Atmospheric Pressure in Psi"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(11, 107)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(94, 13)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "Deflections in inch"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.Location = New System.Drawing.Point(11, 94)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(104, 13)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Strains in Microstrain"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(11, 81)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(75, 13)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "Stresses in Psi"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label27.ForeColor = System.Drawing.Color.Blue
        Me.Label27.Location = New System.Drawing.Point(11, 68)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(92, 13)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Density in lb/inch³"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label28.ForeColor = System.Drawing.Color.Blue
        Me.Label28.Location = New System.Drawing.Point(11, 55)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(97, 13)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "Coordinates in inch"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(11, 42)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(229, 13)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "Contact Radius and Thickness of layers in inch"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        Me.Label30.Location = New System.Drawing.Point(11, 29)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(217, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Contact Pressure and Moduli of Layers in Psi"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Red
        Me.Label40.Location = New System.Drawing.Point(316, 250)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(603, 13)
        Me.Label40.TabIndex = 6
        Me.Label40.Text = "Note: In this version, the Mechanistic-Empirical design of pavement must be done b" & _
    "y standard axle Load."
        '
        'chbMEDesign
        '
        Me.chbMEDesign.AutoSize = True
        Me.chbMEDesign.Location = New System.Drawing.Point(316, 220)
        Me.chbMEDesign.Name = "chbMEDesign"
        Me.chbMEDesign.Size = New System.Drawing.Size(87, 17)
        Me.chbMEDesign.TabIndex = 5
        Me.chbMEDesign.Text = "ME Design"
        Me.chbMEDesign.UseVisualStyleBackColor = True
        '
        'gbSI
        '
        Me.gbSI.Controls.Add(Me.Label7)
        Me.gbSI.Controls.Add(Me.Label22)
        Me.gbSI.Controls.Add(Me.Label11)
        Me.gbSI.Controls.Add(Me.Label10)
        Me.gbSI.Controls.Add(Me.Label9)
        Me.gbSI.Controls.Add(Me.Label8)
        Me.gbSI.Controls.Add(Me.Label6)
        Me.gbSI.Controls.Add(Me.Label1)
        Me.gbSI.ForeColor = System.Drawing.Color.Navy
        Me.gbSI.Location = New System.Drawing.Point(20, 208)
        Me.gbSI.Name = "gbSI"
        Me.gbSI.Size = New System.Drawing.Size(271, 137)
        Me.gbSI.TabIndex = 3
        Me.gbSI.TabStop = False
        Me.gbSI.Text = "Units"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(11, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Atmospheric Pressure in kPa"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(11, 107)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(90, 13)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = "Deflections in mm"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(11, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Strains in Microstrain"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(11, 81)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Stresses in kPa"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(11, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Density in KN/m³"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(11, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Coordinates in mm"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(11, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(225, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Contact Radius and Thickness of layers in mm"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(11, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(222, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Contact Pressure and Moduli of Layers in kPa"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txtRF)
        Me.GroupBox11.Controls.Add(Me.Label39)
        Me.GroupBox11.Controls.Add(Me.chbPriStress)
        Me.GroupBox11.Controls.Add(Me.udNonlinearMethod)
        Me.GroupBox11.Controls.Add(Me.Label31)
        Me.GroupBox11.Controls.Add(Me.txtP0)
        Me.GroupBox11.Controls.Add(Me.Label12)
        Me.GroupBox11.Controls.Add(Me.udTFNA)
        Me.GroupBox11.Controls.Add(Me.udMNOI)
        Me.GroupBox11.Controls.Add(Me.Label5)
        Me.GroupBox11.Controls.Add(Me.Label4)
        Me.GroupBox11.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox11.Location = New System.Drawing.Point(297, 82)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(693, 123)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Nonlinear General Settings"
        '
        'txtRF
        '
        Me.txtRF.DecimalPlaces = 3
        Me.txtRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtRF.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.txtRF.Location = New System.Drawing.Point(450, 49)
        Me.txtRF.Maximum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.txtRF.Minimum = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.txtRF.Name = "txtRF"
        Me.txtRF.ReadOnly = True
        Me.txtRF.Size = New System.Drawing.Size(55, 20)
        Me.txtRF.TabIndex = 12
        Me.txtRF.Value = New Decimal(New Integer() {500, 0, 0, 196608})
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(331, 52)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(90, 13)
        Me.Label39.TabIndex = 11
        Me.Label39.Text = "Relaxation factor:"
        '
        'chbPriStress
        '
        Me.chbPriStress.AutoSize = True
        Me.chbPriStress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.chbPriStress.ForeColor = System.Drawing.Color.Black
        Me.chbPriStress.Location = New System.Drawing.Point(19, 83)
        Me.chbPriStress.Name = "chbPriStress"
        Me.chbPriStress.Size = New System.Drawing.Size(260, 17)
        Me.chbPriStress.TabIndex = 10
        Me.chbPriStress.Text = "Nonlinear Analysis based on the principal stresses"
        Me.chbPriStress.UseVisualStyleBackColor = True
        '
        'udNonlinearMethod
        '
        Me.udNonlinearMethod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.udNonlinearMethod.Location = New System.Drawing.Point(585, 81)
        Me.udNonlinearMethod.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.udNonlinearMethod.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udNonlinearMethod.Name = "udNonlinearMethod"
        Me.udNonlinearMethod.ReadOnly = True
        Me.udNonlinearMethod.Size = New System.Drawing.Size(34, 20)
        Me.udNonlinearMethod.TabIndex = 9
        Me.udNonlinearMethod.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(331, 83)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(248, 13)
        Me.Label31.TabIndex = 8
        Me.Label31.Text = "Method of stress modification for nonlinear analysis:"
        '
        'txtP0
        '
        Me.txtP0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtP0.Location = New System.Drawing.Point(450, 23)
        Me.txtP0.Name = "txtP0"
        Me.txtP0.Size = New System.Drawing.Size(55, 20)
        Me.txtP0.TabIndex = 7
        Me.txtP0.Text = "14.6959"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(331, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(111, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Atmospheric pressure:"
        '
        'udTFNA
        '
        Me.udTFNA.DecimalPlaces = 3
        Me.udTFNA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.udTFNA.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.udTFNA.Location = New System.Drawing.Point(184, 50)
        Me.udTFNA.Maximum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.udTFNA.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.udTFNA.Name = "udTFNA"
        Me.udTFNA.ReadOnly = True
        Me.udTFNA.Size = New System.Drawing.Size(62, 20)
        Me.udTFNA.TabIndex = 4
        Me.udTFNA.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        '
        'udMNOI
        '
        Me.udMNOI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.udMNOI.Location = New System.Drawing.Point(184, 24)
        Me.udMNOI.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.udMNOI.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udMNOI.Name = "udMNOI"
        Me.udMNOI.ReadOnly = True
        Me.udMNOI.Size = New System.Drawing.Size(62, 20)
        Me.udMNOI.TabIndex = 3
        Me.udMNOI.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(159, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Tolerance for nonlinear analysis:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Maximum No. of Iterations:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbEMPERICAL)
        Me.GroupBox3.Controls.Add(Me.rbSI)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(20, 82)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(271, 123)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "System of Units"
        '
        'rbEMPERICAL
        '
        Me.rbEMPERICAL.AutoSize = True
        Me.rbEMPERICAL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.rbEMPERICAL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbEMPERICAL.Location = New System.Drawing.Point(14, 50)
        Me.rbEMPERICAL.Name = "rbEMPERICAL"
        Me.rbEMPERICAL.Size = New System.Drawing.Size(61, 17)
        Me.rbEMPERICAL.TabIndex = 1
        Me.rbEMPERICAL.Text = "Imperial"
        Me.rbEMPERICAL.UseVisualStyleBackColor = True
        '
        'rbSI
        '
        Me.rbSI.AutoSize = True
        Me.rbSI.Checked = True
        Me.rbSI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.rbSI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSI.Location = New System.Drawing.Point(14, 26)
        Me.rbSI.Name = "rbSI"
        Me.rbSI.Size = New System.Drawing.Size(35, 17)
        Me.rbSI.TabIndex = 0
        Me.rbSI.TabStop = True
        Me.rbSI.Text = "SI"
        Me.rbSI.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTitle)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.GroupBox1.Location = New System.Drawing.Point(20, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(970, 60)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Project Title"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(14, 19)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(916, 20)
        Me.txtTitle.TabIndex = 0
        '
        'TAB2
        '
        Me.TAB2.Controls.Add(Me.GroupBox2)
        Me.TAB2.ImageIndex = 1
        Me.TAB2.Location = New System.Drawing.Point(4, 34)
        Me.TAB2.Name = "TAB2"
        Me.TAB2.Padding = New System.Windows.Forms.Padding(3)
        Me.TAB2.Size = New System.Drawing.Size(998, 399)
        Me.TAB2.TabIndex = 1
        Me.TAB2.Text = "Layers"
        Me.TAB2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnAddLayer)
        Me.GroupBox2.Controls.Add(Me.btnRemoveLayer)
        Me.GroupBox2.Controls.Add(Me.dgvLayers)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(20, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(972, 366)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pavement Structure"
        '
        'btnAddLayer
        '
        Me.btnAddLayer.Image = My.Resources.Resources.iconfinder_Create_132699
        Me.btnAddLayer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddLayer.Location = New System.Drawing.Point(732, 14)
        Me.btnAddLayer.Name = "btnAddLayer"
        Me.btnAddLayer.Size = New System.Drawing.Size(109, 28)
        Me.btnAddLayer.TabIndex = 7
        Me.btnAddLayer.Text = "Add layer"
        Me.btnAddLayer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddLayer.UseVisualStyleBackColor = True
        '
        'btnRemoveLayer
        '
        Me.btnRemoveLayer.Image = My.Resources.Resources.iconfinder_Delete_132746
        Me.btnRemoveLayer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemoveLayer.Location = New System.Drawing.Point(847, 14)
        Me.btnRemoveLayer.Name = "btnRemoveLayer"
        Me.btnRemoveLayer.Size = New System.Drawing.Size(109, 28)
        Me.btnRemoveLayer.TabIndex = 8
        Me.btnRemoveLayer.Text = "Remove layer"
        Me.btnRemoveLayer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemoveLayer.UseVisualStyleBackColor = True
        '
        'dgvLayers
        '
        Me.dgvLayers.AllowUserToAddRows = False
        Me.dgvLayers.AllowUserToDeleteRows = False
        Me.dgvLayers.AllowUserToResizeColumns = False
        Me.dgvLayers.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.dgvLayers.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLayers.Anchor = System.Windows.Forms.AnchorStyles.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.InactiveCaption
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLayers.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvLayers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLayers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.ResilientModulus, Me.PoissonsRatio, Me.LayerThickness, Me.Nonlinear, Me.Model, Me.Density, Me.K0, Me.K1, Me.K2, Me.K3, Me.K4, Me.SPDepth, Me.PHI})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvLayers.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvLayers.Location = New System.Drawing.Point(16, 57)
        Me.dgvLayers.Name = "dgvLayers"
        Me.dgvLayers.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvLayers.RowHeadersVisible = False
        Me.dgvLayers.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgvLayers.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvLayers.Size = New System.Drawing.Size(950, 303)
        Me.dgvLayers.TabIndex = 6
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn1.HeaderText = "Layer No."
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.ToolTipText = "Vehicle Number"
        Me.DataGridViewTextBoxColumn1.Width = 45
        '
        'ResilientModulus
        '
        Me.ResilientModulus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ResilientModulus.HeaderText = "Resilient Modulus"
        Me.ResilientModulus.Name = "ResilientModulus"
        Me.ResilientModulus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResilientModulus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ResilientModulus.ToolTipText = "Description of vehicle"
        Me.ResilientModulus.Width = 70
        '
        'PoissonsRatio
        '
        Me.PoissonsRatio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PoissonsRatio.FillWeight = 130.0!
        Me.PoissonsRatio.HeaderText = "Poisson's Ratio"
        Me.PoissonsRatio.Name = "PoissonsRatio"
        Me.PoissonsRatio.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PoissonsRatio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PoissonsRatio.ToolTipText = "Type of 1st Axle"
        Me.PoissonsRatio.Width = 65
        '
        'LayerThickness
        '
        Me.LayerThickness.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LayerThickness.DefaultCellStyle = DataGridViewCellStyle4
        Me.LayerThickness.HeaderText = "Thickness"
        Me.LayerThickness.Name = "LayerThickness"
        Me.LayerThickness.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LayerThickness.ToolTipText = "Weight of 1st axle in Ton"
        Me.LayerThickness.Width = 70
        '
        'Nonlinear
        '
        Me.Nonlinear.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Nonlinear.HeaderText = "Nonlinear"
        Me.Nonlinear.Name = "Nonlinear"
        Me.Nonlinear.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Nonlinear.ToolTipText = "Type of 2nd Axle"
        Me.Nonlinear.Width = 70
        '
        'Model
        '
        Me.Model.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Model.FillWeight = 1.0!
        Me.Model.HeaderText = "Nonlinear Model"
        Me.Model.Items.AddRange(New Object() {"K-Teta", "Uzan", "Universal", "MEPDG", "Bilinear", "NCHRP 1-28", "Semi-log"})
        Me.Model.Name = "Model"
        Me.Model.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Density
        '
        Me.Density.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Density.HeaderText = "Density"
        Me.Density.Name = "Density"
        Me.Density.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Density.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Density.ToolTipText = "Type of wheels for 1st axle (select if wheels are single)"
        Me.Density.Width = 60
        '
        'K0
        '
        Me.K0.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.K0.HeaderText = "K0"
        Me.K0.Name = "K0"
        Me.K0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.K0.ToolTipText = "Weight of 2nd axle in Ton"
        Me.K0.Width = 50
        '
        'K1
        '
        Me.K1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.K1.HeaderText = "K1"
        Me.K1.Name = "K1"
        Me.K1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.K1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.K1.ToolTipText = "Type of wheels for 2nd axle (select if wheels are single)"
        Me.K1.Width = 70
        '
        'K2
        '
        Me.K2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.K2.HeaderText = "K2"
        Me.K2.Name = "K2"
        Me.K2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.K2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.K2.ToolTipText = "Type of 3rd Axle"
        Me.K2.Width = 60
        '
        'K3
        '
        Me.K3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.K3.HeaderText = "K3"
        Me.K3.Name = "K3"
        Me.K3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.K3.ToolTipText = "Weight of 3rd axle in Ton"
        Me.K3.Width = 60
        '
        'K4
        '
        Me.K4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.K4.HeaderText = "K4"
        Me.K4.Name = "K4"
        Me.K4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.K4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.K4.ToolTipText = "Type of wheels for 3rd axle (select if wheels are single)"
        Me.K4.Width = 60
        '
        'SPDepth
        '
        Me.SPDepth.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SPDepth.FillWeight = 2.0!
        Me.SPDepth.HeaderText = "Depth of Stress Point "
        Me.SPDepth.Name = "SPDepth"
        Me.SPDepth.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SPDepth.Width = 90
        '
        'PHI
        '
        Me.PHI.HeaderText = "PHI"
        Me.PHI.Name = "PHI"
        Me.PHI.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PHI.Width = 75
        '
        'TAB3
        '
        Me.TAB3.Controls.Add(Me.GroupBox6)
        Me.TAB3.Controls.Add(Me.GroupBox4)
        Me.TAB3.Controls.Add(Me.gbTiresConfiguration)
        Me.TAB3.ImageIndex = 2
        Me.TAB3.Location = New System.Drawing.Point(4, 34)
        Me.TAB3.Name = "TAB3"
        Me.TAB3.Size = New System.Drawing.Size(998, 399)
        Me.TAB3.TabIndex = 2
        Me.TAB3.Text = "Loading"
        Me.TAB3.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtSlopeNonlinear)
        Me.GroupBox6.Controls.Add(Me.txtYNonlinear)
        Me.GroupBox6.Controls.Add(Me.txtXNonlinear)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox6.Location = New System.Drawing.Point(21, 227)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(493, 125)
        Me.GroupBox6.TabIndex = 8
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Nonlinear related Specification of Loading"
        '
        'txtSlopeNonlinear
        '
        Me.txtSlopeNonlinear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtSlopeNonlinear.Location = New System.Drawing.Point(200, 92)
        Me.txtSlopeNonlinear.Name = "txtSlopeNonlinear"
        Me.txtSlopeNonlinear.Size = New System.Drawing.Size(65, 20)
        Me.txtSlopeNonlinear.TabIndex = 17
        '
        'txtYNonlinear
        '
        Me.txtYNonlinear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtYNonlinear.Location = New System.Drawing.Point(200, 60)
        Me.txtYNonlinear.Name = "txtYNonlinear"
        Me.txtYNonlinear.Size = New System.Drawing.Size(65, 20)
        Me.txtYNonlinear.TabIndex = 16
        '
        'txtXNonlinear
        '
        Me.txtXNonlinear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtXNonlinear.Location = New System.Drawing.Point(200, 29)
        Me.txtXNonlinear.Name = "txtXNonlinear"
        Me.txtXNonlinear.Size = New System.Drawing.Size(65, 20)
        Me.txtXNonlinear.TabIndex = 15
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(23, 95)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(125, 13)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "Slope of load distribution:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(23, 63)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(171, 13)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "Y coordinate for nonlinear analysis:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(23, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(171, 13)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "X coordinate for nonlinear analysis:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtLoadR)
        Me.GroupBox4.Controls.Add(Me.lblLoadR)
        Me.GroupBox4.Controls.Add(Me.txtTW)
        Me.GroupBox4.Controls.Add(Me.txtRADI)
        Me.GroupBox4.Controls.Add(Me.txtTP)
        Me.GroupBox4.Controls.Add(Me.lblTW)
        Me.GroupBox4.Controls.Add(Me.lblTR)
        Me.GroupBox4.Controls.Add(Me.lblTP)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox4.Location = New System.Drawing.Point(20, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(494, 107)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Tire Information"
        '
        'txtLoadR
        '
        Me.txtLoadR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtLoadR.Location = New System.Drawing.Point(364, 25)
        Me.txtLoadR.Name = "txtLoadR"
        Me.txtLoadR.Size = New System.Drawing.Size(99, 20)
        Me.txtLoadR.TabIndex = 7
        Me.txtLoadR.Text = "1000000"
        Me.txtLoadR.Visible = False
        '
        'lblLoadR
        '
        Me.lblLoadR.AutoSize = True
        Me.lblLoadR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblLoadR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoadR.Location = New System.Drawing.Point(225, 28)
        Me.lblLoadR.Name = "lblLoadR"
        Me.lblLoadR.Size = New System.Drawing.Size(133, 13)
        Me.lblLoadR.TabIndex = 6
        Me.lblLoadR.Text = "Number of load repitations:"
        Me.lblLoadR.Visible = False
        '
        'txtTW
        '
        Me.txtTW.Enabled = False
        Me.txtTW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtTW.Location = New System.Drawing.Point(102, 78)
        Me.txtTW.Name = "txtTW"
        Me.txtTW.Size = New System.Drawing.Size(72, 20)
        Me.txtTW.TabIndex = 5
        '
        'txtRADI
        '
        Me.txtRADI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtRADI.Location = New System.Drawing.Point(102, 54)
        Me.txtRADI.Name = "txtRADI"
        Me.txtRADI.Size = New System.Drawing.Size(72, 20)
        Me.txtRADI.TabIndex = 4
        Me.txtRADI.Text = "92.1"
        '
        'txtTP
        '
        Me.txtTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtTP.Location = New System.Drawing.Point(102, 28)
        Me.txtTP.Name = "txtTP"
        Me.txtTP.Size = New System.Drawing.Size(72, 20)
        Me.txtTP.TabIndex = 3
        Me.txtTP.Text = "750"
        '
        'lblTW
        '
        Me.lblTW.AutoSize = True
        Me.lblTW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblTW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTW.Location = New System.Drawing.Point(20, 81)
        Me.lblTW.Name = "lblTW"
        Me.lblTW.Size = New System.Drawing.Size(62, 13)
        Me.lblTW.TabIndex = 2
        Me.lblTW.Text = "Tire weight:"
        '
        'lblTR
        '
        Me.lblTR.AutoSize = True
        Me.lblTR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblTR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTR.Location = New System.Drawing.Point(20, 57)
        Me.lblTR.Name = "lblTR"
        Me.lblTR.Size = New System.Drawing.Size(78, 13)
        Me.lblTR.TabIndex = 1
        Me.lblTR.Text = "Contact radius:"
        '
        'lblTP
        '
        Me.lblTP.AutoSize = True
        Me.lblTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblTP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTP.Location = New System.Drawing.Point(20, 28)
        Me.lblTP.Name = "lblTP"
        Me.lblTP.Size = New System.Drawing.Size(71, 13)
        Me.lblTP.TabIndex = 0
        Me.lblTP.Text = "Tire pressure:"
        '
        'gbTiresConfiguration
        '
        Me.gbTiresConfiguration.Controls.Add(Me.txtDisTire)
        Me.gbTiresConfiguration.Controls.Add(Me.txtDisAxle)
        Me.gbTiresConfiguration.Controls.Add(Me.Label18)
        Me.gbTiresConfiguration.Controls.Add(Me.cmbTireType)
        Me.gbTiresConfiguration.Controls.Add(Me.cmbAxleType)
        Me.gbTiresConfiguration.Controls.Add(Me.Label17)
        Me.gbTiresConfiguration.Controls.Add(Me.Label16)
        Me.gbTiresConfiguration.Controls.Add(Me.Label15)
        Me.gbTiresConfiguration.ForeColor = System.Drawing.Color.Navy
        Me.gbTiresConfiguration.Location = New System.Drawing.Point(20, 129)
        Me.gbTiresConfiguration.Name = "gbTiresConfiguration"
        Me.gbTiresConfiguration.Size = New System.Drawing.Size(494, 92)
        Me.gbTiresConfiguration.TabIndex = 4
        Me.gbTiresConfiguration.TabStop = False
        Me.gbTiresConfiguration.Text = "Tires Configuration"
        '
        'txtDisTire
        '
        Me.txtDisTire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtDisTire.Location = New System.Drawing.Point(419, 60)
        Me.txtDisTire.Name = "txtDisTire"
        Me.txtDisTire.Size = New System.Drawing.Size(65, 20)
        Me.txtDisTire.TabIndex = 15
        '
        'txtDisAxle
        '
        Me.txtDisAxle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtDisAxle.Location = New System.Drawing.Point(419, 31)
        Me.txtDisAxle.Name = "txtDisAxle"
        Me.txtDisAxle.Size = New System.Drawing.Size(65, 20)
        Me.txtDisAxle.TabIndex = 14
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(272, 63)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(138, 13)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "Spacing between dual tires:"
        '
        'cmbTireType
        '
        Me.cmbTireType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTireType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbTireType.FormattingEnabled = True
        Me.cmbTireType.Items.AddRange(New Object() {"Single", "Dual"})
        Me.cmbTireType.Location = New System.Drawing.Point(81, 60)
        Me.cmbTireType.Name = "cmbTireType"
        Me.cmbTireType.Size = New System.Drawing.Size(121, 21)
        Me.cmbTireType.TabIndex = 12
        '
        'cmbAxleType
        '
        Me.cmbAxleType.AutoCompleteCustomSource.AddRange(New String() {"Single", "Tandem", "Tridem"})
        Me.cmbAxleType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAxleType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmbAxleType.FormattingEnabled = True
        Me.cmbAxleType.Items.AddRange(New Object() {"Single", "Tandem", "Tridem"})
        Me.cmbAxleType.Location = New System.Drawing.Point(81, 30)
        Me.cmbAxleType.Name = "cmbAxleType"
        Me.cmbAxleType.Size = New System.Drawing.Size(121, 21)
        Me.cmbAxleType.TabIndex = 11
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(272, 33)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 13)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "Spacing between axles:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(20, 63)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Tire type: "
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(23, 33)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Axle type: "
        '
        'TAB5
        '
        Me.TAB5.Controls.Add(Me.GB4_3)
        Me.TAB5.Controls.Add(Me.GB4_2)
        Me.TAB5.Controls.Add(Me.GB4_1)
        Me.TAB5.ImageIndex = 4
        Me.TAB5.Location = New System.Drawing.Point(4, 34)
        Me.TAB5.Name = "TAB5"
        Me.TAB5.Size = New System.Drawing.Size(998, 399)
        Me.TAB5.TabIndex = 3
        Me.TAB5.Text = "Response Points"
        Me.TAB5.UseVisualStyleBackColor = True
        '
        'GB4_3
        '
        Me.GB4_3.Controls.Add(Me.dgvZpoints)
        Me.GB4_3.ForeColor = System.Drawing.Color.Navy
        Me.GB4_3.Location = New System.Drawing.Point(391, 88)
        Me.GB4_3.Name = "GB4_3"
        Me.GB4_3.Size = New System.Drawing.Size(246, 280)
        Me.GB4_3.TabIndex = 8
        Me.GB4_3.TabStop = False
        Me.GB4_3.Text = "Points Coordinate in Z direction"
        '
        'dgvZpoints
        '
        Me.dgvZpoints.AllowUserToAddRows = False
        Me.dgvZpoints.AllowUserToDeleteRows = False
        Me.dgvZpoints.AllowUserToResizeColumns = False
        Me.dgvZpoints.AllowUserToResizeRows = False
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.dgvZpoints.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvZpoints.Anchor = System.Windows.Forms.AnchorStyles.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.InactiveCaption
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.Control
        Me.dgvZpoints.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvZpoints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvZpoints.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewComboBoxColumn5, Me.DataGridViewTextBoxColumn8})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvZpoints.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvZpoints.Location = New System.Drawing.Point(15, 12)
        Me.dgvZpoints.Name = "dgvZpoints"
        Me.dgvZpoints.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvZpoints.RowHeadersVisible = False
        Me.dgvZpoints.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgvZpoints.RowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvZpoints.Size = New System.Drawing.Size(216, 262)
        Me.dgvZpoints.TabIndex = 10
        '
        'DataGridViewComboBoxColumn5
        '
        Me.DataGridViewComboBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewComboBoxColumn5.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewComboBoxColumn5.HeaderText = "Point No."
        Me.DataGridViewComboBoxColumn5.Name = "DataGridViewComboBoxColumn5"
        Me.DataGridViewComboBoxColumn5.ReadOnly = True
        Me.DataGridViewComboBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewComboBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewComboBoxColumn5.Width = 110
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn8.HeaderText = "Z"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'GB4_2
        '
        Me.GB4_2.Controls.Add(Me.dgvXYpoints)
        Me.GB4_2.ForeColor = System.Drawing.Color.Navy
        Me.GB4_2.Location = New System.Drawing.Point(20, 88)
        Me.GB4_2.Name = "GB4_2"
        Me.GB4_2.Size = New System.Drawing.Size(343, 280)
        Me.GB4_2.TabIndex = 7
        Me.GB4_2.TabStop = False
        Me.GB4_2.Text = "Points Coordinate in XY direction"
        '
        'dgvXYpoints
        '
        Me.dgvXYpoints.AllowUserToAddRows = False
        Me.dgvXYpoints.AllowUserToDeleteRows = False
        Me.dgvXYpoints.AllowUserToResizeColumns = False
        Me.dgvXYpoints.AllowUserToResizeRows = False
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.dgvXYpoints.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvXYpoints.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.dgvXYpoints.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.InactiveCaption
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0.00"
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.Control
        Me.dgvXYpoints.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvXYpoints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvXYpoints.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewComboBoxColumn3, Me.DataGridViewComboBoxColumn4, Me.DataGridViewTextBoxColumn7})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvXYpoints.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgvXYpoints.Location = New System.Drawing.Point(9, 12)
        Me.dgvXYpoints.Name = "dgvXYpoints"
        Me.dgvXYpoints.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.Format = "N0"
        DataGridViewCellStyle16.NullValue = Nothing
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvXYpoints.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvXYpoints.RowHeadersVisible = False
        Me.dgvXYpoints.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.dgvXYpoints.RowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvXYpoints.Size = New System.Drawing.Size(313, 262)
        Me.dgvXYpoints.TabIndex = 9
        '
        'DataGridViewComboBoxColumn3
        '
        Me.DataGridViewComboBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewComboBoxColumn3.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewComboBoxColumn3.HeaderText = "Point No."
        Me.DataGridViewComboBoxColumn3.Name = "DataGridViewComboBoxColumn3"
        Me.DataGridViewComboBoxColumn3.ReadOnly = True
        Me.DataGridViewComboBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewComboBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewComboBoxColumn3.Width = 110
        '
        'DataGridViewComboBoxColumn4
        '
        Me.DataGridViewComboBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewComboBoxColumn4.HeaderText = "X"
        Me.DataGridViewComboBoxColumn4.Name = "DataGridViewComboBoxColumn4"
        Me.DataGridViewComboBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn7.FillWeight = 130.0!
        Me.DataGridViewTextBoxColumn7.HeaderText = "Y"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'GB4_1
        '
        Me.GB4_1.Controls.Add(Me.txtNZ)
        Me.GB4_1.Controls.Add(Me.Label3)
        Me.GB4_1.Controls.Add(Me.txtNXY)
        Me.GB4_1.Controls.Add(Me.Label2)
        Me.GB4_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GB4_1.ForeColor = System.Drawing.Color.Navy
        Me.GB4_1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.GB4_1.Location = New System.Drawing.Point(20, 16)
        Me.GB4_1.Name = "GB4_1"
        Me.GB4_1.Size = New System.Drawing.Size(970, 60)
        Me.GB4_1.TabIndex = 6
        Me.GB4_1.TabStop = False
        Me.GB4_1.Text = "Number of evaluation points"
        '
        'txtNZ
        '
        Me.txtNZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtNZ.Location = New System.Drawing.Point(589, 26)
        Me.txtNZ.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.txtNZ.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtNZ.Name = "txtNZ"
        Me.txtNZ.Size = New System.Drawing.Size(41, 20)
        Me.txtNZ.TabIndex = 4
        Me.txtNZ.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(383, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Number of response points in Z direction:"
        '
        'txtNXY
        '
        Me.txtNXY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtNXY.Location = New System.Drawing.Point(219, 28)
        Me.txtNXY.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtNXY.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtNXY.Name = "txtNXY"
        Me.txtNXY.Size = New System.Drawing.Size(40, 20)
        Me.txtNXY.TabIndex = 2
        Me.txtNXY.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(193, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Number of response points in XY plane:"
        '
        'TAB9
        '
        Me.TAB9.Controls.Add(Me.GB5_1)
        Me.TAB9.Controls.Add(Me.GB5_2)
        Me.TAB9.ImageIndex = 8
        Me.TAB9.Location = New System.Drawing.Point(4, 34)
        Me.TAB9.Name = "TAB9"
        Me.TAB9.Size = New System.Drawing.Size(998, 399)
        Me.TAB9.TabIndex = 8
        Me.TAB9.Text = "Damage Settings"
        Me.TAB9.UseVisualStyleBackColor = True
        '
        'GB5_1
        '
        Me.GB5_1.Controls.Add(Me.dgvDXY)
        Me.GB5_1.Enabled = False
        Me.GB5_1.ForeColor = System.Drawing.Color.Navy
        Me.GB5_1.Location = New System.Drawing.Point(20, 16)
        Me.GB5_1.Name = "GB5_1"
        Me.GB5_1.Size = New System.Drawing.Size(325, 347)
        Me.GB5_1.TabIndex = 8
        Me.GB5_1.TabStop = False
        Me.GB5_1.Text = "Coordinate of Response Points for Damage Analysis"
        '
        'dgvDXY
        '
        Me.dgvDXY.AllowUserToAddRows = False
        Me.dgvDXY.AllowUserToDeleteRows = False
        Me.dgvDXY.AllowUserToResizeColumns = False
        Me.dgvDXY.AllowUserToResizeRows = False
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.dgvDXY.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvDXY.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.dgvDXY.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.InactiveCaption
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.Format = "N2"
        DataGridViewCellStyle19.NullValue = "0.00"
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.Control
        Me.dgvDXY.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvDXY.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDXY.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDXY.DefaultCellStyle = DataGridViewCellStyle21
        Me.dgvDXY.Location = New System.Drawing.Point(6, 48)
        Me.dgvDXY.Name = "dgvDXY"
        Me.dgvDXY.ReadOnly = True
        Me.dgvDXY.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.Format = "N0"
        DataGridViewCellStyle22.NullValue = Nothing
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDXY.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvDXY.RowHeadersVisible = False
        Me.dgvDXY.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.Format = "N2"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.dgvDXY.RowsDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvDXY.Size = New System.Drawing.Size(313, 284)
        Me.dgvDXY.TabIndex = 9
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn6.HeaderText = "Point No."
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 110
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn9.HeaderText = "X"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn10.FillWeight = 130.0!
        Me.DataGridViewTextBoxColumn10.HeaderText = "Y"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'GB5_2
        '
        Me.GB5_2.Controls.Add(Me.btnAdd)
        Me.GB5_2.Controls.Add(Me.btnRemove)
        Me.GB5_2.Controls.Add(Me.dgvDModel)
        Me.GB5_2.Enabled = False
        Me.GB5_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GB5_2.ForeColor = System.Drawing.Color.Navy
        Me.GB5_2.Location = New System.Drawing.Point(351, 16)
        Me.GB5_2.Name = "GB5_2"
        Me.GB5_2.Size = New System.Drawing.Size(644, 347)
        Me.GB5_2.TabIndex = 4
        Me.GB5_2.TabStop = False
        Me.GB5_2.Text = "Damage Models"
        '
        'btnAdd
        '
        Me.btnAdd.Image = My.Resources.Resources.iconfinder_Create_132699
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(296, 14)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(168, 28)
        Me.btnAdd.TabIndex = 7
        Me.btnAdd.Text = "Add Damage Model"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Image = My.Resources.Resources.iconfinder_Delete_132746
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(470, 14)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(168, 28)
        Me.btnRemove.TabIndex = 8
        Me.btnRemove.Text = "Remove Damage Model"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'dgvDModel
        '
        Me.dgvDModel.AllowUserToAddRows = False
        Me.dgvDModel.AllowUserToDeleteRows = False
        Me.dgvDModel.AllowUserToResizeColumns = False
        Me.dgvDModel.AllowUserToResizeRows = False
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.dgvDModel.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle24
        Me.dgvDModel.Anchor = System.Windows.Forms.AnchorStyles.None
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.InactiveCaption
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDModel.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvDModel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDModel.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewComboBoxColumn2, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDModel.DefaultCellStyle = DataGridViewCellStyle32
        Me.dgvDModel.Location = New System.Drawing.Point(13, 48)
        Me.dgvDModel.Name = "dgvDModel"
        Me.dgvDModel.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvDModel.RowHeadersVisible = False
        Me.dgvDModel.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgvDModel.RowsDefaultCellStyle = DataGridViewCellStyle33
        Me.dgvDModel.Size = New System.Drawing.Size(625, 284)
        Me.dgvDModel.TabIndex = 6
        '
        'TAB6
        '
        Me.TAB6.Controls.Add(Me.gbDamageAnalysis)
        Me.TAB6.Controls.Add(Me.btnExport)
        Me.TAB6.ImageIndex = 6
        Me.TAB6.Location = New System.Drawing.Point(4, 34)
        Me.TAB6.Name = "TAB6"
        Me.TAB6.Size = New System.Drawing.Size(998, 399)
        Me.TAB6.TabIndex = 4
        Me.TAB6.Text = "Results"
        Me.TAB6.UseVisualStyleBackColor = True
        '
        'gbDamageAnalysis
        '
        Me.gbDamageAnalysis.Controls.Add(Me.dgvResults)
        Me.gbDamageAnalysis.Controls.Add(Me.dgvDesignResults)
        Me.gbDamageAnalysis.Location = New System.Drawing.Point(20, 16)
        Me.gbDamageAnalysis.Name = "gbDamageAnalysis"
        Me.gbDamageAnalysis.Size = New System.Drawing.Size(967, 334)
        Me.gbDamageAnalysis.TabIndex = 11
        Me.gbDamageAnalysis.TabStop = False
        Me.gbDamageAnalysis.Text = "Analysis Results"
        '
        'dgvResults
        '
        Me.dgvResults.AllowUserToAddRows = False
        Me.dgvResults.AllowUserToDeleteRows = False
        Me.dgvResults.AllowUserToResizeColumns = False
        Me.dgvResults.AllowUserToResizeRows = False
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.dgvResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle34
        Me.dgvResults.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.dgvResults.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.InactiveCaption
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.Format = "N3"
        DataGridViewCellStyle35.NullValue = Nothing
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.Control
        Me.dgvResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.dgvResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewComboBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.Z, Me.Xstress, Me.Ystress, Me.ZStress, Me.XStrain, Me.YStrain, Me.ZStrain, Me.XYStress, Me.XZStress, Me.YZStress, Me.XYStrain, Me.XZStrain, Me.YZStrain, Me.XDef, Me.YDef, Me.ZDef, Me.Prin1Stress, Me.Prin2Stress, Me.Prin3Stress, Me.Prin1Strain, Me.Prin2Strain, Me.Prin3Strain, Me.Prin1SStress, Me.Prin2SStress, Me.Prin3SStress, Me.Prin1SStrain, Me.Prin2SStrain, Me.Prin3SStrain, Me.MaxshearStress, Me.NormalOctaStress, Me.ShearOctaStress, Me.HPTS})
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvResults.DefaultCellStyle = DataGridViewCellStyle37
        Me.dgvResults.Location = New System.Drawing.Point(12, 19)
        Me.dgvResults.Name = "dgvResults"
        Me.dgvResults.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvResults.RowHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.dgvResults.RowHeadersVisible = False
        Me.dgvResults.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgvResults.RowsDefaultCellStyle = DataGridViewCellStyle39
        Me.dgvResults.Size = New System.Drawing.Size(946, 309)
        Me.dgvResults.TabIndex = 13
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewComboBoxColumn1.DefaultCellStyle = DataGridViewCellStyle36
        Me.DataGridViewComboBoxColumn1.HeaderText = "Point No."
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.ReadOnly = True
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewComboBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewComboBoxColumn1.Width = 70
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn2.HeaderText = "X"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.Width = 50
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn3.FillWeight = 130.0!
        Me.DataGridViewTextBoxColumn3.HeaderText = "Y"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'Z
        '
        Me.Z.HeaderText = "Z"
        Me.Z.Name = "Z"
        Me.Z.ReadOnly = True
        Me.Z.Width = 50
        '
        'Xstress
        '
        Me.Xstress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Xstress.HeaderText = "X Stress"
        Me.Xstress.Name = "Xstress"
        Me.Xstress.ReadOnly = True
        Me.Xstress.Width = 79
        '
        'Ystress
        '
        Me.Ystress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Ystress.HeaderText = "Y stress"
        Me.Ystress.Name = "Ystress"
        Me.Ystress.ReadOnly = True
        Me.Ystress.Width = 77
        '
        'ZStress
        '
        Me.ZStress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ZStress.HeaderText = "Z Stress"
        Me.ZStress.Name = "ZStress"
        Me.ZStress.ReadOnly = True
        Me.ZStress.Width = 79
        '
        'XStrain
        '
        Me.XStrain.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.XStrain.HeaderText = "X Strain"
        Me.XStrain.Name = "XStrain"
        Me.XStrain.ReadOnly = True
        Me.XStrain.Width = 77
        '
        'YStrain
        '
        Me.YStrain.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.YStrain.HeaderText = "Y Strain"
        Me.YStrain.Name = "YStrain"
        Me.YStrain.ReadOnly = True
        Me.YStrain.Width = 77
        '
        'ZStrain
        '
        Me.ZStrain.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ZStrain.HeaderText = "Z Strain"
        Me.ZStrain.Name = "ZStrain"
        Me.ZStrain.ReadOnly = True
        Me.ZStrain.Width = 77
        '
        'XYStress
        '
        Me.XYStress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.XYStress.HeaderText = "XY Stress"
        Me.XYStress.Name = "XYStress"
        Me.XYStress.ReadOnly = True
        Me.XYStress.Width = 87
        '
        'XZStress
        '
        Me.XZStress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.XZStress.HeaderText = "XZ Stress"
        Me.XZStress.Name = "XZStress"
        Me.XZStress.ReadOnly = True
        Me.XZStress.Width = 87
        '
        'YZStress
        '
        Me.YZStress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.YZStress.HeaderText = "YZ Stress"
        Me.YZStress.Name = "YZStress"
        Me.YZStress.ReadOnly = True
        Me.YZStress.Width = 87
        '
        'XYStrain
        '
        Me.XYStrain.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.XYStrain.HeaderText = "XY Strain"
        Me.XYStrain.Name = "XYStrain"
        Me.XYStrain.ReadOnly = True
        Me.XYStrain.Width = 85
        '
        'XZStrain
        '
        Me.XZStrain.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.XZStrain.HeaderText = "XZ Strain"
        Me.XZStrain.Name = "XZStrain"
        Me.XZStrain.ReadOnly = True
        Me.XZStrain.Width = 85
        '
        'YZStrain
        '
        Me.YZStrain.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.YZStrain.HeaderText = "YZ Strain"
        Me.YZStrain.Name = "YZStrain"
        Me.YZStrain.ReadOnly = True
        Me.YZStrain.Width = 85
        '
        'XDef
        '
        Me.XDef.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.XDef.HeaderText = "X Deflection"
        Me.XDef.Name = "XDef"
        Me.XDef.ReadOnly = True
        Me.XDef.Width = 102
        '
        'YDef
        '
        Me.YDef.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.YDef.HeaderText = "Y Deflection"
        Me.YDef.Name = "YDef"
        Me.YDef.ReadOnly = True
        Me.YDef.Width = 102
        '
        'ZDef
        '
        Me.ZDef.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ZDef.HeaderText = "Z Deflection"
        Me.ZDef.Name = "ZDef"
        Me.ZDef.ReadOnly = True
        Me.ZDef.Width = 102
        '
        'Prin1Stress
        '
        Me.Prin1Stress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Prin1Stress.HeaderText = "Major Principal Stress"
        Me.Prin1Stress.Name = "Prin1Stress"
        Me.Prin1Stress.ReadOnly = True
        Me.Prin1Stress.Width = 155
        '
        'Prin2Stress
        '
        Me.Prin2Stress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Prin2Stress.HeaderText = "Intermediate Principal Stress"
        Me.Prin2Stress.Name = "Prin2Stress"
        Me.Prin2Stress.ReadOnly = True
        Me.Prin2Stress.Width = 194
        '
        'Prin3Stress
        '
        Me.Prin3Stress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Prin3Stress.HeaderText = "Minor Principal Stress"
        Me.Prin3Stress.Name = "Prin3Stress"
        Me.Prin3Stress.ReadOnly = True
        Me.Prin3Stress.Width = 155
        '
        'Prin1Strain
        '
        Me.Prin1Strain.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Prin1Strain.HeaderText = "Major Principal Strain"
        Me.Prin1Strain.Name = "Prin1Strain"
        Me.Prin1Strain.ReadOnly = True
        Me.Prin1Strain.Width = 153
        '
        'Prin2Strain
        '
        Me.Prin2Strain.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Prin2Strain.HeaderText = "Intermediate Principal Strain"
        Me.Prin2Strain.Name = "Prin2Strain"
        Me.Prin2Strain.ReadOnly = True
        Me.Prin2Strain.Width = 192
        '
        'Prin3Strain
        '
        Me.Prin3Strain.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Prin3Strain.HeaderText = "Minor Principal Strain"
        Me.Prin3Strain.Name = "Prin3Strain"
        Me.Prin3Strain.ReadOnly = True
        Me.Prin3Strain.Width = 153
        '
        'Prin1SStress
        '
        Me.Prin1SStress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Prin1SStress.HeaderText = "Major Principal Shear Stress"
        Me.Prin1SStress.Name = "Prin1SStress"
        Me.Prin1SStress.ReadOnly = True
        Me.Prin1SStress.Width = 192
        '
        'Prin2SStress
        '
        Me.Prin2SStress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Prin2SStress.HeaderText = "Intermediate Principal Shear Stress"
        Me.Prin2SStress.Name = "Prin2SStress"
        Me.Prin2SStress.ReadOnly = True
        Me.Prin2SStress.Width = 231
        '
        'Prin3SStress
        '
        Me.Prin3SStress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Prin3SStress.HeaderText = "Minor Principal Shear Stress"
        Me.Prin3SStress.Name = "Prin3SStress"
        Me.Prin3SStress.ReadOnly = True
        Me.Prin3SStress.Width = 192
        '
        'Prin1SStrain
        '
        Me.Prin1SStrain.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Prin1SStrain.HeaderText = "Major Principal Shear Strain"
        Me.Prin1SStrain.Name = "Prin1SStrain"
        Me.Prin1SStrain.ReadOnly = True
        Me.Prin1SStrain.Width = 190
        '
        'Prin2SStrain
        '
        Me.Prin2SStrain.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Prin2SStrain.HeaderText = "Intermediate Principal Shear Strain"
        Me.Prin2SStrain.Name = "Prin2SStrain"
        Me.Prin2SStrain.ReadOnly = True
        Me.Prin2SStrain.Width = 229
        '
        'Prin3SStrain
        '
        Me.Prin3SStrain.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Prin3SStrain.HeaderText = "Minor Principal Shear Strain"
        Me.Prin3SStrain.Name = "Prin3SStrain"
        Me.Prin3SStrain.ReadOnly = True
        Me.Prin3SStrain.Width = 190
        '
        'MaxshearStress
        '
        Me.MaxshearStress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.MaxshearStress.HeaderText = "Maximum Shear Stress"
        Me.MaxshearStress.Name = "MaxshearStress"
        Me.MaxshearStress.ReadOnly = True
        Me.MaxshearStress.Width = 159
        '
        'NormalOctaStress
        '
        Me.NormalOctaStress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.NormalOctaStress.HeaderText = "Octahedtral Normal Stress"
        Me.NormalOctaStress.Name = "NormalOctaStress"
        Me.NormalOctaStress.ReadOnly = True
        Me.NormalOctaStress.Width = 180
        '
        'ShearOctaStress
        '
        Me.ShearOctaStress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ShearOctaStress.HeaderText = "Octahedral Shear Stress"
        Me.ShearOctaStress.Name = "ShearOctaStress"
        Me.ShearOctaStress.ReadOnly = True
        Me.ShearOctaStress.Width = 170
        '
        'HPTS
        '
        Me.HPTS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.HPTS.HeaderText = "Horizontal Principal Strain"
        Me.HPTS.Name = "HPTS"
        Me.HPTS.ReadOnly = True
        Me.HPTS.Width = 179
        '
        'dgvDesignResults
        '
        Me.dgvDesignResults.AllowUserToAddRows = False
        Me.dgvDesignResults.AllowUserToDeleteRows = False
        Me.dgvDesignResults.AllowUserToResizeColumns = False
        Me.dgvDesignResults.AllowUserToResizeRows = False
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.dgvDesignResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle40
        Me.dgvDesignResults.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.dgvDesignResults.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.InactiveCaption
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.Format = "N3"
        DataGridViewCellStyle41.NullValue = Nothing
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.Control
        Me.dgvDesignResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.dgvDesignResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDesignResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23})
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle47.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle47.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle47.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle47.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDesignResults.DefaultCellStyle = DataGridViewCellStyle47
        Me.dgvDesignResults.Location = New System.Drawing.Point(12, 19)
        Me.dgvDesignResults.Name = "dgvDesignResults"
        Me.dgvDesignResults.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDesignResults.RowHeadersDefaultCellStyle = DataGridViewCellStyle48
        Me.dgvDesignResults.RowHeadersVisible = False
        Me.dgvDesignResults.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgvDesignResults.RowsDefaultCellStyle = DataGridViewCellStyle49
        Me.dgvDesignResults.Size = New System.Drawing.Size(946, 309)
        Me.dgvDesignResults.TabIndex = 10
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn15.HeaderText = "Damage Model"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn15.Width = 160
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn16.FillWeight = 130.0!
        Me.DataGridViewTextBoxColumn16.HeaderText = "Layer"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn16.Width = 50
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Critical Response Type"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Width = 150
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle42.NullValue = Nothing
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle42
        Me.DataGridViewTextBoxColumn18.HeaderText = "Critical Response Value"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Width = 167
        '
        'DataGridViewTextBoxColumn19
        '
        DataGridViewCellStyle43.Format = "E3"
        DataGridViewCellStyle43.NullValue = Nothing
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridViewTextBoxColumn19.HeaderText = "F1"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Width = 80
        '
        'DataGridViewTextBoxColumn20
        '
        DataGridViewCellStyle44.Format = "N3"
        DataGridViewCellStyle44.NullValue = Nothing
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle44
        Me.DataGridViewTextBoxColumn20.HeaderText = "F2"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Width = 80
        '
        'DataGridViewTextBoxColumn21
        '
        DataGridViewCellStyle45.Format = "N3"
        DataGridViewCellStyle45.NullValue = Nothing
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle45
        Me.DataGridViewTextBoxColumn21.HeaderText = "F3"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Width = 80
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle46.Format = "N0"
        DataGridViewCellStyle46.NullValue = Nothing
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle46
        Me.DataGridViewTextBoxColumn22.HeaderText = "Allowable N"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Width = 99
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.DataGridViewTextBoxColumn23.HeaderText = "Damage"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Width = 78
        '
        'btnExport
        '
        Me.btnExport.Image = My.Resources.Resources.iconfinder_excel_272703
        Me.btnExport.Location = New System.Drawing.Point(955, 350)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(32, 29)
        Me.btnExport.TabIndex = 9
        Me.btnExport.Tag = "Export to excel"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'TAB4
        '
        Me.TAB4.Controls.Add(Me.RTB)
        Me.TAB4.ImageIndex = 5
        Me.TAB4.Location = New System.Drawing.Point(4, 34)
        Me.TAB4.Name = "TAB4"
        Me.TAB4.Size = New System.Drawing.Size(998, 399)
        Me.TAB4.TabIndex = 5
        Me.TAB4.Text = "Iterations"
        Me.TAB4.UseVisualStyleBackColor = True
        '
        'RTB
        '
        Me.RTB.Location = New System.Drawing.Point(20, 16)
        Me.RTB.Name = "RTB"
        Me.RTB.Size = New System.Drawing.Size(967, 355)
        Me.RTB.TabIndex = 0
        Me.RTB.Text = ""
        '
        'TAB7
        '
        Me.TAB7.Controls.Add(Me.GroupBox5)
        Me.TAB7.ImageIndex = 7
        Me.TAB7.Location = New System.Drawing.Point(4, 34)
        Me.TAB7.Name = "TAB7"
        Me.TAB7.Padding = New System.Windows.Forms.Padding(3)
        Me.TAB7.Size = New System.Drawing.Size(998, 399)
        Me.TAB7.TabIndex = 6
        Me.TAB7.Text = "Register"
        Me.TAB7.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtCPUid)
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.Label37)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.btnRegister)
        Me.GroupBox5.Controls.Add(Me.txtPassword)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.TextBox1)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Location = New System.Drawing.Point(21, 25)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(966, 324)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'txtCPUid
        '
        Me.txtCPUid.Location = New System.Drawing.Point(83, 222)
        Me.txtCPUid.Name = "txtCPUid"
        Me.txtCPUid.ReadOnly = True
        Me.txtCPUid.Size = New System.Drawing.Size(409, 20)
        Me.txtCPUid.TabIndex = 35
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label38.Location = New System.Drawing.Point(10, 225)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(62, 13)
        Me.Label38.TabIndex = 34
        Me.Label38.Text = "Machine id:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label37.Location = New System.Drawing.Point(450, 156)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(67, 13)
        Me.Label37.TabIndex = 33
        Me.Label37.Text = "License key:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Blue
        Me.Label36.Location = New System.Drawing.Point(10, 51)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(141, 13)
        Me.Label36.TabIndex = 32
        Me.Label36.Text = "author@northgate.example"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(10, 38)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(406, 13)
        Me.Label35.TabIndex = 31
        Me.Label35.Text = "Associate Professor, Department of Civil Engineering, Northgate Polytechnic Institute"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Red
        Me.Label34.Location = New System.Drawing.Point(10, 305)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(840, 13)
        Me.Label34.TabIndex = 30
        Me.Label34.Text = "Note: To get a free license key please send a request email along with the CPU num" & _
    "ber and personal information to licensing@northgate.example"
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(853, 247)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(96, 23)
        Me.btnRegister.TabIndex = 29
        Me.btnRegister.Text = "Register"
        Me.btnRegister.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(83, 249)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(764, 20)
        Me.txtPassword.TabIndex = 28
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label33.Location = New System.Drawing.Point(10, 252)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(67, 13)
        Me.Label33.TabIndex = 27
        Me.Label33.Text = "License key:"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(10, 75)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(950, 139)
        Me.TextBox1.TabIndex = 26
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(10, 25)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(229, 14)
        Me.Label32.TabIndex = 23
        Me.Label32.Text = "Copyright © 2010-2021, Jane Example"
        '
        'imMAIN
        '
        Me.imMAIN.ImageStream = CType(resources.GetObject("imMAIN.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imMAIN.TransparentColor = System.Drawing.Color.Transparent
        Me.imMAIN.Images.SetKeyName(0, "4237.png")
        Me.imMAIN.Images.SetKeyName(1, "th.jpg")
        Me.imMAIN.Images.SetKeyName(2, "48a27_sz.png")
        Me.imMAIN.Images.SetKeyName(3, "4160.png")
        Me.imMAIN.Images.SetKeyName(4, "4222-200.png")
        Me.imMAIN.Images.SetKeyName(5, "AS-rondo-icon-blau.svg.png")
        Me.imMAIN.Images.SetKeyName(6, "th.jpg")
        Me.imMAIN.Images.SetKeyName(7, "icons8-registered-trademark-24.png")
        Me.imMAIN.Images.SetKeyName(8, "33384-200.png")
        '
        'OFD
        '
        Me.OFD.FileName = "OpenFileDialog1"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(503, 517)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(248, 15)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Copyright© 2010-2021, Jane Example" & ChrW(13) & ChrW(10)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(863, 501)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 13)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Version 2021.1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.nonpas
        Me.PictureBox1.Location = New System.Drawing.Point(506, 440)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(351, 74)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'btnReport
        '
        Me.btnReport.ImageIndex = 4
        Me.btnReport.ImageList = Me.imBTN
        Me.btnReport.Location = New System.Drawing.Point(397, 440)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(90, 90)
        Me.btnReport.TabIndex = 18
        Me.btnReport.Text = "Report"
        Me.btnReport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnReport.UseVisualStyleBackColor = True
        '
        'btnRUN
        '
        Me.btnRUN.ImageIndex = 3
        Me.btnRUN.ImageList = Me.imBTN
        Me.btnRUN.Location = New System.Drawing.Point(301, 440)
        Me.btnRUN.Name = "btnRUN"
        Me.btnRUN.Size = New System.Drawing.Size(90, 90)
        Me.btnRUN.TabIndex = 17
        Me.btnRUN.Text = "Run"
        Me.btnRUN.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRUN.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.ImageIndex = 2
        Me.btnSave.ImageList = Me.imBTN
        Me.btnSave.Location = New System.Drawing.Point(205, 440)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 90)
        Me.btnSave.TabIndex = 16
        Me.btnSave.Text = "Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnOpen
        '
        Me.btnOpen.ImageIndex = 1
        Me.btnOpen.ImageList = Me.imBTN
        Me.btnOpen.Location = New System.Drawing.Point(107, 440)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(92, 90)
        Me.btnOpen.TabIndex = 15
        Me.btnOpen.Text = "Open"
        Me.btnOpen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.ImageIndex = 0
        Me.btnNew.ImageList = Me.imBTN
        Me.btnNew.Location = New System.Drawing.Point(6, 440)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(95, 90)
        Me.btnNew.TabIndex = 11
        Me.btnNew.Text = "New"
        Me.btnNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSSLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 537)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1011, 22)
        Me.StatusStrip1.TabIndex = 24
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TSSLabel
        '
        Me.TSSLabel.Name = "TSSLabel"
        Me.TSSLabel.Size = New System.Drawing.Size(0, 17)
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn4.HeaderText = "Damage Model No."
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.ToolTipText = "Number of Damage Model"
        Me.DataGridViewTextBoxColumn4.Width = 130
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn5.HeaderText = "Layer No."
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.ToolTipText = "Desired layer for defining damage model"
        Me.DataGridViewTextBoxColumn5.Width = 70
        '
        'DataGridViewComboBoxColumn2
        '
        Me.DataGridViewComboBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewComboBoxColumn2.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewComboBoxColumn2.FillWeight = 1.0!
        Me.DataGridViewComboBoxColumn2.HeaderText = "Damage Model"
        Me.DataGridViewComboBoxColumn2.Items.AddRange(New Object() {"HMA Fatigue", "Rutting", "CM Fatigue (Austroad)", "CM Fatigue (SAPEM)", "Crush Initiation", "Advanced Crushing"})
        Me.DataGridViewComboBoxColumn2.Name = "DataGridViewComboBoxColumn2"
        Me.DataGridViewComboBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn2.Width = 150
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle29.Format = "E3"
        DataGridViewCellStyle29.NullValue = Nothing
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn12.HeaderText = "F1"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.ToolTipText = "1st constant coefficient for damage model"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.Format = "N3"
        DataGridViewCellStyle30.NullValue = Nothing
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewTextBoxColumn13.HeaderText = "F2"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.ToolTipText = "2nd constant coefficient for damage model"
        Me.DataGridViewTextBoxColumn13.Width = 86
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.Format = "N3"
        DataGridViewCellStyle31.NullValue = Nothing
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle31
        Me.DataGridViewTextBoxColumn14.HeaderText = "F3"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.ToolTipText = "3rd constant coefficient for damage model"
        Me.DataGridViewTextBoxColumn14.Width = 85
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1011, 559)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnReport)
        Me.Controls.Add(Me.btnRUN)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.Tabmain)
        Me.Controls.Add(Me.btnNew)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NonPAS 2021.1 "
        Me.Tabmain.ResumeLayout(False)
        Me.TAB1.ResumeLayout(False)
        Me.TAB1.PerformLayout()
        Me.gbEmperical.ResumeLayout(False)
        Me.gbEmperical.PerformLayout()
        Me.gbSI.ResumeLayout(False)
        Me.gbSI.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.txtRF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udNonlinearMethod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTFNA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udMNOI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TAB2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvLayers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.gbTiresConfiguration.ResumeLayout(False)
        Me.gbTiresConfiguration.PerformLayout()
        Me.TAB5.ResumeLayout(False)
        Me.GB4_3.ResumeLayout(False)
        CType(Me.dgvZpoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB4_2.ResumeLayout(False)
        CType(Me.dgvXYpoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB4_1.ResumeLayout(False)
        Me.GB4_1.PerformLayout()
        CType(Me.txtNZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNXY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB9.ResumeLayout(False)
        Me.GB5_1.ResumeLayout(False)
        CType(Me.dgvDXY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB5_2.ResumeLayout(False)
        CType(Me.dgvDModel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB6.ResumeLayout(False)
        Me.gbDamageAnalysis.ResumeLayout(False)
        CType(Me.dgvResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDesignResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB4.ResumeLayout(False)
        Me.TAB7.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
