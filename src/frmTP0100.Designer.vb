<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTP0100
    Inherits VirtualReportForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTP0100))
        Me.tsbSaveReportPreset = New System.Windows.Forms.ToolStripButton
        Me.tsbRetrieveReportPreset = New System.Windows.Forms.ToolStripButton
        Me.tsbClearScreen = New System.Windows.Forms.ToolStripButton
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton
        Me.tsbSubmitJob = New System.Windows.Forms.ToolStripButton
        Me.tsbClose = New System.Windows.Forms.ToolStripButton
        Me.tsmRetrieveReportPreset = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSaveReportPreset = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmClearScreen = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSubmitJob = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmShowStatus = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmViewJobScript = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.cboDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbReportType = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.dtpDateEnteredEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.dtpDateEnteredStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtTranNoTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.txtTransCode = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.txtTranNoFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.dtpEndDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpStartDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbReportFormat = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbReportSort = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.txtReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnLogonDist = New System.Windows.Forms.Button
        Me.btnRemoveAll = New System.Windows.Forms.Button
        Me.btnRemoveOne = New System.Windows.Forms.Button
        Me.btnMoveAll = New System.Windows.Forms.Button
        Me.btnMoveOne = New System.Windows.Forms.Button
        Me.lstToDist = New System.Windows.Forms.ListBox
        Me.lstFromDist = New System.Windows.Forms.ListBox
        Me.lblReportInfo = New System.Windows.Forms.Label
        Me.tsMain.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsbSaveReportPreset
        '
        Me.tsbSaveReportPreset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveReportPreset.Image = CType(resources.GetObject("tsbSaveReportPreset.Image"), System.Drawing.Image)
        Me.tsbSaveReportPreset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveReportPreset.Name = "tsbSaveReportPreset"
        Me.tsbSaveReportPreset.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveReportPreset.Text = "ToolStripButton1"
        '
        'tsbRetrieveReportPreset
        '
        Me.tsbRetrieveReportPreset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRetrieveReportPreset.Image = CType(resources.GetObject("tsbRetrieveReportPreset.Image"), System.Drawing.Image)
        Me.tsbRetrieveReportPreset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRetrieveReportPreset.Name = "tsbRetrieveReportPreset"
        Me.tsbRetrieveReportPreset.Size = New System.Drawing.Size(28, 28)
        Me.tsbRetrieveReportPreset.Text = "ToolStripButton2"
        '
        'tsbClearScreen
        '
        Me.tsbClearScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearScreen.Image = CType(resources.GetObject("tsbClearScreen.Image"), System.Drawing.Image)
        Me.tsbClearScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearScreen.Name = "tsbClearScreen"
        Me.tsbClearScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbClearScreen.Text = "ToolStripButton5"
        '
        'tsMain
        '
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveReportPreset, Me.tsbRetrieveReportPreset, Me.tsbClearScreen, Me.tsbPrintScreen, Me.tsbSubmitJob, Me.tsbClose})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(700, 31)
        Me.tsMain.TabIndex = 53
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintScreen.Text = "ToolStripButton3"
        '
        'tsbSubmitJob
        '
        Me.tsbSubmitJob.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSubmitJob.Image = CType(resources.GetObject("tsbSubmitJob.Image"), System.Drawing.Image)
        Me.tsbSubmitJob.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSubmitJob.Name = "tsbSubmitJob"
        Me.tsbSubmitJob.Size = New System.Drawing.Size(28, 28)
        Me.tsbSubmitJob.Text = "ToolStripButton6"
        '
        'tsbClose
        '
        Me.tsbClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(28, 28)
        Me.tsbClose.Text = "ToolStripButton1"
        '
        'tsmRetrieveReportPreset
        '
        Me.tsmRetrieveReportPreset.Name = "tsmRetrieveReportPreset"
        Me.tsmRetrieveReportPreset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tsmRetrieveReportPreset.Size = New System.Drawing.Size(192, 22)
        Me.tsmRetrieveReportPreset.Text = "Re&trieve Preset"
        '
        'tsmSaveReportPreset
        '
        Me.tsmSaveReportPreset.Name = "tsmSaveReportPreset"
        Me.tsmSaveReportPreset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmSaveReportPreset.Size = New System.Drawing.Size(192, 22)
        Me.tsmSaveReportPreset.Text = "Save &Preset"
        '
        'tsmClearScreen
        '
        Me.tsmClearScreen.Name = "tsmClearScreen"
        Me.tsmClearScreen.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClearScreen.Size = New System.Drawing.Size(192, 22)
        Me.tsmClearScreen.Text = "&Clear Screen"
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(192, 22)
        Me.tsmPrintScreen.Text = "Print s&creen"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSaveReportPreset, Me.tsmRetrieveReportPreset, Me.tsmClearScreen, Me.tsmSubmitJob, Me.tsmPrintScreen})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSubmitJob
        '
        Me.tsmSubmitJob.Name = "tsmSubmitJob"
        Me.tsmSubmitJob.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmSubmitJob.Size = New System.Drawing.Size(192, 22)
        Me.tsmSubmitJob.Text = "&Submit"
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(189, 22)
        Me.tsmClose.Text = "C&lose"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowStatus, Me.tsmViewJobScript, Me.ToolStripSeparator1, Me.tsmClose})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmFile.Text = "&File"
        '
        'tsmShowStatus
        '
        Me.tsmShowStatus.Name = "tsmShowStatus"
        Me.tsmShowStatus.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.tsmShowStatus.Size = New System.Drawing.Size(189, 22)
        Me.tsmShowStatus.Text = "Show &status"
        '
        'tsmViewJobScript
        '
        Me.tsmViewJobScript.Name = "tsmViewJobScript"
        Me.tsmViewJobScript.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.tsmViewJobScript.Size = New System.Drawing.Size(189, 22)
        Me.tsmViewJobScript.Text = "&View job script"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(186, 6)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(700, 24)
        Me.MenuStrip1.TabIndex = 52
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 110)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(676, 290)
        Me.TabControl1.TabIndex = 55
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cboDistricts)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.cmbReportType)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.dtpDateEnteredEnd)
        Me.TabPage1.Controls.Add(Me.dtpDateEnteredStart)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.txtTranNoTo)
        Me.TabPage1.Controls.Add(Me.txtTransCode)
        Me.TabPage1.Controls.Add(Me.txtTranNoFrom)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.dtpEndDate)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.dtpStartDate)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.cmbReportFormat)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.cmbReportSort)
        Me.TabPage1.Controls.Add(Me.txtReportTitle)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(668, 264)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Main Selection"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cboDistricts
        '
        Me.cboDistricts.AssociateLabel = Nothing
        Me.cboDistricts.AssociateLabelAutoSize = False
        Me.cboDistricts.AssociateLabelHighlightOnFocus = False
        Me.cboDistricts.AssociateLabelPadding = 0
        Me.cboDistricts.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TELTANORLeftOfControl
        Me.cboDistricts.AssociateLabelText = Nothing
        Me.cboDistricts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboDistricts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDistricts.BackColor = System.Drawing.Color.White
        Me.cboDistricts.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDistricts.DropDownWidth = 300
        Me.cboDistricts.Editable = True
        Me.cboDistricts.FormattingEnabled = True
        Me.cboDistricts.GrowOnGotFocus = False
        Me.cboDistricts.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.[False]
        Me.cboDistricts.HasAssociateLabel = False
        Me.cboDistricts.IsMasterFile = False
        Me.cboDistricts.Location = New System.Drawing.Point(248, 14)
        Me.cboDistricts.Name = "cboDistricts"
        Me.cboDistricts.Size = New System.Drawing.Size(224, 21)
        Me.cboDistricts.TabIndex = 229
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(200, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 13)
        Me.Label9.TabIndex = 230
        Me.Label9.Text = "District:"
        '
        'cmbReportType
        '
        Me.cmbReportType.AssociateLabel = Nothing
        Me.cmbReportType.AssociateLabelAutoSize = False
        Me.cmbReportType.AssociateLabelHighlightOnFocus = False
        Me.cmbReportType.AssociateLabelPadding = 0
        Me.cmbReportType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TELTANORLeftOfControl
        Me.cmbReportType.AssociateLabelText = Nothing
        Me.cmbReportType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbReportType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbReportType.BackColor = System.Drawing.Color.White
        Me.cmbReportType.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbReportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportType.Editable = True
        Me.cmbReportType.FormattingEnabled = True
        Me.cmbReportType.GrowOnGotFocus = False
        Me.cmbReportType.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.[False]
        Me.cmbReportType.HasAssociateLabel = False
        Me.cmbReportType.IsMasterFile = False
        Me.cmbReportType.Location = New System.Drawing.Point(248, 229)
        Me.cmbReportType.Name = "cmbReportType"
        Me.cmbReportType.Size = New System.Drawing.Size(222, 21)
        Me.cmbReportType.TabIndex = 217
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(126, 153)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 13)
        Me.Label3.TabIndex = 226
        Me.Label3.Text = "Date entered range:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(177, 232)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 13)
        Me.Label8.TabIndex = 228
        Me.Label8.Text = "Report type:"
        '
        'dtpDateEnteredEnd
        '
        Me.dtpDateEnteredEnd.AssociateLabel = Nothing
        Me.dtpDateEnteredEnd.AssociateLabelAutoSize = False
        Me.dtpDateEnteredEnd.AssociateLabelHighlightOnFocus = False
        Me.dtpDateEnteredEnd.AssociateLabelPadding = 0
        Me.dtpDateEnteredEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TELTANORLeftOfControl
        Me.dtpDateEnteredEnd.AssociateLabelText = Nothing
        Me.dtpDateEnteredEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpDateEnteredEnd.ChangeBackColorOnFocus = True
        Me.dtpDateEnteredEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtpDateEnteredEnd.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.AllowError
        Me.dtpDateEnteredEnd.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Internal
        Me.dtpDateEnteredEnd.Editable = True
        Me.dtpDateEnteredEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateEnteredEnd.HasAssociateLabel = False
        Me.dtpDateEnteredEnd.Location = New System.Drawing.Point(358, 149)
        Me.dtpDateEnteredEnd.Name = "dtpDateEnteredEnd"
        Me.dtpDateEnteredEnd.Size = New System.Drawing.Size(83, 20)
        Me.dtpDateEnteredEnd.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.NormalDateTimePicker
        Me.dtpDateEnteredEnd.TabIndex = 214
        Me.dtpDateEnteredEnd.TabStop = False
        Me.dtpDateEnteredEnd.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'dtpDateEnteredStart
        '
        Me.dtpDateEnteredStart.AssociateLabel = Nothing
        Me.dtpDateEnteredStart.AssociateLabelAutoSize = False
        Me.dtpDateEnteredStart.AssociateLabelHighlightOnFocus = False
        Me.dtpDateEnteredStart.AssociateLabelPadding = 0
        Me.dtpDateEnteredStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TELTANORLeftOfControl
        Me.dtpDateEnteredStart.AssociateLabelText = Nothing
        Me.dtpDateEnteredStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpDateEnteredStart.ChangeBackColorOnFocus = True
        Me.dtpDateEnteredStart.CustomFormat = "MM/dd/yyyy"
        Me.dtpDateEnteredStart.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.AllowError
        Me.dtpDateEnteredStart.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Internal
        Me.dtpDateEnteredStart.Editable = True
        Me.dtpDateEnteredStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateEnteredStart.HasAssociateLabel = False
        Me.dtpDateEnteredStart.Location = New System.Drawing.Point(248, 149)
        Me.dtpDateEnteredStart.Name = "dtpDateEnteredStart"
        Me.dtpDateEnteredStart.Size = New System.Drawing.Size(83, 20)
        Me.dtpDateEnteredStart.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.NormalDateTimePicker
        Me.dtpDateEnteredStart.TabIndex = 213
        Me.dtpDateEnteredStart.TabStop = False
        Me.dtpDateEnteredStart.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(332, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 13)
        Me.Label7.TabIndex = 227
        Me.Label7.Text = "to"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(126, 126)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(116, 13)
        Me.Label13.TabIndex = 224
        Me.Label13.Text = "Transfer# range:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTranNoTo
        '
        Me.txtTranNoTo.AllowNegativeNumbers = False
        Me.txtTranNoTo.AssociateLabel = Nothing
        Me.txtTranNoTo.AssociateLabelAutoSize = False
        Me.txtTranNoTo.AssociateLabelHighlightOnFocus = False
        Me.txtTranNoTo.AssociateLabelPadding = 0
        Me.txtTranNoTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TELTANORLeftOfControl
        Me.txtTranNoTo.AssociateLabelText = Nothing
        Me.txtTranNoTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNoTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNoTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNoTo.ChangeBackColorOnFocus = True
        Me.txtTranNoTo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtTranNoTo.Editable = True
        Me.txtTranNoTo.EnforceLowerCase = False
        Me.txtTranNoTo.EnforceNormalCase = False
        Me.txtTranNoTo.EnforceUpperCase = False
        Me.txtTranNoTo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTranNoTo.HasAssociateLabel = False
        Me.txtTranNoTo.Location = New System.Drawing.Point(358, 122)
        Me.txtTranNoTo.MaxLength = 6
        Me.txtTranNoTo.MoneyPrecision = 2
        Me.txtTranNoTo.Name = "txtTranNoTo"
        Me.txtTranNoTo.Size = New System.Drawing.Size(51, 21)
        Me.txtTranNoTo.TabIndex = 212
        '
        'txtTransCode
        '
        Me.txtTransCode.AllowNegativeNumbers = False
        Me.txtTransCode.AssociateLabel = Nothing
        Me.txtTransCode.AssociateLabelAutoSize = False
        Me.txtTransCode.AssociateLabelHighlightOnFocus = False
        Me.txtTransCode.AssociateLabelPadding = 0
        Me.txtTransCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TELTANORLeftOfControl
        Me.txtTransCode.AssociateLabelText = Nothing
        Me.txtTransCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTransCode.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTransCode.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTransCode.ChangeBackColorOnFocus = True
        Me.txtTransCode.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.txtTransCode.Editable = True
        Me.txtTransCode.EnforceLowerCase = False
        Me.txtTransCode.EnforceNormalCase = False
        Me.txtTransCode.EnforceUpperCase = False
        Me.txtTransCode.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTransCode.HasAssociateLabel = False
        Me.txtTransCode.Location = New System.Drawing.Point(248, 68)
        Me.txtTransCode.MaxLength = 2
        Me.txtTransCode.MoneyPrecision = 2
        Me.txtTransCode.Name = "txtTransCode"
        Me.txtTransCode.Size = New System.Drawing.Size(38, 21)
        Me.txtTransCode.TabIndex = 208
        '
        'txtTranNoFrom
        '
        Me.txtTranNoFrom.AllowNegativeNumbers = False
        Me.txtTranNoFrom.AssociateLabel = Nothing
        Me.txtTranNoFrom.AssociateLabelAutoSize = False
        Me.txtTranNoFrom.AssociateLabelHighlightOnFocus = False
        Me.txtTranNoFrom.AssociateLabelPadding = 0
        Me.txtTranNoFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TELTANORLeftOfControl
        Me.txtTranNoFrom.AssociateLabelText = Nothing
        Me.txtTranNoFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNoFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNoFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNoFrom.ChangeBackColorOnFocus = True
        Me.txtTranNoFrom.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtTranNoFrom.Editable = True
        Me.txtTranNoFrom.EnforceLowerCase = False
        Me.txtTranNoFrom.EnforceNormalCase = False
        Me.txtTranNoFrom.EnforceUpperCase = False
        Me.txtTranNoFrom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTranNoFrom.HasAssociateLabel = False
        Me.txtTranNoFrom.Location = New System.Drawing.Point(248, 122)
        Me.txtTranNoFrom.MaxLength = 6
        Me.txtTranNoFrom.MoneyPrecision = 2
        Me.txtTranNoFrom.Name = "txtTranNoFrom"
        Me.txtTranNoFrom.Size = New System.Drawing.Size(51, 21)
        Me.txtTranNoFrom.TabIndex = 211
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(126, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 13)
        Me.Label2.TabIndex = 225
        Me.Label2.Text = "Trans Code:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(332, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 13)
        Me.Label10.TabIndex = 223
        Me.Label10.Text = "to"
        '
        'dtpEndDate
        '
        Me.dtpEndDate.AssociateLabel = Nothing
        Me.dtpEndDate.AssociateLabelAutoSize = False
        Me.dtpEndDate.AssociateLabelHighlightOnFocus = False
        Me.dtpEndDate.AssociateLabelPadding = 0
        Me.dtpEndDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TELTANORLeftOfControl
        Me.dtpEndDate.AssociateLabelText = Nothing
        Me.dtpEndDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpEndDate.ChangeBackColorOnFocus = True
        Me.dtpEndDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpEndDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.AllowError
        Me.dtpEndDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Internal
        Me.dtpEndDate.Editable = True
        Me.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndDate.HasAssociateLabel = False
        Me.dtpEndDate.Location = New System.Drawing.Point(358, 95)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(83, 20)
        Me.dtpEndDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.NormalDateTimePicker
        Me.dtpEndDate.TabIndex = 210
        Me.dtpEndDate.TabStop = False
        Me.dtpEndDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(126, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 13)
        Me.Label1.TabIndex = 221
        Me.Label1.Text = "Date range:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpStartDate
        '
        Me.dtpStartDate.AssociateLabel = Nothing
        Me.dtpStartDate.AssociateLabelAutoSize = False
        Me.dtpStartDate.AssociateLabelHighlightOnFocus = False
        Me.dtpStartDate.AssociateLabelPadding = 0
        Me.dtpStartDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TELTANORLeftOfControl
        Me.dtpStartDate.AssociateLabelText = Nothing
        Me.dtpStartDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpStartDate.ChangeBackColorOnFocus = True
        Me.dtpStartDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpStartDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.AllowError
        Me.dtpStartDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Internal
        Me.dtpStartDate.Editable = True
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartDate.HasAssociateLabel = False
        Me.dtpStartDate.Location = New System.Drawing.Point(248, 95)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(83, 20)
        Me.dtpStartDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.NormalDateTimePicker
        Me.dtpStartDate.TabIndex = 209
        Me.dtpStartDate.TabStop = False
        Me.dtpStartDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(332, 99)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 13)
        Me.Label11.TabIndex = 222
        Me.Label11.Text = "to"
        '
        'cmbReportFormat
        '
        Me.cmbReportFormat.AssociateLabel = Nothing
        Me.cmbReportFormat.AssociateLabelAutoSize = False
        Me.cmbReportFormat.AssociateLabelHighlightOnFocus = False
        Me.cmbReportFormat.AssociateLabelPadding = 0
        Me.cmbReportFormat.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TELTANORLeftOfControl
        Me.cmbReportFormat.AssociateLabelText = Nothing
        Me.cmbReportFormat.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbReportFormat.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbReportFormat.BackColor = System.Drawing.Color.White
        Me.cmbReportFormat.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbReportFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportFormat.Editable = True
        Me.cmbReportFormat.FormattingEnabled = True
        Me.cmbReportFormat.GrowOnGotFocus = False
        Me.cmbReportFormat.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.[False]
        Me.cmbReportFormat.HasAssociateLabel = False
        Me.cmbReportFormat.IsMasterFile = False
        Me.cmbReportFormat.Location = New System.Drawing.Point(248, 175)
        Me.cmbReportFormat.Name = "cmbReportFormat"
        Me.cmbReportFormat.Size = New System.Drawing.Size(224, 21)
        Me.cmbReportFormat.TabIndex = 215
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(168, 178)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 219
        Me.Label5.Text = "Report format:"
        '
        'cmbReportSort
        '
        Me.cmbReportSort.AssociateLabel = Nothing
        Me.cmbReportSort.AssociateLabelAutoSize = False
        Me.cmbReportSort.AssociateLabelHighlightOnFocus = False
        Me.cmbReportSort.AssociateLabelPadding = 0
        Me.cmbReportSort.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TELTANORLeftOfControl
        Me.cmbReportSort.AssociateLabelText = Nothing
        Me.cmbReportSort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbReportSort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbReportSort.BackColor = System.Drawing.Color.White
        Me.cmbReportSort.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbReportSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportSort.Editable = True
        Me.cmbReportSort.FormattingEnabled = True
        Me.cmbReportSort.GrowOnGotFocus = False
        Me.cmbReportSort.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.[False]
        Me.cmbReportSort.HasAssociateLabel = False
        Me.cmbReportSort.IsMasterFile = False
        Me.cmbReportSort.Location = New System.Drawing.Point(248, 202)
        Me.cmbReportSort.Name = "cmbReportSort"
        Me.cmbReportSort.Size = New System.Drawing.Size(224, 21)
        Me.cmbReportSort.TabIndex = 216
        '
        'txtReportTitle
        '
        Me.txtReportTitle.AllowNegativeNumbers = False
        Me.txtReportTitle.AssociateLabel = Nothing
        Me.txtReportTitle.AssociateLabelAutoSize = False
        Me.txtReportTitle.AssociateLabelHighlightOnFocus = False
        Me.txtReportTitle.AssociateLabelPadding = 0
        Me.txtReportTitle.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TELTANORLeftOfControl
        Me.txtReportTitle.AssociateLabelText = Nothing
        Me.txtReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtReportTitle.ChangeBackColorOnFocus = True
        Me.txtReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.txtReportTitle.Editable = True
        Me.txtReportTitle.EnforceLowerCase = False
        Me.txtReportTitle.EnforceNormalCase = False
        Me.txtReportTitle.EnforceUpperCase = False
        Me.txtReportTitle.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportTitle.HasAssociateLabel = False
        Me.txtReportTitle.Location = New System.Drawing.Point(248, 41)
        Me.txtReportTitle.MaxLength = 30
        Me.txtReportTitle.MoneyPrecision = 2
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(222, 21)
        Me.txtReportTitle.TabIndex = 207
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(181, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 220
        Me.Label6.Text = "Report title:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(199, 205)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 218
        Me.Label4.Text = "Sort by:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnLogonDist)
        Me.TabPage2.Controls.Add(Me.btnRemoveAll)
        Me.TabPage2.Controls.Add(Me.btnRemoveOne)
        Me.TabPage2.Controls.Add(Me.btnMoveAll)
        Me.TabPage2.Controls.Add(Me.btnMoveOne)
        Me.TabPage2.Controls.Add(Me.lstToDist)
        Me.TabPage2.Controls.Add(Me.lstFromDist)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(668, 264)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Districts"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnLogonDist
        '
        Me.btnLogonDist.Location = New System.Drawing.Point(285, 14)
        Me.btnLogonDist.Name = "btnLogonDist"
        Me.btnLogonDist.Size = New System.Drawing.Size(103, 25)
        Me.btnLogonDist.TabIndex = 6
        Me.btnLogonDist.Text = "District XX only"
        Me.btnLogonDist.UseVisualStyleBackColor = True
        '
        'btnRemoveAll
        '
        Me.btnRemoveAll.Location = New System.Drawing.Point(318, 180)
        Me.btnRemoveAll.Name = "btnRemoveAll"
        Me.btnRemoveAll.Size = New System.Drawing.Size(32, 28)
        Me.btnRemoveAll.TabIndex = 5
        Me.btnRemoveAll.Text = "<<"
        Me.btnRemoveAll.UseVisualStyleBackColor = True
        '
        'btnRemoveOne
        '
        Me.btnRemoveOne.Location = New System.Drawing.Point(318, 146)
        Me.btnRemoveOne.Name = "btnRemoveOne"
        Me.btnRemoveOne.Size = New System.Drawing.Size(32, 28)
        Me.btnRemoveOne.TabIndex = 4
        Me.btnRemoveOne.Text = "<"
        Me.btnRemoveOne.UseVisualStyleBackColor = True
        '
        'btnMoveAll
        '
        Me.btnMoveAll.Location = New System.Drawing.Point(318, 112)
        Me.btnMoveAll.Name = "btnMoveAll"
        Me.btnMoveAll.Size = New System.Drawing.Size(32, 28)
        Me.btnMoveAll.TabIndex = 3
        Me.btnMoveAll.Text = ">>"
        Me.btnMoveAll.UseVisualStyleBackColor = True
        '
        'btnMoveOne
        '
        Me.btnMoveOne.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btnMoveOne.Location = New System.Drawing.Point(318, 78)
        Me.btnMoveOne.Name = "btnMoveOne"
        Me.btnMoveOne.Size = New System.Drawing.Size(32, 28)
        Me.btnMoveOne.TabIndex = 2
        Me.btnMoveOne.Text = ">"
        Me.btnMoveOne.UseVisualStyleBackColor = True
        '
        'lstToDist
        '
        Me.lstToDist.FormattingEnabled = True
        Me.lstToDist.Location = New System.Drawing.Point(380, 45)
        Me.lstToDist.Name = "lstToDist"
        Me.lstToDist.Size = New System.Drawing.Size(265, 199)
        Me.lstToDist.Sorted = True
        Me.lstToDist.TabIndex = 1
        '
        'lstFromDist
        '
        Me.lstFromDist.FormattingEnabled = True
        Me.lstFromDist.Location = New System.Drawing.Point(24, 45)
        Me.lstFromDist.Name = "lstFromDist"
        Me.lstFromDist.Size = New System.Drawing.Size(265, 199)
        Me.lstFromDist.Sorted = True
        Me.lstFromDist.TabIndex = 0
        '
        'lblReportInfo
        '
        Me.lblReportInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportInfo.Location = New System.Drawing.Point(25, 89)
        Me.lblReportInfo.Name = "lblReportInfo"
        Me.lblReportInfo.Size = New System.Drawing.Size(659, 18)
        Me.lblReportInfo.TabIndex = 57
        Me.lblReportInfo.Text = "Label1"
        Me.lblReportInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmTP0100
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 442)
        Me.Controls.Add(Me.lblReportInfo)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmTP0100"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Payroll Transfers                                                                                                                              "
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsbSaveReportPreset As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRetrieveReportPreset As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClearScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSubmitJob As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmRetrieveReportPreset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveReportPreset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSubmitJob As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmViewJobScript As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cmbReportType As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDateEnteredEnd As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents dtpDateEnteredStart As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtTranNoTo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTransCode As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNoFrom As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dtpEndDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpStartDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbReportFormat As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbReportSort As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtReportTitle As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblReportInfo As System.Windows.Forms.Label
    Friend WithEvents cboDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents btnRemoveOne As System.Windows.Forms.Button
    Friend WithEvents btnMoveAll As System.Windows.Forms.Button
    Friend WithEvents btnMoveOne As System.Windows.Forms.Button
    Friend WithEvents lstToDist As System.Windows.Forms.ListBox
    Friend WithEvents lstFromDist As System.Windows.Forms.ListBox
    Friend WithEvents btnLogonDist As System.Windows.Forms.Button
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
End Class
