Partial Class frmAddTransWarrant
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddTransWarrant))
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtDifference = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtPLAdjGross = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel18 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtPaylineTotal = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProcess = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteAcct = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPasteAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbProcess = New System.Windows.Forms.ToolStripButton()
        Me.tsbShowHistory = New System.Windows.Forms.ToolStripButton()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.grdMain = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.grpGrid = New System.Windows.Forms.GroupBox()
        Me.tsGrid = New System.Windows.Forms.ToolStrip()
        Me.tsbAddAccount = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteAcct = New System.Windows.Forms.ToolStripButton()
        Me.tsbCopyAccount = New System.Windows.Forms.ToolStripButton()
        Me.tsbPasteAccount = New System.Windows.Forms.ToolStripDropDownButton()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtEmpNum = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtEmpName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtPeriodEnd = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtDatePaid = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtWarrNum = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblFooter = New System.Windows.Forms.Label()
        Me.txtNP = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel13 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtTsa = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel14 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtEic = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel15 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtRet = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel16 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtMedi = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel17 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtOadsi = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel19 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtSB = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel12 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtDed = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel11 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtSdi = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel9 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtSit = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtFit = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel7 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtGross = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel10 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me._AccountsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TeltanorLabel31 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtPL = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel20 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtPositionNum = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel21 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtRate = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel22 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtUnits = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel23 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtRTS = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel24 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtExGross = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel25 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtType = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel26 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtStDed = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel27 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtSP = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel28 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel29 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtEP = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel30 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtRetBase = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel32 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtRetCodes = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel33 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtPaySched = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel34 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtS = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel35 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtB = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel36 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtStart = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel37 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtEnd = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel38 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtUser = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel39 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtContract = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel40 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtControl = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel41 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsddGoTo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbNextAccount = New System.Windows.Forms.ToolStripButton()
        Me.mnuNextAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.TeltanorPanel1.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGrid.SuspendLayout()
        Me.tsGrid.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me._AccountsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel4)
        Me.TeltanorPanel1.Controls.Add(Me.txtDifference)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel1)
        Me.TeltanorPanel1.Controls.Add(Me.txtPLAdjGross)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel18)
        Me.TeltanorPanel1.Controls.Add(Me.txtPaylineTotal)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(9, 626)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(817, 46)
        Me.TeltanorPanel1.TabIndex = 262
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel4.Location = New System.Drawing.Point(602, 16)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(59, 13)
        Me.TeltanorLabel4.TabIndex = 10
        Me.TeltanorLabel4.Text = "Difference:"
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'txtDifference
        '
        Me.txtDifference.AllowNegativeNumbers = False
        Me.txtDifference.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDifference.AssociateLabel = Nothing
        Me.txtDifference.AssociateLabelAutoSize = False
        Me.txtDifference.AssociateLabelHighlightOnFocus = False
        Me.txtDifference.AssociateLabelPadding = 0
        Me.txtDifference.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtDifference.AssociateLabelText = Nothing
        Me.txtDifference.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDifference.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDifference.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDifference.ChangeBackColorOnFocus = True
        Me.txtDifference.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtDifference.Editable = False
        Me.txtDifference.EnforceLowerCase = False
        Me.txtDifference.EnforceNormalCase = False
        Me.txtDifference.EnforceUpperCase = False
        Me.txtDifference.HasAssociateLabel = False
        Me.txtDifference.Location = New System.Drawing.Point(667, 13)
        Me.txtDifference.MaxLength = 30
        Me.txtDifference.MoneyPrecision = 2
        Me.txtDifference.Name = "txtDifference"
        Me.txtDifference.ReadOnly = True
        Me.txtDifference.Size = New System.Drawing.Size(81, 20)
        Me.txtDifference.TabIndex = 9
        Me.txtDifference.TabStop = False
        Me.txtDifference.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel1.Location = New System.Drawing.Point(113, 16)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(118, 13)
        Me.TeltanorLabel1.TabIndex = 7
        Me.TeltanorLabel1.Text = "Payline Adjusted Gross:"
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'txtPLAdjGross
        '
        Me.txtPLAdjGross.AllowNegativeNumbers = False
        Me.txtPLAdjGross.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPLAdjGross.AssociateLabel = Nothing
        Me.txtPLAdjGross.AssociateLabelAutoSize = False
        Me.txtPLAdjGross.AssociateLabelHighlightOnFocus = False
        Me.txtPLAdjGross.AssociateLabelPadding = 0
        Me.txtPLAdjGross.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtPLAdjGross.AssociateLabelText = Nothing
        Me.txtPLAdjGross.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPLAdjGross.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPLAdjGross.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPLAdjGross.ChangeBackColorOnFocus = True
        Me.txtPLAdjGross.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtPLAdjGross.Editable = False
        Me.txtPLAdjGross.EnforceLowerCase = False
        Me.txtPLAdjGross.EnforceNormalCase = False
        Me.txtPLAdjGross.EnforceUpperCase = False
        Me.txtPLAdjGross.HasAssociateLabel = False
        Me.txtPLAdjGross.Location = New System.Drawing.Point(237, 13)
        Me.txtPLAdjGross.MaxLength = 30
        Me.txtPLAdjGross.MoneyPrecision = 2
        Me.txtPLAdjGross.Name = "txtPLAdjGross"
        Me.txtPLAdjGross.ReadOnly = True
        Me.txtPLAdjGross.Size = New System.Drawing.Size(81, 20)
        Me.txtPLAdjGross.TabIndex = 6
        Me.txtPLAdjGross.TabStop = False
        Me.txtPLAdjGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel18
        '
        Me.TeltanorLabel18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel18.AutoSize = True
        Me.TeltanorLabel18.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel18.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel18.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel18.Location = New System.Drawing.Point(375, 16)
        Me.TeltanorLabel18.Name = "TeltanorLabel18"
        Me.TeltanorLabel18.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel18.Size = New System.Drawing.Size(71, 13)
        Me.TeltanorLabel18.TabIndex = 3
        Me.TeltanorLabel18.Text = "Payline Total:"
        Me.TeltanorLabel18.WillDrawBorder = True
        '
        'txtPaylineTotal
        '
        Me.txtPaylineTotal.AllowNegativeNumbers = False
        Me.txtPaylineTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPaylineTotal.AssociateLabel = Nothing
        Me.txtPaylineTotal.AssociateLabelAutoSize = False
        Me.txtPaylineTotal.AssociateLabelHighlightOnFocus = False
        Me.txtPaylineTotal.AssociateLabelPadding = 0
        Me.txtPaylineTotal.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtPaylineTotal.AssociateLabelText = Nothing
        Me.txtPaylineTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPaylineTotal.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPaylineTotal.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPaylineTotal.ChangeBackColorOnFocus = True
        Me.txtPaylineTotal.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtPaylineTotal.Editable = False
        Me.txtPaylineTotal.EnforceLowerCase = False
        Me.txtPaylineTotal.EnforceNormalCase = False
        Me.txtPaylineTotal.EnforceUpperCase = False
        Me.txtPaylineTotal.HasAssociateLabel = False
        Me.txtPaylineTotal.Location = New System.Drawing.Point(452, 13)
        Me.txtPaylineTotal.MaxLength = 30
        Me.txtPaylineTotal.MoneyPrecision = 2
        Me.txtPaylineTotal.Name = "txtPaylineTotal"
        Me.txtPaylineTotal.ReadOnly = True
        Me.txtPaylineTotal.Size = New System.Drawing.Size(81, 20)
        Me.txtPaylineTotal.TabIndex = 2
        Me.txtPaylineTotal.TabStop = False
        Me.txtPaylineTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(838, 24)
        Me.mnuMain.TabIndex = 256
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuExit.Size = New System.Drawing.Size(128, 22)
        Me.mnuExit.Text = "Close"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProcess, Me.mnuAddAccount, Me.mnuDeleteAcct, Me.mnuCopyAccount, Me.mnuPasteAccount, Me.mnuNextAccount, Me.mnuShowHistory, Me.ToolStripSeparator8, Me.mnuGridOutput, Me.mnuPrint, Me.ToolStripMenuItem2, Me.mnuFirst, Me.mnuPrevious, Me.mnuNext, Me.mnuLast})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'mnuProcess
        '
        Me.mnuProcess.Name = "mnuProcess"
        Me.mnuProcess.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuProcess.Size = New System.Drawing.Size(290, 22)
        Me.mnuProcess.Text = "Process"
        '
        'mnuAddAccount
        '
        Me.mnuAddAccount.Name = "mnuAddAccount"
        Me.mnuAddAccount.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.mnuAddAccount.Size = New System.Drawing.Size(290, 22)
        Me.mnuAddAccount.Text = "Add Account"
        '
        'mnuDeleteAcct
        '
        Me.mnuDeleteAcct.Name = "mnuDeleteAcct"
        Me.mnuDeleteAcct.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys)
        Me.mnuDeleteAcct.Size = New System.Drawing.Size(290, 22)
        Me.mnuDeleteAcct.Text = "Delete Account"
        '
        'mnuShowHistory
        '
        Me.mnuShowHistory.Name = "mnuShowHistory"
        Me.mnuShowHistory.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuShowHistory.Size = New System.Drawing.Size(290, 22)
        Me.mnuShowHistory.Text = "Show History"
        Me.mnuShowHistory.ToolTipText = "Show Offset"
        '
        'mnuCopyAccount
        '
        Me.mnuCopyAccount.Name = "mnuCopyAccount"
        Me.mnuCopyAccount.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCopyAccount.Size = New System.Drawing.Size(290, 22)
        Me.mnuCopyAccount.Text = "Account Copy"
        '
        'mnuPasteAccount
        '
        Me.mnuPasteAccount.Enabled = False
        Me.mnuPasteAccount.Name = "mnuPasteAccount"
        Me.mnuPasteAccount.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuPasteAccount.Size = New System.Drawing.Size(290, 22)
        Me.mnuPasteAccount.Text = "Account Paste"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(287, 6)
        '
        'mnuGridOutput
        '
        Me.mnuGridOutput.Name = "mnuGridOutput"
        Me.mnuGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.mnuGridOutput.Size = New System.Drawing.Size(290, 22)
        Me.mnuGridOutput.Text = "Grid Output"
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.mnuPrint.Size = New System.Drawing.Size(290, 22)
        Me.mnuPrint.Text = "&Print Screen"
        Me.mnuPrint.ToolTipText = "Print the Screen"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(287, 6)
        '
        'mnuFirst
        '
        Me.mnuFirst.Name = "mnuFirst"
        Me.mnuFirst.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.mnuFirst.Size = New System.Drawing.Size(290, 22)
        Me.mnuFirst.Text = "First"
        Me.mnuFirst.ToolTipText = "First Employee"
        '
        'mnuPrevious
        '
        Me.mnuPrevious.AutoToolTip = True
        Me.mnuPrevious.Name = "mnuPrevious"
        Me.mnuPrevious.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuPrevious.Size = New System.Drawing.Size(290, 22)
        Me.mnuPrevious.Text = "Previous"
        '
        'mnuNext
        '
        Me.mnuNext.AutoToolTip = True
        Me.mnuNext.Name = "mnuNext"
        Me.mnuNext.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnuNext.Size = New System.Drawing.Size(290, 22)
        Me.mnuNext.Text = "Next"
        '
        'mnuLast
        '
        Me.mnuLast.AutoToolTip = True
        Me.mnuLast.Name = "mnuLast"
        Me.mnuLast.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.mnuLast.Size = New System.Drawing.Size(290, 22)
        Me.mnuLast.Text = "Last"
        '
        'tsbProcess
        '
        Me.tsbProcess.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProcess.Name = "tsbProcess"
        Me.tsbProcess.Size = New System.Drawing.Size(51, 22)
        Me.tsbProcess.Text = "Process"
        '
        'tsbShowHistory
        '
        Me.tsbShowHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowHistory.Name = "tsbShowHistory"
        Me.tsbShowHistory.Size = New System.Drawing.Size(81, 22)
        Me.tsbShowHistory.Text = "Show History"
        '
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(23, 22)
        Me.tsbGridOutput.ToolTipText = "Print Screen [F11]"
        '
        'tsMain
        '
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbProcess, Me.tsbExit, Me.tsbShowHistory, Me.ToolStripSeparator1, Me.tsbGridOutput, Me.tsbPrintScreen, Me.ToolStripSeparator5, Me.tsbFirst, Me.tsbPrevious, Me.tsbNext, Me.tsbLast})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(838, 25)
        Me.tsMain.TabIndex = 257
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbExit
        '
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(40, 22)
        Me.tsbExit.Text = "Close"
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(23, 22)
        Me.tsbPrintScreen.ToolTipText = "Print Screen [F11]"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tsbFirst
        '
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFirst.Name = "tsbFirst"
        Me.tsbFirst.Size = New System.Drawing.Size(23, 22)
        Me.tsbFirst.ToolTipText = "First Record"
        '
        'tsbPrevious
        '
        Me.tsbPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrevious.Name = "tsbPrevious"
        Me.tsbPrevious.Size = New System.Drawing.Size(23, 22)
        '
        'tsbNext
        '
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNext.Name = "tsbNext"
        Me.tsbNext.Size = New System.Drawing.Size(23, 22)
        Me.tsbNext.Text = "ToolStripButton3"
        '
        'tsbLast
        '
        Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLast.Name = "tsbLast"
        Me.tsbLast.Size = New System.Drawing.Size(23, 22)
        Me.tsbLast.Text = "ToolStripButton4"
        '
        'grdMain
        '
        Me.grdMain.AllowAddNew = False
        Me.grdMain.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdMain.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMain.AutoTabInReadOnlyCell = False
        Me.grdMain.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdMain.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMain.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.UserControl
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdMain.Editable = False
        Me.grdMain.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdMain.FileSaveLocation = ""
        Me.grdMain.GlobalGLDSYSDistrict = Nothing
        Me.grdMain.GridBold = False
        Me.grdMain.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdMain.GrowingCombo = False
        Me.grdMain.HeaderBold = False
        Me.grdMain.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdMain.ImportBypassRowsWithDuplicateData = False
        Me.grdMain.ImportColumns = 0
        Me.grdMain.ImportMaximumRows = 10000
        Me.grdMain.InterceptTabs = True
        Me.grdMain.JustCalculateNoOfPages = False
        Me.grdMain.Location = New System.Drawing.Point(10, 41)
        Me.grdMain.MultiSelect = False
        Me.grdMain.Name = "grdMain"
        Me.grdMain.Persistence = False
        Me.grdMain.PresetNewAccountClassColumnWithWildCards = False
        Me.grdMain.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdMain.RowHeight = 22
        Me.grdMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdMain.Size = New System.Drawing.Size(797, 170)
        Me.grdMain.SmartCombo = False
        Me.grdMain.TabIndex = 0
        Me.grdMain.WordWrap = True
        '
        'grpGrid
        '
        Me.grpGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGrid.Controls.Add(Me.tsGrid)
        Me.grpGrid.Controls.Add(Me.grdMain)
        Me.grpGrid.Location = New System.Drawing.Point(9, 409)
        Me.grpGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Name = "grpGrid"
        Me.grpGrid.Padding = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Size = New System.Drawing.Size(817, 214)
        Me.grpGrid.TabIndex = 255
        Me.grpGrid.TabStop = False
        Me.grpGrid.Text = "Accounts"
        '
        'tsGrid
        '
        Me.tsGrid.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddAccount, Me.tsbDeleteAcct, Me.tsbCopyAccount, Me.tsbPasteAccount, Me.tsbNextAccount})
        Me.tsGrid.Location = New System.Drawing.Point(0, 13)
        Me.tsGrid.Name = "tsGrid"
        Me.tsGrid.Size = New System.Drawing.Size(817, 25)
        Me.tsGrid.TabIndex = 65
        Me.tsGrid.Text = "ToolStrip1"
        '
        'tsbAddAccount
        '
        Me.tsbAddAccount.Image = CType(resources.GetObject("tsbAddAccount.Image"), System.Drawing.Image)
        Me.tsbAddAccount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddAccount.Name = "tsbAddAccount"
        Me.tsbAddAccount.Size = New System.Drawing.Size(97, 22)
        Me.tsbAddAccount.Text = "Add Account"
        '
        'tsbDeleteAcct
        '
        Me.tsbDeleteAcct.Image = CType(resources.GetObject("tsbDeleteAcct.Image"), System.Drawing.Image)
        Me.tsbDeleteAcct.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteAcct.Name = "tsbDeleteAcct"
        Me.tsbDeleteAcct.Size = New System.Drawing.Size(108, 22)
        Me.tsbDeleteAcct.Text = "Delete Account"
        '
        'tsbCopyAccount
        '
        Me.tsbCopyAccount.Image = CType(resources.GetObject("tsbCopyAccount.Image"), System.Drawing.Image)
        Me.tsbCopyAccount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopyAccount.Name = "tsbCopyAccount"
        Me.tsbCopyAccount.Size = New System.Drawing.Size(103, 22)
        Me.tsbCopyAccount.Text = "Account Copy"
        '
        'tsbPasteAccount
        '
        Me.tsbPasteAccount.Enabled = False
        Me.tsbPasteAccount.Image = CType(resources.GetObject("tsbPasteAccount.Image"), System.Drawing.Image)
        Me.tsbPasteAccount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPasteAccount.Name = "tsbPasteAccount"
        Me.tsbPasteAccount.Size = New System.Drawing.Size(112, 22)
        Me.tsbPasteAccount.Text = "Account Paste"
        '
        'BackgroundWorker1
        '
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel3.Location = New System.Drawing.Point(23, 22)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(56, 13)
        Me.TeltanorLabel3.TabIndex = 264
        Me.TeltanorLabel3.Text = "Employee:"
        Me.TeltanorLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'txtEmpNum
        '
        Me.txtEmpNum.AcceptsTab = True
        Me.txtEmpNum.AllowNegativeNumbers = False
        Me.txtEmpNum.AssociateLabel = Nothing
        Me.txtEmpNum.AssociateLabelAutoSize = False
        Me.txtEmpNum.AssociateLabelHighlightOnFocus = False
        Me.txtEmpNum.AssociateLabelPadding = 0
        Me.txtEmpNum.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtEmpNum.AssociateLabelText = Nothing
        Me.txtEmpNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtEmpNum.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEmpNum.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtEmpNum.ChangeBackColorOnFocus = True
        Me.txtEmpNum.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtEmpNum.Editable = False
        Me.txtEmpNum.EnforceLowerCase = False
        Me.txtEmpNum.EnforceNormalCase = False
        Me.txtEmpNum.EnforceUpperCase = False
        Me.txtEmpNum.HasAssociateLabel = False
        Me.txtEmpNum.Location = New System.Drawing.Point(85, 19)
        Me.txtEmpNum.MaxLength = 6
        Me.txtEmpNum.MoneyPrecision = 2
        Me.txtEmpNum.Name = "txtEmpNum"
        Me.txtEmpNum.ReadOnly = True
        Me.txtEmpNum.Size = New System.Drawing.Size(94, 20)
        Me.txtEmpNum.TabIndex = 263
        '
        'txtEmpName
        '
        Me.txtEmpName.AcceptsTab = True
        Me.txtEmpName.AllowNegativeNumbers = False
        Me.txtEmpName.AssociateLabel = Nothing
        Me.txtEmpName.AssociateLabelAutoSize = False
        Me.txtEmpName.AssociateLabelHighlightOnFocus = False
        Me.txtEmpName.AssociateLabelPadding = 0
        Me.txtEmpName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtEmpName.AssociateLabelText = Nothing
        Me.txtEmpName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtEmpName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEmpName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtEmpName.ChangeBackColorOnFocus = True
        Me.txtEmpName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtEmpName.Editable = False
        Me.txtEmpName.EnforceLowerCase = False
        Me.txtEmpName.EnforceNormalCase = False
        Me.txtEmpName.EnforceUpperCase = False
        Me.txtEmpName.HasAssociateLabel = False
        Me.txtEmpName.Location = New System.Drawing.Point(185, 19)
        Me.txtEmpName.MaxLength = 6
        Me.txtEmpName.MoneyPrecision = 2
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.ReadOnly = True
        Me.txtEmpName.Size = New System.Drawing.Size(255, 20)
        Me.txtEmpName.TabIndex = 265
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtPeriodEnd)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel6)
        Me.GroupBox1.Controls.Add(Me.txtDatePaid)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel5)
        Me.GroupBox1.Controls.Add(Me.txtWarrNum)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel2)
        Me.GroupBox1.Controls.Add(Me.txtEmpName)
        Me.GroupBox1.Controls.Add(Me.txtEmpNum)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 85)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(814, 76)
        Me.GroupBox1.TabIndex = 266
        Me.GroupBox1.TabStop = False
        '
        'txtPeriodEnd
        '
        Me.txtPeriodEnd.AcceptsTab = True
        Me.txtPeriodEnd.AllowNegativeNumbers = False
        Me.txtPeriodEnd.AssociateLabel = Nothing
        Me.txtPeriodEnd.AssociateLabelAutoSize = False
        Me.txtPeriodEnd.AssociateLabelHighlightOnFocus = False
        Me.txtPeriodEnd.AssociateLabelPadding = 0
        Me.txtPeriodEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtPeriodEnd.AssociateLabelText = Nothing
        Me.txtPeriodEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPeriodEnd.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPeriodEnd.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPeriodEnd.ChangeBackColorOnFocus = True
        Me.txtPeriodEnd.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtPeriodEnd.Editable = False
        Me.txtPeriodEnd.EnforceLowerCase = False
        Me.txtPeriodEnd.EnforceNormalCase = False
        Me.txtPeriodEnd.EnforceUpperCase = False
        Me.txtPeriodEnd.HasAssociateLabel = False
        Me.txtPeriodEnd.Location = New System.Drawing.Point(607, 45)
        Me.txtPeriodEnd.MaxLength = 6
        Me.txtPeriodEnd.MoneyPrecision = 2
        Me.txtPeriodEnd.Name = "txtPeriodEnd"
        Me.txtPeriodEnd.ReadOnly = True
        Me.txtPeriodEnd.Size = New System.Drawing.Size(94, 20)
        Me.txtPeriodEnd.TabIndex = 271
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel6.Location = New System.Drawing.Point(540, 48)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(62, 13)
        Me.TeltanorLabel6.TabIndex = 270
        Me.TeltanorLabel6.Text = "Period End:"
        Me.TeltanorLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel6.WillDrawBorder = True
        '
        'txtDatePaid
        '
        Me.txtDatePaid.AcceptsTab = True
        Me.txtDatePaid.AllowNegativeNumbers = False
        Me.txtDatePaid.AssociateLabel = Nothing
        Me.txtDatePaid.AssociateLabelAutoSize = False
        Me.txtDatePaid.AssociateLabelHighlightOnFocus = False
        Me.txtDatePaid.AssociateLabelPadding = 0
        Me.txtDatePaid.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtDatePaid.AssociateLabelText = Nothing
        Me.txtDatePaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDatePaid.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDatePaid.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDatePaid.ChangeBackColorOnFocus = True
        Me.txtDatePaid.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtDatePaid.Editable = False
        Me.txtDatePaid.EnforceLowerCase = False
        Me.txtDatePaid.EnforceNormalCase = False
        Me.txtDatePaid.EnforceUpperCase = False
        Me.txtDatePaid.HasAssociateLabel = False
        Me.txtDatePaid.Location = New System.Drawing.Point(346, 45)
        Me.txtDatePaid.MaxLength = 6
        Me.txtDatePaid.MoneyPrecision = 2
        Me.txtDatePaid.Name = "txtDatePaid"
        Me.txtDatePaid.ReadOnly = True
        Me.txtDatePaid.Size = New System.Drawing.Size(94, 20)
        Me.txtDatePaid.TabIndex = 269
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.AutoSize = True
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel5.Location = New System.Drawing.Point(283, 48)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(57, 13)
        Me.TeltanorLabel5.TabIndex = 268
        Me.TeltanorLabel5.Text = "Date Paid:"
        Me.TeltanorLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'txtWarrNum
        '
        Me.txtWarrNum.AcceptsTab = True
        Me.txtWarrNum.AllowNegativeNumbers = False
        Me.txtWarrNum.AssociateLabel = Nothing
        Me.txtWarrNum.AssociateLabelAutoSize = False
        Me.txtWarrNum.AssociateLabelHighlightOnFocus = False
        Me.txtWarrNum.AssociateLabelPadding = 0
        Me.txtWarrNum.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtWarrNum.AssociateLabelText = Nothing
        Me.txtWarrNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarrNum.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarrNum.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarrNum.ChangeBackColorOnFocus = True
        Me.txtWarrNum.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtWarrNum.Editable = False
        Me.txtWarrNum.EnforceLowerCase = False
        Me.txtWarrNum.EnforceNormalCase = False
        Me.txtWarrNum.EnforceUpperCase = False
        Me.txtWarrNum.HasAssociateLabel = False
        Me.txtWarrNum.Location = New System.Drawing.Point(85, 45)
        Me.txtWarrNum.MaxLength = 6
        Me.txtWarrNum.MoneyPrecision = 2
        Me.txtWarrNum.Name = "txtWarrNum"
        Me.txtWarrNum.ReadOnly = True
        Me.txtWarrNum.Size = New System.Drawing.Size(94, 20)
        Me.txtWarrNum.TabIndex = 267
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel2.Location = New System.Drawing.Point(31, 48)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(48, 13)
        Me.TeltanorLabel2.TabIndex = 266
        Me.TeltanorLabel2.Text = "Warrant:"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblFooter)
        Me.GroupBox2.Controls.Add(Me.txtNP)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel13)
        Me.GroupBox2.Controls.Add(Me.txtTsa)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel14)
        Me.GroupBox2.Controls.Add(Me.txtEic)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel15)
        Me.GroupBox2.Controls.Add(Me.txtRet)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel16)
        Me.GroupBox2.Controls.Add(Me.txtMedi)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel17)
        Me.GroupBox2.Controls.Add(Me.txtOadsi)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel19)
        Me.GroupBox2.Controls.Add(Me.txtSB)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel12)
        Me.GroupBox2.Controls.Add(Me.txtDed)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel11)
        Me.GroupBox2.Controls.Add(Me.txtSdi)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel9)
        Me.GroupBox2.Controls.Add(Me.txtSit)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel8)
        Me.GroupBox2.Controls.Add(Me.txtFit)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel7)
        Me.GroupBox2.Controls.Add(Me.txtGross)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel10)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 167)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(814, 112)
        Me.GroupBox2.TabIndex = 267
        Me.GroupBox2.TabStop = False
        '
        'lblFooter
        '
        Me.lblFooter.AutoSize = True
        Me.lblFooter.Location = New System.Drawing.Point(6, 86)
        Me.lblFooter.Name = "lblFooter"
        Me.lblFooter.Size = New System.Drawing.Size(39, 13)
        Me.lblFooter.TabIndex = 305
        Me.lblFooter.Text = "Label1"
        '
        'txtNP
        '
        Me.txtNP.AcceptsTab = True
        Me.txtNP.AllowNegativeNumbers = False
        Me.txtNP.AssociateLabel = Nothing
        Me.txtNP.AssociateLabelAutoSize = False
        Me.txtNP.AssociateLabelHighlightOnFocus = False
        Me.txtNP.AssociateLabelPadding = 0
        Me.txtNP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtNP.AssociateLabelText = Nothing
        Me.txtNP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtNP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtNP.ChangeBackColorOnFocus = True
        Me.txtNP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtNP.Editable = False
        Me.txtNP.EnforceLowerCase = False
        Me.txtNP.EnforceNormalCase = False
        Me.txtNP.EnforceUpperCase = False
        Me.txtNP.HasAssociateLabel = False
        Me.txtNP.Location = New System.Drawing.Point(700, 45)
        Me.txtNP.MaxLength = 6
        Me.txtNP.MoneyPrecision = 2
        Me.txtNP.Name = "txtNP"
        Me.txtNP.ReadOnly = True
        Me.txtNP.Size = New System.Drawing.Size(73, 20)
        Me.txtNP.TabIndex = 285
        Me.txtNP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel13
        '
        Me.TeltanorLabel13.AutoSize = True
        Me.TeltanorLabel13.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel13.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel13.Location = New System.Drawing.Point(664, 48)
        Me.TeltanorLabel13.Name = "TeltanorLabel13"
        Me.TeltanorLabel13.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.Size = New System.Drawing.Size(30, 13)
        Me.TeltanorLabel13.TabIndex = 286
        Me.TeltanorLabel13.Text = " Net:"
        Me.TeltanorLabel13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel13.WillDrawBorder = True
        '
        'txtTsa
        '
        Me.txtTsa.AcceptsTab = True
        Me.txtTsa.AllowNegativeNumbers = False
        Me.txtTsa.AssociateLabel = Nothing
        Me.txtTsa.AssociateLabelAutoSize = False
        Me.txtTsa.AssociateLabelHighlightOnFocus = False
        Me.txtTsa.AssociateLabelPadding = 0
        Me.txtTsa.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtTsa.AssociateLabelText = Nothing
        Me.txtTsa.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTsa.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTsa.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTsa.ChangeBackColorOnFocus = True
        Me.txtTsa.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtTsa.Editable = False
        Me.txtTsa.EnforceLowerCase = False
        Me.txtTsa.EnforceNormalCase = False
        Me.txtTsa.EnforceUpperCase = False
        Me.txtTsa.HasAssociateLabel = False
        Me.txtTsa.Location = New System.Drawing.Point(577, 45)
        Me.txtTsa.MaxLength = 6
        Me.txtTsa.MoneyPrecision = 2
        Me.txtTsa.Name = "txtTsa"
        Me.txtTsa.ReadOnly = True
        Me.txtTsa.Size = New System.Drawing.Size(73, 20)
        Me.txtTsa.TabIndex = 283
        Me.txtTsa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel14
        '
        Me.TeltanorLabel14.AutoSize = True
        Me.TeltanorLabel14.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel14.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel14.Location = New System.Drawing.Point(543, 48)
        Me.TeltanorLabel14.Name = "TeltanorLabel14"
        Me.TeltanorLabel14.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.Size = New System.Drawing.Size(28, 13)
        Me.TeltanorLabel14.TabIndex = 284
        Me.TeltanorLabel14.Text = "Tsa:"
        Me.TeltanorLabel14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel14.WillDrawBorder = True
        '
        'txtEic
        '
        Me.txtEic.AcceptsTab = True
        Me.txtEic.AllowNegativeNumbers = False
        Me.txtEic.AssociateLabel = Nothing
        Me.txtEic.AssociateLabelAutoSize = False
        Me.txtEic.AssociateLabelHighlightOnFocus = False
        Me.txtEic.AssociateLabelPadding = 0
        Me.txtEic.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtEic.AssociateLabelText = Nothing
        Me.txtEic.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtEic.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEic.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtEic.ChangeBackColorOnFocus = True
        Me.txtEic.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtEic.Editable = False
        Me.txtEic.EnforceLowerCase = False
        Me.txtEic.EnforceNormalCase = False
        Me.txtEic.EnforceUpperCase = False
        Me.txtEic.HasAssociateLabel = False
        Me.txtEic.Location = New System.Drawing.Point(454, 45)
        Me.txtEic.MaxLength = 6
        Me.txtEic.MoneyPrecision = 2
        Me.txtEic.Name = "txtEic"
        Me.txtEic.ReadOnly = True
        Me.txtEic.Size = New System.Drawing.Size(73, 20)
        Me.txtEic.TabIndex = 281
        Me.txtEic.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel15
        '
        Me.TeltanorLabel15.AutoSize = True
        Me.TeltanorLabel15.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel15.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel15.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel15.Location = New System.Drawing.Point(423, 48)
        Me.TeltanorLabel15.Name = "TeltanorLabel15"
        Me.TeltanorLabel15.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel15.Size = New System.Drawing.Size(25, 13)
        Me.TeltanorLabel15.TabIndex = 282
        Me.TeltanorLabel15.Text = "Eic:"
        Me.TeltanorLabel15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel15.WillDrawBorder = True
        '
        'txtRet
        '
        Me.txtRet.AcceptsTab = True
        Me.txtRet.AllowNegativeNumbers = False
        Me.txtRet.AssociateLabel = Nothing
        Me.txtRet.AssociateLabelAutoSize = False
        Me.txtRet.AssociateLabelHighlightOnFocus = False
        Me.txtRet.AssociateLabelPadding = 0
        Me.txtRet.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtRet.AssociateLabelText = Nothing
        Me.txtRet.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRet.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRet.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRet.ChangeBackColorOnFocus = True
        Me.txtRet.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtRet.Editable = False
        Me.txtRet.EnforceLowerCase = False
        Me.txtRet.EnforceNormalCase = False
        Me.txtRet.EnforceUpperCase = False
        Me.txtRet.HasAssociateLabel = False
        Me.txtRet.Location = New System.Drawing.Point(331, 45)
        Me.txtRet.MaxLength = 6
        Me.txtRet.MoneyPrecision = 2
        Me.txtRet.Name = "txtRet"
        Me.txtRet.ReadOnly = True
        Me.txtRet.Size = New System.Drawing.Size(73, 20)
        Me.txtRet.TabIndex = 279
        Me.txtRet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel16
        '
        Me.TeltanorLabel16.AutoSize = True
        Me.TeltanorLabel16.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel16.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel16.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel16.Location = New System.Drawing.Point(298, 48)
        Me.TeltanorLabel16.Name = "TeltanorLabel16"
        Me.TeltanorLabel16.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel16.Size = New System.Drawing.Size(27, 13)
        Me.TeltanorLabel16.TabIndex = 280
        Me.TeltanorLabel16.Text = "Ret:"
        Me.TeltanorLabel16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel16.WillDrawBorder = True
        '
        'txtMedi
        '
        Me.txtMedi.AcceptsTab = True
        Me.txtMedi.AllowNegativeNumbers = False
        Me.txtMedi.AssociateLabel = Nothing
        Me.txtMedi.AssociateLabelAutoSize = False
        Me.txtMedi.AssociateLabelHighlightOnFocus = False
        Me.txtMedi.AssociateLabelPadding = 0
        Me.txtMedi.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtMedi.AssociateLabelText = Nothing
        Me.txtMedi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMedi.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMedi.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMedi.ChangeBackColorOnFocus = True
        Me.txtMedi.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtMedi.Editable = False
        Me.txtMedi.EnforceLowerCase = False
        Me.txtMedi.EnforceNormalCase = False
        Me.txtMedi.EnforceUpperCase = False
        Me.txtMedi.HasAssociateLabel = False
        Me.txtMedi.Location = New System.Drawing.Point(208, 45)
        Me.txtMedi.MaxLength = 6
        Me.txtMedi.MoneyPrecision = 2
        Me.txtMedi.Name = "txtMedi"
        Me.txtMedi.ReadOnly = True
        Me.txtMedi.Size = New System.Drawing.Size(73, 20)
        Me.txtMedi.TabIndex = 277
        Me.txtMedi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel17
        '
        Me.TeltanorLabel17.AutoSize = True
        Me.TeltanorLabel17.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel17.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel17.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel17.Location = New System.Drawing.Point(169, 48)
        Me.TeltanorLabel17.Name = "TeltanorLabel17"
        Me.TeltanorLabel17.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel17.Size = New System.Drawing.Size(33, 13)
        Me.TeltanorLabel17.TabIndex = 278
        Me.TeltanorLabel17.Text = "Medi:"
        Me.TeltanorLabel17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel17.WillDrawBorder = True
        '
        'txtOadsi
        '
        Me.txtOadsi.AcceptsTab = True
        Me.txtOadsi.AllowNegativeNumbers = False
        Me.txtOadsi.AssociateLabel = Nothing
        Me.txtOadsi.AssociateLabelAutoSize = False
        Me.txtOadsi.AssociateLabelHighlightOnFocus = False
        Me.txtOadsi.AssociateLabelPadding = 0
        Me.txtOadsi.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtOadsi.AssociateLabelText = Nothing
        Me.txtOadsi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtOadsi.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOadsi.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtOadsi.ChangeBackColorOnFocus = True
        Me.txtOadsi.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtOadsi.Editable = False
        Me.txtOadsi.EnforceLowerCase = False
        Me.txtOadsi.EnforceNormalCase = False
        Me.txtOadsi.EnforceUpperCase = False
        Me.txtOadsi.HasAssociateLabel = False
        Me.txtOadsi.Location = New System.Drawing.Point(85, 45)
        Me.txtOadsi.MaxLength = 6
        Me.txtOadsi.MoneyPrecision = 2
        Me.txtOadsi.Name = "txtOadsi"
        Me.txtOadsi.ReadOnly = True
        Me.txtOadsi.Size = New System.Drawing.Size(73, 20)
        Me.txtOadsi.TabIndex = 275
        Me.txtOadsi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel19
        '
        Me.TeltanorLabel19.AutoSize = True
        Me.TeltanorLabel19.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel19.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel19.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel19.Location = New System.Drawing.Point(42, 48)
        Me.TeltanorLabel19.Name = "TeltanorLabel19"
        Me.TeltanorLabel19.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel19.Size = New System.Drawing.Size(37, 13)
        Me.TeltanorLabel19.TabIndex = 276
        Me.TeltanorLabel19.Text = "Oasdi:"
        Me.TeltanorLabel19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel19.WillDrawBorder = True
        '
        'txtSB
        '
        Me.txtSB.AcceptsTab = True
        Me.txtSB.AllowNegativeNumbers = False
        Me.txtSB.AssociateLabel = Nothing
        Me.txtSB.AssociateLabelAutoSize = False
        Me.txtSB.AssociateLabelHighlightOnFocus = False
        Me.txtSB.AssociateLabelPadding = 0
        Me.txtSB.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtSB.AssociateLabelText = Nothing
        Me.txtSB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSB.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSB.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSB.ChangeBackColorOnFocus = True
        Me.txtSB.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtSB.Editable = False
        Me.txtSB.EnforceLowerCase = False
        Me.txtSB.EnforceNormalCase = False
        Me.txtSB.EnforceUpperCase = False
        Me.txtSB.HasAssociateLabel = False
        Me.txtSB.Location = New System.Drawing.Point(700, 19)
        Me.txtSB.MaxLength = 6
        Me.txtSB.MoneyPrecision = 2
        Me.txtSB.Name = "txtSB"
        Me.txtSB.ReadOnly = True
        Me.txtSB.Size = New System.Drawing.Size(73, 20)
        Me.txtSB.TabIndex = 273
        Me.txtSB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel12
        '
        Me.TeltanorLabel12.AutoSize = True
        Me.TeltanorLabel12.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel12.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel12.Location = New System.Drawing.Point(670, 22)
        Me.TeltanorLabel12.Name = "TeltanorLabel12"
        Me.TeltanorLabel12.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.Size = New System.Drawing.Size(24, 13)
        Me.TeltanorLabel12.TabIndex = 274
        Me.TeltanorLabel12.Text = "SB:"
        Me.TeltanorLabel12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel12.WillDrawBorder = True
        '
        'txtDed
        '
        Me.txtDed.AcceptsTab = True
        Me.txtDed.AllowNegativeNumbers = False
        Me.txtDed.AssociateLabel = Nothing
        Me.txtDed.AssociateLabelAutoSize = False
        Me.txtDed.AssociateLabelHighlightOnFocus = False
        Me.txtDed.AssociateLabelPadding = 0
        Me.txtDed.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtDed.AssociateLabelText = Nothing
        Me.txtDed.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDed.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDed.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDed.ChangeBackColorOnFocus = True
        Me.txtDed.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtDed.Editable = False
        Me.txtDed.EnforceLowerCase = False
        Me.txtDed.EnforceNormalCase = False
        Me.txtDed.EnforceUpperCase = False
        Me.txtDed.HasAssociateLabel = False
        Me.txtDed.Location = New System.Drawing.Point(577, 19)
        Me.txtDed.MaxLength = 6
        Me.txtDed.MoneyPrecision = 2
        Me.txtDed.Name = "txtDed"
        Me.txtDed.ReadOnly = True
        Me.txtDed.Size = New System.Drawing.Size(73, 20)
        Me.txtDed.TabIndex = 271
        Me.txtDed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel11
        '
        Me.TeltanorLabel11.AutoSize = True
        Me.TeltanorLabel11.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel11.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel11.Location = New System.Drawing.Point(541, 22)
        Me.TeltanorLabel11.Name = "TeltanorLabel11"
        Me.TeltanorLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.Size = New System.Drawing.Size(30, 13)
        Me.TeltanorLabel11.TabIndex = 272
        Me.TeltanorLabel11.Text = "Ded:"
        Me.TeltanorLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel11.WillDrawBorder = True
        '
        'txtSdi
        '
        Me.txtSdi.AcceptsTab = True
        Me.txtSdi.AllowNegativeNumbers = False
        Me.txtSdi.AssociateLabel = Nothing
        Me.txtSdi.AssociateLabelAutoSize = False
        Me.txtSdi.AssociateLabelHighlightOnFocus = False
        Me.txtSdi.AssociateLabelPadding = 0
        Me.txtSdi.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtSdi.AssociateLabelText = Nothing
        Me.txtSdi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSdi.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSdi.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSdi.ChangeBackColorOnFocus = True
        Me.txtSdi.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtSdi.Editable = False
        Me.txtSdi.EnforceLowerCase = False
        Me.txtSdi.EnforceNormalCase = False
        Me.txtSdi.EnforceUpperCase = False
        Me.txtSdi.HasAssociateLabel = False
        Me.txtSdi.Location = New System.Drawing.Point(454, 19)
        Me.txtSdi.MaxLength = 6
        Me.txtSdi.MoneyPrecision = 2
        Me.txtSdi.Name = "txtSdi"
        Me.txtSdi.ReadOnly = True
        Me.txtSdi.Size = New System.Drawing.Size(73, 20)
        Me.txtSdi.TabIndex = 269
        Me.txtSdi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel9
        '
        Me.TeltanorLabel9.AutoSize = True
        Me.TeltanorLabel9.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel9.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel9.Location = New System.Drawing.Point(423, 22)
        Me.TeltanorLabel9.Name = "TeltanorLabel9"
        Me.TeltanorLabel9.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.Size = New System.Drawing.Size(25, 13)
        Me.TeltanorLabel9.TabIndex = 270
        Me.TeltanorLabel9.Text = "Sdi:"
        Me.TeltanorLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel9.WillDrawBorder = True
        '
        'txtSit
        '
        Me.txtSit.AcceptsTab = True
        Me.txtSit.AllowNegativeNumbers = False
        Me.txtSit.AssociateLabel = Nothing
        Me.txtSit.AssociateLabelAutoSize = False
        Me.txtSit.AssociateLabelHighlightOnFocus = False
        Me.txtSit.AssociateLabelPadding = 0
        Me.txtSit.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtSit.AssociateLabelText = Nothing
        Me.txtSit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSit.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSit.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSit.ChangeBackColorOnFocus = True
        Me.txtSit.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtSit.Editable = False
        Me.txtSit.EnforceLowerCase = False
        Me.txtSit.EnforceNormalCase = False
        Me.txtSit.EnforceUpperCase = False
        Me.txtSit.HasAssociateLabel = False
        Me.txtSit.Location = New System.Drawing.Point(331, 19)
        Me.txtSit.MaxLength = 6
        Me.txtSit.MoneyPrecision = 2
        Me.txtSit.Name = "txtSit"
        Me.txtSit.ReadOnly = True
        Me.txtSit.Size = New System.Drawing.Size(73, 20)
        Me.txtSit.TabIndex = 267
        Me.txtSit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel8
        '
        Me.TeltanorLabel8.AutoSize = True
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel8.Location = New System.Drawing.Point(303, 22)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(22, 13)
        Me.TeltanorLabel8.TabIndex = 268
        Me.TeltanorLabel8.Text = "Sit:"
        Me.TeltanorLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel8.WillDrawBorder = True
        '
        'txtFit
        '
        Me.txtFit.AcceptsTab = True
        Me.txtFit.AllowNegativeNumbers = False
        Me.txtFit.AssociateLabel = Nothing
        Me.txtFit.AssociateLabelAutoSize = False
        Me.txtFit.AssociateLabelHighlightOnFocus = False
        Me.txtFit.AssociateLabelPadding = 0
        Me.txtFit.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtFit.AssociateLabelText = Nothing
        Me.txtFit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFit.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFit.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFit.ChangeBackColorOnFocus = True
        Me.txtFit.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtFit.Editable = False
        Me.txtFit.EnforceLowerCase = False
        Me.txtFit.EnforceNormalCase = False
        Me.txtFit.EnforceUpperCase = False
        Me.txtFit.HasAssociateLabel = False
        Me.txtFit.Location = New System.Drawing.Point(208, 19)
        Me.txtFit.MaxLength = 6
        Me.txtFit.MoneyPrecision = 2
        Me.txtFit.Name = "txtFit"
        Me.txtFit.ReadOnly = True
        Me.txtFit.Size = New System.Drawing.Size(73, 20)
        Me.txtFit.TabIndex = 265
        Me.txtFit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel7
        '
        Me.TeltanorLabel7.AutoSize = True
        Me.TeltanorLabel7.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel7.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel7.Location = New System.Drawing.Point(181, 22)
        Me.TeltanorLabel7.Name = "TeltanorLabel7"
        Me.TeltanorLabel7.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.Size = New System.Drawing.Size(21, 13)
        Me.TeltanorLabel7.TabIndex = 266
        Me.TeltanorLabel7.Text = "Fit:"
        Me.TeltanorLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel7.WillDrawBorder = True
        '
        'txtGross
        '
        Me.txtGross.AcceptsTab = True
        Me.txtGross.AllowNegativeNumbers = False
        Me.txtGross.AssociateLabel = Nothing
        Me.txtGross.AssociateLabelAutoSize = False
        Me.txtGross.AssociateLabelHighlightOnFocus = False
        Me.txtGross.AssociateLabelPadding = 0
        Me.txtGross.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtGross.AssociateLabelText = Nothing
        Me.txtGross.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtGross.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtGross.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtGross.ChangeBackColorOnFocus = True
        Me.txtGross.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtGross.Editable = False
        Me.txtGross.EnforceLowerCase = False
        Me.txtGross.EnforceNormalCase = False
        Me.txtGross.EnforceUpperCase = False
        Me.txtGross.HasAssociateLabel = False
        Me.txtGross.Location = New System.Drawing.Point(85, 19)
        Me.txtGross.MaxLength = 6
        Me.txtGross.MoneyPrecision = 2
        Me.txtGross.Name = "txtGross"
        Me.txtGross.ReadOnly = True
        Me.txtGross.Size = New System.Drawing.Size(73, 20)
        Me.txtGross.TabIndex = 263
        Me.txtGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel10
        '
        Me.TeltanorLabel10.AutoSize = True
        Me.TeltanorLabel10.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel10.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel10.Location = New System.Drawing.Point(42, 22)
        Me.TeltanorLabel10.Name = "TeltanorLabel10"
        Me.TeltanorLabel10.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.Size = New System.Drawing.Size(37, 13)
        Me.TeltanorLabel10.TabIndex = 264
        Me.TeltanorLabel10.Text = "Gross:"
        Me.TeltanorLabel10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel10.WillDrawBorder = True
        '
        '_AccountsBindingSource
        '
        '
        'TeltanorLabel31
        '
        Me.TeltanorLabel31.AutoSize = True
        Me.TeltanorLabel31.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel31.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel31.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel31.Location = New System.Drawing.Point(43, 46)
        Me.TeltanorLabel31.Name = "TeltanorLabel31"
        Me.TeltanorLabel31.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel31.Size = New System.Drawing.Size(20, 13)
        Me.TeltanorLabel31.TabIndex = 264
        Me.TeltanorLabel31.Text = "PL"
        Me.TeltanorLabel31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel31.WillDrawBorder = True
        '
        'txtPL
        '
        Me.txtPL.AcceptsTab = True
        Me.txtPL.AllowNegativeNumbers = False
        Me.txtPL.AssociateLabel = Nothing
        Me.txtPL.AssociateLabelAutoSize = False
        Me.txtPL.AssociateLabelHighlightOnFocus = False
        Me.txtPL.AssociateLabelPadding = 0
        Me.txtPL.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtPL.AssociateLabelText = Nothing
        Me.txtPL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPL.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPL.ChangeBackColorOnFocus = True
        Me.txtPL.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtPL.Editable = False
        Me.txtPL.EnforceLowerCase = False
        Me.txtPL.EnforceNormalCase = False
        Me.txtPL.EnforceUpperCase = False
        Me.txtPL.HasAssociateLabel = False
        Me.txtPL.Location = New System.Drawing.Point(45, 62)
        Me.txtPL.MaxLength = 6
        Me.txtPL.MoneyPrecision = 2
        Me.txtPL.Name = "txtPL"
        Me.txtPL.ReadOnly = True
        Me.txtPL.Size = New System.Drawing.Size(33, 20)
        Me.txtPL.TabIndex = 263
        '
        'TeltanorLabel20
        '
        Me.TeltanorLabel20.AutoSize = True
        Me.TeltanorLabel20.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel20.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel20.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel20.Location = New System.Drawing.Point(85, 46)
        Me.TeltanorLabel20.Name = "TeltanorLabel20"
        Me.TeltanorLabel20.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel20.Size = New System.Drawing.Size(54, 13)
        Me.TeltanorLabel20.TabIndex = 266
        Me.TeltanorLabel20.Text = "Position #"
        Me.TeltanorLabel20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel20.WillDrawBorder = True
        '
        'txtPositionNum
        '
        Me.txtPositionNum.AcceptsTab = True
        Me.txtPositionNum.AllowNegativeNumbers = False
        Me.txtPositionNum.AssociateLabel = Nothing
        Me.txtPositionNum.AssociateLabelAutoSize = False
        Me.txtPositionNum.AssociateLabelHighlightOnFocus = False
        Me.txtPositionNum.AssociateLabelPadding = 0
        Me.txtPositionNum.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtPositionNum.AssociateLabelText = Nothing
        Me.txtPositionNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPositionNum.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPositionNum.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPositionNum.ChangeBackColorOnFocus = True
        Me.txtPositionNum.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtPositionNum.Editable = False
        Me.txtPositionNum.EnforceLowerCase = False
        Me.txtPositionNum.EnforceNormalCase = False
        Me.txtPositionNum.EnforceUpperCase = False
        Me.txtPositionNum.HasAssociateLabel = False
        Me.txtPositionNum.Location = New System.Drawing.Point(88, 62)
        Me.txtPositionNum.MaxLength = 6
        Me.txtPositionNum.MoneyPrecision = 2
        Me.txtPositionNum.Name = "txtPositionNum"
        Me.txtPositionNum.ReadOnly = True
        Me.txtPositionNum.Size = New System.Drawing.Size(63, 20)
        Me.txtPositionNum.TabIndex = 265
        '
        'TeltanorLabel21
        '
        Me.TeltanorLabel21.AutoSize = True
        Me.TeltanorLabel21.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel21.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel21.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel21.Location = New System.Drawing.Point(158, 46)
        Me.TeltanorLabel21.Name = "TeltanorLabel21"
        Me.TeltanorLabel21.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel21.Size = New System.Drawing.Size(30, 13)
        Me.TeltanorLabel21.TabIndex = 268
        Me.TeltanorLabel21.Text = "Rate"
        Me.TeltanorLabel21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel21.WillDrawBorder = True
        '
        'txtRate
        '
        Me.txtRate.AcceptsTab = True
        Me.txtRate.AllowNegativeNumbers = False
        Me.txtRate.AssociateLabel = Nothing
        Me.txtRate.AssociateLabelAutoSize = False
        Me.txtRate.AssociateLabelHighlightOnFocus = False
        Me.txtRate.AssociateLabelPadding = 0
        Me.txtRate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtRate.AssociateLabelText = Nothing
        Me.txtRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRate.ChangeBackColorOnFocus = True
        Me.txtRate.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtRate.Editable = False
        Me.txtRate.EnforceLowerCase = False
        Me.txtRate.EnforceNormalCase = False
        Me.txtRate.EnforceUpperCase = False
        Me.txtRate.HasAssociateLabel = False
        Me.txtRate.Location = New System.Drawing.Point(161, 62)
        Me.txtRate.MaxLength = 6
        Me.txtRate.MoneyPrecision = 2
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(63, 20)
        Me.txtRate.TabIndex = 267
        Me.txtRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel22
        '
        Me.TeltanorLabel22.AutoSize = True
        Me.TeltanorLabel22.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel22.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel22.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel22.Location = New System.Drawing.Point(231, 46)
        Me.TeltanorLabel22.Name = "TeltanorLabel22"
        Me.TeltanorLabel22.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel22.Size = New System.Drawing.Size(31, 13)
        Me.TeltanorLabel22.TabIndex = 270
        Me.TeltanorLabel22.Text = "Units"
        Me.TeltanorLabel22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel22.WillDrawBorder = True
        '
        'txtUnits
        '
        Me.txtUnits.AcceptsTab = True
        Me.txtUnits.AllowNegativeNumbers = False
        Me.txtUnits.AssociateLabel = Nothing
        Me.txtUnits.AssociateLabelAutoSize = False
        Me.txtUnits.AssociateLabelHighlightOnFocus = False
        Me.txtUnits.AssociateLabelPadding = 0
        Me.txtUnits.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtUnits.AssociateLabelText = Nothing
        Me.txtUnits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtUnits.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUnits.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtUnits.ChangeBackColorOnFocus = True
        Me.txtUnits.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtUnits.Editable = False
        Me.txtUnits.EnforceLowerCase = False
        Me.txtUnits.EnforceNormalCase = False
        Me.txtUnits.EnforceUpperCase = False
        Me.txtUnits.HasAssociateLabel = False
        Me.txtUnits.Location = New System.Drawing.Point(234, 62)
        Me.txtUnits.MaxLength = 6
        Me.txtUnits.MoneyPrecision = 2
        Me.txtUnits.Name = "txtUnits"
        Me.txtUnits.ReadOnly = True
        Me.txtUnits.Size = New System.Drawing.Size(63, 20)
        Me.txtUnits.TabIndex = 269
        Me.txtUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel23
        '
        Me.TeltanorLabel23.AutoSize = True
        Me.TeltanorLabel23.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel23.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel23.Location = New System.Drawing.Point(304, 46)
        Me.TeltanorLabel23.Name = "TeltanorLabel23"
        Me.TeltanorLabel23.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.Size = New System.Drawing.Size(29, 13)
        Me.TeltanorLabel23.TabIndex = 272
        Me.TeltanorLabel23.Text = "RTS"
        Me.TeltanorLabel23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel23.WillDrawBorder = True
        '
        'txtRTS
        '
        Me.txtRTS.AcceptsTab = True
        Me.txtRTS.AllowNegativeNumbers = False
        Me.txtRTS.AssociateLabel = Nothing
        Me.txtRTS.AssociateLabelAutoSize = False
        Me.txtRTS.AssociateLabelHighlightOnFocus = False
        Me.txtRTS.AssociateLabelPadding = 0
        Me.txtRTS.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtRTS.AssociateLabelText = Nothing
        Me.txtRTS.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRTS.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRTS.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRTS.ChangeBackColorOnFocus = True
        Me.txtRTS.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtRTS.Editable = False
        Me.txtRTS.EnforceLowerCase = False
        Me.txtRTS.EnforceNormalCase = False
        Me.txtRTS.EnforceUpperCase = False
        Me.txtRTS.HasAssociateLabel = False
        Me.txtRTS.Location = New System.Drawing.Point(307, 62)
        Me.txtRTS.MaxLength = 6
        Me.txtRTS.MoneyPrecision = 2
        Me.txtRTS.Name = "txtRTS"
        Me.txtRTS.ReadOnly = True
        Me.txtRTS.Size = New System.Drawing.Size(29, 20)
        Me.txtRTS.TabIndex = 271
        '
        'TeltanorLabel24
        '
        Me.TeltanorLabel24.AutoSize = True
        Me.TeltanorLabel24.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel24.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel24.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel24.Location = New System.Drawing.Point(343, 46)
        Me.TeltanorLabel24.Name = "TeltanorLabel24"
        Me.TeltanorLabel24.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel24.Size = New System.Drawing.Size(49, 13)
        Me.TeltanorLabel24.TabIndex = 274
        Me.TeltanorLabel24.Text = "Ex-Gross"
        Me.TeltanorLabel24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel24.WillDrawBorder = True
        '
        'txtExGross
        '
        Me.txtExGross.AcceptsTab = True
        Me.txtExGross.AllowNegativeNumbers = False
        Me.txtExGross.AssociateLabel = Nothing
        Me.txtExGross.AssociateLabelAutoSize = False
        Me.txtExGross.AssociateLabelHighlightOnFocus = False
        Me.txtExGross.AssociateLabelPadding = 0
        Me.txtExGross.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtExGross.AssociateLabelText = Nothing
        Me.txtExGross.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtExGross.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExGross.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtExGross.ChangeBackColorOnFocus = True
        Me.txtExGross.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtExGross.Editable = False
        Me.txtExGross.EnforceLowerCase = False
        Me.txtExGross.EnforceNormalCase = False
        Me.txtExGross.EnforceUpperCase = False
        Me.txtExGross.HasAssociateLabel = False
        Me.txtExGross.Location = New System.Drawing.Point(346, 62)
        Me.txtExGross.MaxLength = 6
        Me.txtExGross.MoneyPrecision = 2
        Me.txtExGross.Name = "txtExGross"
        Me.txtExGross.ReadOnly = True
        Me.txtExGross.Size = New System.Drawing.Size(63, 20)
        Me.txtExGross.TabIndex = 273
        Me.txtExGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel25
        '
        Me.TeltanorLabel25.AutoSize = True
        Me.TeltanorLabel25.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel25.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel25.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel25.Location = New System.Drawing.Point(416, 46)
        Me.TeltanorLabel25.Name = "TeltanorLabel25"
        Me.TeltanorLabel25.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel25.Size = New System.Drawing.Size(31, 13)
        Me.TeltanorLabel25.TabIndex = 276
        Me.TeltanorLabel25.Text = "Type"
        Me.TeltanorLabel25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel25.WillDrawBorder = True
        '
        'txtType
        '
        Me.txtType.AcceptsTab = True
        Me.txtType.AllowNegativeNumbers = False
        Me.txtType.AssociateLabel = Nothing
        Me.txtType.AssociateLabelAutoSize = False
        Me.txtType.AssociateLabelHighlightOnFocus = False
        Me.txtType.AssociateLabelPadding = 0
        Me.txtType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtType.AssociateLabelText = Nothing
        Me.txtType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtType.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtType.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtType.ChangeBackColorOnFocus = True
        Me.txtType.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtType.Editable = False
        Me.txtType.EnforceLowerCase = False
        Me.txtType.EnforceNormalCase = False
        Me.txtType.EnforceUpperCase = False
        Me.txtType.HasAssociateLabel = False
        Me.txtType.Location = New System.Drawing.Point(419, 62)
        Me.txtType.MaxLength = 6
        Me.txtType.MoneyPrecision = 2
        Me.txtType.Name = "txtType"
        Me.txtType.ReadOnly = True
        Me.txtType.Size = New System.Drawing.Size(42, 20)
        Me.txtType.TabIndex = 275
        '
        'TeltanorLabel26
        '
        Me.TeltanorLabel26.AutoSize = True
        Me.TeltanorLabel26.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel26.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel26.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel26.Location = New System.Drawing.Point(468, 46)
        Me.TeltanorLabel26.Name = "TeltanorLabel26"
        Me.TeltanorLabel26.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel26.Size = New System.Drawing.Size(40, 13)
        Me.TeltanorLabel26.TabIndex = 278
        Me.TeltanorLabel26.Text = "St-Ded"
        Me.TeltanorLabel26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel26.WillDrawBorder = True
        '
        'txtStDed
        '
        Me.txtStDed.AcceptsTab = True
        Me.txtStDed.AllowNegativeNumbers = False
        Me.txtStDed.AssociateLabel = Nothing
        Me.txtStDed.AssociateLabelAutoSize = False
        Me.txtStDed.AssociateLabelHighlightOnFocus = False
        Me.txtStDed.AssociateLabelPadding = 0
        Me.txtStDed.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtStDed.AssociateLabelText = Nothing
        Me.txtStDed.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStDed.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStDed.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStDed.ChangeBackColorOnFocus = True
        Me.txtStDed.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtStDed.Editable = False
        Me.txtStDed.EnforceLowerCase = False
        Me.txtStDed.EnforceNormalCase = False
        Me.txtStDed.EnforceUpperCase = False
        Me.txtStDed.HasAssociateLabel = False
        Me.txtStDed.Location = New System.Drawing.Point(471, 62)
        Me.txtStDed.MaxLength = 6
        Me.txtStDed.MoneyPrecision = 2
        Me.txtStDed.Name = "txtStDed"
        Me.txtStDed.ReadOnly = True
        Me.txtStDed.Size = New System.Drawing.Size(63, 20)
        Me.txtStDed.TabIndex = 277
        '
        'TeltanorLabel27
        '
        Me.TeltanorLabel27.AutoSize = True
        Me.TeltanorLabel27.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel27.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel27.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel27.Location = New System.Drawing.Point(541, 46)
        Me.TeltanorLabel27.Name = "TeltanorLabel27"
        Me.TeltanorLabel27.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel27.Size = New System.Drawing.Size(21, 13)
        Me.TeltanorLabel27.TabIndex = 280
        Me.TeltanorLabel27.Text = "SP"
        Me.TeltanorLabel27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel27.WillDrawBorder = True
        '
        'txtSP
        '
        Me.txtSP.AcceptsTab = True
        Me.txtSP.AllowNegativeNumbers = False
        Me.txtSP.AssociateLabel = Nothing
        Me.txtSP.AssociateLabelAutoSize = False
        Me.txtSP.AssociateLabelHighlightOnFocus = False
        Me.txtSP.AssociateLabelPadding = 0
        Me.txtSP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtSP.AssociateLabelText = Nothing
        Me.txtSP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSP.ChangeBackColorOnFocus = True
        Me.txtSP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtSP.Editable = False
        Me.txtSP.EnforceLowerCase = False
        Me.txtSP.EnforceNormalCase = False
        Me.txtSP.EnforceUpperCase = False
        Me.txtSP.HasAssociateLabel = False
        Me.txtSP.Location = New System.Drawing.Point(544, 62)
        Me.txtSP.MaxLength = 6
        Me.txtSP.MoneyPrecision = 2
        Me.txtSP.Name = "txtSP"
        Me.txtSP.ReadOnly = True
        Me.txtSP.Size = New System.Drawing.Size(26, 20)
        Me.txtSP.TabIndex = 279
        '
        'TeltanorLabel28
        '
        Me.TeltanorLabel28.AutoSize = True
        Me.TeltanorLabel28.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel28.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel28.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel28.Location = New System.Drawing.Point(392, 104)
        Me.TeltanorLabel28.Name = "TeltanorLabel28"
        Me.TeltanorLabel28.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel28.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel28.TabIndex = 281
        Me.TeltanorLabel28.Text = "-"
        Me.TeltanorLabel28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel28.WillDrawBorder = True
        '
        'TeltanorLabel29
        '
        Me.TeltanorLabel29.AutoSize = True
        Me.TeltanorLabel29.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel29.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel29.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel29.Location = New System.Drawing.Point(597, 46)
        Me.TeltanorLabel29.Name = "TeltanorLabel29"
        Me.TeltanorLabel29.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel29.Size = New System.Drawing.Size(21, 13)
        Me.TeltanorLabel29.TabIndex = 283
        Me.TeltanorLabel29.Text = "EP"
        Me.TeltanorLabel29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel29.WillDrawBorder = True
        '
        'txtEP
        '
        Me.txtEP.AcceptsTab = True
        Me.txtEP.AllowNegativeNumbers = False
        Me.txtEP.AssociateLabel = Nothing
        Me.txtEP.AssociateLabelAutoSize = False
        Me.txtEP.AssociateLabelHighlightOnFocus = False
        Me.txtEP.AssociateLabelPadding = 0
        Me.txtEP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtEP.AssociateLabelText = Nothing
        Me.txtEP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtEP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtEP.ChangeBackColorOnFocus = True
        Me.txtEP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtEP.Editable = False
        Me.txtEP.EnforceLowerCase = False
        Me.txtEP.EnforceNormalCase = False
        Me.txtEP.EnforceUpperCase = False
        Me.txtEP.HasAssociateLabel = False
        Me.txtEP.Location = New System.Drawing.Point(600, 62)
        Me.txtEP.MaxLength = 6
        Me.txtEP.MoneyPrecision = 2
        Me.txtEP.Name = "txtEP"
        Me.txtEP.ReadOnly = True
        Me.txtEP.Size = New System.Drawing.Size(26, 20)
        Me.txtEP.TabIndex = 282
        '
        'TeltanorLabel30
        '
        Me.TeltanorLabel30.AutoSize = True
        Me.TeltanorLabel30.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel30.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel30.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel30.Location = New System.Drawing.Point(633, 46)
        Me.TeltanorLabel30.Name = "TeltanorLabel30"
        Me.TeltanorLabel30.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel30.Size = New System.Drawing.Size(51, 13)
        Me.TeltanorLabel30.TabIndex = 285
        Me.TeltanorLabel30.Text = "Ret Base"
        Me.TeltanorLabel30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel30.WillDrawBorder = True
        '
        'txtRetBase
        '
        Me.txtRetBase.AcceptsTab = True
        Me.txtRetBase.AllowNegativeNumbers = False
        Me.txtRetBase.AssociateLabel = Nothing
        Me.txtRetBase.AssociateLabelAutoSize = False
        Me.txtRetBase.AssociateLabelHighlightOnFocus = False
        Me.txtRetBase.AssociateLabelPadding = 0
        Me.txtRetBase.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtRetBase.AssociateLabelText = Nothing
        Me.txtRetBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRetBase.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRetBase.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRetBase.ChangeBackColorOnFocus = True
        Me.txtRetBase.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtRetBase.Editable = False
        Me.txtRetBase.EnforceLowerCase = False
        Me.txtRetBase.EnforceNormalCase = False
        Me.txtRetBase.EnforceUpperCase = False
        Me.txtRetBase.HasAssociateLabel = False
        Me.txtRetBase.Location = New System.Drawing.Point(636, 62)
        Me.txtRetBase.MaxLength = 6
        Me.txtRetBase.MoneyPrecision = 2
        Me.txtRetBase.Name = "txtRetBase"
        Me.txtRetBase.ReadOnly = True
        Me.txtRetBase.Size = New System.Drawing.Size(63, 20)
        Me.txtRetBase.TabIndex = 284
        Me.txtRetBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel32
        '
        Me.TeltanorLabel32.AutoSize = True
        Me.TeltanorLabel32.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel32.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel32.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel32.Location = New System.Drawing.Point(706, 46)
        Me.TeltanorLabel32.Name = "TeltanorLabel32"
        Me.TeltanorLabel32.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel32.Size = New System.Drawing.Size(41, 13)
        Me.TeltanorLabel32.TabIndex = 287
        Me.TeltanorLabel32.Text = "AC-P-C"
        Me.TeltanorLabel32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel32.WillDrawBorder = True
        '
        'txtRetCodes
        '
        Me.txtRetCodes.AcceptsTab = True
        Me.txtRetCodes.AllowNegativeNumbers = False
        Me.txtRetCodes.AssociateLabel = Nothing
        Me.txtRetCodes.AssociateLabelAutoSize = False
        Me.txtRetCodes.AssociateLabelHighlightOnFocus = False
        Me.txtRetCodes.AssociateLabelPadding = 0
        Me.txtRetCodes.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtRetCodes.AssociateLabelText = Nothing
        Me.txtRetCodes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRetCodes.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRetCodes.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRetCodes.ChangeBackColorOnFocus = True
        Me.txtRetCodes.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtRetCodes.Editable = False
        Me.txtRetCodes.EnforceLowerCase = False
        Me.txtRetCodes.EnforceNormalCase = False
        Me.txtRetCodes.EnforceUpperCase = False
        Me.txtRetCodes.HasAssociateLabel = False
        Me.txtRetCodes.Location = New System.Drawing.Point(709, 62)
        Me.txtRetCodes.MaxLength = 6
        Me.txtRetCodes.MoneyPrecision = 2
        Me.txtRetCodes.Name = "txtRetCodes"
        Me.txtRetCodes.ReadOnly = True
        Me.txtRetCodes.Size = New System.Drawing.Size(63, 20)
        Me.txtRetCodes.TabIndex = 286
        '
        'TeltanorLabel33
        '
        Me.TeltanorLabel33.AutoSize = True
        Me.TeltanorLabel33.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel33.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel33.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel33.Location = New System.Drawing.Point(158, 85)
        Me.TeltanorLabel33.Name = "TeltanorLabel33"
        Me.TeltanorLabel33.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel33.Size = New System.Drawing.Size(41, 13)
        Me.TeltanorLabel33.TabIndex = 289
        Me.TeltanorLabel33.Text = "Py-Sch"
        Me.TeltanorLabel33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel33.WillDrawBorder = True
        '
        'txtPaySched
        '
        Me.txtPaySched.AcceptsTab = True
        Me.txtPaySched.AllowNegativeNumbers = False
        Me.txtPaySched.AssociateLabel = Nothing
        Me.txtPaySched.AssociateLabelAutoSize = False
        Me.txtPaySched.AssociateLabelHighlightOnFocus = False
        Me.txtPaySched.AssociateLabelPadding = 0
        Me.txtPaySched.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtPaySched.AssociateLabelText = Nothing
        Me.txtPaySched.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPaySched.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPaySched.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPaySched.ChangeBackColorOnFocus = True
        Me.txtPaySched.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtPaySched.Editable = False
        Me.txtPaySched.EnforceLowerCase = False
        Me.txtPaySched.EnforceNormalCase = False
        Me.txtPaySched.EnforceUpperCase = False
        Me.txtPaySched.HasAssociateLabel = False
        Me.txtPaySched.Location = New System.Drawing.Point(161, 101)
        Me.txtPaySched.MaxLength = 6
        Me.txtPaySched.MoneyPrecision = 2
        Me.txtPaySched.Name = "txtPaySched"
        Me.txtPaySched.ReadOnly = True
        Me.txtPaySched.Size = New System.Drawing.Size(63, 20)
        Me.txtPaySched.TabIndex = 288
        '
        'TeltanorLabel34
        '
        Me.TeltanorLabel34.AutoSize = True
        Me.TeltanorLabel34.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel34.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel34.Location = New System.Drawing.Point(244, 85)
        Me.TeltanorLabel34.Name = "TeltanorLabel34"
        Me.TeltanorLabel34.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.Size = New System.Drawing.Size(14, 13)
        Me.TeltanorLabel34.TabIndex = 291
        Me.TeltanorLabel34.Text = "S"
        Me.TeltanorLabel34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel34.WillDrawBorder = True
        '
        'txtS
        '
        Me.txtS.AcceptsTab = True
        Me.txtS.AllowNegativeNumbers = False
        Me.txtS.AssociateLabel = Nothing
        Me.txtS.AssociateLabelAutoSize = False
        Me.txtS.AssociateLabelHighlightOnFocus = False
        Me.txtS.AssociateLabelPadding = 0
        Me.txtS.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtS.AssociateLabelText = Nothing
        Me.txtS.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtS.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtS.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtS.ChangeBackColorOnFocus = True
        Me.txtS.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtS.Editable = False
        Me.txtS.EnforceLowerCase = False
        Me.txtS.EnforceNormalCase = False
        Me.txtS.EnforceUpperCase = False
        Me.txtS.HasAssociateLabel = False
        Me.txtS.Location = New System.Drawing.Point(247, 101)
        Me.txtS.MaxLength = 6
        Me.txtS.MoneyPrecision = 2
        Me.txtS.Name = "txtS"
        Me.txtS.ReadOnly = True
        Me.txtS.Size = New System.Drawing.Size(18, 20)
        Me.txtS.TabIndex = 290
        '
        'TeltanorLabel35
        '
        Me.TeltanorLabel35.AutoSize = True
        Me.TeltanorLabel35.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel35.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel35.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel35.Location = New System.Drawing.Point(285, 85)
        Me.TeltanorLabel35.Name = "TeltanorLabel35"
        Me.TeltanorLabel35.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel35.Size = New System.Drawing.Size(14, 13)
        Me.TeltanorLabel35.TabIndex = 293
        Me.TeltanorLabel35.Text = "B"
        Me.TeltanorLabel35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel35.WillDrawBorder = True
        '
        'txtB
        '
        Me.txtB.AcceptsTab = True
        Me.txtB.AllowNegativeNumbers = False
        Me.txtB.AssociateLabel = Nothing
        Me.txtB.AssociateLabelAutoSize = False
        Me.txtB.AssociateLabelHighlightOnFocus = False
        Me.txtB.AssociateLabelPadding = 0
        Me.txtB.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtB.AssociateLabelText = Nothing
        Me.txtB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtB.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtB.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtB.ChangeBackColorOnFocus = True
        Me.txtB.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtB.Editable = False
        Me.txtB.EnforceLowerCase = False
        Me.txtB.EnforceNormalCase = False
        Me.txtB.EnforceUpperCase = False
        Me.txtB.HasAssociateLabel = False
        Me.txtB.Location = New System.Drawing.Point(288, 101)
        Me.txtB.MaxLength = 6
        Me.txtB.MoneyPrecision = 2
        Me.txtB.Name = "txtB"
        Me.txtB.ReadOnly = True
        Me.txtB.Size = New System.Drawing.Size(18, 20)
        Me.txtB.TabIndex = 292
        '
        'TeltanorLabel36
        '
        Me.TeltanorLabel36.AutoSize = True
        Me.TeltanorLabel36.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel36.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel36.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel36.Location = New System.Drawing.Point(320, 85)
        Me.TeltanorLabel36.Name = "TeltanorLabel36"
        Me.TeltanorLabel36.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel36.Size = New System.Drawing.Size(29, 13)
        Me.TeltanorLabel36.TabIndex = 295
        Me.TeltanorLabel36.Text = "Start"
        Me.TeltanorLabel36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel36.WillDrawBorder = True
        '
        'txtStart
        '
        Me.txtStart.AcceptsTab = True
        Me.txtStart.AllowNegativeNumbers = False
        Me.txtStart.AssociateLabel = Nothing
        Me.txtStart.AssociateLabelAutoSize = False
        Me.txtStart.AssociateLabelHighlightOnFocus = False
        Me.txtStart.AssociateLabelPadding = 0
        Me.txtStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtStart.AssociateLabelText = Nothing
        Me.txtStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStart.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStart.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStart.ChangeBackColorOnFocus = True
        Me.txtStart.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtStart.Editable = False
        Me.txtStart.EnforceLowerCase = False
        Me.txtStart.EnforceNormalCase = False
        Me.txtStart.EnforceUpperCase = False
        Me.txtStart.HasAssociateLabel = False
        Me.txtStart.Location = New System.Drawing.Point(323, 101)
        Me.txtStart.MaxLength = 6
        Me.txtStart.MoneyPrecision = 2
        Me.txtStart.Name = "txtStart"
        Me.txtStart.ReadOnly = True
        Me.txtStart.Size = New System.Drawing.Size(63, 20)
        Me.txtStart.TabIndex = 294
        '
        'TeltanorLabel37
        '
        Me.TeltanorLabel37.AutoSize = True
        Me.TeltanorLabel37.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel37.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel37.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel37.Location = New System.Drawing.Point(405, 85)
        Me.TeltanorLabel37.Name = "TeltanorLabel37"
        Me.TeltanorLabel37.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel37.Size = New System.Drawing.Size(26, 13)
        Me.TeltanorLabel37.TabIndex = 297
        Me.TeltanorLabel37.Text = "End"
        Me.TeltanorLabel37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel37.WillDrawBorder = True
        '
        'txtEnd
        '
        Me.txtEnd.AcceptsTab = True
        Me.txtEnd.AllowNegativeNumbers = False
        Me.txtEnd.AssociateLabel = Nothing
        Me.txtEnd.AssociateLabelAutoSize = False
        Me.txtEnd.AssociateLabelHighlightOnFocus = False
        Me.txtEnd.AssociateLabelPadding = 0
        Me.txtEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtEnd.AssociateLabelText = Nothing
        Me.txtEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtEnd.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEnd.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtEnd.ChangeBackColorOnFocus = True
        Me.txtEnd.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtEnd.Editable = False
        Me.txtEnd.EnforceLowerCase = False
        Me.txtEnd.EnforceNormalCase = False
        Me.txtEnd.EnforceUpperCase = False
        Me.txtEnd.HasAssociateLabel = False
        Me.txtEnd.Location = New System.Drawing.Point(408, 101)
        Me.txtEnd.MaxLength = 6
        Me.txtEnd.MoneyPrecision = 2
        Me.txtEnd.Name = "txtEnd"
        Me.txtEnd.ReadOnly = True
        Me.txtEnd.Size = New System.Drawing.Size(63, 20)
        Me.txtEnd.TabIndex = 296
        '
        'TeltanorLabel38
        '
        Me.TeltanorLabel38.AutoSize = True
        Me.TeltanorLabel38.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel38.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel38.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel38.Location = New System.Drawing.Point(494, 85)
        Me.TeltanorLabel38.Name = "TeltanorLabel38"
        Me.TeltanorLabel38.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel38.Size = New System.Drawing.Size(29, 13)
        Me.TeltanorLabel38.TabIndex = 299
        Me.TeltanorLabel38.Text = "User"
        Me.TeltanorLabel38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel38.WillDrawBorder = True
        '
        'txtUser
        '
        Me.txtUser.AcceptsTab = True
        Me.txtUser.AllowNegativeNumbers = False
        Me.txtUser.AssociateLabel = Nothing
        Me.txtUser.AssociateLabelAutoSize = False
        Me.txtUser.AssociateLabelHighlightOnFocus = False
        Me.txtUser.AssociateLabelPadding = 0
        Me.txtUser.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtUser.AssociateLabelText = Nothing
        Me.txtUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtUser.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUser.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtUser.ChangeBackColorOnFocus = True
        Me.txtUser.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtUser.Editable = False
        Me.txtUser.EnforceLowerCase = False
        Me.txtUser.EnforceNormalCase = False
        Me.txtUser.EnforceUpperCase = False
        Me.txtUser.HasAssociateLabel = False
        Me.txtUser.Location = New System.Drawing.Point(497, 101)
        Me.txtUser.MaxLength = 6
        Me.txtUser.MoneyPrecision = 2
        Me.txtUser.Name = "txtUser"
        Me.txtUser.ReadOnly = True
        Me.txtUser.Size = New System.Drawing.Size(42, 20)
        Me.txtUser.TabIndex = 298
        '
        'TeltanorLabel39
        '
        Me.TeltanorLabel39.AutoSize = True
        Me.TeltanorLabel39.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel39.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel39.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel39.Location = New System.Drawing.Point(557, 85)
        Me.TeltanorLabel39.Name = "TeltanorLabel39"
        Me.TeltanorLabel39.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel39.Size = New System.Drawing.Size(47, 13)
        Me.TeltanorLabel39.TabIndex = 301
        Me.TeltanorLabel39.Text = "Contract"
        Me.TeltanorLabel39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel39.WillDrawBorder = True
        '
        'txtContract
        '
        Me.txtContract.AcceptsTab = True
        Me.txtContract.AllowNegativeNumbers = False
        Me.txtContract.AssociateLabel = Nothing
        Me.txtContract.AssociateLabelAutoSize = False
        Me.txtContract.AssociateLabelHighlightOnFocus = False
        Me.txtContract.AssociateLabelPadding = 0
        Me.txtContract.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtContract.AssociateLabelText = Nothing
        Me.txtContract.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtContract.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtContract.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtContract.ChangeBackColorOnFocus = True
        Me.txtContract.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtContract.Editable = False
        Me.txtContract.EnforceLowerCase = False
        Me.txtContract.EnforceNormalCase = False
        Me.txtContract.EnforceUpperCase = False
        Me.txtContract.HasAssociateLabel = False
        Me.txtContract.Location = New System.Drawing.Point(560, 101)
        Me.txtContract.MaxLength = 6
        Me.txtContract.MoneyPrecision = 2
        Me.txtContract.Name = "txtContract"
        Me.txtContract.ReadOnly = True
        Me.txtContract.Size = New System.Drawing.Size(63, 20)
        Me.txtContract.TabIndex = 300
        Me.txtContract.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel40
        '
        Me.TeltanorLabel40.AutoSize = True
        Me.TeltanorLabel40.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel40.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel40.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel40.Location = New System.Drawing.Point(629, 104)
        Me.TeltanorLabel40.Name = "TeltanorLabel40"
        Me.TeltanorLabel40.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel40.Size = New System.Drawing.Size(12, 13)
        Me.TeltanorLabel40.TabIndex = 302
        Me.TeltanorLabel40.Text = "/"
        Me.TeltanorLabel40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel40.WillDrawBorder = True
        '
        'txtControl
        '
        Me.txtControl.AcceptsTab = True
        Me.txtControl.AllowNegativeNumbers = False
        Me.txtControl.AssociateLabel = Nothing
        Me.txtControl.AssociateLabelAutoSize = False
        Me.txtControl.AssociateLabelHighlightOnFocus = False
        Me.txtControl.AssociateLabelPadding = 0
        Me.txtControl.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.MiddleLeft
        Me.txtControl.AssociateLabelText = Nothing
        Me.txtControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtControl.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtControl.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtControl.ChangeBackColorOnFocus = True
        Me.txtControl.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard
        Me.txtControl.Editable = False
        Me.txtControl.EnforceLowerCase = False
        Me.txtControl.EnforceNormalCase = False
        Me.txtControl.EnforceUpperCase = False
        Me.txtControl.HasAssociateLabel = False
        Me.txtControl.Location = New System.Drawing.Point(647, 101)
        Me.txtControl.MaxLength = 6
        Me.txtControl.MoneyPrecision = 2
        Me.txtControl.Name = "txtControl"
        Me.txtControl.ReadOnly = True
        Me.txtControl.Size = New System.Drawing.Size(26, 20)
        Me.txtControl.TabIndex = 303
        '
        'TeltanorLabel41
        '
        Me.TeltanorLabel41.AutoSize = True
        Me.TeltanorLabel41.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel41.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel41.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel41.Location = New System.Drawing.Point(579, 65)
        Me.TeltanorLabel41.Name = "TeltanorLabel41"
        Me.TeltanorLabel41.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel41.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel41.TabIndex = 304
        Me.TeltanorLabel41.Text = "-"
        Me.TeltanorLabel41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel41.WillDrawBorder = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ToolStrip2)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel41)
        Me.GroupBox3.Controls.Add(Me.txtControl)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel40)
        Me.GroupBox3.Controls.Add(Me.txtContract)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel39)
        Me.GroupBox3.Controls.Add(Me.txtUser)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel38)
        Me.GroupBox3.Controls.Add(Me.txtEnd)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel37)
        Me.GroupBox3.Controls.Add(Me.txtStart)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel36)
        Me.GroupBox3.Controls.Add(Me.txtB)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel35)
        Me.GroupBox3.Controls.Add(Me.txtS)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel34)
        Me.GroupBox3.Controls.Add(Me.txtPaySched)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel33)
        Me.GroupBox3.Controls.Add(Me.txtRetCodes)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel32)
        Me.GroupBox3.Controls.Add(Me.txtRetBase)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel30)
        Me.GroupBox3.Controls.Add(Me.txtEP)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel29)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel28)
        Me.GroupBox3.Controls.Add(Me.txtSP)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel27)
        Me.GroupBox3.Controls.Add(Me.txtStDed)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel26)
        Me.GroupBox3.Controls.Add(Me.txtType)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel25)
        Me.GroupBox3.Controls.Add(Me.txtExGross)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel24)
        Me.GroupBox3.Controls.Add(Me.txtRTS)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel23)
        Me.GroupBox3.Controls.Add(Me.txtUnits)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel22)
        Me.GroupBox3.Controls.Add(Me.txtRate)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel21)
        Me.GroupBox3.Controls.Add(Me.txtPositionNum)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel20)
        Me.GroupBox3.Controls.Add(Me.txtPL)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel31)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 278)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(814, 128)
        Me.GroupBox3.TabIndex = 268
        Me.GroupBox3.TabStop = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsddGoTo})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 16)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(808, 25)
        Me.ToolStrip2.TabIndex = 305
        Me.ToolStrip2.Text = "New blank page"
        '
        'tsddGoTo
        '
        Me.tsddGoTo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsddGoTo.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.tsddGoTo.Image = CType(resources.GetObject("tsddGoTo.Image"), System.Drawing.Image)
        Me.tsddGoTo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddGoTo.Name = "tsddGoTo"
        Me.tsddGoTo.Size = New System.Drawing.Size(55, 22)
        Me.tsddGoTo.Text = "Go..."
        '
        'tsbNextAccount
        '
        Me.tsbNextAccount.Image = CType(resources.GetObject("tsbNextAccount.Image"), System.Drawing.Image)
        Me.tsbNextAccount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNextAccount.Name = "tsbNextAccount"
        Me.tsbNextAccount.Size = New System.Drawing.Size(168, 22)
        Me.tsbNextAccount.Text = "Next Payline With Account"
        '
        'mnuNextAccount
        '
        Me.mnuNextAccount.Name = "mnuNextAccount"
        Me.mnuNextAccount.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNextAccount.Size = New System.Drawing.Size(290, 22)
        Me.mnuNextAccount.Text = "Next Payline With Account"
        '
        'frmAddTransWarrant
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(838, 697)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.grpGrid)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmAddTransWarrant"
        Me.Text = "frmAddTransWarrant"
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGrid.ResumeLayout(False)
        Me.grpGrid.PerformLayout()
        Me.tsGrid.ResumeLayout(False)
        Me.tsGrid.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me._AccountsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
