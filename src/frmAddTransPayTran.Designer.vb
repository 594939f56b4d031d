<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddTransPayTran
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddTransPayTran))
        Me.QssLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtTransNum = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.QssPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.txtDiffCredits = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.QssLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtDiffDebits = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTotalCredits = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.QssLabel18 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtTotalDebits = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.cboDistrict = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.QssLabel11 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtTransCode = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.dtpDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.QssLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtDescription = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.mnuShowOffset = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteAcct = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReverse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbShowOffset = New System.Windows.Forms.ToolStripButton()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.grdMain = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.QssLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.grpGrid = New System.Windows.Forms.GroupBox()
        Me.tsGrid = New System.Windows.Forms.ToolStrip()
        Me.tsbAddAccount = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteAcct = New System.Windows.Forms.ToolStripButton()
        Me.tsbReverse = New System.Windows.Forms.ToolStripButton()
        Me.QssLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtCopiedFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.QssLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtYear = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me._AccountsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.QssPanel1.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGrid.SuspendLayout()
        Me.tsGrid.SuspendLayout()
        CType(Me._AccountsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'QssLabel3
        '
        Me.QssLabel3.AutoSize = True
        Me.QssLabel3.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel3.BorderWidth = 1.3!
        Me.QssLabel3.Location = New System.Drawing.Point(323, 118)
        Me.QssLabel3.Name = "QssLabel3"
        Me.QssLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel3.Size = New System.Drawing.Size(89, 13)
        Me.QssLabel3.TabIndex = 266
        Me.QssLabel3.Text = "Transfer Number:"
        Me.QssLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.QssLabel3.WillDrawBorder = True
        '
        'txtTransNum
        '
        Me.txtTransNum.AcceptsTab = True
        Me.txtTransNum.AllowNegativeNumbers = False
        Me.txtTransNum.AssociateLabel = Nothing
        Me.txtTransNum.AssociateLabelAutoSize = False
        Me.txtTransNum.AssociateLabelHighlightOnFocus = False
        Me.txtTransNum.AssociateLabelPadding = 0
        Me.txtTransNum.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qNone
        Me.txtTransNum.AssociateLabelText = Nothing
        Me.txtTransNum.BackColor = System.Drawing.Color.AliceBlue
        Me.txtTransNum.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTransNum.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTransNum.ChangeBackColorOnFocus = True
        Me.txtTransNum.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qTextOnly
        Me.txtTransNum.Editable = True
        Me.txtTransNum.EnforceLowerCase = False
        Me.txtTransNum.EnforceNormalCase = False
        Me.txtTransNum.EnforceUpperCase = False
        Me.txtTransNum.HasAssociateLabel = False
        Me.txtTransNum.Location = New System.Drawing.Point(418, 115)
        Me.txtTransNum.MaxLength = 6
        Me.txtTransNum.MoneyPrecision = 2
        Me.txtTransNum.Name = "txtTransNum"
        Me.txtTransNum.Size = New System.Drawing.Size(58, 20)
        Me.txtTransNum.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(367, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 259
        Me.Label1.Text = "District :"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'QssPanel1
        '
        Me.QssPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QssPanel1.BackColor = System.Drawing.Color.Silver
        Me.QssPanel1.BorderColor = System.Drawing.Color.Black
        Me.QssPanel1.Controls.Add(Me.txtDiffCredits)
        Me.QssPanel1.Controls.Add(Me.QssLabel1)
        Me.QssPanel1.Controls.Add(Me.txtDiffDebits)
        Me.QssPanel1.Controls.Add(Me.txtTotalCredits)
        Me.QssPanel1.Controls.Add(Me.QssLabel18)
        Me.QssPanel1.Controls.Add(Me.txtTotalDebits)
        Me.QssPanel1.Curvature = 10
        Me.QssPanel1.Location = New System.Drawing.Point(22, 488)
        Me.QssPanel1.Name = "QssPanel1"
        Me.QssPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.QssPanel1.Size = New System.Drawing.Size(887, 60)
        Me.QssPanel1.TabIndex = 262
        '
        'txtDiffCredits
        '
        Me.txtDiffCredits.AllowNegativeNumbers = False
        Me.txtDiffCredits.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDiffCredits.AssociateLabel = Nothing
        Me.txtDiffCredits.AssociateLabelAutoSize = False
        Me.txtDiffCredits.AssociateLabelHighlightOnFocus = False
        Me.txtDiffCredits.AssociateLabelPadding = 0
        Me.txtDiffCredits.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qNone
        Me.txtDiffCredits.AssociateLabelText = Nothing
        Me.txtDiffCredits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDiffCredits.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDiffCredits.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDiffCredits.ChangeBackColorOnFocus = True
        Me.txtDiffCredits.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qMoney
        Me.txtDiffCredits.Editable = False
        Me.txtDiffCredits.EnforceLowerCase = False
        Me.txtDiffCredits.EnforceNormalCase = False
        Me.txtDiffCredits.EnforceUpperCase = False
        Me.txtDiffCredits.HasAssociateLabel = False
        Me.txtDiffCredits.Location = New System.Drawing.Point(495, 33)
        Me.txtDiffCredits.MaxLength = 30
        Me.txtDiffCredits.MoneyPrecision = 2
        Me.txtDiffCredits.Name = "txtDiffCredits"
        Me.txtDiffCredits.ReadOnly = True
        Me.txtDiffCredits.Size = New System.Drawing.Size(81, 20)
        Me.txtDiffCredits.TabIndex = 3
        Me.txtDiffCredits.TabStop = False
        Me.txtDiffCredits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'QssLabel1
        '
        Me.QssLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QssLabel1.AutoSize = True
        Me.QssLabel1.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel1.BorderWidth = 1.3!
        Me.QssLabel1.Location = New System.Drawing.Point(343, 36)
        Me.QssLabel1.Name = "QssLabel1"
        Me.QssLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel1.Size = New System.Drawing.Size(59, 13)
        Me.QssLabel1.TabIndex = 7
        Me.QssLabel1.Text = "Difference:"
        Me.QssLabel1.WillDrawBorder = True
        '
        'txtDiffDebits
        '
        Me.txtDiffDebits.AllowNegativeNumbers = False
        Me.txtDiffDebits.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDiffDebits.AssociateLabel = Nothing
        Me.txtDiffDebits.AssociateLabelAutoSize = False
        Me.txtDiffDebits.AssociateLabelHighlightOnFocus = False
        Me.txtDiffDebits.AssociateLabelPadding = 0
        Me.txtDiffDebits.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qNone
        Me.txtDiffDebits.AssociateLabelText = Nothing
        Me.txtDiffDebits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDiffDebits.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDiffDebits.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDiffDebits.ChangeBackColorOnFocus = True
        Me.txtDiffDebits.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qMoney
        Me.txtDiffDebits.Editable = False
        Me.txtDiffDebits.EnforceLowerCase = False
        Me.txtDiffDebits.EnforceNormalCase = False
        Me.txtDiffDebits.EnforceUpperCase = False
        Me.txtDiffDebits.HasAssociateLabel = False
        Me.txtDiffDebits.Location = New System.Drawing.Point(408, 33)
        Me.txtDiffDebits.MaxLength = 30
        Me.txtDiffDebits.MoneyPrecision = 2
        Me.txtDiffDebits.Name = "txtDiffDebits"
        Me.txtDiffDebits.ReadOnly = True
        Me.txtDiffDebits.Size = New System.Drawing.Size(81, 20)
        Me.txtDiffDebits.TabIndex = 2
        Me.txtDiffDebits.TabStop = False
        Me.txtDiffDebits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalCredits
        '
        Me.txtTotalCredits.AllowNegativeNumbers = False
        Me.txtTotalCredits.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalCredits.AssociateLabel = Nothing
        Me.txtTotalCredits.AssociateLabelAutoSize = False
        Me.txtTotalCredits.AssociateLabelHighlightOnFocus = False
        Me.txtTotalCredits.AssociateLabelPadding = 0
        Me.txtTotalCredits.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qNone
        Me.txtTotalCredits.AssociateLabelText = Nothing
        Me.txtTotalCredits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalCredits.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalCredits.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalCredits.ChangeBackColorOnFocus = True
        Me.txtTotalCredits.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qMoney
        Me.txtTotalCredits.Editable = False
        Me.txtTotalCredits.EnforceLowerCase = False
        Me.txtTotalCredits.EnforceNormalCase = False
        Me.txtTotalCredits.EnforceUpperCase = False
        Me.txtTotalCredits.HasAssociateLabel = False
        Me.txtTotalCredits.Location = New System.Drawing.Point(495, 7)
        Me.txtTotalCredits.MaxLength = 30
        Me.txtTotalCredits.MoneyPrecision = 2
        Me.txtTotalCredits.Name = "txtTotalCredits"
        Me.txtTotalCredits.ReadOnly = True
        Me.txtTotalCredits.Size = New System.Drawing.Size(81, 20)
        Me.txtTotalCredits.TabIndex = 1
        Me.txtTotalCredits.TabStop = False
        Me.txtTotalCredits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'QssLabel18
        '
        Me.QssLabel18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QssLabel18.AutoSize = True
        Me.QssLabel18.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel18.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel18.BorderWidth = 1.3!
        Me.QssLabel18.Location = New System.Drawing.Point(321, 10)
        Me.QssLabel18.Name = "QssLabel18"
        Me.QssLabel18.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel18.Size = New System.Drawing.Size(81, 13)
        Me.QssLabel18.TabIndex = 3
        Me.QssLabel18.Text = "Total Transfers:"
        Me.QssLabel18.WillDrawBorder = True
        '
        'txtTotalDebits
        '
        Me.txtTotalDebits.AllowNegativeNumbers = False
        Me.txtTotalDebits.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalDebits.AssociateLabel = Nothing
        Me.txtTotalDebits.AssociateLabelAutoSize = False
        Me.txtTotalDebits.AssociateLabelHighlightOnFocus = False
        Me.txtTotalDebits.AssociateLabelPadding = 0
        Me.txtTotalDebits.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qNone
        Me.txtTotalDebits.AssociateLabelText = Nothing
        Me.txtTotalDebits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalDebits.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalDebits.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalDebits.ChangeBackColorOnFocus = True
        Me.txtTotalDebits.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qMoney
        Me.txtTotalDebits.Editable = False
        Me.txtTotalDebits.EnforceLowerCase = False
        Me.txtTotalDebits.EnforceNormalCase = False
        Me.txtTotalDebits.EnforceUpperCase = False
        Me.txtTotalDebits.HasAssociateLabel = False
        Me.txtTotalDebits.Location = New System.Drawing.Point(408, 7)
        Me.txtTotalDebits.MaxLength = 30
        Me.txtTotalDebits.MoneyPrecision = 2
        Me.txtTotalDebits.Name = "txtTotalDebits"
        Me.txtTotalDebits.ReadOnly = True
        Me.txtTotalDebits.Size = New System.Drawing.Size(81, 20)
        Me.txtTotalDebits.TabIndex = 0
        Me.txtTotalDebits.TabStop = False
        Me.txtTotalDebits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboDistrict
        '
        Me.cboDistrict.AssociateLabel = Nothing
        Me.cboDistrict.AssociateLabelAutoSize = False
        Me.cboDistrict.AssociateLabelHighlightOnFocus = False
        Me.cboDistrict.AssociateLabelPadding = 0
        Me.cboDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qNone
        Me.cboDistrict.AssociateLabelText = Nothing
        Me.cboDistrict.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboDistrict.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDistrict.BackColor = System.Drawing.Color.LemonChiffon
        Me.cboDistrict.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDistrict.DropDownWidth = 300
        Me.cboDistrict.Editable = False
        Me.cboDistrict.FormattingEnabled = True
        Me.cboDistrict.GrowOnGotFocus = False
        Me.cboDistrict.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.qNoGrow
        Me.cboDistrict.HasAssociateLabel = False
        Me.cboDistrict.IsMasterFile = False
        Me.cboDistrict.Location = New System.Drawing.Point(418, 88)
        Me.cboDistrict.Name = "cboDistrict"
        Me.cboDistrict.Size = New System.Drawing.Size(36, 21)
        Me.cboDistrict.TabIndex = 0
        '
        'QssLabel11
        '
        Me.QssLabel11.AutoSize = True
        Me.QssLabel11.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel11.BorderWidth = 1.3!
        Me.QssLabel11.Location = New System.Drawing.Point(490, 118)
        Me.QssLabel11.Name = "QssLabel11"
        Me.QssLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel11.Size = New System.Drawing.Size(77, 13)
        Me.QssLabel11.TabIndex = 261
        Me.QssLabel11.Text = "Transfer Code:"
        Me.QssLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.QssLabel11.WillDrawBorder = True
        '
        'txtTransCode
        '
        Me.txtTransCode.AcceptsTab = True
        Me.txtTransCode.AllowNegativeNumbers = False
        Me.txtTransCode.AssociateLabel = Nothing
        Me.txtTransCode.AssociateLabelAutoSize = False
        Me.txtTransCode.AssociateLabelHighlightOnFocus = False
        Me.txtTransCode.AssociateLabelPadding = 0
        Me.txtTransCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qNone
        Me.txtTransCode.AssociateLabelText = Nothing
        Me.txtTransCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTransCode.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTransCode.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTransCode.ChangeBackColorOnFocus = True
        Me.txtTransCode.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qNoRestrictions
        Me.txtTransCode.Editable = False
        Me.txtTransCode.EnforceLowerCase = False
        Me.txtTransCode.EnforceNormalCase = False
        Me.txtTransCode.EnforceUpperCase = False
        Me.txtTransCode.HasAssociateLabel = False
        Me.txtTransCode.Location = New System.Drawing.Point(573, 115)
        Me.txtTransCode.MaxLength = 2
        Me.txtTransCode.MoneyPrecision = 2
        Me.txtTransCode.Name = "txtTransCode"
        Me.txtTransCode.ReadOnly = True
        Me.txtTransCode.Size = New System.Drawing.Size(36, 20)
        Me.txtTransCode.TabIndex = 2
        '
        'dtpDate
        '
        Me.dtpDate.AssociateLabel = Nothing
        Me.dtpDate.AssociateLabelAutoSize = False
        Me.dtpDate.AssociateLabelHighlightOnFocus = False
        Me.dtpDate.AssociateLabelPadding = 0
        Me.dtpDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qNone
        Me.dtpDate.AssociateLabelText = Nothing
        Me.dtpDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpDate.ChangeBackColorOnFocus = True
        Me.dtpDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.qNothing
        Me.dtpDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.qDateOnly
        Me.dtpDate.Editable = True
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.HasAssociateLabel = False
        Me.dtpDate.Location = New System.Drawing.Point(418, 193)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(93, 20)
        Me.dtpDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.qNormal
        Me.dtpDate.TabIndex = 5
        Me.dtpDate.TabStop = False
        Me.dtpDate.Value = New Date(2011, 6, 13, 0, 0, 0, 0)
        '
        'QssLabel6
        '
        Me.QssLabel6.AutoSize = True
        Me.QssLabel6.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel6.BorderWidth = 1.3!
        Me.QssLabel6.Location = New System.Drawing.Point(349, 222)
        Me.QssLabel6.Name = "QssLabel6"
        Me.QssLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel6.Size = New System.Drawing.Size(63, 13)
        Me.QssLabel6.TabIndex = 260
        Me.QssLabel6.Text = "Description:"
        Me.QssLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.QssLabel6.WillDrawBorder = True
        '
        'txtDescription
        '
        Me.txtDescription.AllowNegativeNumbers = False
        Me.txtDescription.AssociateLabel = Nothing
        Me.txtDescription.AssociateLabelAutoSize = False
        Me.txtDescription.AssociateLabelHighlightOnFocus = False
        Me.txtDescription.AssociateLabelPadding = 0
        Me.txtDescription.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qNone
        Me.txtDescription.AssociateLabelText = Nothing
        Me.txtDescription.BackColor = System.Drawing.Color.AliceBlue
        Me.txtDescription.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDescription.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDescription.ChangeBackColorOnFocus = True
        Me.txtDescription.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qNoRestrictions
        Me.txtDescription.Editable = True
        Me.txtDescription.EnforceLowerCase = False
        Me.txtDescription.EnforceNormalCase = False
        Me.txtDescription.EnforceUpperCase = False
        Me.txtDescription.HasAssociateLabel = False
        Me.txtDescription.Location = New System.Drawing.Point(418, 219)
        Me.txtDescription.MaxLength = 30
        Me.txtDescription.MoneyPrecision = 2
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(214, 20)
        Me.txtDescription.TabIndex = 6
        '
        'mnuShowOffset
        '
        Me.mnuShowOffset.Name = "mnuShowOffset"
        Me.mnuShowOffset.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuShowOffset.Size = New System.Drawing.Size(222, 22)
        Me.mnuShowOffset.Text = "Show Offset"
        Me.mnuShowOffset.ToolTipText = "Show Offset"
        '
        'mnuGridOutput
        '
        Me.mnuGridOutput.Name = "mnuGridOutput"
        Me.mnuGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.mnuGridOutput.Size = New System.Drawing.Size(222, 22)
        Me.mnuGridOutput.Text = "Grid Output"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuSave.Size = New System.Drawing.Size(222, 22)
        Me.mnuSave.Text = "Save"
        Me.mnuSave.ToolTipText = "Save this Form"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.mnuShowOffset, Me.mnuAddAccount, Me.mnuDeleteAcct, Me.mnuReverse, Me.ToolStripSeparator8, Me.mnuGridOutput, Me.mnuPrint})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'mnuAddAccount
        '
        Me.mnuAddAccount.Name = "mnuAddAccount"
        Me.mnuAddAccount.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.mnuAddAccount.Size = New System.Drawing.Size(222, 22)
        Me.mnuAddAccount.Text = "Add Account"
        '
        'mnuDeleteAcct
        '
        Me.mnuDeleteAcct.Name = "mnuDeleteAcct"
        Me.mnuDeleteAcct.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys)
        Me.mnuDeleteAcct.Size = New System.Drawing.Size(222, 22)
        Me.mnuDeleteAcct.Text = "Delete Account"
        '
        'mnuReverse
        '
        Me.mnuReverse.Name = "mnuReverse"
        Me.mnuReverse.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.mnuReverse.Size = New System.Drawing.Size(222, 22)
        Me.mnuReverse.Text = "Reverse"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(219, 6)
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.mnuPrint.Size = New System.Drawing.Size(222, 22)
        Me.mnuPrint.Text = "&Print Screen"
        Me.mnuPrint.ToolTipText = "Print the Screen"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuExit.Size = New System.Drawing.Size(128, 22)
        Me.mnuExit.Text = "Close"
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(934, 24)
        Me.mnuMain.TabIndex = 256
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'tsbSave
        '
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(35, 22)
        Me.tsbSave.Text = "Save"
        '
        'tsbShowOffset
        '
        Me.tsbShowOffset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowOffset.Name = "tsbShowOffset"
        Me.tsbShowOffset.Size = New System.Drawing.Size(75, 22)
        Me.tsbShowOffset.Text = "Show Offset"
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
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbExit, Me.tsbShowOffset, Me.ToolStripSeparator4, Me.tsbGridOutput, Me.tsbPrintScreen})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(934, 25)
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
        'grdMain
        '
        Me.grdMain.AllowAddNew = False
        Me.grdMain.AllowUserToAddRows = False
        Me.grdMain.AllowUserToDeleteRows = False
        Me.grdMain.AllowUserToResizeRows = False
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
        Me.grdMain.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.qgcGLDSYS
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdMain.Editable = True
        Me.grdMain.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.grdMain.FileSaveLocation = ""
        Me.grdMain.GlobalGLDSYSDistrict = Nothing
        Me.grdMain.GridBold = False
        Me.grdMain.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdMain.GrowingCombo = True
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
        Me.grdMain.Size = New System.Drawing.Size(867, 182)
        Me.grdMain.SmartCombo = False
        Me.grdMain.TabIndex = 0
        Me.grdMain.WordWrap = True
        '
        'QssLabel8
        '
        Me.QssLabel8.AutoSize = True
        Me.QssLabel8.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel8.BorderWidth = 1.3!
        Me.QssLabel8.Location = New System.Drawing.Point(379, 195)
        Me.QssLabel8.Name = "QssLabel8"
        Me.QssLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel8.Size = New System.Drawing.Size(33, 13)
        Me.QssLabel8.TabIndex = 258
        Me.QssLabel8.Text = "Date:"
        Me.QssLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.QssLabel8.WillDrawBorder = True
        '
        'grpGrid
        '
        Me.grpGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGrid.Controls.Add(Me.tsGrid)
        Me.grpGrid.Controls.Add(Me.grdMain)
        Me.grpGrid.Location = New System.Drawing.Point(22, 248)
        Me.grpGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Name = "grpGrid"
        Me.grpGrid.Padding = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Size = New System.Drawing.Size(887, 226)
        Me.grpGrid.TabIndex = 255
        Me.grpGrid.TabStop = False
        Me.grpGrid.Text = "Accounts"
        '
        'tsGrid
        '
        Me.tsGrid.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddAccount, Me.tsbDeleteAcct, Me.tsbReverse})
        Me.tsGrid.Location = New System.Drawing.Point(0, 13)
        Me.tsGrid.Name = "tsGrid"
        Me.tsGrid.Size = New System.Drawing.Size(887, 25)
        Me.tsGrid.TabIndex = 66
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
        'tsbReverse
        '
        Me.tsbReverse.Image = CType(resources.GetObject("tsbReverse.Image"), System.Drawing.Image)
        Me.tsbReverse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReverse.Name = "tsbReverse"
        Me.tsbReverse.Size = New System.Drawing.Size(67, 22)
        Me.tsbReverse.Text = "Reverse"
        '
        'QssLabel2
        '
        Me.QssLabel2.AutoSize = True
        Me.QssLabel2.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel2.BorderWidth = 1.3!
        Me.QssLabel2.Location = New System.Drawing.Point(343, 144)
        Me.QssLabel2.Name = "QssLabel2"
        Me.QssLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel2.Size = New System.Drawing.Size(69, 13)
        Me.QssLabel2.TabIndex = 270
        Me.QssLabel2.Text = "Copied From:"
        Me.QssLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.QssLabel2.WillDrawBorder = True
        '
        'txtCopiedFrom
        '
        Me.txtCopiedFrom.AcceptsTab = True
        Me.txtCopiedFrom.AllowNegativeNumbers = False
        Me.txtCopiedFrom.AssociateLabel = Nothing
        Me.txtCopiedFrom.AssociateLabelAutoSize = False
        Me.txtCopiedFrom.AssociateLabelHighlightOnFocus = False
        Me.txtCopiedFrom.AssociateLabelPadding = 0
        Me.txtCopiedFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qNone
        Me.txtCopiedFrom.AssociateLabelText = Nothing
        Me.txtCopiedFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCopiedFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCopiedFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCopiedFrom.ChangeBackColorOnFocus = True
        Me.txtCopiedFrom.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qNoRestrictions
        Me.txtCopiedFrom.Editable = False
        Me.txtCopiedFrom.EnforceLowerCase = False
        Me.txtCopiedFrom.EnforceNormalCase = False
        Me.txtCopiedFrom.EnforceUpperCase = False
        Me.txtCopiedFrom.HasAssociateLabel = False
        Me.txtCopiedFrom.Location = New System.Drawing.Point(418, 141)
        Me.txtCopiedFrom.MaxLength = 6
        Me.txtCopiedFrom.MoneyPrecision = 2
        Me.txtCopiedFrom.Name = "txtCopiedFrom"
        Me.txtCopiedFrom.ReadOnly = True
        Me.txtCopiedFrom.Size = New System.Drawing.Size(58, 20)
        Me.txtCopiedFrom.TabIndex = 3
        '
        'QssLabel4
        '
        Me.QssLabel4.AutoSize = True
        Me.QssLabel4.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel4.BorderWidth = 1.3!
        Me.QssLabel4.Location = New System.Drawing.Point(380, 170)
        Me.QssLabel4.Name = "QssLabel4"
        Me.QssLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel4.Size = New System.Drawing.Size(32, 13)
        Me.QssLabel4.TabIndex = 268
        Me.QssLabel4.Text = "Year:"
        Me.QssLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.QssLabel4.WillDrawBorder = True
        '
        'txtYear
        '
        Me.txtYear.AcceptsTab = True
        Me.txtYear.AllowNegativeNumbers = False
        Me.txtYear.AssociateLabel = Nothing
        Me.txtYear.AssociateLabelAutoSize = False
        Me.txtYear.AssociateLabelHighlightOnFocus = False
        Me.txtYear.AssociateLabelPadding = 0
        Me.txtYear.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qNone
        Me.txtYear.AssociateLabelText = Nothing
        Me.txtYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtYear.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtYear.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtYear.ChangeBackColorOnFocus = True
        Me.txtYear.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qNoRestrictions
        Me.txtYear.Editable = False
        Me.txtYear.EnforceLowerCase = False
        Me.txtYear.EnforceNormalCase = False
        Me.txtYear.EnforceUpperCase = False
        Me.txtYear.HasAssociateLabel = False
        Me.txtYear.Location = New System.Drawing.Point(418, 167)
        Me.txtYear.MaxLength = 2
        Me.txtYear.MoneyPrecision = 2
        Me.txtYear.Name = "txtYear"
        Me.txtYear.ReadOnly = True
        Me.txtYear.Size = New System.Drawing.Size(36, 20)
        Me.txtYear.TabIndex = 4
        '
        'frmAddTransPayTran
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 579)
        Me.Controls.Add(Me.txtCopiedFrom)
        Me.Controls.Add(Me.QssLabel2)
        Me.Controls.Add(Me.txtYear)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.QssLabel4)
        Me.Controls.Add(Me.QssLabel3)
        Me.Controls.Add(Me.txtTransNum)
        Me.Controls.Add(Me.QssPanel1)
        Me.Controls.Add(Me.cboDistrict)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.QssLabel11)
        Me.Controls.Add(Me.txtTransCode)
        Me.Controls.Add(Me.QssLabel6)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.grpGrid)
        Me.Controls.Add(Me.QssLabel8)
        Me.Controls.Add(Me.mnuMain)
        Me.Name = "frmAddTransPayTran"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "frmAddTransPayTran"
        Me.QssPanel1.ResumeLayout(False)
        Me.QssPanel1.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGrid.ResumeLayout(False)
        Me.grpGrid.PerformLayout()
        Me.tsGrid.ResumeLayout(False)
        Me.tsGrid.PerformLayout()
        CType(Me._AccountsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents QssLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtTransNum As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QssPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents txtDiffCredits As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents QssLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtDiffDebits As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTotalCredits As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents QssLabel18 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtTotalDebits As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents cboDistrict As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents QssLabel11 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtTransCode As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents dtpDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents QssLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtDescription As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents mnuShowOffset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbShowOffset As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdMain As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents QssLabel8 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents grpGrid As System.Windows.Forms.GroupBox
    Friend WithEvents QssLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtCopiedFrom As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents QssLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtYear As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents _AccountsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents tsGrid As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddAccount As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteAcct As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbReverse As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuAddAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteAcct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReverse As System.Windows.Forms.ToolStripMenuItem
End Class
