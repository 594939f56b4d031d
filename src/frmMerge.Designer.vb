<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMerge
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGridOutput = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowOffset = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.tsbShowOffset = New System.Windows.Forms.ToolStripButton
        Me.grpGrid = New System.Windows.Forms.GroupBox
        Me.grdMain = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.cboSummType = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TeltanorLabel11 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.txtTransCode = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.dtpDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.Label1 = New System.Windows.Forms.Label
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.txtDescription = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cboDistrict = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel
        Me.txtDiffCredits = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.txtDiffDebits = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.txtTotalCredits = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel18 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.txtTotalDebits = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.mnuMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.grpGrid.SuspendLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TeltanorPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.mnuPrint.Size = New System.Drawing.Size(194, 22)
        Me.mnuPrint.Text = "&Print Screen"
        Me.mnuPrint.ToolTipText = "Print the Screen"
        '
        'mnuGridOutput
        '
        Me.mnuGridOutput.Name = "mnuGridOutput"
        Me.mnuGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.mnuGridOutput.Size = New System.Drawing.Size(194, 22)
        Me.mnuGridOutput.Text = "Grid Output"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuSave.Size = New System.Drawing.Size(194, 22)
        Me.mnuSave.Text = "Save"
        Me.mnuSave.ToolTipText = "Save this Form"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.mnuShowOffset, Me.ToolStripSeparator8, Me.mnuGridOutput, Me.mnuPrint})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'mnuShowOffset
        '
        Me.mnuShowOffset.Name = "mnuShowOffset"
        Me.mnuShowOffset.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuShowOffset.Size = New System.Drawing.Size(194, 22)
        Me.mnuShowOffset.Text = "Show Offset"
        Me.mnuShowOffset.ToolTipText = "Show Offset"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(191, 6)
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(934, 24)
        Me.mnuMain.TabIndex = 117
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
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(23, 22)
        Me.tsbPrintScreen.ToolTipText = "Print Screen [F11]"
        '
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(23, 22)
        Me.tsbGridOutput.ToolTipText = "Print Screen [F11]"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsMain
        '
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbExit, Me.tsbShowOffset, Me.ToolStripSeparator4, Me.tsbGridOutput, Me.tsbPrintScreen})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(934, 25)
        Me.tsMain.TabIndex = 118
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbSave
        '
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(35, 22)
        Me.tsbSave.Text = "Save"
        '
        'tsbExit
        '
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(40, 22)
        Me.tsbExit.Text = "Close"
        '
        'tsbShowOffset
        '
        Me.tsbShowOffset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowOffset.Name = "tsbShowOffset"
        Me.tsbShowOffset.Size = New System.Drawing.Size(75, 22)
        Me.tsbShowOffset.Text = "Show Offset"
        '
        'grpGrid
        '
        Me.grpGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGrid.Controls.Add(Me.grdMain)
        Me.grpGrid.Location = New System.Drawing.Point(21, 237)
        Me.grpGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Name = "grpGrid"
        Me.grpGrid.Padding = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Size = New System.Drawing.Size(887, 237)
        Me.grpGrid.TabIndex = 5
        Me.grpGrid.TabStop = False
        Me.grpGrid.Text = "Accounts"
        '
        'grdMain
        '
        Me.grdMain.AllowAddNew = False
        Me.grdMain.AllowUserToAddRows = False
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdMain.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle28
        Me.grdMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMain.AutoTabInReadOnlyCell = False
        Me.grdMain.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdMain.ChangeCellOnRightClick = False
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.grdMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMain.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Standard
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.DefaultCellStyle = DataGridViewCellStyle30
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
        Me.grdMain.Location = New System.Drawing.Point(10, 16)
        Me.grdMain.MultiSelect = False
        Me.grdMain.Name = "grdMain"
        Me.grdMain.Persistence = False
        Me.grdMain.PresetNewAccountClassColumnWithWildCards = False
        Me.grdMain.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.RowHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.grdMain.RowHeight = 22
        Me.grdMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdMain.Size = New System.Drawing.Size(867, 218)
        Me.grdMain.SmartCombo = False
        Me.grdMain.TabIndex = 0
        Me.grdMain.WordWrap = True
        '
        'cboSummType
        '
        Me.cboSummType.AssociateLabel = Nothing
        Me.cboSummType.AssociateLabelAutoSize = False
        Me.cboSummType.AssociateLabelHighlightOnFocus = False
        Me.cboSummType.AssociateLabelPadding = 0
        Me.cboSummType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboSummType.AssociateLabelText = Nothing
        Me.cboSummType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSummType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSummType.BackColor = System.Drawing.Color.White
        Me.cboSummType.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboSummType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSummType.Editable = True
        Me.cboSummType.FormattingEnabled = True
        Me.cboSummType.GrowOnGotFocus = False
        Me.cboSummType.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboSummType.HasAssociateLabel = False
        Me.cboSummType.IsMasterFile = False
        Me.cboSummType.Location = New System.Drawing.Point(417, 208)
        Me.cboSummType.Name = "cboSummType"
        Me.cboSummType.Size = New System.Drawing.Size(134, 21)
        Me.cboSummType.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(305, 211)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 13)
        Me.Label5.TabIndex = 231
        Me.Label5.Text = "Create transfers with:"
        '
        'TeltanorLabel11
        '
        Me.TeltanorLabel11.AutoSize = True
        Me.TeltanorLabel11.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel11.BorderWidth = 1.3!
        Me.TeltanorLabel11.Location = New System.Drawing.Point(334, 133)
        Me.TeltanorLabel11.Name = "TeltanorLabel11"
        Me.TeltanorLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.Size = New System.Drawing.Size(77, 13)
        Me.TeltanorLabel11.TabIndex = 230
        Me.TeltanorLabel11.Text = "Transfer Code:"
        Me.TeltanorLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel11.WillDrawBorder = True
        '
        'txtTransCode
        '
        Me.txtTransCode.AcceptsTab = True
        Me.txtTransCode.AllowNegativeNumbers = False
        Me.txtTransCode.AssociateLabel = Nothing
        Me.txtTransCode.AssociateLabelAutoSize = False
        Me.txtTransCode.AssociateLabelHighlightOnFocus = False
        Me.txtTransCode.AssociateLabelPadding = 0
        Me.txtTransCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtTransCode.AssociateLabelText = Nothing
        Me.txtTransCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTransCode.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTransCode.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTransCode.ChangeBackColorOnFocus = True
        Me.txtTransCode.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.txtTransCode.Editable = False
        Me.txtTransCode.EnforceLowerCase = False
        Me.txtTransCode.EnforceNormalCase = False
        Me.txtTransCode.EnforceUpperCase = False
        Me.txtTransCode.HasAssociateLabel = False
        Me.txtTransCode.Location = New System.Drawing.Point(417, 130)
        Me.txtTransCode.MaxLength = 2
        Me.txtTransCode.MoneyPrecision = 2
        Me.txtTransCode.Name = "txtTransCode"
        Me.txtTransCode.ReadOnly = True
        Me.txtTransCode.Size = New System.Drawing.Size(36, 20)
        Me.txtTransCode.TabIndex = 1
        '
        'dtpDate
        '
        Me.dtpDate.AssociateLabel = Nothing
        Me.dtpDate.AssociateLabelAutoSize = False
        Me.dtpDate.AssociateLabelHighlightOnFocus = False
        Me.dtpDate.AssociateLabelPadding = 0
        Me.dtpDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.dtpDate.AssociateLabelText = Nothing
        Me.dtpDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpDate.ChangeBackColorOnFocus = True
        Me.dtpDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.PropertyDefault
        Me.dtpDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.AmericanNumeric
        Me.dtpDate.Editable = True
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.HasAssociateLabel = False
        Me.dtpDate.Location = New System.Drawing.Point(417, 156)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(93, 20)
        Me.dtpDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.PropertyDefault
        Me.dtpDate.TabIndex = 2
        Me.dtpDate.TabStop = False
        Me.dtpDate.Value = New Date(2007, 8, 28, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(366, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 228
        Me.Label1.Text = "District :"
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = 1.3!
        Me.TeltanorLabel6.Location = New System.Drawing.Point(348, 185)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(63, 13)
        Me.TeltanorLabel6.TabIndex = 229
        Me.TeltanorLabel6.Text = "Description:"
        Me.TeltanorLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel6.WillDrawBorder = True
        '
        'txtDescription
        '
        Me.txtDescription.AllowNegativeNumbers = False
        Me.txtDescription.AssociateLabel = Nothing
        Me.txtDescription.AssociateLabelAutoSize = False
        Me.txtDescription.AssociateLabelHighlightOnFocus = False
        Me.txtDescription.AssociateLabelPadding = 0
        Me.txtDescription.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtDescription.AssociateLabelText = Nothing
        Me.txtDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDescription.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDescription.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDescription.ChangeBackColorOnFocus = True
        Me.txtDescription.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.txtDescription.Editable = True
        Me.txtDescription.EnforceLowerCase = False
        Me.txtDescription.EnforceNormalCase = False
        Me.txtDescription.EnforceUpperCase = False
        Me.txtDescription.HasAssociateLabel = False
        Me.txtDescription.Location = New System.Drawing.Point(417, 182)
        Me.txtDescription.MaxLength = 30
        Me.txtDescription.MoneyPrecision = 2
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(214, 20)
        Me.txtDescription.TabIndex = 3
        '
        'TeltanorLabel8
        '
        Me.TeltanorLabel8.AutoSize = True
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = 1.3!
        Me.TeltanorLabel8.Location = New System.Drawing.Point(378, 160)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(33, 13)
        Me.TeltanorLabel8.TabIndex = 227
        Me.TeltanorLabel8.Text = "Date:"
        Me.TeltanorLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel8.WillDrawBorder = True
        '
        'cboDistrict
        '
        Me.cboDistrict.AssociateLabel = Nothing
        Me.cboDistrict.AssociateLabelAutoSize = False
        Me.cboDistrict.AssociateLabelHighlightOnFocus = False
        Me.cboDistrict.AssociateLabelPadding = 0
        Me.cboDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboDistrict.AssociateLabelText = Nothing
        Me.cboDistrict.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboDistrict.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDistrict.BackColor = System.Drawing.Color.White
        Me.cboDistrict.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDistrict.DropDownWidth = 300
        Me.cboDistrict.Editable = True
        Me.cboDistrict.FormattingEnabled = True
        Me.cboDistrict.GrowOnGotFocus = False
        Me.cboDistrict.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboDistrict.HasAssociateLabel = False
        Me.cboDistrict.IsMasterFile = False
        Me.cboDistrict.Location = New System.Drawing.Point(417, 103)
        Me.cboDistrict.Name = "cboDistrict"
        Me.cboDistrict.Size = New System.Drawing.Size(36, 21)
        Me.cboDistrict.TabIndex = 0
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.txtDiffCredits)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel1)
        Me.TeltanorPanel1.Controls.Add(Me.txtDiffDebits)
        Me.TeltanorPanel1.Controls.Add(Me.txtTotalCredits)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel18)
        Me.TeltanorPanel1.Controls.Add(Me.txtTotalDebits)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(21, 477)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(887, 60)
        Me.TeltanorPanel1.TabIndex = 232
        '
        'txtDiffCredits
        '
        Me.txtDiffCredits.AllowNegativeNumbers = False
        Me.txtDiffCredits.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDiffCredits.AssociateLabel = Nothing
        Me.txtDiffCredits.AssociateLabelAutoSize = False
        Me.txtDiffCredits.AssociateLabelHighlightOnFocus = False
        Me.txtDiffCredits.AssociateLabelPadding = 0
        Me.txtDiffCredits.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtDiffCredits.AssociateLabelText = Nothing
        Me.txtDiffCredits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDiffCredits.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDiffCredits.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDiffCredits.ChangeBackColorOnFocus = True
        Me.txtDiffCredits.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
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
        Me.txtDiffCredits.TabIndex = 8
        Me.txtDiffCredits.TabStop = False
        Me.txtDiffCredits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(343, 36)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(59, 13)
        Me.TeltanorLabel1.TabIndex = 7
        Me.TeltanorLabel1.Text = "Difference:"
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'txtDiffDebits
        '
        Me.txtDiffDebits.AllowNegativeNumbers = False
        Me.txtDiffDebits.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDiffDebits.AssociateLabel = Nothing
        Me.txtDiffDebits.AssociateLabelAutoSize = False
        Me.txtDiffDebits.AssociateLabelHighlightOnFocus = False
        Me.txtDiffDebits.AssociateLabelPadding = 0
        Me.txtDiffDebits.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtDiffDebits.AssociateLabelText = Nothing
        Me.txtDiffDebits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDiffDebits.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDiffDebits.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDiffDebits.ChangeBackColorOnFocus = True
        Me.txtDiffDebits.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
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
        Me.txtDiffDebits.TabIndex = 6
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
        Me.txtTotalCredits.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtTotalCredits.AssociateLabelText = Nothing
        Me.txtTotalCredits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalCredits.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalCredits.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalCredits.ChangeBackColorOnFocus = True
        Me.txtTotalCredits.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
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
        Me.txtTotalCredits.TabIndex = 5
        Me.txtTotalCredits.TabStop = False
        Me.txtTotalCredits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel18
        '
        Me.TeltanorLabel18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel18.AutoSize = True
        Me.TeltanorLabel18.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel18.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel18.BorderWidth = 1.3!
        Me.TeltanorLabel18.Location = New System.Drawing.Point(321, 10)
        Me.TeltanorLabel18.Name = "TeltanorLabel18"
        Me.TeltanorLabel18.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel18.Size = New System.Drawing.Size(81, 13)
        Me.TeltanorLabel18.TabIndex = 3
        Me.TeltanorLabel18.Text = "Total Transfers:"
        Me.TeltanorLabel18.WillDrawBorder = True
        '
        'txtTotalDebits
        '
        Me.txtTotalDebits.AllowNegativeNumbers = False
        Me.txtTotalDebits.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalDebits.AssociateLabel = Nothing
        Me.txtTotalDebits.AssociateLabelAutoSize = False
        Me.txtTotalDebits.AssociateLabelHighlightOnFocus = False
        Me.txtTotalDebits.AssociateLabelPadding = 0
        Me.txtTotalDebits.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtTotalDebits.AssociateLabelText = Nothing
        Me.txtTotalDebits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalDebits.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalDebits.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalDebits.ChangeBackColorOnFocus = True
        Me.txtTotalDebits.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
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
        Me.txtTotalDebits.TabIndex = 2
        Me.txtTotalDebits.TabStop = False
        Me.txtTotalDebits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmMerge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 567)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Controls.Add(Me.cboDistrict)
        Me.Controls.Add(Me.cboSummType)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TeltanorLabel11)
        Me.Controls.Add(Me.txtTransCode)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TeltanorLabel6)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.TeltanorLabel8)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.grpGrid)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMerge"
        Me.Text = "frmMerge"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.grpGrid.ResumeLayout(False)
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents grpGrid As System.Windows.Forms.GroupBox
    Friend WithEvents grdMain As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents cboSummType As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TeltanorLabel11 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtTransCode As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents dtpDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TeltanorLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtDescription As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel8 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents cboDistrict As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents TeltanorLabel18 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtTotalDebits As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtDiffCredits As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtDiffDebits As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTotalCredits As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents mnuShowOffset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbShowOffset As System.Windows.Forms.ToolStripButton
End Class
