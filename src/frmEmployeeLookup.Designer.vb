<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployeeLookup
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkTerminated = New System.Windows.Forms.CheckBox()
        Me.tabSearch = New System.Windows.Forms.TabControl()
        Me.tpSSN = New System.Windows.Forms.TabPage()
        Me.txtSSN = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.tpExtRef = New System.Windows.Forms.TabPage()
        Me.txtExtRef = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.tpName = New System.Windows.Forms.TabPage()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.grdResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHistoryName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPreferredName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDistrict = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSite = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTerminated = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWorkPhone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSearchBySSN = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSearchByExternalRef = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSearchByName = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewWarrants = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox2.SuspendLayout()
        Me.tabSearch.SuspendLayout()
        Me.tpSSN.SuspendLayout()
        Me.tpExtRef.SuspendLayout()
        Me.tpName.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.chkTerminated)
        Me.GroupBox2.Controls.Add(Me.tabSearch)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 88)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(652, 102)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Search Panel"
        '
        'chkTerminated
        '
        Me.chkTerminated.AutoSize = True
        Me.chkTerminated.Location = New System.Drawing.Point(462, 52)
        Me.chkTerminated.Name = "chkTerminated"
        Me.chkTerminated.Size = New System.Drawing.Size(117, 17)
        Me.chkTerminated.TabIndex = 1
        Me.chkTerminated.Text = "Include Terminated"
        Me.chkTerminated.UseVisualStyleBackColor = True
        '
        'tabSearch
        '
        Me.tabSearch.Controls.Add(Me.tpSSN)
        Me.tabSearch.Controls.Add(Me.tpExtRef)
        Me.tabSearch.Controls.Add(Me.tpName)
        Me.tabSearch.Location = New System.Drawing.Point(21, 19)
        Me.tabSearch.Name = "tabSearch"
        Me.tabSearch.SelectedIndex = 0
        Me.tabSearch.Size = New System.Drawing.Size(354, 70)
        Me.tabSearch.TabIndex = 0
        '
        'tpSSN
        '
        Me.tpSSN.Controls.Add(Me.txtSSN)
        Me.tpSSN.Location = New System.Drawing.Point(4, 22)
        Me.tpSSN.Name = "tpSSN"
        Me.tpSSN.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSSN.Size = New System.Drawing.Size(346, 44)
        Me.tpSSN.TabIndex = 0
        Me.tpSSN.Text = "By SSN"
        Me.tpSSN.UseVisualStyleBackColor = True
        '
        'txtSSN
        '
        Me.txtSSN.AllowNegativeNumbers = False
        Me.txtSSN.AssociateLabel = Nothing
        Me.txtSSN.AssociateLabelAutoSize = False
        Me.txtSSN.AssociateLabelHighlightOnFocus = False
        Me.txtSSN.AssociateLabelPadding = 0
        Me.txtSSN.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSSN.AssociateLabelText = Nothing
        Me.txtSSN.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSSN.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSSN.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSSN.ChangeBackColorOnFocus = True
        Me.txtSSN.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.plainText
        Me.txtSSN.Editable = True
        Me.txtSSN.EnforceLowerCase = False
        Me.txtSSN.EnforceNormalCase = False
        Me.txtSSN.EnforceUpperCase = False
        Me.txtSSN.HasAssociateLabel = False
        Me.txtSSN.Location = New System.Drawing.Point(11, 8)
        Me.txtSSN.MaxLength = 9
        Me.txtSSN.MoneyPrecision = CType(2, Short)
        Me.txtSSN.Name = "txtSSN"
        Me.txtSSN.Size = New System.Drawing.Size(70, 20)
        Me.txtSSN.TabIndex = 0
        '
        'tpExtRef
        '
        Me.tpExtRef.Controls.Add(Me.txtExtRef)
        Me.tpExtRef.Location = New System.Drawing.Point(4, 22)
        Me.tpExtRef.Name = "tpExtRef"
        Me.tpExtRef.Padding = New System.Windows.Forms.Padding(3)
        Me.tpExtRef.Size = New System.Drawing.Size(346, 44)
        Me.tpExtRef.TabIndex = 1
        Me.tpExtRef.Text = "By Ext Ref"
        Me.tpExtRef.UseVisualStyleBackColor = True
        '
        'txtExtRef
        '
        Me.txtExtRef.AllowNegativeNumbers = False
        Me.txtExtRef.AssociateLabel = Nothing
        Me.txtExtRef.AssociateLabelAutoSize = False
        Me.txtExtRef.AssociateLabelHighlightOnFocus = False
        Me.txtExtRef.AssociateLabelPadding = 0
        Me.txtExtRef.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtExtRef.AssociateLabelText = Nothing
        Me.txtExtRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExtRef.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExtRef.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtExtRef.ChangeBackColorOnFocus = True
        Me.txtExtRef.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.numbersOnly
        Me.txtExtRef.Editable = True
        Me.txtExtRef.EnforceLowerCase = False
        Me.txtExtRef.EnforceNormalCase = False
        Me.txtExtRef.EnforceUpperCase = False
        Me.txtExtRef.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtRef.HasAssociateLabel = False
        Me.txtExtRef.Location = New System.Drawing.Point(11, 8)
        Me.txtExtRef.MaxLength = 6
        Me.txtExtRef.MoneyPrecision = CType(2, Short)
        Me.txtExtRef.Name = "txtExtRef"
        Me.txtExtRef.Size = New System.Drawing.Size(50, 21)
        Me.txtExtRef.TabIndex = 0
        '
        'tpName
        '
        Me.tpName.Controls.Add(Me.txtName)
        Me.tpName.Location = New System.Drawing.Point(4, 22)
        Me.tpName.Name = "tpName"
        Me.tpName.Size = New System.Drawing.Size(346, 44)
        Me.tpName.TabIndex = 2
        Me.tpName.Text = "By Name"
        Me.tpName.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(11, 8)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(155, 20)
        Me.txtName.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.grdResults)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 196)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(652, 415)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Search Results [Double click or F3 to view selected employees warrants]"
        '
        'grdResults
        '
        Me.grdResults.AllowAddNew = False
        Me.grdResults.AllowUserToAddRows = False
        Me.grdResults.AllowUserToDeleteRows = False
        Me.grdResults.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdResults.AutoTabInReadOnlyCell = False
        Me.grdResults.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdResults.ChangeCellOnRightClick = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.colHistoryName, Me.colPreferredName, Me.colDistrict, Me.DataGridViewTextBoxColumn2, Me.colG, Me.colTY, Me.colSite, Me.colBU, Me.colRC, Me.colLG, Me.colTerminated, Me.colWorkPhone})
        Me.grdResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.TextBoxColumn
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResults.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdResults.Editable = False
        Me.grdResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdResults.FileSaveLocation = ""
        Me.grdResults.GlobalGLDSYSDistrict = Nothing
        Me.grdResults.GridBold = False
        Me.grdResults.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdResults.GrowingCombo = False
        Me.grdResults.HeaderBold = False
        Me.grdResults.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdResults.ImportBypassRowsWithDuplicateData = False
        Me.grdResults.ImportColumns = 0
        Me.grdResults.ImportMaximumRows = 10000
        Me.grdResults.ImportProcessEveryAcctLine = False
        Me.grdResults.InterceptTabs = True
        Me.grdResults.JustCalculateNoOfPages = False
        Me.grdResults.Location = New System.Drawing.Point(21, 19)
        Me.grdResults.Name = "grdResults"
        Me.grdResults.Persistence = False
        Me.grdResults.PresetNewAccountClassColumnWithWildCards = False
        Me.grdResults.ProcessBackTabKeyPressed = False
        Me.grdResults.RowHeadersWidth = 25
        Me.grdResults.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdResults.RowHeight = 22
        Me.grdResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdResults.Size = New System.Drawing.Size(614, 383)
        Me.grdResults.SmartCombo = False
        Me.grdResults.TabIndex = 0
        Me.grdResults.WordWrap = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'colHistoryName
        '
        Me.colHistoryName.HeaderText = "History Name"
        Me.colHistoryName.Name = "colHistoryName"
        Me.colHistoryName.ReadOnly = True
        Me.colHistoryName.Visible = False
        '
        'colPreferredName
        '
        Me.colPreferredName.HeaderText = "Preferred Name"
        Me.colPreferredName.Name = "colPreferredName"
        Me.colPreferredName.ReadOnly = True
        Me.colPreferredName.Visible = False
        '
        'colDistrict
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colDistrict.DefaultCellStyle = DataGridViewCellStyle4
        Me.colDistrict.HeaderText = "Dist"
        Me.colDistrict.Name = "colDistrict"
        Me.colDistrict.Visible = False
        Me.colDistrict.Width = 35
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 85
        '
        'colG
        '
        Me.colG.HeaderText = "G"
        Me.colG.MaxInputLength = 6
        Me.colG.Name = "colG"
        Me.colG.ReadOnly = True
        Me.colG.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colG.Width = 30
        '
        'colTY
        '
        Me.colTY.HeaderText = "Ty"
        Me.colTY.MaxInputLength = 2
        Me.colTY.Name = "colTY"
        Me.colTY.Width = 35
        '
        'colSite
        '
        Me.colSite.HeaderText = "Site"
        Me.colSite.MaxInputLength = 4
        Me.colSite.Name = "colSite"
        Me.colSite.Width = 50
        '
        'colBU
        '
        Me.colBU.HeaderText = "BU"
        Me.colBU.MaxInputLength = 2
        Me.colBU.Name = "colBU"
        Me.colBU.Width = 35
        '
        'colRC
        '
        Me.colRC.HeaderText = "RC"
        Me.colRC.MaxInputLength = 2
        Me.colRC.Name = "colRC"
        Me.colRC.Width = 35
        '
        'colLG
        '
        Me.colLG.HeaderText = "LG"
        Me.colLG.MaxInputLength = 2
        Me.colLG.Name = "colLG"
        Me.colLG.Width = 35
        '
        'colTerminated
        '
        Me.colTerminated.HeaderText = "Terminated"
        Me.colTerminated.MaxInputLength = 10
        Me.colTerminated.Name = "colTerminated"
        '
        'colWorkPhone
        '
        Me.colWorkPhone.HeaderText = "Work Phone"
        Me.colWorkPhone.Name = "colWorkPhone"
        Me.colWorkPhone.Width = 130
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(676, 24)
        Me.mnuMain.TabIndex = 257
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
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSearchBySSN, Me.tsmSearchByExternalRef, Me.tsmSearchByName, Me.mnuViewWarrants, Me.ToolStripSeparator8, Me.mnuPrint})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'tsmSearchBySSN
        '
        Me.tsmSearchBySSN.Name = "tsmSearchBySSN"
        Me.tsmSearchBySSN.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmSearchBySSN.Size = New System.Drawing.Size(252, 22)
        Me.tsmSearchBySSN.Text = "Search by SSN"
        '
        'tsmSearchByExternalRef
        '
        Me.tsmSearchByExternalRef.Name = "tsmSearchByExternalRef"
        Me.tsmSearchByExternalRef.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsmSearchByExternalRef.Size = New System.Drawing.Size(252, 22)
        Me.tsmSearchByExternalRef.Text = "Search by External Ref"
        '
        'tsmSearchByName
        '
        Me.tsmSearchByName.Name = "tsmSearchByName"
        Me.tsmSearchByName.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmSearchByName.Size = New System.Drawing.Size(252, 22)
        Me.tsmSearchByName.Text = "Search by Name"
        '
        'mnuViewWarrants
        '
        Me.mnuViewWarrants.Name = "mnuViewWarrants"
        Me.mnuViewWarrants.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuViewWarrants.Size = New System.Drawing.Size(252, 22)
        Me.mnuViewWarrants.Text = "View Warrants"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(249, 6)
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.mnuPrint.Size = New System.Drawing.Size(252, 22)
        Me.mnuPrint.Text = "&Print Screen"
        Me.mnuPrint.ToolTipText = "Print the Screen"
        '
        'tsMain
        '
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearch, Me.tsbExit, Me.ToolStripSeparator4, Me.tsbPrintScreen})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(676, 25)
        Me.tsMain.TabIndex = 258
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbSearch
        '
        Me.tsbSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(23, 22)
        Me.tsbSearch.Text = "ToolStripButton1"
        Me.tsbSearch.ToolTipText = "Search [F3]"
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
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmEmployeeLookup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 642)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "frmEmployeeLookup"
        Me.Text = "frmEmployeeLookup"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabSearch.ResumeLayout(False)
        Me.tpSSN.ResumeLayout(False)
        Me.tpSSN.PerformLayout()
        Me.tpExtRef.ResumeLayout(False)
        Me.tpExtRef.PerformLayout()
        Me.tpName.ResumeLayout(False)
        Me.tpName.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents chkTerminated As CheckBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents grdResults As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents mnuMain As MenuStrip
    Friend WithEvents mnuFile As ToolStripMenuItem
    Friend WithEvents mnuExit As ToolStripMenuItem
    Friend WithEvents mnuOptions As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents mnuPrint As ToolStripMenuItem
    Friend WithEvents tsMain As ToolStrip
    Friend WithEvents tsbExit As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents tsbPrintScreen As ToolStripButton
    Friend WithEvents tsmSearchBySSN As ToolStripMenuItem
    Friend WithEvents tsmSearchByExternalRef As ToolStripMenuItem
    Friend WithEvents tsmSearchByName As ToolStripMenuItem
    Friend WithEvents tsbSearch As ToolStripButton
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents tabSearch As TabControl
    Friend WithEvents tpSSN As TabPage
    Friend WithEvents txtSSN As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents tpExtRef As TabPage
    Friend WithEvents txtExtRef As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents tpName As TabPage
    Friend WithEvents txtName As TextBox
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents colHistoryName As DataGridViewTextBoxColumn
    Friend WithEvents colPreferredName As DataGridViewTextBoxColumn
    Friend WithEvents colDistrict As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents colG As DataGridViewTextBoxColumn
    Friend WithEvents colTY As DataGridViewTextBoxColumn
    Friend WithEvents colSite As DataGridViewTextBoxColumn
    Friend WithEvents colBU As DataGridViewTextBoxColumn
    Friend WithEvents colRC As DataGridViewTextBoxColumn
    Friend WithEvents colLG As DataGridViewTextBoxColumn
    Friend WithEvents colTerminated As DataGridViewTextBoxColumn
    Friend WithEvents colWorkPhone As DataGridViewTextBoxColumn
    Friend WithEvents mnuViewWarrants As ToolStripMenuItem
End Class
