Partial Class frmPayTrans
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPayTrans))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowOffset = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChange = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInspect = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteAcct = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReverse = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuickView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAttachments = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpGrid = New System.Windows.Forms.GroupBox()
        Me.tsGrid = New System.Windows.Forms.ToolStrip()
        Me.tsbAddAccount = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteAcct = New System.Windows.Forms.ToolStripButton()
        Me.tsbReverse = New System.Windows.Forms.ToolStripButton()
        Me.grdMain = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbShowOffset = New System.Windows.Forms.ToolStripButton()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbChange = New System.Windows.Forms.ToolStripButton()
        Me.tsbInspect = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbNotes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbQuickView = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAttachments = New System.Windows.Forms.ToolStripButton()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtTransNum = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.dtpAppDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.txtDiffCredits = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtDiffDebits = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTotalCredits = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel18 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtTotalDebits = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.cboDistrict = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel11 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtTransCode = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.dtpDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtDescription = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me._AccountsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.inpMain = New TELTANORSystem.TELTANORInstaPrint()
        Me.mnuMain.SuspendLayout()
        Me.grpGrid.SuspendLayout()
        Me.tsGrid.SuspendLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        Me.TeltanorPanel1.SuspendLayout()
        CType(Me._AccountsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(366, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 242
        Me.Label1.Text = "District :"
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.mnuPrint.Size = New System.Drawing.Size(225, 22)
        Me.mnuPrint.Text = "&Print Screen"
        Me.mnuPrint.ToolTipText = "Print the Screen"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(222, 6)
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(934, 24)
        Me.mnuMain.TabIndex = 239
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
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.mnuShowOffset, Me.mnuChange, Me.mnuInspect, Me.tsmDelete, Me.mnuAddAccount, Me.mnuDeleteAcct, Me.mnuReverse, Me.ToolStripSeparator8, Me.mnuGridOutput, Me.mnuPrint, Me.mnuQuickView, Me.ToolStripMenuItem2, Me.mnuFirst, Me.mnuPrevious, Me.mnuNext, Me.mnuLast, Me.ToolStripSeparator3, Me.tsmAttachments})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuSave.Size = New System.Drawing.Size(225, 22)
        Me.mnuSave.Text = "Save"
        Me.mnuSave.ToolTipText = "Save this Form"
        '
        'mnuShowOffset
        '
        Me.mnuShowOffset.Name = "mnuShowOffset"
        Me.mnuShowOffset.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuShowOffset.Size = New System.Drawing.Size(225, 22)
        Me.mnuShowOffset.Text = "Show Offset"
        Me.mnuShowOffset.ToolTipText = "Show Offset"
        '
        'mnuChange
        '
        Me.mnuChange.Name = "mnuChange"
        Me.mnuChange.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.mnuChange.Size = New System.Drawing.Size(225, 22)
        Me.mnuChange.Text = "Change"
        '
        'mnuInspect
        '
        Me.mnuInspect.Name = "mnuInspect"
        Me.mnuInspect.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.mnuInspect.Size = New System.Drawing.Size(225, 22)
        Me.mnuInspect.Text = "Inspect"
        '
        'tsmDelete
        '
        Me.tsmDelete.Name = "tsmDelete"
        Me.tsmDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.tsmDelete.Size = New System.Drawing.Size(225, 22)
        Me.tsmDelete.Text = "Delete"
        '
        'mnuAddAccount
        '
        Me.mnuAddAccount.Name = "mnuAddAccount"
        Me.mnuAddAccount.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.mnuAddAccount.Size = New System.Drawing.Size(225, 22)
        Me.mnuAddAccount.Text = "Add Account"
        '
        'mnuDeleteAcct
        '
        Me.mnuDeleteAcct.Name = "mnuDeleteAcct"
        Me.mnuDeleteAcct.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys)
        Me.mnuDeleteAcct.Size = New System.Drawing.Size(225, 22)
        Me.mnuDeleteAcct.Text = "Delete Account"
        '
        'mnuReverse
        '
        Me.mnuReverse.Name = "mnuReverse"
        Me.mnuReverse.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.mnuReverse.Size = New System.Drawing.Size(225, 22)
        Me.mnuReverse.Text = "Reverse"
        '
        'mnuGridOutput
        '
        Me.mnuGridOutput.Name = "mnuGridOutput"
        Me.mnuGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.mnuGridOutput.Size = New System.Drawing.Size(225, 22)
        Me.mnuGridOutput.Text = "Grid Output"
        '
        'mnuQuickView
        '
        Me.mnuQuickView.Name = "mnuQuickView"
        Me.mnuQuickView.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.mnuQuickView.Size = New System.Drawing.Size(225, 22)
        Me.mnuQuickView.Text = "Quick View"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(222, 6)
        '
        'mnuFirst
        '
        Me.mnuFirst.Name = "mnuFirst"
        Me.mnuFirst.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.mnuFirst.Size = New System.Drawing.Size(225, 22)
        Me.mnuFirst.Text = "First"
        Me.mnuFirst.ToolTipText = "First Employee"
        '
        'mnuPrevious
        '
        Me.mnuPrevious.AutoToolTip = True
        Me.mnuPrevious.Name = "mnuPrevious"
        Me.mnuPrevious.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuPrevious.Size = New System.Drawing.Size(225, 22)
        Me.mnuPrevious.Text = "Previous"
        '
        'mnuNext
        '
        Me.mnuNext.AutoToolTip = True
        Me.mnuNext.Name = "mnuNext"
        Me.mnuNext.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnuNext.Size = New System.Drawing.Size(225, 22)
        Me.mnuNext.Text = "Next"
        '
        'mnuLast
        '
        Me.mnuLast.AutoToolTip = True
        Me.mnuLast.Name = "mnuLast"
        Me.mnuLast.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.mnuLast.Size = New System.Drawing.Size(225, 22)
        Me.mnuLast.Text = "Last"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(222, 6)
        '
        'tsmAttachments
        '
        Me.tsmAttachments.Name = "tsmAttachments"
        Me.tsmAttachments.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tsmAttachments.Size = New System.Drawing.Size(225, 22)
        Me.tsmAttachments.Text = "Launch Attachments"
        '
        'grpGrid
        '
        Me.grpGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGrid.Controls.Add(Me.tsGrid)
        Me.grpGrid.Controls.Add(Me.grdMain)
        Me.grpGrid.Location = New System.Drawing.Point(21, 252)
        Me.grpGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Name = "grpGrid"
        Me.grpGrid.Padding = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Size = New System.Drawing.Size(887, 237)
        Me.grpGrid.TabIndex = 238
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
        Me.tsGrid.TabIndex = 67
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
        'grdMain
        '
        Me.grdMain.AllowAddNew = False
        Me.grdMain.AllowUserToAddRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdMain.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.grdMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMain.AutoTabInReadOnlyCell = False
        Me.grdMain.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdMain.ChangeCellOnRightClick = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMain.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Normal
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdMain.Editable = False
        Me.grdMain.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdMain.FileSaveLocation = ""
        Me.grdMain.GlobalGLDSYSDistrict = Nothing
        Me.grdMain.GridBold = False
        Me.grdMain.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdMain.GrowingCombo = False
        Me.grdMain.HeaderBold = False
        Me.grdMain.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdMain.ImportAllowFixedLengthFile = False
        Me.grdMain.ImportAppendData = True
        Me.grdMain.ImportBypassRowsWithDuplicateData = False
        Me.grdMain.ImportColumns = 0
        Me.grdMain.ImportFileLocation = Nothing
        Me.grdMain.ImportFixedLengthFileFilter = ""
        Me.grdMain.ImportFixedLengthFileFilterCol = -1
        Me.grdMain.ImportMaximumRows = 10000
        Me.grdMain.ImportProcessEveryAcctLine = False
        Me.grdMain.ImportRemoveHeader = True
        Me.grdMain.ImportReturnFixedLengthFileRow = False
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
        Me.grdMain.Size = New System.Drawing.Size(867, 193)
        Me.grdMain.SmartCombo = False
        Me.grdMain.TabIndex = 0
        Me.grdMain.WordWrap = True
        '
        'tsbExit
        '
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(40, 28)
        Me.tsbExit.Text = "Close"
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(23, 28)
        Me.tsbPrintScreen.ToolTipText = "Print Screen [F11]"
        '
        'tsbSave
        '
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(35, 28)
        Me.tsbSave.Text = "Save"
        '
        'tsbShowOffset
        '
        Me.tsbShowOffset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowOffset.Name = "tsbShowOffset"
        Me.tsbShowOffset.Size = New System.Drawing.Size(75, 28)
        Me.tsbShowOffset.Text = "Show Offset"
        '
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(23, 28)
        Me.tsbGridOutput.ToolTipText = "Print Screen [F11]"
        '
        'tsMain
        '
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbExit, Me.tsbShowOffset, Me.ToolStripSeparator1, Me.tsbChange, Me.tsbInspect, Me.tsbDelete, Me.tsbNotes, Me.ToolStripSeparator4, Me.tsbGridOutput, Me.tsbPrintScreen, Me.tsbQuickView, Me.ToolStripSeparator5, Me.tsbFirst, Me.tsbPrevious, Me.tsbNext, Me.tsbLast, Me.ToolStripSeparator2, Me.tsbAttachments})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(934, 31)
        Me.tsMain.TabIndex = 240
        Me.tsMain.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbChange
        '
        Me.tsbChange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbChange.Name = "tsbChange"
        Me.tsbChange.Size = New System.Drawing.Size(52, 28)
        Me.tsbChange.Text = "Change"
        '
        'tsbInspect
        '
        Me.tsbInspect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInspect.Name = "tsbInspect"
        Me.tsbInspect.Size = New System.Drawing.Size(49, 28)
        Me.tsbInspect.Text = "Inspect"
        '
        'tsbDelete
        '
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(44, 28)
        Me.tsbDelete.Text = "Delete"
        '
        'tsbNotes
        '
        Me.tsbNotes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNotes.Name = "tsbNotes"
        Me.tsbNotes.Size = New System.Drawing.Size(42, 28)
        Me.tsbNotes.Text = "Notes"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'tsbQuickView
        '
        Me.tsbQuickView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbQuickView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbQuickView.Name = "tsbQuickView"
        Me.tsbQuickView.Size = New System.Drawing.Size(23, 28)
        Me.tsbQuickView.Text = "ToolStripButton4"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'tsbFirst
        '
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFirst.Name = "tsbFirst"
        Me.tsbFirst.Size = New System.Drawing.Size(23, 28)
        Me.tsbFirst.ToolTipText = "First Record"
        '
        'tsbPrevious
        '
        Me.tsbPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrevious.Name = "tsbPrevious"
        Me.tsbPrevious.Size = New System.Drawing.Size(23, 28)
        '
        'tsbNext
        '
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNext.Name = "tsbNext"
        Me.tsbNext.Size = New System.Drawing.Size(23, 28)
        Me.tsbNext.Text = "ToolStripButton3"
        '
        'tsbLast
        '
        Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLast.Name = "tsbLast"
        Me.tsbLast.Size = New System.Drawing.Size(23, 28)
        Me.tsbLast.Text = "ToolStripButton4"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'tsbAttachments
        '
        Me.tsbAttachments.Image = CType(resources.GetObject("tsbAttachments.Image"), System.Drawing.Image)
        Me.tsbAttachments.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAttachments.Name = "tsbAttachments"
        Me.tsbAttachments.Size = New System.Drawing.Size(112, 28)
        Me.tsbAttachments.Text = "0 Attachments"
        Me.tsbAttachments.ToolTipText = "Launch Attachments [Ctrl+T]"
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(322, 148)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(89, 13)
        Me.TeltanorLabel3.TabIndex = 250
        Me.TeltanorLabel3.Text = "Transfer Number:"
        Me.TeltanorLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'txtTransNum
        '
        Me.txtTransNum.AcceptsTab = True
        Me.txtTransNum.AllowNegativeNumbers = False
        Me.txtTransNum.AssociateLabel = Nothing
        Me.txtTransNum.AssociateLabelAutoSize = False
        Me.txtTransNum.AssociateLabelHighlightOnFocus = False
        Me.txtTransNum.AssociateLabelPadding = 0
        Me.txtTransNum.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtTransNum.AssociateLabelText = Nothing
        Me.txtTransNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTransNum.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTransNum.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTransNum.ChangeBackColorOnFocus = True
        Me.txtTransNum.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.txtTransNum.Editable = False
        Me.txtTransNum.EnforceLowerCase = False
        Me.txtTransNum.EnforceNormalCase = False
        Me.txtTransNum.EnforceUpperCase = False
        Me.txtTransNum.HasAssociateLabel = False
        Me.txtTransNum.Location = New System.Drawing.Point(417, 145)
        Me.txtTransNum.MaxLength = 6
        Me.txtTransNum.MoneyPrecision = 2
        Me.txtTransNum.Name = "txtTransNum"
        Me.txtTransNum.ReadOnly = True
        Me.txtTransNum.Size = New System.Drawing.Size(58, 20)
        Me.txtTransNum.StripTabsAndNewlinesFromClipboardText = False
        Me.txtTransNum.StripTabsFromClipboardText = True
        Me.txtTransNum.TabIndex = 249
        '
        'dtpAppDate
        '
        Me.dtpAppDate.AssociateLabel = Nothing
        Me.dtpAppDate.AssociateLabelAutoSize = False
        Me.dtpAppDate.AssociateLabelHighlightOnFocus = False
        Me.dtpAppDate.AssociateLabelPadding = 0
        Me.dtpAppDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.dtpAppDate.AssociateLabelText = Nothing
        Me.dtpAppDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpAppDate.ChangeBackColorOnFocus = True
        Me.dtpAppDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpAppDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.DateOnScreen
        Me.dtpAppDate.DateOnScreen = New Date(1899, 12, 31, 0, 0, 0, 0)
        Me.dtpAppDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.ISODate
        Me.dtpAppDate.Editable = False
        Me.dtpAppDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAppDate.HasAssociateLabel = False
        Me.dtpAppDate.Location = New System.Drawing.Point(417, 223)
        Me.dtpAppDate.Name = "dtpAppDate"
        Me.dtpAppDate.Size = New System.Drawing.Size(93, 20)
        Me.dtpAppDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Standard
        Me.dtpAppDate.TabIndex = 247
        Me.dtpAppDate.TabStop = False
        Me.dtpAppDate.Value = New Date(2018, 6, 18, 0, 0, 0, 0)
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(329, 227)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(82, 13)
        Me.TeltanorLabel2.TabIndex = 248
        Me.TeltanorLabel2.Text = "Approved Date:"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel2.WillDrawBorder = True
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
        Me.TeltanorPanel1.Location = New System.Drawing.Point(21, 492)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(887, 60)
        Me.TeltanorPanel1.TabIndex = 246
        '
        'txtDiffCredits
        '
        Me.txtDiffCredits.AllowNegativeNumbers = False
        Me.txtDiffCredits.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDiffCredits.AssociateLabel = Nothing
        Me.txtDiffCredits.AssociateLabelAutoSize = False
        Me.txtDiffCredits.AssociateLabelHighlightOnFocus = False
        Me.txtDiffCredits.AssociateLabelPadding = 0
        Me.txtDiffCredits.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtDiffCredits.AssociateLabelText = Nothing
        Me.txtDiffCredits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDiffCredits.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDiffCredits.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDiffCredits.ChangeBackColorOnFocus = True
        Me.txtDiffCredits.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllNumbers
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
        Me.txtDiffCredits.StripTabsAndNewlinesFromClipboardText = False
        Me.txtDiffCredits.StripTabsFromClipboardText = True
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
        Me.txtDiffDebits.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtDiffDebits.AssociateLabelText = Nothing
        Me.txtDiffDebits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDiffDebits.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDiffDebits.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDiffDebits.ChangeBackColorOnFocus = True
        Me.txtDiffDebits.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllNumbers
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
        Me.txtDiffDebits.StripTabsAndNewlinesFromClipboardText = False
        Me.txtDiffDebits.StripTabsFromClipboardText = True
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
        Me.txtTotalCredits.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtTotalCredits.AssociateLabelText = Nothing
        Me.txtTotalCredits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalCredits.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalCredits.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalCredits.ChangeBackColorOnFocus = True
        Me.txtTotalCredits.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllNumbers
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
        Me.txtTotalCredits.StripTabsAndNewlinesFromClipboardText = False
        Me.txtTotalCredits.StripTabsFromClipboardText = True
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
        Me.txtTotalDebits.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtTotalDebits.AssociateLabelText = Nothing
        Me.txtTotalDebits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalDebits.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalDebits.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalDebits.ChangeBackColorOnFocus = True
        Me.txtTotalDebits.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllNumbers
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
        Me.txtTotalDebits.StripTabsAndNewlinesFromClipboardText = False
        Me.txtTotalDebits.StripTabsFromClipboardText = True
        Me.txtTotalDebits.TabIndex = 2
        Me.txtTotalDebits.TabStop = False
        Me.txtTotalDebits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboDistrict
        '
        Me.cboDistrict.AssociateLabel = Nothing
        Me.cboDistrict.AssociateLabelAutoSize = False
        Me.cboDistrict.AssociateLabelHighlightOnFocus = False
        Me.cboDistrict.AssociateLabelPadding = 0
        Me.cboDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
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
        Me.cboDistrict.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboDistrict.HasAssociateLabel = False
        Me.cboDistrict.IsMasterFile = False
        Me.cboDistrict.Location = New System.Drawing.Point(417, 92)
        Me.cboDistrict.Name = "cboDistrict"
        Me.cboDistrict.Size = New System.Drawing.Size(36, 21)
        Me.cboDistrict.TabIndex = 233
        '
        'TeltanorLabel11
        '
        Me.TeltanorLabel11.AutoSize = True
        Me.TeltanorLabel11.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel11.BorderWidth = 1.3!
        Me.TeltanorLabel11.Location = New System.Drawing.Point(334, 122)
        Me.TeltanorLabel11.Name = "TeltanorLabel11"
        Me.TeltanorLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.Size = New System.Drawing.Size(77, 13)
        Me.TeltanorLabel11.TabIndex = 244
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
        Me.txtTransCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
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
        Me.txtTransCode.Location = New System.Drawing.Point(417, 119)
        Me.txtTransCode.MaxLength = 2
        Me.txtTransCode.MoneyPrecision = 2
        Me.txtTransCode.Name = "txtTransCode"
        Me.txtTransCode.ReadOnly = True
        Me.txtTransCode.Size = New System.Drawing.Size(36, 20)
        Me.txtTransCode.StripTabsAndNewlinesFromClipboardText = False
        Me.txtTransCode.StripTabsFromClipboardText = True
        Me.txtTransCode.TabIndex = 234
        '
        'dtpDate
        '
        Me.dtpDate.AssociateLabel = Nothing
        Me.dtpDate.AssociateLabelAutoSize = False
        Me.dtpDate.AssociateLabelHighlightOnFocus = False
        Me.dtpDate.AssociateLabelPadding = 0
        Me.dtpDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.dtpDate.AssociateLabelText = Nothing
        Me.dtpDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpDate.ChangeBackColorOnFocus = True
        Me.dtpDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.DateOnScreen
        Me.dtpDate.DateOnScreen = New Date(1899, 12, 31, 0, 0, 0, 0)
        Me.dtpDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.ISODate
        Me.dtpDate.Editable = False
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.HasAssociateLabel = False
        Me.dtpDate.Location = New System.Drawing.Point(417, 171)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(93, 20)
        Me.dtpDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Standard
        Me.dtpDate.TabIndex = 235
        Me.dtpDate.TabStop = False
        Me.dtpDate.Value = New Date(2018, 6, 18, 0, 0, 0, 0)
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = 1.3!
        Me.TeltanorLabel6.Location = New System.Drawing.Point(348, 200)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(63, 13)
        Me.TeltanorLabel6.TabIndex = 243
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
        Me.txtDescription.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtDescription.AssociateLabelText = Nothing
        Me.txtDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDescription.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDescription.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDescription.ChangeBackColorOnFocus = True
        Me.txtDescription.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.txtDescription.Editable = False
        Me.txtDescription.EnforceLowerCase = False
        Me.txtDescription.EnforceNormalCase = False
        Me.txtDescription.EnforceUpperCase = False
        Me.txtDescription.HasAssociateLabel = False
        Me.txtDescription.Location = New System.Drawing.Point(417, 197)
        Me.txtDescription.MaxLength = 30
        Me.txtDescription.MoneyPrecision = 2
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ReadOnly = True
        Me.txtDescription.Size = New System.Drawing.Size(214, 20)
        Me.txtDescription.StripTabsAndNewlinesFromClipboardText = False
        Me.txtDescription.StripTabsFromClipboardText = True
        Me.txtDescription.TabIndex = 236
        '
        'TeltanorLabel8
        '
        Me.TeltanorLabel8.AutoSize = True
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = 1.3!
        Me.TeltanorLabel8.Location = New System.Drawing.Point(378, 173)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(33, 13)
        Me.TeltanorLabel8.TabIndex = 241
        Me.TeltanorLabel8.Text = "Date:"
        Me.TeltanorLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel8.WillDrawBorder = True
        '
        'inpMain
        '
        Me.inpMain.Caption = Nothing
        Me.inpMain.FileSaveLocation = Nothing
        Me.inpMain.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpMain.FormHeight = 0
        Me.inpMain.FormLeft = 0
        Me.inpMain.FormTop = 0
        Me.inpMain.FormWidth = 0
        Me.inpMain.Location = New System.Drawing.Point(462, 284)
        Me.inpMain.Name = "inpMain"
        Me.inpMain.Size = New System.Drawing.Size(10, 10)
        Me.inpMain.TabIndex = 251
        Me.inpMain.Visible = False
        '
        'frmPayTrans
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 579)
        Me.Controls.Add(Me.inpMain)
        Me.Controls.Add(Me.TeltanorLabel3)
        Me.Controls.Add(Me.txtTransNum)
        Me.Controls.Add(Me.dtpAppDate)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Controls.Add(Me.cboDistrict)
        Me.Controls.Add(Me.TeltanorLabel2)
        Me.Controls.Add(Me.TeltanorLabel11)
        Me.Controls.Add(Me.txtTransCode)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TeltanorLabel6)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.TeltanorLabel8)
        Me.Controls.Add(Me.grpGrid)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmPayTrans"
        Me.ShowInTaskbar = False
        Me.Text = "frmPayTrans"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.grpGrid.ResumeLayout(False)
        Me.grpGrid.PerformLayout()
        Me.tsGrid.ResumeLayout(False)
        Me.tsGrid.PerformLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        CType(Me._AccountsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
