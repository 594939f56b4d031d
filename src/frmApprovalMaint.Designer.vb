<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApprovalMaint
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApprovalMaint))
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApprove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.txtTransNum = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.tsbApprove = New System.Windows.Forms.ToolStripButton()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpTranDateFrom = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.cboDistrict = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.dtpTranDateTo = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cboTransType1 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboTransType2 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cboTransType3 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.dtpDateEntFrom = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.dtpDateEntTo = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtTransFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtTransTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.grpGrid = New System.Windows.Forms.GroupBox()
        Me.tsGrid = New System.Windows.Forms.ToolStrip()
        Me.tsbSelectAll = New System.Windows.Forms.ToolStripButton()
        Me.tsbClearAll = New System.Windows.Forms.ToolStripButton()
        Me.grdMain = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.mnuMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.grpGrid.SuspendLayout()
        Me.tsGrid.SuspendLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.mnuExit.Size = New System.Drawing.Size(152, 22)
        Me.mnuExit.Text = "Close"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSearch, Me.mnuApprove, Me.ToolStripSeparator8, Me.mnuPrint})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'mnuSearch
        '
        Me.mnuSearch.Name = "mnuSearch"
        Me.mnuSearch.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuSearch.Size = New System.Drawing.Size(162, 22)
        Me.mnuSearch.Text = "Search"
        '
        'mnuApprove
        '
        Me.mnuApprove.Name = "mnuApprove"
        Me.mnuApprove.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuApprove.Size = New System.Drawing.Size(162, 22)
        Me.mnuApprove.Text = "Approve"
        Me.mnuApprove.ToolTipText = "Save this Form"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(159, 6)
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.mnuPrint.Size = New System.Drawing.Size(162, 22)
        Me.mnuPrint.Text = "&Print Screen"
        Me.mnuPrint.ToolTipText = "Print the Screen"
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(903, 24)
        Me.mnuMain.TabIndex = 256
        '
        'txtTransNum
        '
        Me.txtTransNum.AcceptsTab = True
        Me.txtTransNum.AllowNegativeNumbers = False
        Me.txtTransNum.AssociateLabel = Nothing
        Me.txtTransNum.AssociateLabelAutoSize = False
        Me.txtTransNum.AssociateLabelHighlightOnFocus = False
        Me.txtTransNum.AssociateLabelPadding = 0
        Me.txtTransNum.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtTransNum.AssociateLabelText = Nothing
        Me.txtTransNum.BackColor = System.Drawing.Color.White
        Me.txtTransNum.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTransNum.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTransNum.ChangeBackColorOnFocus = True
        Me.txtTransNum.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtTransNum.Editable = True
        Me.txtTransNum.EnforceLowerCase = False
        Me.txtTransNum.EnforceNormalCase = False
        Me.txtTransNum.EnforceUpperCase = False
        Me.txtTransNum.HasAssociateLabel = False
        Me.txtTransNum.Location = New System.Drawing.Point(357, 175)
        Me.txtTransNum.MaxLength = 6
        Me.txtTransNum.MoneyPrecision = 2
        Me.txtTransNum.Name = "txtTransNum"
        Me.txtTransNum.Size = New System.Drawing.Size(58, 20)
        Me.txtTransNum.TabIndex = 265
        '
        'tsbApprove
        '
        Me.tsbApprove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbApprove.Name = "tsbApprove"
        Me.tsbApprove.Size = New System.Drawing.Size(56, 22)
        Me.tsbApprove.Text = "Approve"
        '
        'tsbExit
        '
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(40, 22)
        Me.tsbExit.Text = "Close"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(23, 22)
        Me.tsbPrintScreen.ToolTipText = "Print Screen [F11]"
        '
        'tsMain
        '
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearch, Me.tsbApprove, Me.tsbExit, Me.ToolStripSeparator4, Me.tsbPrintScreen})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(903, 25)
        Me.tsMain.TabIndex = 257
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbSearch
        '
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(46, 22)
        Me.tsbSearch.Text = "Search"
        '
        'TeltanorLabel8
        '
        Me.TeltanorLabel8.AutoSize = True
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = 1.3!
        Me.TeltanorLabel8.Location = New System.Drawing.Point(259, 207)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(92, 13)
        Me.TeltanorLabel8.TabIndex = 258
        Me.TeltanorLabel8.Text = "Transaction Date:"
        Me.TeltanorLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel8.WillDrawBorder = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(306, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 259
        Me.Label1.Text = "District :"
        '
        'dtpTranDateFrom
        '
        Me.dtpTranDateFrom.AssociateLabel = Nothing
        Me.dtpTranDateFrom.AssociateLabelAutoSize = False
        Me.dtpTranDateFrom.AssociateLabelHighlightOnFocus = False
        Me.dtpTranDateFrom.AssociateLabelPadding = 0
        Me.dtpTranDateFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.dtpTranDateFrom.AssociateLabelText = Nothing
        Me.dtpTranDateFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpTranDateFrom.ChangeBackColorOnFocus = True
        Me.dtpTranDateFrom.CustomFormat = "MM/dd/yyyy"
        Me.dtpTranDateFrom.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.TodayDate
        Me.dtpTranDateFrom.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.SSXFFmtDate
        Me.dtpTranDateFrom.Editable = True
        Me.dtpTranDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTranDateFrom.HasAssociateLabel = False
        Me.dtpTranDateFrom.Location = New System.Drawing.Point(357, 201)
        Me.dtpTranDateFrom.Name = "dtpTranDateFrom"
        Me.dtpTranDateFrom.Size = New System.Drawing.Size(93, 20)
        Me.dtpTranDateFrom.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.TELTANORDatePickerSpin
        Me.dtpTranDateFrom.TabIndex = 253
        Me.dtpTranDateFrom.TabStop = False
        Me.dtpTranDateFrom.Value = New Date(2011, 4, 18, 0, 0, 0, 0)
        '
        'cboDistrict
        '
        Me.cboDistrict.AssociateLabel = Nothing
        Me.cboDistrict.AssociateLabelAutoSize = False
        Me.cboDistrict.AssociateLabelHighlightOnFocus = False
        Me.cboDistrict.AssociateLabelPadding = 0
        Me.cboDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.cboDistrict.AssociateLabelText = Nothing
        Me.cboDistrict.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboDistrict.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDistrict.BackColor = System.Drawing.Color.LemonChiffon
        Me.cboDistrict.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDistrict.DropDownWidth = 300
        Me.cboDistrict.Editable = True
        Me.cboDistrict.FormattingEnabled = True
        Me.cboDistrict.GrowOnGotFocus = False
        Me.cboDistrict.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboDistrict.HasAssociateLabel = False
        Me.cboDistrict.IsMasterFile = False
        Me.cboDistrict.Location = New System.Drawing.Point(357, 121)
        Me.cboDistrict.Name = "cboDistrict"
        Me.cboDistrict.Size = New System.Drawing.Size(39, 21)
        Me.cboDistrict.TabIndex = 251
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(456, 207)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel2.TabIndex = 264
        Me.TeltanorLabel2.Text = "-"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'dtpTranDateTo
        '
        Me.dtpTranDateTo.AssociateLabel = Nothing
        Me.dtpTranDateTo.AssociateLabelAutoSize = False
        Me.dtpTranDateTo.AssociateLabelHighlightOnFocus = False
        Me.dtpTranDateTo.AssociateLabelPadding = 0
        Me.dtpTranDateTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.dtpTranDateTo.AssociateLabelText = Nothing
        Me.dtpTranDateTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpTranDateTo.ChangeBackColorOnFocus = True
        Me.dtpTranDateTo.CustomFormat = "MM/dd/yyyy"
        Me.dtpTranDateTo.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.TodayDate
        Me.dtpTranDateTo.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.SSXFFmtDate
        Me.dtpTranDateTo.Editable = True
        Me.dtpTranDateTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTranDateTo.HasAssociateLabel = False
        Me.dtpTranDateTo.Location = New System.Drawing.Point(472, 201)
        Me.dtpTranDateTo.Name = "dtpTranDateTo"
        Me.dtpTranDateTo.Size = New System.Drawing.Size(93, 20)
        Me.dtpTranDateTo.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.TELTANORDatePickerSpin
        Me.dtpTranDateTo.TabIndex = 263
        Me.dtpTranDateTo.TabStop = False
        Me.dtpTranDateTo.Value = New Date(2011, 4, 18, 0, 0, 0, 0)
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(245, 178)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(106, 13)
        Me.TeltanorLabel3.TabIndex = 266
        Me.TeltanorLabel3.Text = "Transaction Number:"
        Me.TeltanorLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'cboTransType1
        '
        Me.cboTransType1.AssociateLabel = Nothing
        Me.cboTransType1.AssociateLabelAutoSize = False
        Me.cboTransType1.AssociateLabelHighlightOnFocus = False
        Me.cboTransType1.AssociateLabelPadding = 0
        Me.cboTransType1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.cboTransType1.AssociateLabelText = Nothing
        Me.cboTransType1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTransType1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTransType1.BackColor = System.Drawing.Color.White
        Me.cboTransType1.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboTransType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTransType1.DropDownWidth = 200
        Me.cboTransType1.Editable = True
        Me.cboTransType1.FormattingEnabled = True
        Me.cboTransType1.GrowOnGotFocus = False
        Me.cboTransType1.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboTransType1.HasAssociateLabel = False
        Me.cboTransType1.IsMasterFile = False
        Me.cboTransType1.Location = New System.Drawing.Point(357, 148)
        Me.cboTransType1.Name = "cboTransType1"
        Me.cboTransType1.Size = New System.Drawing.Size(39, 21)
        Me.cboTransType1.TabIndex = 267
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(255, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 268
        Me.Label2.Text = "Transaction Type :"
        '
        'cboTransType2
        '
        Me.cboTransType2.AssociateLabel = Nothing
        Me.cboTransType2.AssociateLabelAutoSize = False
        Me.cboTransType2.AssociateLabelHighlightOnFocus = False
        Me.cboTransType2.AssociateLabelPadding = 0
        Me.cboTransType2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.cboTransType2.AssociateLabelText = Nothing
        Me.cboTransType2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTransType2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTransType2.BackColor = System.Drawing.Color.White
        Me.cboTransType2.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboTransType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTransType2.DropDownWidth = 200
        Me.cboTransType2.Editable = True
        Me.cboTransType2.FormattingEnabled = True
        Me.cboTransType2.GrowOnGotFocus = False
        Me.cboTransType2.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboTransType2.HasAssociateLabel = False
        Me.cboTransType2.IsMasterFile = False
        Me.cboTransType2.Location = New System.Drawing.Point(402, 148)
        Me.cboTransType2.Name = "cboTransType2"
        Me.cboTransType2.Size = New System.Drawing.Size(39, 21)
        Me.cboTransType2.TabIndex = 269
        '
        'cboTransType3
        '
        Me.cboTransType3.AssociateLabel = Nothing
        Me.cboTransType3.AssociateLabelAutoSize = False
        Me.cboTransType3.AssociateLabelHighlightOnFocus = False
        Me.cboTransType3.AssociateLabelPadding = 0
        Me.cboTransType3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.cboTransType3.AssociateLabelText = Nothing
        Me.cboTransType3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTransType3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTransType3.BackColor = System.Drawing.Color.White
        Me.cboTransType3.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboTransType3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTransType3.DropDownWidth = 200
        Me.cboTransType3.Editable = True
        Me.cboTransType3.FormattingEnabled = True
        Me.cboTransType3.GrowOnGotFocus = False
        Me.cboTransType3.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboTransType3.HasAssociateLabel = False
        Me.cboTransType3.IsMasterFile = False
        Me.cboTransType3.Location = New System.Drawing.Point(447, 148)
        Me.cboTransType3.Name = "cboTransType3"
        Me.cboTransType3.Size = New System.Drawing.Size(39, 21)
        Me.cboTransType3.TabIndex = 270
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(421, 178)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(237, 13)
        Me.TeltanorLabel1.TabIndex = 271
        Me.TeltanorLabel1.Text = "(Leave blank to approve a range of transactions)"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'dtpDateEntFrom
        '
        Me.dtpDateEntFrom.AssociateLabel = Nothing
        Me.dtpDateEntFrom.AssociateLabelAutoSize = False
        Me.dtpDateEntFrom.AssociateLabelHighlightOnFocus = False
        Me.dtpDateEntFrom.AssociateLabelPadding = 0
        Me.dtpDateEntFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.dtpDateEntFrom.AssociateLabelText = Nothing
        Me.dtpDateEntFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpDateEntFrom.ChangeBackColorOnFocus = True
        Me.dtpDateEntFrom.CustomFormat = "MM/dd/yyyy"
        Me.dtpDateEntFrom.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.TodayDate
        Me.dtpDateEntFrom.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.SSXFFmtDate
        Me.dtpDateEntFrom.Editable = True
        Me.dtpDateEntFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateEntFrom.HasAssociateLabel = False
        Me.dtpDateEntFrom.Location = New System.Drawing.Point(357, 227)
        Me.dtpDateEntFrom.Name = "dtpDateEntFrom"
        Me.dtpDateEntFrom.Size = New System.Drawing.Size(93, 20)
        Me.dtpDateEntFrom.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.TELTANORDatePickerSpin
        Me.dtpDateEntFrom.TabIndex = 272
        Me.dtpDateEntFrom.TabStop = False
        Me.dtpDateEntFrom.Value = New Date(2011, 4, 18, 0, 0, 0, 0)
        '
        'dtpDateEntTo
        '
        Me.dtpDateEntTo.AssociateLabel = Nothing
        Me.dtpDateEntTo.AssociateLabelAutoSize = False
        Me.dtpDateEntTo.AssociateLabelHighlightOnFocus = False
        Me.dtpDateEntTo.AssociateLabelPadding = 0
        Me.dtpDateEntTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.dtpDateEntTo.AssociateLabelText = Nothing
        Me.dtpDateEntTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpDateEntTo.ChangeBackColorOnFocus = True
        Me.dtpDateEntTo.CustomFormat = "MM/dd/yyyy"
        Me.dtpDateEntTo.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.TodayDate
        Me.dtpDateEntTo.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.SSXFFmtDate
        Me.dtpDateEntTo.Editable = True
        Me.dtpDateEntTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateEntTo.HasAssociateLabel = False
        Me.dtpDateEntTo.Location = New System.Drawing.Point(472, 227)
        Me.dtpDateEntTo.Name = "dtpDateEntTo"
        Me.dtpDateEntTo.Size = New System.Drawing.Size(93, 20)
        Me.dtpDateEntTo.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.TELTANORDatePickerSpin
        Me.dtpDateEntTo.TabIndex = 274
        Me.dtpDateEntTo.TabStop = False
        Me.dtpDateEntTo.Value = New Date(2011, 4, 18, 0, 0, 0, 0)
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Location = New System.Drawing.Point(421, 256)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel4.TabIndex = 275
        Me.TeltanorLabel4.Text = "-"
        Me.TeltanorLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.AutoSize = True
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.Location = New System.Drawing.Point(278, 233)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(73, 13)
        Me.TeltanorLabel5.TabIndex = 273
        Me.TeltanorLabel5.Text = "Date Entered:"
        Me.TeltanorLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'txtTransFrom
        '
        Me.txtTransFrom.AcceptsTab = True
        Me.txtTransFrom.AllowNegativeNumbers = False
        Me.txtTransFrom.AssociateLabel = Nothing
        Me.txtTransFrom.AssociateLabelAutoSize = False
        Me.txtTransFrom.AssociateLabelHighlightOnFocus = False
        Me.txtTransFrom.AssociateLabelPadding = 0
        Me.txtTransFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtTransFrom.AssociateLabelText = Nothing
        Me.txtTransFrom.BackColor = System.Drawing.Color.White
        Me.txtTransFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTransFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTransFrom.ChangeBackColorOnFocus = True
        Me.txtTransFrom.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtTransFrom.Editable = True
        Me.txtTransFrom.EnforceLowerCase = False
        Me.txtTransFrom.EnforceNormalCase = False
        Me.txtTransFrom.EnforceUpperCase = False
        Me.txtTransFrom.HasAssociateLabel = False
        Me.txtTransFrom.Location = New System.Drawing.Point(357, 253)
        Me.txtTransFrom.MaxLength = 6
        Me.txtTransFrom.MoneyPrecision = 2
        Me.txtTransFrom.Name = "txtTransFrom"
        Me.txtTransFrom.Size = New System.Drawing.Size(58, 20)
        Me.txtTransFrom.TabIndex = 276
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = 1.3!
        Me.TeltanorLabel6.Location = New System.Drawing.Point(245, 256)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(106, 13)
        Me.TeltanorLabel6.TabIndex = 277
        Me.TeltanorLabel6.Text = "Transaction Number:"
        Me.TeltanorLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel6.WillDrawBorder = True
        '
        'txtTransTo
        '
        Me.txtTransTo.AcceptsTab = True
        Me.txtTransTo.AllowNegativeNumbers = False
        Me.txtTransTo.AssociateLabel = Nothing
        Me.txtTransTo.AssociateLabelAutoSize = False
        Me.txtTransTo.AssociateLabelHighlightOnFocus = False
        Me.txtTransTo.AssociateLabelPadding = 0
        Me.txtTransTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtTransTo.AssociateLabelText = Nothing
        Me.txtTransTo.BackColor = System.Drawing.Color.White
        Me.txtTransTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTransTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTransTo.ChangeBackColorOnFocus = True
        Me.txtTransTo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericOnly
        Me.txtTransTo.Editable = True
        Me.txtTransTo.EnforceLowerCase = False
        Me.txtTransTo.EnforceNormalCase = False
        Me.txtTransTo.EnforceUpperCase = False
        Me.txtTransTo.HasAssociateLabel = False
        Me.txtTransTo.Location = New System.Drawing.Point(437, 253)
        Me.txtTransTo.MaxLength = 6
        Me.txtTransTo.MoneyPrecision = 2
        Me.txtTransTo.Name = "txtTransTo"
        Me.txtTransTo.Size = New System.Drawing.Size(58, 20)
        Me.txtTransTo.TabIndex = 278
        '
        'grpGrid
        '
        Me.grpGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpGrid.Controls.Add(Me.tsGrid)
        Me.grpGrid.Controls.Add(Me.grdMain)
        Me.grpGrid.Location = New System.Drawing.Point(9, 290)
        Me.grpGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Name = "grpGrid"
        Me.grpGrid.Padding = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Size = New System.Drawing.Size(887, 348)
        Me.grpGrid.TabIndex = 279
        Me.grpGrid.TabStop = False
        '
        'tsGrid
        '
        Me.tsGrid.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSelectAll, Me.tsbClearAll})
        Me.tsGrid.Location = New System.Drawing.Point(0, 13)
        Me.tsGrid.Name = "tsGrid"
        Me.tsGrid.Size = New System.Drawing.Size(887, 25)
        Me.tsGrid.TabIndex = 65
        Me.tsGrid.Text = "ToolStrip1"
        '
        'tsbSelectAll
        '
        Me.tsbSelectAll.Image = CType(resources.GetObject("tsbSelectAll.Image"), System.Drawing.Image)
        Me.tsbSelectAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSelectAll.Name = "tsbSelectAll"
        Me.tsbSelectAll.Size = New System.Drawing.Size(75, 22)
        Me.tsbSelectAll.Text = "Select All"
        '
        'tsbClearAll
        '
        Me.tsbClearAll.Image = CType(resources.GetObject("tsbClearAll.Image"), System.Drawing.Image)
        Me.tsbClearAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearAll.Name = "tsbClearAll"
        Me.tsbClearAll.Size = New System.Drawing.Size(71, 22)
        Me.tsbClearAll.Text = "Clear All"
        '
        'grdMain
        '
        Me.grdMain.AllowAddNew = False
        Me.grdMain.AllowUserToAddRows = False
        Me.grdMain.AllowUserToDeleteRows = False
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdMain.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.grdMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdMain.AutoTabInReadOnlyCell = False
        Me.grdMain.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdMain.ChangeCellOnRightClick = False
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.grdMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMain.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.NET
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.DefaultCellStyle = DataGridViewCellStyle17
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
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.grdMain.RowHeight = 22
        Me.grdMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdMain.Size = New System.Drawing.Size(867, 304)
        Me.grdMain.SmartCombo = False
        Me.grdMain.TabIndex = 0
        Me.grdMain.WordWrap = True
        '
        'frmApprovalMaint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 679)
        Me.Controls.Add(Me.grpGrid)
        Me.Controls.Add(Me.txtTransTo)
        Me.Controls.Add(Me.txtTransFrom)
        Me.Controls.Add(Me.TeltanorLabel6)
        Me.Controls.Add(Me.dtpDateEntTo)
        Me.Controls.Add(Me.dtpDateEntFrom)
        Me.Controls.Add(Me.TeltanorLabel4)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.Controls.Add(Me.cboTransType3)
        Me.Controls.Add(Me.TeltanorLabel5)
        Me.Controls.Add(Me.cboTransType2)
        Me.Controls.Add(Me.cboTransType1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboDistrict)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTransNum)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.dtpTranDateFrom)
        Me.Controls.Add(Me.dtpTranDateTo)
        Me.Controls.Add(Me.TeltanorLabel3)
        Me.Controls.Add(Me.TeltanorLabel2)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.TeltanorLabel8)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmApprovalMaint"
        Me.Text = "frmApprovalMaint"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.grpGrid.ResumeLayout(False)
        Me.grpGrid.PerformLayout()
        Me.tsGrid.ResumeLayout(False)
        Me.tsGrid.PerformLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuApprove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents txtTransNum As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents tsbApprove As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents TeltanorLabel8 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpTranDateFrom As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents cboDistrict As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents dtpTranDateTo As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents cboTransType1 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboTransType2 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents cboTransType3 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents dtpDateEntFrom As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents dtpDateEntTo As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtTransFrom As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtTransTo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents mnuSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpGrid As System.Windows.Forms.GroupBox
    Friend WithEvents grdMain As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsGrid As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSelectAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClearAll As System.Windows.Forms.ToolStripButton
End Class
