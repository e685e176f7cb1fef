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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.imgTree = New System.Windows.Forms.ImageList(Me.components)
        Me.imgToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.imgOther = New System.Windows.Forms.ImageList(Me.components)
        Me.stStatus = New System.Windows.Forms.StatusStrip()
        Me.tslInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tslTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tslDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClearSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGetOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGetAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbUpdate2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbUpdate = New System.Windows.Forms.ToolStripButton()
        Me.tsbChange = New System.Windows.Forms.ToolStripButton()
        Me.tsbInspect = New System.Windows.Forms.ToolStripButton()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClear = New System.Windows.Forms.ToolStripButton()
        Me.tsbGetOne = New System.Windows.Forms.ToolStripButton()
        Me.tsbGetAll = New System.Windows.Forms.ToolStripButton()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbImport = New System.Windows.Forms.ToolStripButton()
        Me.tsbClearCustomer = New System.Windows.Forms.ToolStripButton()
        Me.tsStatus = New System.Windows.Forms.StatusStrip()
        Me.tslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tspStatus = New System.Windows.Forms.ToolStripProgressBar()
        Me.tspOption = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tslMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label15 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TeltanorGridNET1 = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TeltanorDatePickerColumn1 = New TELTANORSystem.GUI.Controls.TELTANORDatePickerColumn()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.AxMSChart2 = New AxMSChart20Lib.AxMSChart()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TeltanorGridNET2 = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TeltanorGridNET3 = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TeltanorDatePickerColumn2 = New TELTANORSystem.GUI.Controls.TELTANORDatePickerColumn()
        Me.DataGridViewCheckBoxColumn5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.AxMSChart3 = New AxMSChart20Lib.AxMSChart()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.TeltanorGridNET4 = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TeltanorGridNET5 = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tpLog = New System.Windows.Forms.TabPage()
        Me.cbCID = New System.Windows.Forms.ComboBox()
        Me.cboLogType = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.cbUseDate = New System.Windows.Forms.CheckBox()
        Me.dtpLog = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.qgLog = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Count = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tpResults = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMax = New System.Windows.Forms.TextBox()
        Me.cbShowJobs = New System.Windows.Forms.CheckBox()
        Me.cbShowModules = New System.Windows.Forms.CheckBox()
        Me.AxMSChart1 = New AxMSChart20Lib.AxMSChart()
        Me.tpProcessInfo = New System.Windows.Forms.TabPage()
        Me.txtDataCutoff = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDataSize = New System.Windows.Forms.TextBox()
        Me.txtSite = New System.Windows.Forms.TextBox()
        Me.txtLines = New System.Windows.Forms.TextBox()
        Me.txtEvent = New System.Windows.Forms.TextBox()
        Me.cbShowAllData = New System.Windows.Forms.CheckBox()
        Me.tpCustomers = New System.Windows.Forms.TabPage()
        Me.qgCustomer = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.CustomerName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Server = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Port = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LastCheckedDateTime = New TELTANORSystem.GUI.Controls.TELTANORDatePickerColumn()
        Me.Success = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Graph = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TotalDays = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoginsPerDay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JobsPerDay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModulesPerDay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InitDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InitLogin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InitJob = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InitModule = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastLogin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastJob = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastModule = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.ClientSocket1 = New TELTANORSystem.TELTANORNetBase.Networks.ClientSocket(Me.components)
        Me.stStatus.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.tsStatus.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TeltanorGridNET1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.AxMSChart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.TeltanorGridNET2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.TeltanorGridNET3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.AxMSChart3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.TeltanorGridNET4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.TeltanorGridNET5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpLog.SuspendLayout()
        CType(Me.qgLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpResults.SuspendLayout()
        CType(Me.AxMSChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpProcessInfo.SuspendLayout()
        Me.tpCustomers.SuspendLayout()
        CType(Me.qgCustomer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgTree
        '
        Me.imgTree.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgTree.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgTree.TransparentColor = System.Drawing.Color.Transparent
        '
        'imgToolbar
        '
        Me.imgToolbar.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgToolbar.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgToolbar.TransparentColor = System.Drawing.Color.Transparent
        '
        'imgOther
        '
        Me.imgOther.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgOther.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgOther.TransparentColor = System.Drawing.Color.Transparent
        '
        'stStatus
        '
        Me.stStatus.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.stStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslInfo, Me.tslTime, Me.tslDate})
        Me.stStatus.Location = New System.Drawing.Point(0, 726)
        Me.stStatus.Name = "stStatus"
        Me.stStatus.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.stStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.stStatus.ShowItemToolTips = True
        Me.stStatus.Size = New System.Drawing.Size(1298, 22)
        Me.stStatus.TabIndex = 9
        Me.stStatus.Text = "StatusStrip1"
        '
        'tslInfo
        '
        Me.tslInfo.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tslInfo.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.tslInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslInfo.Name = "tslInfo"
        Me.tslInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tslInfo.Size = New System.Drawing.Size(4, 17)
        Me.tslInfo.Visible = False
        '
        'tslTime
        '
        Me.tslTime.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tslTime.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.tslTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslTime.Name = "tslTime"
        Me.tslTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tslTime.Size = New System.Drawing.Size(4, 17)
        '
        'tslDate
        '
        Me.tslDate.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tslDate.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.tslDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslDate.Name = "tslDate"
        Me.tslDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tslDate.Size = New System.Drawing.Size(4, 17)
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1298, 24)
        Me.mnuMain.TabIndex = 10
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShowStatus, Me.mnuClearSettings, Me.ToolStripMenuItem1, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuShowStatus
        '
        Me.mnuShowStatus.Name = "mnuShowStatus"
        Me.mnuShowStatus.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.mnuShowStatus.Size = New System.Drawing.Size(190, 22)
        Me.mnuShowStatus.Text = "Show Status"
        '
        'mnuClearSettings
        '
        Me.mnuClearSettings.CheckOnClick = True
        Me.mnuClearSettings.Name = "mnuClearSettings"
        Me.mnuClearSettings.Size = New System.Drawing.Size(190, 22)
        Me.mnuClearSettings.Text = "Clear Settings on Exit"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(187, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuExit.Size = New System.Drawing.Size(190, 22)
        Me.mnuExit.Text = "Exit"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmUpdate, Me.ToolStripSeparator6, Me.tsmGetOne, Me.tsmGetAll, Me.ToolStripSeparator7, Me.tsmGridOutput, Me.tsmPrint, Me.ToolStripSeparator5, Me.tsmImport})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'tsmUpdate
        '
        Me.tsmUpdate.Name = "tsmUpdate"
        Me.tsmUpdate.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmUpdate.Size = New System.Drawing.Size(194, 22)
        Me.tsmUpdate.Text = "Update"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(191, 6)
        '
        'tsmGetOne
        '
        Me.tsmGetOne.Name = "tsmGetOne"
        Me.tsmGetOne.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.tsmGetOne.Size = New System.Drawing.Size(194, 22)
        Me.tsmGetOne.Text = "Get One"
        '
        'tsmGetAll
        '
        Me.tsmGetAll.Name = "tsmGetAll"
        Me.tsmGetAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmGetAll.Size = New System.Drawing.Size(194, 22)
        Me.tsmGetAll.Text = "Get All"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(191, 6)
        '
        'tsmGridOutput
        '
        Me.tsmGridOutput.Name = "tsmGridOutput"
        Me.tsmGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmGridOutput.Size = New System.Drawing.Size(194, 22)
        Me.tsmGridOutput.Text = "Grid Output"
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(194, 22)
        Me.tsmPrint.Text = "Print Screen"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(191, 6)
        '
        'tsmImport
        '
        Me.tsmImport.Name = "tsmImport"
        Me.tsmImport.Size = New System.Drawing.Size(194, 22)
        Me.tsmImport.Text = "Import Host Data"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbUpdate2, Me.ToolStripSeparator1, Me.tsbUpdate, Me.tsbChange, Me.tsbInspect, Me.tsbAdd, Me.ToolStripSeparator2, Me.tsbDelete, Me.tsbDeleteAll, Me.ToolStripSeparator3, Me.tsbClear, Me.tsbGetOne, Me.tsbGetAll, Me.tsbGridOutput, Me.tsbPrint, Me.ToolStripSeparator4, Me.tsbImport, Me.tsbClearCustomer})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(1298, 31)
        Me.tsMain.TabIndex = 11
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbUpdate2
        '
        Me.tsbUpdate2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUpdate2.Enabled = False
        Me.tsbUpdate2.Image = CType(resources.GetObject("tsbUpdate2.Image"), System.Drawing.Image)
        Me.tsbUpdate2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUpdate2.Name = "tsbUpdate2"
        Me.tsbUpdate2.Size = New System.Drawing.Size(28, 28)
        Me.tsbUpdate2.Text = "Search [F3]"
        Me.tsbUpdate2.ToolTipText = "Search [F3]"
        Me.tsbUpdate2.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbUpdate
        '
        Me.tsbUpdate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUpdate.Image = CType(resources.GetObject("tsbUpdate.Image"), System.Drawing.Image)
        Me.tsbUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUpdate.Name = "tsbUpdate"
        Me.tsbUpdate.Size = New System.Drawing.Size(28, 28)
        Me.tsbUpdate.Text = "Update [F9]"
        '
        'tsbChange
        '
        Me.tsbChange.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbChange.Enabled = False
        Me.tsbChange.Image = CType(resources.GetObject("tsbChange.Image"), System.Drawing.Image)
        Me.tsbChange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbChange.Name = "tsbChange"
        Me.tsbChange.Size = New System.Drawing.Size(28, 28)
        Me.tsbChange.Text = "Change [Ctrl+F9]"
        Me.tsbChange.ToolTipText = "Change  [Ctrl+F9]"
        '
        'tsbInspect
        '
        Me.tsbInspect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbInspect.Enabled = False
        Me.tsbInspect.Image = CType(resources.GetObject("tsbInspect.Image"), System.Drawing.Image)
        Me.tsbInspect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInspect.Name = "tsbInspect"
        Me.tsbInspect.Size = New System.Drawing.Size(28, 28)
        Me.tsbInspect.Text = "Inspect [Ctrl+F5]"
        '
        'tsbAdd
        '
        Me.tsbAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAdd.Image = CType(resources.GetObject("tsbAdd.Image"), System.Drawing.Image)
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(28, 28)
        Me.tsbAdd.Text = "Add [Ctrl+F6]"
        Me.tsbAdd.ToolTipText = "Add [Ctrl+F6]"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'tsbDelete
        '
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(28, 28)
        Me.tsbDelete.Text = "Delete [Ctrl+F8]"
        '
        'tsbDeleteAll
        '
        Me.tsbDeleteAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteAll.Enabled = False
        Me.tsbDeleteAll.Image = CType(resources.GetObject("tsbDeleteAll.Image"), System.Drawing.Image)
        Me.tsbDeleteAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteAll.Name = "tsbDeleteAll"
        Me.tsbDeleteAll.Size = New System.Drawing.Size(28, 28)
        Me.tsbDeleteAll.Text = "Delete Acct across all models [Ctrl+Shift+F8]"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'tsbClear
        '
        Me.tsbClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClear.Image = CType(resources.GetObject("tsbClear.Image"), System.Drawing.Image)
        Me.tsbClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClear.Name = "tsbClear"
        Me.tsbClear.Size = New System.Drawing.Size(28, 28)
        Me.tsbClear.Text = "Clear Selection [Ctrl+F1]"
        '
        'tsbGetOne
        '
        Me.tsbGetOne.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGetOne.Image = CType(resources.GetObject("tsbGetOne.Image"), System.Drawing.Image)
        Me.tsbGetOne.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGetOne.Name = "tsbGetOne"
        Me.tsbGetOne.Size = New System.Drawing.Size(28, 28)
        Me.tsbGetOne.Text = "Get Selected Customer"
        '
        'tsbGetAll
        '
        Me.tsbGetAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGetAll.Image = CType(resources.GetObject("tsbGetAll.Image"), System.Drawing.Image)
        Me.tsbGetAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGetAll.Name = "tsbGetAll"
        Me.tsbGetAll.Size = New System.Drawing.Size(28, 28)
        Me.tsbGetAll.Text = "Get All Customers"
        '
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.Image = CType(resources.GetObject("tsbGridOutput.Image"), System.Drawing.Image)
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(28, 28)
        Me.tsbGridOutput.Text = "Grid Output [Shift+F11]"
        '
        'tsbPrint
        '
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrint.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrint.Text = "Print Screen [F11]"
        Me.tsbPrint.ToolTipText = "Print Screen [F11]"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'tsbImport
        '
        Me.tsbImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbImport.Image = CType(resources.GetObject("tsbImport.Image"), System.Drawing.Image)
        Me.tsbImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImport.Name = "tsbImport"
        Me.tsbImport.Size = New System.Drawing.Size(28, 28)
        Me.tsbImport.Text = "Import Host Data"
        Me.tsbImport.ToolTipText = "Import Host Data "
        '
        'tsbClearCustomer
        '
        Me.tsbClearCustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearCustomer.Image = CType(resources.GetObject("tsbClearCustomer.Image"), System.Drawing.Image)
        Me.tsbClearCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearCustomer.Name = "tsbClearCustomer"
        Me.tsbClearCustomer.Size = New System.Drawing.Size(28, 28)
        Me.tsbClearCustomer.Text = "Clear Selected Customer Logs"
        '
        'tsStatus
        '
        Me.tsStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.tsStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslStatus, Me.tspStatus, Me.tspOption, Me.tslMode})
        Me.tsStatus.Location = New System.Drawing.Point(0, 55)
        Me.tsStatus.Name = "tsStatus"
        Me.tsStatus.Size = New System.Drawing.Size(1298, 22)
        Me.tsStatus.TabIndex = 12
        Me.tsStatus.Text = "StatusStrip1"
        '
        'tslStatus
        '
        Me.tslStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslStatus.Name = "tslStatus"
        Me.tslStatus.Size = New System.Drawing.Size(1279, 17)
        Me.tslStatus.Spring = True
        Me.tslStatus.Text = "Status"
        Me.tslStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tspStatus
        '
        Me.tspStatus.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.tspStatus.Name = "tspStatus"
        Me.tspStatus.Size = New System.Drawing.Size(100, 16)
        Me.tspStatus.Visible = False
        '
        'tspOption
        '
        Me.tspOption.Name = "tspOption"
        Me.tspOption.Size = New System.Drawing.Size(0, 17)
        '
        'tslMode
        '
        Me.tslMode.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tslMode.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tslMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tslMode.Name = "tslMode"
        Me.tslMode.Size = New System.Drawing.Size(4, 17)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Enabled = False
        Me.Label15.Location = New System.Drawing.Point(513, 107)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(223, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Clear Log Data before this Date(mm/dd/yyyy):"
        Me.ToolTip1.SetToolTip(Me.Label15, "Used to remove old data when resetting counts")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TeltanorGridNET1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1290, 617)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Customers"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TeltanorGridNET1
        '
        Me.TeltanorGridNET1.AllowAddNew = False
        Me.TeltanorGridNET1.AllowUserToAddRows = False
        Me.TeltanorGridNET1.AllowUserToDeleteRows = False
        Me.TeltanorGridNET1.AllowUserToOrderColumns = True
        Me.TeltanorGridNET1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorGridNET1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.TeltanorGridNET1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorGridNET1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.TeltanorGridNET1.AutoTabInReadOnlyCell = False
        Me.TeltanorGridNET1.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.TeltanorGridNET1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TeltanorGridNET1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewCheckBoxColumn1, Me.TeltanorDatePickerColumn1, Me.DataGridViewCheckBoxColumn2, Me.DataGridViewCheckBoxColumn3, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17})
        Me.TeltanorGridNET1.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.NOHEADER
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET1.DefaultCellStyle = DataGridViewCellStyle3
        Me.TeltanorGridNET1.Editable = True
        Me.TeltanorGridNET1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.TeltanorGridNET1.FileSaveLocation = ""
        Me.TeltanorGridNET1.GlobalGLDSYSDistrict = Nothing
        Me.TeltanorGridNET1.GridBold = False
        Me.TeltanorGridNET1.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorGridNET1.GrowingCombo = True
        Me.TeltanorGridNET1.HeaderBold = False
        Me.TeltanorGridNET1.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorGridNET1.ImportAllowFixedLengthFile = False
        Me.TeltanorGridNET1.ImportAppendData = True
        Me.TeltanorGridNET1.ImportBypassRowsWithDuplicateData = False
        Me.TeltanorGridNET1.ImportColumns = CType(0, Long)
        Me.TeltanorGridNET1.ImportFileLocation = Nothing
        Me.TeltanorGridNET1.ImportFixedLengthFileFilter = ""
        Me.TeltanorGridNET1.ImportFixedLengthFileFilterCol = -1
        Me.TeltanorGridNET1.ImportMaximumRows = CType(10000, Long)
        Me.TeltanorGridNET1.ImportProcessEveryAcctLine = False
        Me.TeltanorGridNET1.ImportRemoveHeader = True
        Me.TeltanorGridNET1.ImportReturnFixedLengthFileRow = False
        Me.TeltanorGridNET1.InterceptTabs = True
        Me.TeltanorGridNET1.JustCalculateNoOfPages = False
        Me.TeltanorGridNET1.Location = New System.Drawing.Point(0, 3)
        Me.TeltanorGridNET1.Name = "TeltanorGridNET1"
        Me.TeltanorGridNET1.Persistence = False
        Me.TeltanorGridNET1.PresetNewAccountClassColumnWithWildCards = False
        Me.TeltanorGridNET1.ProcessBackTabKeyPressed = False
        Me.TeltanorGridNET1.RowHeight = 22
        Me.TeltanorGridNET1.Size = New System.Drawing.Size(1287, 608)
        Me.TeltanorGridNET1.SmartCombo = False
        Me.TeltanorGridNET1.TabIndex = 3
        Me.TeltanorGridNET1.WordWrap = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Name"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn2.HeaderText = "Customer"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ToolTipText = "Customer"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Desc"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn3.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ToolTipText = "Enter description"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Server"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn4.HeaderText = "Server"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Port"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn5.HeaderText = "Port"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 115
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Selected"
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Use"
        Me.DataGridViewCheckBoxColumn1.MinimumWidth = 2
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.ToolTipText = "Use this Customer"
        Me.DataGridViewCheckBoxColumn1.Width = 70
        '
        'TeltanorDatePickerColumn1
        '
        Me.TeltanorDatePickerColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TeltanorDatePickerColumn1.DataPropertyName = "LastCheckedDateTime"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TeltanorDatePickerColumn1.DefaultCellStyle = DataGridViewCellStyle8
        Me.TeltanorDatePickerColumn1.HeaderText = "Last"
        Me.TeltanorDatePickerColumn1.Name = "TeltanorDatePickerColumn1"
        Me.TeltanorDatePickerColumn1.ReadOnly = True
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "Success"
        Me.DataGridViewCheckBoxColumn2.HeaderText = "Success"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.ReadOnly = True
        Me.DataGridViewCheckBoxColumn2.Width = 54
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.DataPropertyName = "Graph"
        Me.DataGridViewCheckBoxColumn3.HeaderText = "Graph"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.Width = 42
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "InitDate"
        Me.DataGridViewTextBoxColumn6.HeaderText = "InitDate"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 69
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "InitLogin"
        Me.DataGridViewTextBoxColumn7.HeaderText = "InitLogin"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 72
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "InitJob"
        Me.DataGridViewTextBoxColumn8.HeaderText = "InitJob"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 63
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "InitModule"
        Me.DataGridViewTextBoxColumn9.HeaderText = "InitModule"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 81
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "LastDate"
        Me.DataGridViewTextBoxColumn10.HeaderText = "LastDate"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 75
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "LastLogin"
        Me.DataGridViewTextBoxColumn11.HeaderText = "LastLogin"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 78
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "LastJob"
        Me.DataGridViewTextBoxColumn12.HeaderText = "LastJob"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 69
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "LastModule"
        Me.DataGridViewTextBoxColumn13.HeaderText = "LastModule"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 87
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "TotalDays"
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn14.HeaderText = "TotalDays"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 80
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "LoginsPerDay"
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn15.HeaderText = "LoginsPerDay"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 98
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "JobsPerDay"
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn16.HeaderText = "JobsPerDay"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Width = 89
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "ModulesPerDay"
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn17.HeaderText = "ModulesPerDay"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Width = 107
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.TextBox1)
        Me.TabPage2.Controls.Add(Me.AxMSChart2)
        Me.TabPage2.Controls.Add(Me.CheckBox1)
        Me.TabPage2.Controls.Add(Me.CheckBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1290, 617)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "Results"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(239, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Max"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(272, 1)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(49, 20)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.Text = "100"
        '
        'AxMSChart2
        '
        Me.AxMSChart2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AxMSChart2.DataSource = Nothing
        Me.AxMSChart2.Location = New System.Drawing.Point(3, 26)
        Me.AxMSChart2.Name = "AxMSChart2"
        Me.AxMSChart2.OcxState = CType(resources.GetObject("AxMSChart2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSChart2.Size = New System.Drawing.Size(1284, 588)
        Me.AxMSChart2.TabIndex = 0
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(102, 3)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(78, 17)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "Show Jobs"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(3, 3)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(96, 17)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "Show Modules"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.ComboBox1)
        Me.TabPage3.Controls.Add(Me.TeltanorGridNET2)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.ComboBox2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1290, 617)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Log Info"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(28, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "CID:"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"showpdf", "showpdf_nd", "download_doc", "showurl", "badurl", "noadobe", "helpdisabled", "filereaderror"})
        Me.ComboBox1.Location = New System.Drawing.Point(62, 9)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(81, 21)
        Me.ComboBox1.TabIndex = 6
        '
        'TeltanorGridNET2
        '
        Me.TeltanorGridNET2.AllowAddNew = False
        Me.TeltanorGridNET2.AllowUserToAddRows = False
        Me.TeltanorGridNET2.AllowUserToDeleteRows = False
        Me.TeltanorGridNET2.AllowUserToOrderColumns = True
        Me.TeltanorGridNET2.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorGridNET2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.TeltanorGridNET2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.TeltanorGridNET2.AutoTabInReadOnlyCell = False
        Me.TeltanorGridNET2.ChangeCellOnRightClick = False
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.TeltanorGridNET2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TeltanorGridNET2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20})
        Me.TeltanorGridNET2.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.NOHEADER
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET2.DefaultCellStyle = DataGridViewCellStyle15
        Me.TeltanorGridNET2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TeltanorGridNET2.Editable = True
        Me.TeltanorGridNET2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.TeltanorGridNET2.FileSaveLocation = ""
        Me.TeltanorGridNET2.GlobalGLDSYSDistrict = Nothing
        Me.TeltanorGridNET2.GridBold = False
        Me.TeltanorGridNET2.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorGridNET2.GrowingCombo = True
        Me.TeltanorGridNET2.HeaderBold = False
        Me.TeltanorGridNET2.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorGridNET2.ImportAllowFixedLengthFile = False
        Me.TeltanorGridNET2.ImportAppendData = True
        Me.TeltanorGridNET2.ImportBypassRowsWithDuplicateData = False
        Me.TeltanorGridNET2.ImportColumns = CType(0, Long)
        Me.TeltanorGridNET2.ImportFileLocation = Nothing
        Me.TeltanorGridNET2.ImportFixedLengthFileFilter = ""
        Me.TeltanorGridNET2.ImportFixedLengthFileFilterCol = -1
        Me.TeltanorGridNET2.ImportMaximumRows = CType(10000, Long)
        Me.TeltanorGridNET2.ImportProcessEveryAcctLine = False
        Me.TeltanorGridNET2.ImportRemoveHeader = True
        Me.TeltanorGridNET2.ImportReturnFixedLengthFileRow = False
        Me.TeltanorGridNET2.InterceptTabs = True
        Me.TeltanorGridNET2.JustCalculateNoOfPages = False
        Me.TeltanorGridNET2.Location = New System.Drawing.Point(3, 33)
        Me.TeltanorGridNET2.Name = "TeltanorGridNET2"
        Me.TeltanorGridNET2.Persistence = False
        Me.TeltanorGridNET2.PresetNewAccountClassColumnWithWildCards = False
        Me.TeltanorGridNET2.ProcessBackTabKeyPressed = False
        Me.TeltanorGridNET2.RowHeight = 22
        Me.TeltanorGridNET2.Size = New System.Drawing.Size(1284, 581)
        Me.TeltanorGridNET2.SmartCombo = False
        Me.TeltanorGridNET2.TabIndex = 5
        Me.TeltanorGridNET2.WordWrap = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "Name"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn18.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn18.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ToolTipText = "Value"
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "UserName"
        Me.DataGridViewTextBoxColumn19.HeaderText = "User Name"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Width = 85
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "Count"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.Width = 60
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(182, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Log Type"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"showpdf", "showpdf_nd", "download_doc", "showurl", "badurl", "noadobe", "helpdisabled", "filereaderror"})
        Me.ComboBox2.Location = New System.Drawing.Point(238, 6)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(241, 21)
        Me.ComboBox2.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TextBox2)
        Me.TabPage4.Controls.Add(Me.TextBox3)
        Me.TabPage4.Controls.Add(Me.TextBox4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1290, 617)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Process Info"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(17, 15)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox2.Size = New System.Drawing.Size(495, 152)
        Me.TextBox2.TabIndex = 2
        '
        'TextBox3
        '
        Me.TextBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox3.Location = New System.Drawing.Point(17, 474)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox3.Size = New System.Drawing.Size(1267, 137)
        Me.TextBox3.TabIndex = 1
        '
        'TextBox4
        '
        Me.TextBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox4.Location = New System.Drawing.Point(17, 173)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox4.Size = New System.Drawing.Size(1267, 295)
        Me.TextBox4.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TeltanorGridNET3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1290, 617)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "Customers"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TeltanorGridNET3
        '
        Me.TeltanorGridNET3.AllowAddNew = False
        Me.TeltanorGridNET3.AllowUserToAddRows = False
        Me.TeltanorGridNET3.AllowUserToDeleteRows = False
        Me.TeltanorGridNET3.AllowUserToOrderColumns = True
        Me.TeltanorGridNET3.AllowUserToResizeRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorGridNET3.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.TeltanorGridNET3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorGridNET3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.TeltanorGridNET3.AutoTabInReadOnlyCell = False
        Me.TeltanorGridNET3.ChangeCellOnRightClick = False
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.TeltanorGridNET3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TeltanorGridNET3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewCheckBoxColumn4, Me.TeltanorDatePickerColumn2, Me.DataGridViewCheckBoxColumn5, Me.DataGridViewCheckBoxColumn6, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34, Me.DataGridViewTextBoxColumn35, Me.DataGridViewTextBoxColumn36})
        Me.TeltanorGridNET3.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.NOHEADER
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET3.DefaultCellStyle = DataGridViewCellStyle19
        Me.TeltanorGridNET3.Editable = True
        Me.TeltanorGridNET3.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.TeltanorGridNET3.FileSaveLocation = ""
        Me.TeltanorGridNET3.GlobalGLDSYSDistrict = Nothing
        Me.TeltanorGridNET3.GridBold = False
        Me.TeltanorGridNET3.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorGridNET3.GrowingCombo = True
        Me.TeltanorGridNET3.HeaderBold = False
        Me.TeltanorGridNET3.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorGridNET3.ImportAllowFixedLengthFile = False
        Me.TeltanorGridNET3.ImportAppendData = True
        Me.TeltanorGridNET3.ImportBypassRowsWithDuplicateData = False
        Me.TeltanorGridNET3.ImportColumns = CType(0, Long)
        Me.TeltanorGridNET3.ImportFileLocation = Nothing
        Me.TeltanorGridNET3.ImportFixedLengthFileFilter = ""
        Me.TeltanorGridNET3.ImportFixedLengthFileFilterCol = -1
        Me.TeltanorGridNET3.ImportMaximumRows = CType(10000, Long)
        Me.TeltanorGridNET3.ImportProcessEveryAcctLine = False
        Me.TeltanorGridNET3.ImportRemoveHeader = True
        Me.TeltanorGridNET3.ImportReturnFixedLengthFileRow = False
        Me.TeltanorGridNET3.InterceptTabs = True
        Me.TeltanorGridNET3.JustCalculateNoOfPages = False
        Me.TeltanorGridNET3.Location = New System.Drawing.Point(0, 3)
        Me.TeltanorGridNET3.Name = "TeltanorGridNET3"
        Me.TeltanorGridNET3.Persistence = False
        Me.TeltanorGridNET3.PresetNewAccountClassColumnWithWildCards = False
        Me.TeltanorGridNET3.ProcessBackTabKeyPressed = False
        Me.TeltanorGridNET3.RowHeight = 22
        Me.TeltanorGridNET3.Size = New System.Drawing.Size(1287, 608)
        Me.TeltanorGridNET3.SmartCombo = False
        Me.TeltanorGridNET3.TabIndex = 3
        Me.TeltanorGridNET3.WordWrap = True
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "Name"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn21.HeaderText = "Customer"
        Me.DataGridViewTextBoxColumn21.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ToolTipText = "Customer"
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "Desc"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn22.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn22.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn22.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ToolTipText = "Enter description"
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "Server"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn23.HeaderText = "Server"
        Me.DataGridViewTextBoxColumn23.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "Port"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn24.HeaderText = "Port"
        Me.DataGridViewTextBoxColumn24.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.Width = 115
        '
        'DataGridViewCheckBoxColumn4
        '
        Me.DataGridViewCheckBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewCheckBoxColumn4.DataPropertyName = "Selected"
        Me.DataGridViewCheckBoxColumn4.HeaderText = "Use"
        Me.DataGridViewCheckBoxColumn4.MinimumWidth = 2
        Me.DataGridViewCheckBoxColumn4.Name = "DataGridViewCheckBoxColumn4"
        Me.DataGridViewCheckBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn4.ToolTipText = "Use this Customer"
        Me.DataGridViewCheckBoxColumn4.Width = 70
        '
        'TeltanorDatePickerColumn2
        '
        Me.TeltanorDatePickerColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TeltanorDatePickerColumn2.DataPropertyName = "LastCheckedDateTime"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TeltanorDatePickerColumn2.DefaultCellStyle = DataGridViewCellStyle24
        Me.TeltanorDatePickerColumn2.HeaderText = "Last"
        Me.TeltanorDatePickerColumn2.Name = "TeltanorDatePickerColumn2"
        Me.TeltanorDatePickerColumn2.ReadOnly = True
        '
        'DataGridViewCheckBoxColumn5
        '
        Me.DataGridViewCheckBoxColumn5.DataPropertyName = "Success"
        Me.DataGridViewCheckBoxColumn5.HeaderText = "Success"
        Me.DataGridViewCheckBoxColumn5.Name = "DataGridViewCheckBoxColumn5"
        Me.DataGridViewCheckBoxColumn5.ReadOnly = True
        Me.DataGridViewCheckBoxColumn5.Width = 54
        '
        'DataGridViewCheckBoxColumn6
        '
        Me.DataGridViewCheckBoxColumn6.DataPropertyName = "Graph"
        Me.DataGridViewCheckBoxColumn6.HeaderText = "Graph"
        Me.DataGridViewCheckBoxColumn6.Name = "DataGridViewCheckBoxColumn6"
        Me.DataGridViewCheckBoxColumn6.Width = 42
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "InitDate"
        Me.DataGridViewTextBoxColumn25.HeaderText = "InitDate"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.Width = 69
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "InitLogin"
        Me.DataGridViewTextBoxColumn26.HeaderText = "InitLogin"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.Width = 72
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "InitJob"
        Me.DataGridViewTextBoxColumn27.HeaderText = "InitJob"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Width = 63
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "InitModule"
        Me.DataGridViewTextBoxColumn28.HeaderText = "InitModule"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Width = 81
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.DataPropertyName = "LastDate"
        Me.DataGridViewTextBoxColumn29.HeaderText = "LastDate"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.Width = 75
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.DataPropertyName = "LastLogin"
        Me.DataGridViewTextBoxColumn30.HeaderText = "LastLogin"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.Width = 78
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.DataPropertyName = "LastJob"
        Me.DataGridViewTextBoxColumn31.HeaderText = "LastJob"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.Width = 69
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.DataPropertyName = "LastModule"
        Me.DataGridViewTextBoxColumn32.HeaderText = "LastModule"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.Width = 87
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.DataPropertyName = "TotalDays"
        DataGridViewCellStyle25.Format = "N2"
        DataGridViewCellStyle25.NullValue = Nothing
        Me.DataGridViewTextBoxColumn33.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn33.HeaderText = "TotalDays"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        Me.DataGridViewTextBoxColumn33.Width = 80
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.DataPropertyName = "LoginsPerDay"
        DataGridViewCellStyle26.Format = "N2"
        DataGridViewCellStyle26.NullValue = Nothing
        Me.DataGridViewTextBoxColumn34.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn34.HeaderText = "LoginsPerDay"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.Width = 98
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.DataPropertyName = "JobsPerDay"
        DataGridViewCellStyle27.Format = "N2"
        DataGridViewCellStyle27.NullValue = Nothing
        Me.DataGridViewTextBoxColumn35.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn35.HeaderText = "JobsPerDay"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        Me.DataGridViewTextBoxColumn35.Width = 89
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.DataPropertyName = "ModulesPerDay"
        DataGridViewCellStyle28.Format = "N2"
        DataGridViewCellStyle28.NullValue = Nothing
        Me.DataGridViewTextBoxColumn36.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn36.HeaderText = "ModulesPerDay"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        Me.DataGridViewTextBoxColumn36.Width = 107
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label7)
        Me.TabPage6.Controls.Add(Me.TextBox5)
        Me.TabPage6.Controls.Add(Me.AxMSChart3)
        Me.TabPage6.Controls.Add(Me.CheckBox3)
        Me.TabPage6.Controls.Add(Me.CheckBox4)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1290, 617)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "Results"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(239, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Max"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(272, 1)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(49, 20)
        Me.TextBox5.TabIndex = 3
        Me.TextBox5.Text = "100"
        '
        'AxMSChart3
        '
        Me.AxMSChart3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AxMSChart3.DataSource = Nothing
        Me.AxMSChart3.Location = New System.Drawing.Point(3, 26)
        Me.AxMSChart3.Name = "AxMSChart3"
        Me.AxMSChart3.OcxState = CType(resources.GetObject("AxMSChart3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSChart3.Size = New System.Drawing.Size(1284, 588)
        Me.AxMSChart3.TabIndex = 0
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(102, 3)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(78, 17)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "Show Jobs"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(3, 3)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(96, 17)
        Me.CheckBox4.TabIndex = 1
        Me.CheckBox4.Text = "Show Modules"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label8)
        Me.TabPage7.Controls.Add(Me.ComboBox3)
        Me.TabPage7.Controls.Add(Me.TeltanorGridNET4)
        Me.TabPage7.Controls.Add(Me.Label9)
        Me.TabPage7.Controls.Add(Me.ComboBox4)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(1290, 617)
        Me.TabPage7.TabIndex = 3
        Me.TabPage7.Text = "Log Info"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(28, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "CID:"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"showpdf", "showpdf_nd", "download_doc", "showurl", "badurl", "noadobe", "helpdisabled", "filereaderror"})
        Me.ComboBox3.Location = New System.Drawing.Point(62, 9)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(81, 21)
        Me.ComboBox3.TabIndex = 6
        '
        'TeltanorGridNET4
        '
        Me.TeltanorGridNET4.AllowAddNew = False
        Me.TeltanorGridNET4.AllowUserToAddRows = False
        Me.TeltanorGridNET4.AllowUserToDeleteRows = False
        Me.TeltanorGridNET4.AllowUserToOrderColumns = True
        Me.TeltanorGridNET4.AllowUserToResizeRows = False
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorGridNET4.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle29
        Me.TeltanorGridNET4.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.TeltanorGridNET4.AutoTabInReadOnlyCell = False
        Me.TeltanorGridNET4.ChangeCellOnRightClick = False
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.TeltanorGridNET4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TeltanorGridNET4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38, Me.DataGridViewTextBoxColumn39})
        Me.TeltanorGridNET4.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.NOHEADER
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET4.DefaultCellStyle = DataGridViewCellStyle31
        Me.TeltanorGridNET4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TeltanorGridNET4.Editable = True
        Me.TeltanorGridNET4.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.TeltanorGridNET4.FileSaveLocation = ""
        Me.TeltanorGridNET4.GlobalGLDSYSDistrict = Nothing
        Me.TeltanorGridNET4.GridBold = False
        Me.TeltanorGridNET4.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorGridNET4.GrowingCombo = True
        Me.TeltanorGridNET4.HeaderBold = False
        Me.TeltanorGridNET4.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorGridNET4.ImportAllowFixedLengthFile = False
        Me.TeltanorGridNET4.ImportAppendData = True
        Me.TeltanorGridNET4.ImportBypassRowsWithDuplicateData = False
        Me.TeltanorGridNET4.ImportColumns = CType(0, Long)
        Me.TeltanorGridNET4.ImportFileLocation = Nothing
        Me.TeltanorGridNET4.ImportFixedLengthFileFilter = ""
        Me.TeltanorGridNET4.ImportFixedLengthFileFilterCol = -1
        Me.TeltanorGridNET4.ImportMaximumRows = CType(10000, Long)
        Me.TeltanorGridNET4.ImportProcessEveryAcctLine = False
        Me.TeltanorGridNET4.ImportRemoveHeader = True
        Me.TeltanorGridNET4.ImportReturnFixedLengthFileRow = False
        Me.TeltanorGridNET4.InterceptTabs = True
        Me.TeltanorGridNET4.JustCalculateNoOfPages = False
        Me.TeltanorGridNET4.Location = New System.Drawing.Point(3, 33)
        Me.TeltanorGridNET4.Name = "TeltanorGridNET4"
        Me.TeltanorGridNET4.Persistence = False
        Me.TeltanorGridNET4.PresetNewAccountClassColumnWithWildCards = False
        Me.TeltanorGridNET4.ProcessBackTabKeyPressed = False
        Me.TeltanorGridNET4.RowHeight = 22
        Me.TeltanorGridNET4.Size = New System.Drawing.Size(1284, 581)
        Me.TeltanorGridNET4.SmartCombo = False
        Me.TeltanorGridNET4.TabIndex = 5
        Me.TeltanorGridNET4.WordWrap = True
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn37.DataPropertyName = "Name"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn37.DefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridViewTextBoxColumn37.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn37.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ToolTipText = "Value"
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.DataPropertyName = "UserName"
        Me.DataGridViewTextBoxColumn38.HeaderText = "User Name"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.Width = 85
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.HeaderText = "Count"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.Width = 60
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(182, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Log Type"
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"showpdf", "showpdf_nd", "download_doc", "showurl", "badurl", "noadobe", "helpdisabled", "filereaderror"})
        Me.ComboBox4.Location = New System.Drawing.Point(238, 6)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(241, 21)
        Me.ComboBox4.TabIndex = 0
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.TextBox6)
        Me.TabPage8.Controls.Add(Me.TextBox7)
        Me.TabPage8.Controls.Add(Me.TextBox8)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(1290, 617)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Text = "Process Info"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(17, 15)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox6.Size = New System.Drawing.Size(495, 152)
        Me.TextBox6.TabIndex = 2
        '
        'TextBox7
        '
        Me.TextBox7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox7.Location = New System.Drawing.Point(17, 474)
        Me.TextBox7.Multiline = True
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox7.Size = New System.Drawing.Size(1267, 137)
        Me.TextBox7.TabIndex = 1
        '
        'TextBox8
        '
        Me.TextBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox8.Location = New System.Drawing.Point(17, 173)
        Me.TextBox8.Multiline = True
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox8.Size = New System.Drawing.Size(1267, 295)
        Me.TextBox8.TabIndex = 0
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"showpdf", "showpdf_nd", "download_doc", "showurl", "badurl", "noadobe", "helpdisabled", "filereaderror"})
        Me.ComboBox5.Location = New System.Drawing.Point(62, 9)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(81, 21)
        Me.ComboBox5.TabIndex = 6
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"showpdf", "showpdf_nd", "download_doc", "showurl", "badurl", "noadobe", "helpdisabled", "filereaderror"})
        Me.ComboBox6.Location = New System.Drawing.Point(238, 6)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(241, 21)
        Me.ComboBox6.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(640, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Grid Total:"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(702, 6)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(100, 20)
        Me.TextBox9.TabIndex = 12
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(751, 8)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(71, 17)
        Me.CheckBox5.TabIndex = 9
        Me.CheckBox5.Text = "Use Date"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(545, 6)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePicker1.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(28, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "CID:"
        '
        'TeltanorGridNET5
        '
        Me.TeltanorGridNET5.AllowAddNew = False
        Me.TeltanorGridNET5.AllowUserToAddRows = False
        Me.TeltanorGridNET5.AllowUserToDeleteRows = False
        Me.TeltanorGridNET5.AllowUserToOrderColumns = True
        Me.TeltanorGridNET5.AllowUserToResizeRows = False
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorGridNET5.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle33
        Me.TeltanorGridNET5.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.TeltanorGridNET5.AutoTabInReadOnlyCell = False
        Me.TeltanorGridNET5.ChangeCellOnRightClick = False
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET5.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle34
        Me.TeltanorGridNET5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TeltanorGridNET5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn40, Me.DataGridViewTextBoxColumn41, Me.DataGridViewTextBoxColumn42})
        Me.TeltanorGridNET5.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.NOHEADER
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET5.DefaultCellStyle = DataGridViewCellStyle35
        Me.TeltanorGridNET5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TeltanorGridNET5.Editable = True
        Me.TeltanorGridNET5.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.TeltanorGridNET5.FileSaveLocation = ""
        Me.TeltanorGridNET5.GlobalGLDSYSDistrict = Nothing
        Me.TeltanorGridNET5.GridBold = False
        Me.TeltanorGridNET5.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorGridNET5.GrowingCombo = True
        Me.TeltanorGridNET5.HeaderBold = False
        Me.TeltanorGridNET5.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorGridNET5.ImportAllowFixedLengthFile = False
        Me.TeltanorGridNET5.ImportAppendData = True
        Me.TeltanorGridNET5.ImportBypassRowsWithDuplicateData = False
        Me.TeltanorGridNET5.ImportColumns = CType(0, Long)
        Me.TeltanorGridNET5.ImportFileLocation = Nothing
        Me.TeltanorGridNET5.ImportFixedLengthFileFilter = ""
        Me.TeltanorGridNET5.ImportFixedLengthFileFilterCol = -1
        Me.TeltanorGridNET5.ImportMaximumRows = CType(10000, Long)
        Me.TeltanorGridNET5.ImportProcessEveryAcctLine = False
        Me.TeltanorGridNET5.ImportRemoveHeader = True
        Me.TeltanorGridNET5.ImportReturnFixedLengthFileRow = False
        Me.TeltanorGridNET5.InterceptTabs = True
        Me.TeltanorGridNET5.JustCalculateNoOfPages = False
        Me.TeltanorGridNET5.Location = New System.Drawing.Point(3, 33)
        Me.TeltanorGridNET5.Name = "TeltanorGridNET5"
        Me.TeltanorGridNET5.Persistence = False
        Me.TeltanorGridNET5.PresetNewAccountClassColumnWithWildCards = False
        Me.TeltanorGridNET5.ProcessBackTabKeyPressed = False
        Me.TeltanorGridNET5.RowHeight = 22
        Me.TeltanorGridNET5.Size = New System.Drawing.Size(1284, 581)
        Me.TeltanorGridNET5.SmartCombo = False
        Me.TeltanorGridNET5.TabIndex = 5
        Me.TeltanorGridNET5.WordWrap = True
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn40.DataPropertyName = "Name"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.NullValue = "0"
        Me.DataGridViewTextBoxColumn40.DefaultCellStyle = DataGridViewCellStyle36
        Me.DataGridViewTextBoxColumn40.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn40.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ToolTipText = "Value"
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.DataPropertyName = "UserName"
        Me.DataGridViewTextBoxColumn41.HeaderText = "User Name"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.Width = 85
        '
        'DataGridViewTextBoxColumn42
        '
        DataGridViewCellStyle37.Format = "N0"
        DataGridViewCellStyle37.NullValue = Nothing
        Me.DataGridViewTextBoxColumn42.DefaultCellStyle = DataGridViewCellStyle37
        Me.DataGridViewTextBoxColumn42.HeaderText = "Count"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.Width = 60
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(182, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Log Type"
        '
        'tpLog
        '
        Me.tpLog.Controls.Add(Me.cbCID)
        Me.tpLog.Controls.Add(Me.cboLogType)
        Me.tpLog.Controls.Add(Me.Label11)
        Me.tpLog.Controls.Add(Me.txtTotal)
        Me.tpLog.Controls.Add(Me.cbUseDate)
        Me.tpLog.Controls.Add(Me.dtpLog)
        Me.tpLog.Controls.Add(Me.Label3)
        Me.tpLog.Controls.Add(Me.qgLog)
        Me.tpLog.Controls.Add(Me.Label2)
        Me.tpLog.Location = New System.Drawing.Point(4, 22)
        Me.tpLog.Name = "tpLog"
        Me.tpLog.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLog.Size = New System.Drawing.Size(1290, 617)
        Me.tpLog.TabIndex = 3
        Me.tpLog.Text = "Log Info"
        Me.tpLog.UseVisualStyleBackColor = True
        '
        'cbCID
        '
        Me.cbCID.FormattingEnabled = True
        Me.cbCID.Items.AddRange(New Object() {"showpdf", "showpdf_nd", "download_doc", "showurl", "badurl", "noadobe", "helpdisabled", "filereaderror"})
        Me.cbCID.Location = New System.Drawing.Point(62, 9)
        Me.cbCID.Name = "cbCID"
        Me.cbCID.Size = New System.Drawing.Size(81, 21)
        Me.cbCID.TabIndex = 6
        '
        'cboLogType
        '
        Me.cboLogType.FormattingEnabled = True
        Me.cboLogType.Items.AddRange(New Object() {"showpdf", "showpdf_nd", "download_doc", "showurl", "badurl", "noadobe", "helpdisabled", "filereaderror"})
        Me.cboLogType.Location = New System.Drawing.Point(238, 6)
        Me.cboLogType.Name = "cboLogType"
        Me.cboLogType.Size = New System.Drawing.Size(241, 21)
        Me.cboLogType.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(853, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Grid Total:"
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(915, 5)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtTotal.TabIndex = 12
        '
        'cbUseDate
        '
        Me.cbUseDate.AutoSize = True
        Me.cbUseDate.Location = New System.Drawing.Point(751, 8)
        Me.cbUseDate.Name = "cbUseDate"
        Me.cbUseDate.Size = New System.Drawing.Size(71, 17)
        Me.cbUseDate.TabIndex = 9
        Me.cbUseDate.Text = "Use Date"
        Me.cbUseDate.UseVisualStyleBackColor = True
        '
        'dtpLog
        '
        Me.dtpLog.Location = New System.Drawing.Point(545, 6)
        Me.dtpLog.Name = "dtpLog"
        Me.dtpLog.Size = New System.Drawing.Size(200, 20)
        Me.dtpLog.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "CID:"
        '
        'qgLog
        '
        Me.qgLog.AllowAddNew = False
        Me.qgLog.AllowUserToAddRows = False
        Me.qgLog.AllowUserToDeleteRows = False
        Me.qgLog.AllowUserToOrderColumns = True
        Me.qgLog.AllowUserToResizeRows = False
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgLog.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle38
        Me.qgLog.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.qgLog.AutoTabInReadOnlyCell = False
        Me.qgLog.ChangeCellOnRightClick = False
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgLog.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle39
        Me.qgLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.cUserName, Me.Count})
        Me.qgLog.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.NOHEADER
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgLog.DefaultCellStyle = DataGridViewCellStyle40
        Me.qgLog.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.qgLog.Editable = True
        Me.qgLog.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.qgLog.FileSaveLocation = ""
        Me.qgLog.GlobalGLDSYSDistrict = Nothing
        Me.qgLog.GridBold = False
        Me.qgLog.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.qgLog.GrowingCombo = True
        Me.qgLog.HeaderBold = False
        Me.qgLog.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.qgLog.ImportAllowFixedLengthFile = False
        Me.qgLog.ImportAppendData = True
        Me.qgLog.ImportBypassRowsWithDuplicateData = False
        Me.qgLog.ImportColumns = CType(0, Long)
        Me.qgLog.ImportFileLocation = Nothing
        Me.qgLog.ImportFixedLengthFileFilter = ""
        Me.qgLog.ImportFixedLengthFileFilterCol = -1
        Me.qgLog.ImportMaximumRows = CType(10000, Long)
        Me.qgLog.ImportProcessEveryAcctLine = False
        Me.qgLog.ImportRemoveHeader = True
        Me.qgLog.ImportReturnFixedLengthFileRow = False
        Me.qgLog.InterceptTabs = True
        Me.qgLog.JustCalculateNoOfPages = False
        Me.qgLog.Location = New System.Drawing.Point(3, 33)
        Me.qgLog.Name = "qgLog"
        Me.qgLog.Persistence = False
        Me.qgLog.PresetNewAccountClassColumnWithWildCards = False
        Me.qgLog.ProcessBackTabKeyPressed = False
        Me.qgLog.RowHeight = 22
        Me.qgLog.Size = New System.Drawing.Size(1284, 581)
        Me.qgLog.SmartCombo = False
        Me.qgLog.TabIndex = 5
        Me.qgLog.WordWrap = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Name"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle41.NullValue = "0"
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle41
        Me.DataGridViewTextBoxColumn1.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ToolTipText = "Value"
        Me.DataGridViewTextBoxColumn1.Width = 59
        '
        'cUserName
        '
        Me.cUserName.DataPropertyName = "UserName"
        Me.cUserName.HeaderText = "User Name"
        Me.cUserName.Name = "cUserName"
        Me.cUserName.Width = 85
        '
        'Count
        '
        DataGridViewCellStyle42.Format = "N0"
        DataGridViewCellStyle42.NullValue = Nothing
        Me.Count.DefaultCellStyle = DataGridViewCellStyle42
        Me.Count.HeaderText = "Count"
        Me.Count.Name = "Count"
        Me.Count.Width = 60
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(182, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Log Type"
        '
        'tpResults
        '
        Me.tpResults.Controls.Add(Me.Label1)
        Me.tpResults.Controls.Add(Me.txtMax)
        Me.tpResults.Controls.Add(Me.cbShowJobs)
        Me.tpResults.Controls.Add(Me.cbShowModules)
        Me.tpResults.Controls.Add(Me.AxMSChart1)
        Me.tpResults.Location = New System.Drawing.Point(4, 22)
        Me.tpResults.Name = "tpResults"
        Me.tpResults.Size = New System.Drawing.Size(1290, 617)
        Me.tpResults.TabIndex = 2
        Me.tpResults.Text = "Results"
        Me.tpResults.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(239, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Max"
        '
        'txtMax
        '
        Me.txtMax.Location = New System.Drawing.Point(272, 1)
        Me.txtMax.Name = "txtMax"
        Me.txtMax.Size = New System.Drawing.Size(49, 20)
        Me.txtMax.TabIndex = 3
        Me.txtMax.Text = "100"
        '
        'cbShowJobs
        '
        Me.cbShowJobs.AutoSize = True
        Me.cbShowJobs.Location = New System.Drawing.Point(102, 3)
        Me.cbShowJobs.Name = "cbShowJobs"
        Me.cbShowJobs.Size = New System.Drawing.Size(78, 17)
        Me.cbShowJobs.TabIndex = 2
        Me.cbShowJobs.Text = "Show Jobs"
        Me.cbShowJobs.UseVisualStyleBackColor = True
        '
        'cbShowModules
        '
        Me.cbShowModules.AutoSize = True
        Me.cbShowModules.Location = New System.Drawing.Point(3, 3)
        Me.cbShowModules.Name = "cbShowModules"
        Me.cbShowModules.Size = New System.Drawing.Size(96, 17)
        Me.cbShowModules.TabIndex = 1
        Me.cbShowModules.Text = "Show Modules"
        Me.cbShowModules.UseVisualStyleBackColor = True
        '
        'AxMSChart1
        '
        Me.AxMSChart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AxMSChart1.DataSource = Nothing
        Me.AxMSChart1.Location = New System.Drawing.Point(3, 26)
        Me.AxMSChart1.Name = "AxMSChart1"
        Me.AxMSChart1.OcxState = CType(resources.GetObject("AxMSChart1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSChart1.Size = New System.Drawing.Size(1284, 588)
        Me.AxMSChart1.TabIndex = 0
        '
        'tpProcessInfo
        '
        Me.tpProcessInfo.Controls.Add(Me.Label15)
        Me.tpProcessInfo.Controls.Add(Me.txtDataCutoff)
        Me.tpProcessInfo.Controls.Add(Me.Label10)
        Me.tpProcessInfo.Controls.Add(Me.txtDataSize)
        Me.tpProcessInfo.Controls.Add(Me.txtSite)
        Me.tpProcessInfo.Controls.Add(Me.txtLines)
        Me.tpProcessInfo.Controls.Add(Me.txtEvent)
        Me.tpProcessInfo.Controls.Add(Me.cbShowAllData)
        Me.tpProcessInfo.Location = New System.Drawing.Point(4, 22)
        Me.tpProcessInfo.Name = "tpProcessInfo"
        Me.tpProcessInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tpProcessInfo.Size = New System.Drawing.Size(1290, 617)
        Me.tpProcessInfo.TabIndex = 1
        Me.tpProcessInfo.Text = "Process Info"
        Me.tpProcessInfo.UseVisualStyleBackColor = True
        '
        'txtDataCutoff
        '
        Me.txtDataCutoff.Enabled = False
        Me.txtDataCutoff.Location = New System.Drawing.Point(742, 104)
        Me.txtDataCutoff.Name = "txtDataCutoff"
        Me.txtDataCutoff.Size = New System.Drawing.Size(100, 20)
        Me.txtDataCutoff.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(669, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Current Data Size"
        '
        'txtDataSize
        '
        Me.txtDataSize.Location = New System.Drawing.Point(765, 15)
        Me.txtDataSize.Name = "txtDataSize"
        Me.txtDataSize.Size = New System.Drawing.Size(100, 20)
        Me.txtDataSize.TabIndex = 11
        '
        'txtSite
        '
        Me.txtSite.Location = New System.Drawing.Point(12, 15)
        Me.txtSite.Multiline = True
        Me.txtSite.Name = "txtSite"
        Me.txtSite.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSite.Size = New System.Drawing.Size(495, 152)
        Me.txtSite.TabIndex = 9
        '
        'txtLines
        '
        Me.txtLines.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLines.Location = New System.Drawing.Point(12, 474)
        Me.txtLines.Multiline = True
        Me.txtLines.Name = "txtLines"
        Me.txtLines.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtLines.Size = New System.Drawing.Size(1267, 137)
        Me.txtLines.TabIndex = 3
        '
        'txtEvent
        '
        Me.txtEvent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEvent.Location = New System.Drawing.Point(12, 173)
        Me.txtEvent.Multiline = True
        Me.txtEvent.Name = "txtEvent"
        Me.txtEvent.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtEvent.Size = New System.Drawing.Size(1267, 295)
        Me.txtEvent.TabIndex = 2
        '
        'cbShowAllData
        '
        Me.cbShowAllData.AutoSize = True
        Me.cbShowAllData.Location = New System.Drawing.Point(536, 15)
        Me.cbShowAllData.Name = "cbShowAllData"
        Me.cbShowAllData.Size = New System.Drawing.Size(93, 17)
        Me.cbShowAllData.TabIndex = 10
        Me.cbShowAllData.Text = "Show All Data"
        Me.cbShowAllData.UseVisualStyleBackColor = True
        '
        'tpCustomers
        '
        Me.tpCustomers.Controls.Add(Me.qgCustomer)
        Me.tpCustomers.Location = New System.Drawing.Point(4, 22)
        Me.tpCustomers.Name = "tpCustomers"
        Me.tpCustomers.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCustomers.Size = New System.Drawing.Size(1290, 617)
        Me.tpCustomers.TabIndex = 0
        Me.tpCustomers.Text = "Customers"
        Me.tpCustomers.UseVisualStyleBackColor = True
        '
        'qgCustomer
        '
        Me.qgCustomer.AllowAddNew = False
        Me.qgCustomer.AllowUserToAddRows = False
        Me.qgCustomer.AllowUserToDeleteRows = False
        Me.qgCustomer.AllowUserToOrderColumns = True
        Me.qgCustomer.AllowUserToResizeRows = False
        DataGridViewCellStyle43.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgCustomer.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle43
        Me.qgCustomer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgCustomer.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.qgCustomer.AutoTabInReadOnlyCell = False
        Me.qgCustomer.ChangeCellOnRightClick = False
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle44.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgCustomer.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle44
        Me.qgCustomer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgCustomer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CustomerName, Me.Desc, Me.Server, Me.Port, Me.Status, Me.LastCheckedDateTime, Me.Success, Me.Graph, Me.TotalDays, Me.LoginsPerDay, Me.JobsPerDay, Me.ModulesPerDay, Me.InitDate, Me.InitLogin, Me.InitJob, Me.InitModule, Me.LastDate, Me.LastLogin, Me.LastJob, Me.LastModule})
        Me.qgCustomer.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.NOHEADER
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle45.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle45.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle45.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle45.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle45.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgCustomer.DefaultCellStyle = DataGridViewCellStyle45
        Me.qgCustomer.Editable = True
        Me.qgCustomer.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.qgCustomer.FileSaveLocation = ""
        Me.qgCustomer.GlobalGLDSYSDistrict = Nothing
        Me.qgCustomer.GridBold = False
        Me.qgCustomer.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.qgCustomer.GrowingCombo = True
        Me.qgCustomer.HeaderBold = False
        Me.qgCustomer.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.qgCustomer.ImportAllowFixedLengthFile = False
        Me.qgCustomer.ImportAppendData = True
        Me.qgCustomer.ImportBypassRowsWithDuplicateData = False
        Me.qgCustomer.ImportColumns = CType(0, Long)
        Me.qgCustomer.ImportFileLocation = Nothing
        Me.qgCustomer.ImportFixedLengthFileFilter = ""
        Me.qgCustomer.ImportFixedLengthFileFilterCol = -1
        Me.qgCustomer.ImportMaximumRows = CType(10000, Long)
        Me.qgCustomer.ImportProcessEveryAcctLine = False
        Me.qgCustomer.ImportRemoveHeader = True
        Me.qgCustomer.ImportReturnFixedLengthFileRow = False
        Me.qgCustomer.InterceptTabs = True
        Me.qgCustomer.JustCalculateNoOfPages = False
        Me.qgCustomer.Location = New System.Drawing.Point(0, 3)
        Me.qgCustomer.Name = "qgCustomer"
        Me.qgCustomer.Persistence = False
        Me.qgCustomer.PresetNewAccountClassColumnWithWildCards = False
        Me.qgCustomer.ProcessBackTabKeyPressed = False
        Me.qgCustomer.RowHeight = 22
        Me.qgCustomer.Size = New System.Drawing.Size(1287, 608)
        Me.qgCustomer.SmartCombo = False
        Me.qgCustomer.TabIndex = 3
        Me.qgCustomer.WordWrap = True
        '
        'CustomerName
        '
        Me.CustomerName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CustomerName.DataPropertyName = "Name"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CustomerName.DefaultCellStyle = DataGridViewCellStyle46
        Me.CustomerName.HeaderText = "Customer"
        Me.CustomerName.MinimumWidth = 2
        Me.CustomerName.Name = "CustomerName"
        Me.CustomerName.ToolTipText = "Customer"
        Me.CustomerName.Width = 76
        '
        'Desc
        '
        Me.Desc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Desc.DataPropertyName = "Desc"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Desc.DefaultCellStyle = DataGridViewCellStyle47
        Me.Desc.HeaderText = "Description"
        Me.Desc.MaxInputLength = 30
        Me.Desc.MinimumWidth = 2
        Me.Desc.Name = "Desc"
        Me.Desc.ToolTipText = "Enter description"
        Me.Desc.Width = 85
        '
        'Server
        '
        Me.Server.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Server.DataPropertyName = "Server"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Server.DefaultCellStyle = DataGridViewCellStyle48
        Me.Server.HeaderText = "Server"
        Me.Server.MinimumWidth = 2
        Me.Server.Name = "Server"
        Me.Server.Width = 63
        '
        'Port
        '
        Me.Port.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Port.DataPropertyName = "Port"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Port.DefaultCellStyle = DataGridViewCellStyle49
        Me.Port.HeaderText = "Port"
        Me.Port.MinimumWidth = 2
        Me.Port.Name = "Port"
        Me.Port.Width = 51
        '
        'Status
        '
        Me.Status.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Status.DataPropertyName = "Selected"
        Me.Status.HeaderText = "Use"
        Me.Status.MinimumWidth = 2
        Me.Status.Name = "Status"
        Me.Status.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Status.ToolTipText = "Use this Customer"
        Me.Status.Width = 32
        '
        'LastCheckedDateTime
        '
        Me.LastCheckedDateTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.LastCheckedDateTime.DataPropertyName = "LastCheckedDateTime"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.LastCheckedDateTime.DefaultCellStyle = DataGridViewCellStyle50
        Me.LastCheckedDateTime.HeaderText = "Last"
        Me.LastCheckedDateTime.Name = "LastCheckedDateTime"
        Me.LastCheckedDateTime.Width = 33
        '
        'Success
        '
        Me.Success.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Success.DataPropertyName = "Success"
        Me.Success.HeaderText = "Success"
        Me.Success.Name = "Success"
        Me.Success.ReadOnly = True
        Me.Success.Width = 54
        '
        'Graph
        '
        Me.Graph.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Graph.DataPropertyName = "Graph"
        Me.Graph.HeaderText = "Graph"
        Me.Graph.Name = "Graph"
        Me.Graph.Width = 42
        '
        'TotalDays
        '
        Me.TotalDays.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TotalDays.DataPropertyName = "TotalDays"
        DataGridViewCellStyle51.Format = "N2"
        DataGridViewCellStyle51.NullValue = Nothing
        Me.TotalDays.DefaultCellStyle = DataGridViewCellStyle51
        Me.TotalDays.HeaderText = "TotalDays"
        Me.TotalDays.Name = "TotalDays"
        Me.TotalDays.Width = 80
        '
        'LoginsPerDay
        '
        Me.LoginsPerDay.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.LoginsPerDay.DataPropertyName = "LoginsPerDay"
        DataGridViewCellStyle52.Format = "N2"
        DataGridViewCellStyle52.NullValue = Nothing
        Me.LoginsPerDay.DefaultCellStyle = DataGridViewCellStyle52
        Me.LoginsPerDay.HeaderText = "LoginsPerDay"
        Me.LoginsPerDay.Name = "LoginsPerDay"
        Me.LoginsPerDay.Width = 98
        '
        'JobsPerDay
        '
        Me.JobsPerDay.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.JobsPerDay.DataPropertyName = "JobsPerDay"
        DataGridViewCellStyle53.Format = "N2"
        DataGridViewCellStyle53.NullValue = Nothing
        Me.JobsPerDay.DefaultCellStyle = DataGridViewCellStyle53
        Me.JobsPerDay.HeaderText = "JobsPerDay"
        Me.JobsPerDay.Name = "JobsPerDay"
        Me.JobsPerDay.Width = 89
        '
        'ModulesPerDay
        '
        Me.ModulesPerDay.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ModulesPerDay.DataPropertyName = "ModulesPerDay"
        DataGridViewCellStyle54.Format = "N2"
        DataGridViewCellStyle54.NullValue = Nothing
        Me.ModulesPerDay.DefaultCellStyle = DataGridViewCellStyle54
        Me.ModulesPerDay.HeaderText = "ModulesPerDay"
        Me.ModulesPerDay.Name = "ModulesPerDay"
        Me.ModulesPerDay.Width = 107
        '
        'InitDate
        '
        Me.InitDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.InitDate.DataPropertyName = "InitDate"
        Me.InitDate.HeaderText = "InitDate"
        Me.InitDate.Name = "InitDate"
        Me.InitDate.Width = 69
        '
        'InitLogin
        '
        Me.InitLogin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.InitLogin.DataPropertyName = "InitLogin"
        Me.InitLogin.HeaderText = "InitLogin"
        Me.InitLogin.Name = "InitLogin"
        Me.InitLogin.Width = 72
        '
        'InitJob
        '
        Me.InitJob.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.InitJob.DataPropertyName = "InitJob"
        Me.InitJob.HeaderText = "InitJob"
        Me.InitJob.Name = "InitJob"
        Me.InitJob.Width = 63
        '
        'InitModule
        '
        Me.InitModule.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.InitModule.DataPropertyName = "InitModule"
        Me.InitModule.HeaderText = "InitModule"
        Me.InitModule.Name = "InitModule"
        Me.InitModule.Width = 81
        '
        'LastDate
        '
        Me.LastDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.LastDate.DataPropertyName = "LastDate"
        Me.LastDate.HeaderText = "LastDate"
        Me.LastDate.Name = "LastDate"
        Me.LastDate.Width = 75
        '
        'LastLogin
        '
        Me.LastLogin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.LastLogin.DataPropertyName = "LastLogin"
        Me.LastLogin.HeaderText = "LastLogin"
        Me.LastLogin.Name = "LastLogin"
        Me.LastLogin.Width = 78
        '
        'LastJob
        '
        Me.LastJob.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.LastJob.DataPropertyName = "LastJob"
        Me.LastJob.HeaderText = "LastJob"
        Me.LastJob.Name = "LastJob"
        Me.LastJob.Width = 69
        '
        'LastModule
        '
        Me.LastModule.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.LastModule.DataPropertyName = "LastModule"
        Me.LastModule.HeaderText = "LastModule"
        Me.LastModule.Name = "LastModule"
        Me.LastModule.Width = 87
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tpCustomers)
        Me.TabControl1.Controls.Add(Me.tpProcessInfo)
        Me.TabControl1.Controls.Add(Me.tpResults)
        Me.TabControl1.Controls.Add(Me.tpLog)
        Me.TabControl1.Location = New System.Drawing.Point(0, 80)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1298, 643)
        Me.TabControl1.TabIndex = 14
        '
        'ClientSocket1
        '
        Me.ClientSocket1.EOLChar = Global.Microsoft.VisualBasic.ChrW(10)
        Me.ClientSocket1.LineMode = False
        Me.ClientSocket1.PacketSize = 32768
        Me.ClientSocket1.SentinelBegin = ""
        Me.ClientSocket1.SentinelEnd = ""
        Me.ClientSocket1.SynchronizingObject = Me
        Me.ClientSocket1.TimeOutEnabled = False
        Me.ClientSocket1.TimeOutInterval = 90000.0R
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1298, 748)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.tsStatus)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.stStatus)
        Me.Controls.Add(Me.mnuMain)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMain"
        Me.Text = "QCC Info from Customers"
        Me.stStatus.ResumeLayout(False)
        Me.stStatus.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.tsStatus.ResumeLayout(False)
        Me.tsStatus.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.TeltanorGridNET1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.AxMSChart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.TeltanorGridNET2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.TeltanorGridNET3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.AxMSChart3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.TeltanorGridNET4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.TeltanorGridNET5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpLog.ResumeLayout(False)
        Me.tpLog.PerformLayout()
        CType(Me.qgLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpResults.ResumeLayout(False)
        Me.tpResults.PerformLayout()
        CType(Me.AxMSChart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpProcessInfo.ResumeLayout(False)
        Me.tpProcessInfo.PerformLayout()
        Me.tpCustomers.ResumeLayout(False)
        CType(Me.qgCustomer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
