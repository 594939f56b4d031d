<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddTrans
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
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProcess = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbProcess = New System.Windows.Forms.ToolStripButton()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtWarrNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cboProcessBen = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cboIncludeCredits = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cboForceRemap = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnEmpLookup = New System.Windows.Forms.Button()
        Me.lblWarrDesc = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblTranDesc = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel7 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cboYear = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtCode = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtTransNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.btnWarrantGrid = New System.Windows.Forms.Button()
        Me.mnuMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'mnuProcess
        '
        Me.mnuProcess.AutoToolTip = True
        Me.mnuProcess.Name = "mnuProcess"
        Me.mnuProcess.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuProcess.Size = New System.Drawing.Size(162, 22)
        Me.mnuProcess.Text = "Process"
        Me.mnuProcess.ToolTipText = "Save this Form"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProcess, Me.ToolStripSeparator8, Me.mnuPrint})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "&Options"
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
        Me.mnuMain.Size = New System.Drawing.Size(665, 24)
        Me.mnuMain.TabIndex = 256
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'tsbProcess
        '
        Me.tsbProcess.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProcess.Name = "tsbProcess"
        Me.tsbProcess.Size = New System.Drawing.Size(51, 22)
        Me.tsbProcess.Text = "Process"
        '
        'tsMain
        '
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbProcess, Me.tsbExit, Me.ToolStripSeparator4, Me.tsbPrintScreen})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(665, 25)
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(136, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(396, 13)
        Me.Label2.TabIndex = 267
        Me.Label2.Text = "Enter a warrant number or transaction number to use to create new payroll transfe" & _
    "r."
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel3.Location = New System.Drawing.Point(6, 26)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(376, 10)
        Me.TeltanorLabel3.TabIndex = 269
        Me.TeltanorLabel3.Text = "Warrant Number:"
        Me.TeltanorLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'txtWarrNo
        '
        Me.txtWarrNo.AllowNegativeNumbers = False
        Me.txtWarrNo.AssociateLabel = Nothing
        Me.txtWarrNo.AssociateLabelAutoSize = False
        Me.txtWarrNo.AssociateLabelHighlightOnFocus = False
        Me.txtWarrNo.AssociateLabelPadding = 0
        Me.txtWarrNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtWarrNo.AssociateLabelText = Nothing
        Me.txtWarrNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarrNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarrNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarrNo.ChangeBackColorOnFocus = True
        Me.txtWarrNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numbers
        Me.txtWarrNo.Editable = True
        Me.txtWarrNo.EnforceLowerCase = False
        Me.txtWarrNo.EnforceNormalCase = False
        Me.txtWarrNo.EnforceUpperCase = False
        Me.txtWarrNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWarrNo.HasAssociateLabel = False
        Me.txtWarrNo.Location = New System.Drawing.Point(388, 21)
        Me.txtWarrNo.MaxLength = 8
        Me.txtWarrNo.MoneyPrecision = CType(2, Byte)
        Me.txtWarrNo.Name = "txtWarrNo"
        Me.txtWarrNo.Size = New System.Drawing.Size(76, 21)
        Me.txtWarrNo.TabIndex = 270
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel1.Location = New System.Drawing.Point(6, 52)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(376, 10)
        Me.TeltanorLabel1.TabIndex = 271
        Me.TeltanorLabel1.Text = "Process Benefits?:"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'cboProcessBen
        '
        Me.cboProcessBen.AssociateLabel = Nothing
        Me.cboProcessBen.AssociateLabelAutoSize = False
        Me.cboProcessBen.AssociateLabelHighlightOnFocus = False
        Me.cboProcessBen.AssociateLabelPadding = 0
        Me.cboProcessBen.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.cboProcessBen.AssociateLabelText = Nothing
        Me.cboProcessBen.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboProcessBen.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboProcessBen.BackColor = System.Drawing.Color.White
        Me.cboProcessBen.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboProcessBen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProcessBen.DropDownWidth = 50
        Me.cboProcessBen.Editable = True
        Me.cboProcessBen.FormattingEnabled = True
        Me.cboProcessBen.GrowOnGotFocus = False
        Me.cboProcessBen.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboProcessBen.HasAssociateLabel = False
        Me.cboProcessBen.IsMasterFile = False
        Me.cboProcessBen.Location = New System.Drawing.Point(388, 48)
        Me.cboProcessBen.Name = "cboProcessBen"
        Me.cboProcessBen.Size = New System.Drawing.Size(34, 21)
        Me.cboProcessBen.TabIndex = 272
        '
        'cboIncludeCredits
        '
        Me.cboIncludeCredits.AssociateLabel = Nothing
        Me.cboIncludeCredits.AssociateLabelAutoSize = False
        Me.cboIncludeCredits.AssociateLabelHighlightOnFocus = False
        Me.cboIncludeCredits.AssociateLabelPadding = 0
        Me.cboIncludeCredits.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.cboIncludeCredits.AssociateLabelText = Nothing
        Me.cboIncludeCredits.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboIncludeCredits.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIncludeCredits.BackColor = System.Drawing.Color.White
        Me.cboIncludeCredits.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboIncludeCredits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIncludeCredits.DropDownWidth = 50
        Me.cboIncludeCredits.Editable = True
        Me.cboIncludeCredits.FormattingEnabled = True
        Me.cboIncludeCredits.GrowOnGotFocus = False
        Me.cboIncludeCredits.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboIncludeCredits.HasAssociateLabel = False
        Me.cboIncludeCredits.IsMasterFile = False
        Me.cboIncludeCredits.Location = New System.Drawing.Point(388, 75)
        Me.cboIncludeCredits.Name = "cboIncludeCredits"
        Me.cboIncludeCredits.Size = New System.Drawing.Size(34, 21)
        Me.cboIncludeCredits.TabIndex = 274
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel2.Location = New System.Drawing.Point(9, 79)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(373, 10)
        Me.TeltanorLabel2.TabIndex = 273
        Me.TeltanorLabel2.Text = "Include Benefit Credits?:"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'cboForceRemap
        '
        Me.cboForceRemap.AssociateLabel = Nothing
        Me.cboForceRemap.AssociateLabelAutoSize = False
        Me.cboForceRemap.AssociateLabelHighlightOnFocus = False
        Me.cboForceRemap.AssociateLabelPadding = 0
        Me.cboForceRemap.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.cboForceRemap.AssociateLabelText = Nothing
        Me.cboForceRemap.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboForceRemap.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboForceRemap.BackColor = System.Drawing.Color.White
        Me.cboForceRemap.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboForceRemap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboForceRemap.DropDownWidth = 50
        Me.cboForceRemap.Editable = True
        Me.cboForceRemap.FormattingEnabled = True
        Me.cboForceRemap.GrowOnGotFocus = False
        Me.cboForceRemap.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboForceRemap.HasAssociateLabel = False
        Me.cboForceRemap.IsMasterFile = False
        Me.cboForceRemap.Location = New System.Drawing.Point(388, 102)
        Me.cboForceRemap.Name = "cboForceRemap"
        Me.cboForceRemap.Size = New System.Drawing.Size(34, 21)
        Me.cboForceRemap.TabIndex = 276
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel4.Location = New System.Drawing.Point(6, 106)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(376, 10)
        Me.TeltanorLabel4.TabIndex = 275
        Me.TeltanorLabel4.Text = "Force remap of benefit objects even if payroll objects are not changed?:"
        Me.TeltanorLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnWarrantGrid)
        Me.GroupBox1.Controls.Add(Me.btnEmpLookup)
        Me.GroupBox1.Controls.Add(Me.lblWarrDesc)
        Me.GroupBox1.Controls.Add(Me.txtWarrNo)
        Me.GroupBox1.Controls.Add(Me.cboForceRemap)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel3)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel4)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel1)
        Me.GroupBox1.Controls.Add(Me.cboIncludeCredits)
        Me.GroupBox1.Controls.Add(Me.cboProcessBen)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel2)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 130)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(641, 147)
        Me.GroupBox1.TabIndex = 277
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Warrant"
        '
        'btnEmpLookup
        '
        Me.btnEmpLookup.Location = New System.Drawing.Point(255, 17)
        Me.btnEmpLookup.Name = "btnEmpLookup"
        Me.btnEmpLookup.Size = New System.Drawing.Size(34, 29)
        Me.btnEmpLookup.TabIndex = 278
        Me.btnEmpLookup.UseVisualStyleBackColor = True
        '
        'lblWarrDesc
        '
        Me.lblWarrDesc.BorderColor = System.Drawing.Color.Blue
        Me.lblWarrDesc.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblWarrDesc.BorderWidth = 1.3!
        Me.lblWarrDesc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWarrDesc.Location = New System.Drawing.Point(470, 21)
        Me.lblWarrDesc.Name = "lblWarrDesc"
        Me.lblWarrDesc.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblWarrDesc.Size = New System.Drawing.Size(165, 18)
        Me.lblWarrDesc.TabIndex = 277
        Me.lblWarrDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWarrDesc.WillDrawBorder = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblTranDesc)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel7)
        Me.GroupBox2.Controls.Add(Me.cboYear)
        Me.GroupBox2.Controls.Add(Me.txtCode)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel6)
        Me.GroupBox2.Controls.Add(Me.txtTransNo)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel5)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 283)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(641, 111)
        Me.GroupBox2.TabIndex = 278
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Transfer"
        '
        'lblTranDesc
        '
        Me.lblTranDesc.BorderColor = System.Drawing.Color.Blue
        Me.lblTranDesc.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblTranDesc.BorderWidth = 1.3!
        Me.lblTranDesc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTranDesc.Location = New System.Drawing.Point(402, 22)
        Me.lblTranDesc.Name = "lblTranDesc"
        Me.lblTranDesc.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblTranDesc.Size = New System.Drawing.Size(233, 18)
        Me.lblTranDesc.TabIndex = 278
        Me.lblTranDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTranDesc.WillDrawBorder = True
        '
        'TeltanorLabel7
        '
        Me.TeltanorLabel7.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel7.BorderWidth = 1.3!
        Me.TeltanorLabel7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel7.Location = New System.Drawing.Point(6, 76)
        Me.TeltanorLabel7.Name = "TeltanorLabel7"
        Me.TeltanorLabel7.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.Size = New System.Drawing.Size(317, 18)
        Me.TeltanorLabel7.TabIndex = 275
        Me.TeltanorLabel7.Text = "Year:"
        Me.TeltanorLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel7.WillDrawBorder = True
        '
        'cboYear
        '
        Me.cboYear.AssociateLabel = Nothing
        Me.cboYear.AssociateLabelAutoSize = False
        Me.cboYear.AssociateLabelHighlightOnFocus = False
        Me.cboYear.AssociateLabelPadding = 0
        Me.cboYear.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.cboYear.AssociateLabelText = Nothing
        Me.cboYear.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboYear.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboYear.BackColor = System.Drawing.Color.White
        Me.cboYear.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboYear.DropDownWidth = 50
        Me.cboYear.Editable = True
        Me.cboYear.FormattingEnabled = True
        Me.cboYear.GrowOnGotFocus = False
        Me.cboYear.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboYear.HasAssociateLabel = False
        Me.cboYear.IsMasterFile = False
        Me.cboYear.Location = New System.Drawing.Point(330, 73)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.Size = New System.Drawing.Size(50, 21)
        Me.cboYear.TabIndex = 276
        '
        'txtCode
        '
        Me.txtCode.AllowNegativeNumbers = False
        Me.txtCode.AssociateLabel = Nothing
        Me.txtCode.AssociateLabelAutoSize = False
        Me.txtCode.AssociateLabelHighlightOnFocus = False
        Me.txtCode.AssociateLabelPadding = 0
        Me.txtCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtCode.AssociateLabelText = Nothing
        Me.txtCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCode.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCode.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCode.ChangeBackColorOnFocus = True
        Me.txtCode.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Normal
        Me.txtCode.Editable = False
        Me.txtCode.EnforceLowerCase = False
        Me.txtCode.EnforceNormalCase = False
        Me.txtCode.EnforceUpperCase = False
        Me.txtCode.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.HasAssociateLabel = False
        Me.txtCode.Location = New System.Drawing.Point(329, 46)
        Me.txtCode.MaxLength = 2
        Me.txtCode.MoneyPrecision = CType(2, Byte)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.ReadOnly = True
        Me.txtCode.Size = New System.Drawing.Size(35, 21)
        Me.txtCode.TabIndex = 274
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = 1.3!
        Me.TeltanorLabel6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel6.Location = New System.Drawing.Point(6, 50)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(317, 17)
        Me.TeltanorLabel6.TabIndex = 273
        Me.TeltanorLabel6.Text = "Code:"
        Me.TeltanorLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel6.WillDrawBorder = True
        '
        'txtTransNo
        '
        Me.txtTransNo.AcceptsReturn = True
        Me.txtTransNo.AllowNegativeNumbers = False
        Me.txtTransNo.AssociateLabel = Nothing
        Me.txtTransNo.AssociateLabelAutoSize = False
        Me.txtTransNo.AssociateLabelHighlightOnFocus = False
        Me.txtTransNo.AssociateLabelPadding = 0
        Me.txtTransNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.txtTransNo.AssociateLabelText = Nothing
        Me.txtTransNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTransNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTransNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTransNo.ChangeBackColorOnFocus = True
        Me.txtTransNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numbers
        Me.txtTransNo.Editable = True
        Me.txtTransNo.EnforceLowerCase = False
        Me.txtTransNo.EnforceNormalCase = False
        Me.txtTransNo.EnforceUpperCase = False
        Me.txtTransNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTransNo.HasAssociateLabel = False
        Me.txtTransNo.Location = New System.Drawing.Point(329, 19)
        Me.txtTransNo.MaxLength = 6
        Me.txtTransNo.MoneyPrecision = CType(2, Byte)
        Me.txtTransNo.Name = "txtTransNo"
        Me.txtTransNo.Size = New System.Drawing.Size(67, 21)
        Me.txtTransNo.TabIndex = 272
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel5.Location = New System.Drawing.Point(6, 23)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(317, 17)
        Me.TeltanorLabel5.TabIndex = 271
        Me.TeltanorLabel5.Text = "Copy from Transfer:"
        Me.TeltanorLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'btnWarrantGrid
        '
        Me.btnWarrantGrid.Location = New System.Drawing.Point(215, 17)
        Me.btnWarrantGrid.Name = "btnWarrantGrid"
        Me.btnWarrantGrid.Size = New System.Drawing.Size(34, 29)
        Me.btnWarrantGrid.TabIndex = 279
        Me.btnWarrantGrid.UseVisualStyleBackColor = True
        '
        'frmAddTrans
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(665, 459)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmAddTrans"
        Me.Text = "frmAddTrans"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents mnuProcess As ToolStripMenuItem
    Friend WithEvents mnuOptions As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents mnuPrint As ToolStripMenuItem
    Friend WithEvents mnuExit As ToolStripMenuItem
    Friend WithEvents mnuMain As MenuStrip
    Friend WithEvents mnuFile As ToolStripMenuItem
    Friend WithEvents tsbProcess As ToolStripButton
    Friend WithEvents tsMain As ToolStrip
    Friend WithEvents tsbExit As ToolStripButton
    Friend WithEvents tsbPrintScreen As ToolStripButton
    Friend WithEvents Label2 As Label
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtWarrNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents cboProcessBen As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents cboIncludeCredits As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents cboForceRemap As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TeltanorLabel7 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents cboYear As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtCode As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtTransNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents lblWarrDesc As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents lblTranDesc As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents btnEmpLookup As Button
    Friend WithEvents btnWarrantGrid As Button
End Class
