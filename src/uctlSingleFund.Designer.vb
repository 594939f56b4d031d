<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uctlSingleFund
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel
        Me.dtpDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbtnBoth = New System.Windows.Forms.RadioButton
        Me.dtpApproveBegin = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.txtApprovalUser = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.rbtnUnapproved = New System.Windows.Forms.RadioButton
        Me.rbtnApproved = New System.Windows.Forms.RadioButton
        Me.TeltanorLabel9 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel14 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.dtpApproveEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboDistrict = New System.Windows.Forms.ComboBox
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.txtDescription = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.txtWarrHigh = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.dtpDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.ckbSearchDetail = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.txtTranLow = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel13 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.txtWarrLow = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel11 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel7 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.txtAuditID = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.txtTranHigh = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.grdMain = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuAddWarrant = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuInspect = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuNotes = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuQuickView = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuShowHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.csmAttachments = New System.Windows.Forms.ToolStripMenuItem
        Me.inpMain = New TELTANORSystem.TELTANORInstaPrint
        Me.TeltanorPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.AutoSize = True
        Me.TeltanorPanel1.BackColor = System.Drawing.SystemColors.Control
        Me.TeltanorPanel1.BorderColor = System.Drawing.SystemColors.Control
        Me.TeltanorPanel1.Controls.Add(Me.dtpDateStart)
        Me.TeltanorPanel1.Controls.Add(Me.GroupBox1)
        Me.TeltanorPanel1.Controls.Add(Me.Label1)
        Me.TeltanorPanel1.Controls.Add(Me.cboDistrict)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel6)
        Me.TeltanorPanel1.Controls.Add(Me.txtDescription)
        Me.TeltanorPanel1.Controls.Add(Me.txtWarrHigh)
        Me.TeltanorPanel1.Controls.Add(Me.dtpDateEnd)
        Me.TeltanorPanel1.Controls.Add(Me.ckbSearchDetail)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel1)
        Me.TeltanorPanel1.Controls.Add(Me.txtTranLow)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel13)
        Me.TeltanorPanel1.Controls.Add(Me.txtWarrLow)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel11)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel7)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel8)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel4)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel3)
        Me.TeltanorPanel1.Controls.Add(Me.txtAuditID)
        Me.TeltanorPanel1.Controls.Add(Me.txtTranHigh)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel2)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.CurveMode = TELTANORSystem.GUI.Controls.CornerCurveMode.TopLeftAndBottomRight
        Me.TeltanorPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(694, 183)
        Me.TeltanorPanel1.TabIndex = 1
        '
        'dtpDateStart
        '
        Me.dtpDateStart.AssociateLabel = Nothing
        Me.dtpDateStart.AssociateLabelAutoSize = False
        Me.dtpDateStart.AssociateLabelHighlightOnFocus = False
        Me.dtpDateStart.AssociateLabelPadding = 0
        Me.dtpDateStart.AssociateLabelText = Nothing
        Me.dtpDateStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpDateStart.ChangeBackColorOnFocus = True
        Me.dtpDateStart.CustomFormat = "MM/dd/yyyy"
        Me.dtpDateStart.DateOnScreen = New Date(2007, 8, 28, 0, 0, 0, 0)
        Me.dtpDateStart.Editable = True
        Me.dtpDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateStart.HasAssociateLabel = False
        Me.dtpDateStart.Location = New System.Drawing.Point(442, 39)
        Me.dtpDateStart.Name = "dtpDateStart"
        Me.dtpDateStart.Size = New System.Drawing.Size(93, 20)
        Me.dtpDateStart.TabIndex = 5
        Me.dtpDateStart.TabStop = False
        Me.dtpDateStart.Value = New Date(2007, 8, 28, 0, 0, 0, 0)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtnBoth)
        Me.GroupBox1.Controls.Add(Me.dtpApproveBegin)
        Me.GroupBox1.Controls.Add(Me.txtApprovalUser)
        Me.GroupBox1.Controls.Add(Me.rbtnUnapproved)
        Me.GroupBox1.Controls.Add(Me.rbtnApproved)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel9)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel14)
        Me.GroupBox1.Controls.Add(Me.dtpApproveEnd)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel5)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 91)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(655, 73)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Approval Search Information"
        '
        'rbtnBoth
        '
        Me.rbtnBoth.AutoSize = True
        Me.rbtnBoth.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtnBoth.Location = New System.Drawing.Point(163, 20)
        Me.rbtnBoth.Name = "rbtnBoth"
        Me.rbtnBoth.Size = New System.Drawing.Size(157, 17)
        Me.rbtnBoth.TabIndex = 2
        Me.rbtnBoth.Text = "Approved and Unapproved:"
        Me.rbtnBoth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtnBoth.UseVisualStyleBackColor = True
        '
        'dtpApproveBegin
        '
        Me.dtpApproveBegin.AssociateLabel = Nothing
        Me.dtpApproveBegin.AssociateLabelAutoSize = False
        Me.dtpApproveBegin.AssociateLabelHighlightOnFocus = False
        Me.dtpApproveBegin.AssociateLabelPadding = 0
        Me.dtpApproveBegin.AssociateLabelText = Nothing
        Me.dtpApproveBegin.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpApproveBegin.ChangeBackColorOnFocus = True
        Me.dtpApproveBegin.CustomFormat = "MM/dd/yyyy"
        Me.dtpApproveBegin.DateOnScreen = New Date(2007, 8, 28, 0, 0, 0, 0)
        Me.dtpApproveBegin.Editable = True
        Me.dtpApproveBegin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpApproveBegin.HasAssociateLabel = False
        Me.dtpApproveBegin.Location = New System.Drawing.Point(416, 19)
        Me.dtpApproveBegin.Name = "dtpApproveBegin"
        Me.dtpApproveBegin.Size = New System.Drawing.Size(93, 20)
        Me.dtpApproveBegin.TabIndex = 3
        Me.dtpApproveBegin.TabStop = False
        Me.dtpApproveBegin.Value = New Date(2007, 8, 28, 0, 0, 0, 0)
        '
        'txtApprovalUser
        '
        Me.txtApprovalUser.AllowNegativeNumbers = False
        Me.txtApprovalUser.AssociateLabel = Nothing
        Me.txtApprovalUser.AssociateLabelAutoSize = False
        Me.txtApprovalUser.AssociateLabelHighlightOnFocus = False
        Me.txtApprovalUser.AssociateLabelPadding = 0
        Me.txtApprovalUser.AssociateLabelText = Nothing
        Me.txtApprovalUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtApprovalUser.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtApprovalUser.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtApprovalUser.ChangeBackColorOnFocus = True
        Me.txtApprovalUser.Editable = True
        Me.txtApprovalUser.EnforceLowerCase = False
        Me.txtApprovalUser.EnforceNormalCase = False
        Me.txtApprovalUser.EnforceUpperCase = False
        Me.txtApprovalUser.HasAssociateLabel = False
        Me.txtApprovalUser.Location = New System.Drawing.Point(416, 45)
        Me.txtApprovalUser.MaxLength = 4
        Me.txtApprovalUser.MoneyPrecision = 2
        Me.txtApprovalUser.Name = "txtApprovalUser"
        Me.txtApprovalUser.Size = New System.Drawing.Size(53, 20)
        Me.txtApprovalUser.StripTabsAndNewlinesFromClipboardText = False
        Me.txtApprovalUser.StripTabsFromClipboardText = True
        Me.txtApprovalUser.TabIndex = 5
        '
        'rbtnUnapproved
        '
        Me.rbtnUnapproved.AutoSize = True
        Me.rbtnUnapproved.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtnUnapproved.Location = New System.Drawing.Point(40, 43)
        Me.rbtnUnapproved.Name = "rbtnUnapproved"
        Me.rbtnUnapproved.Size = New System.Drawing.Size(87, 17)
        Me.rbtnUnapproved.TabIndex = 1
        Me.rbtnUnapproved.Text = "Unapproved:"
        Me.rbtnUnapproved.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtnUnapproved.UseVisualStyleBackColor = True
        '
        'rbtnApproved
        '
        Me.rbtnApproved.AutoSize = True
        Me.rbtnApproved.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtnApproved.Checked = True
        Me.rbtnApproved.Location = New System.Drawing.Point(53, 20)
        Me.rbtnApproved.Name = "rbtnApproved"
        Me.rbtnApproved.Size = New System.Drawing.Size(74, 17)
        Me.rbtnApproved.TabIndex = 0
        Me.rbtnApproved.TabStop = True
        Me.rbtnApproved.Text = "Approved:"
        Me.rbtnApproved.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtnApproved.UseVisualStyleBackColor = True
        '
        'TeltanorLabel9
        '
        Me.TeltanorLabel9.AutoSize = True
        Me.TeltanorLabel9.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel9.BorderWidth = 1.3!
        Me.TeltanorLabel9.Location = New System.Drawing.Point(342, 23)
        Me.TeltanorLabel9.Name = "TeltanorLabel9"
        Me.TeltanorLabel9.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.Size = New System.Drawing.Size(68, 13)
        Me.TeltanorLabel9.TabIndex = 16
        Me.TeltanorLabel9.Text = "Date Range:"
        Me.TeltanorLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel9.WillDrawBorder = True
        '
        'TeltanorLabel14
        '
        Me.TeltanorLabel14.AutoSize = True
        Me.TeltanorLabel14.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel14.BorderWidth = 1.3!
        Me.TeltanorLabel14.Location = New System.Drawing.Point(515, 22)
        Me.TeltanorLabel14.Name = "TeltanorLabel14"
        Me.TeltanorLabel14.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.Size = New System.Drawing.Size(16, 13)
        Me.TeltanorLabel14.TabIndex = 18
        Me.TeltanorLabel14.Text = "to"
        Me.TeltanorLabel14.WillDrawBorder = True
        '
        'dtpApproveEnd
        '
        Me.dtpApproveEnd.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dtpApproveEnd.AssociateLabel = Nothing
        Me.dtpApproveEnd.AssociateLabelAutoSize = False
        Me.dtpApproveEnd.AssociateLabelHighlightOnFocus = False
        Me.dtpApproveEnd.AssociateLabelPadding = 0
        Me.dtpApproveEnd.AssociateLabelText = Nothing
        Me.dtpApproveEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpApproveEnd.ChangeBackColorOnFocus = True
        Me.dtpApproveEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtpApproveEnd.DateOnScreen = New Date(2007, 8, 28, 0, 0, 0, 0)
        Me.dtpApproveEnd.Editable = True
        Me.dtpApproveEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpApproveEnd.HasAssociateLabel = False
        Me.dtpApproveEnd.Location = New System.Drawing.Point(537, 19)
        Me.dtpApproveEnd.Name = "dtpApproveEnd"
        Me.dtpApproveEnd.Size = New System.Drawing.Size(93, 20)
        Me.dtpApproveEnd.TabIndex = 4
        Me.dtpApproveEnd.TabStop = False
        Me.dtpApproveEnd.Value = New Date(2007, 8, 28, 0, 0, 0, 0)
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.AutoSize = True
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.Location = New System.Drawing.Point(344, 48)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(66, 13)
        Me.TeltanorLabel5.TabIndex = 23
        Me.TeltanorLabel5.Text = "Approval ID:"
        Me.TeltanorLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(89, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "District :"
        '
        'cboDistrict
        '
        Me.cboDistrict.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboDistrict.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDistrict.DropDownWidth = 300
        Me.cboDistrict.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDistrict.FormattingEnabled = True
        Me.cboDistrict.Location = New System.Drawing.Point(140, 13)
        Me.cboDistrict.Name = "cboDistrict"
        Me.cboDistrict.Size = New System.Drawing.Size(46, 22)
        Me.cboDistrict.Sorted = True
        Me.cboDistrict.TabIndex = 0
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = 1.3!
        Me.TeltanorLabel6.Location = New System.Drawing.Point(373, 16)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(63, 13)
        Me.TeltanorLabel6.TabIndex = 28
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
        Me.txtDescription.AssociateLabelText = Nothing
        Me.txtDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDescription.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDescription.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDescription.ChangeBackColorOnFocus = True
        Me.txtDescription.Editable = True
        Me.txtDescription.EnforceLowerCase = False
        Me.txtDescription.EnforceNormalCase = False
        Me.txtDescription.EnforceUpperCase = False
        Me.txtDescription.HasAssociateLabel = False
        Me.txtDescription.Location = New System.Drawing.Point(442, 13)
        Me.txtDescription.MaxLength = 30
        Me.txtDescription.MoneyPrecision = 2
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(214, 20)
        Me.txtDescription.StripTabsAndNewlinesFromClipboardText = False
        Me.txtDescription.StripTabsFromClipboardText = True
        Me.txtDescription.TabIndex = 2
        '
        'txtWarrHigh
        '
        Me.txtWarrHigh.AllowNegativeNumbers = False
        Me.txtWarrHigh.AssociateLabel = Nothing
        Me.txtWarrHigh.AssociateLabelAutoSize = False
        Me.txtWarrHigh.AssociateLabelHighlightOnFocus = False
        Me.txtWarrHigh.AssociateLabelPadding = 0
        Me.txtWarrHigh.AssociateLabelText = Nothing
        Me.txtWarrHigh.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarrHigh.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarrHigh.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarrHigh.ChangeBackColorOnFocus = True
        Me.txtWarrHigh.Editable = True
        Me.txtWarrHigh.EnforceLowerCase = False
        Me.txtWarrHigh.EnforceNormalCase = False
        Me.txtWarrHigh.EnforceUpperCase = False
        Me.txtWarrHigh.HasAssociateLabel = False
        Me.txtWarrHigh.Location = New System.Drawing.Point(247, 39)
        Me.txtWarrHigh.MaxLength = 8
        Me.txtWarrHigh.MoneyPrecision = 2
        Me.txtWarrHigh.Name = "txtWarrHigh"
        Me.txtWarrHigh.Size = New System.Drawing.Size(79, 20)
        Me.txtWarrHigh.StripTabsAndNewlinesFromClipboardText = False
        Me.txtWarrHigh.StripTabsFromClipboardText = True
        Me.txtWarrHigh.TabIndex = 4
        Me.txtWarrHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtpDateEnd
        '
        Me.dtpDateEnd.AssociateLabel = Nothing
        Me.dtpDateEnd.AssociateLabelAutoSize = False
        Me.dtpDateEnd.AssociateLabelHighlightOnFocus = False
        Me.dtpDateEnd.AssociateLabelPadding = 0
        Me.dtpDateEnd.AssociateLabelText = Nothing
        Me.dtpDateEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpDateEnd.ChangeBackColorOnFocus = True
        Me.dtpDateEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtpDateEnd.DateOnScreen = New Date(2007, 8, 28, 0, 0, 0, 0)
        Me.dtpDateEnd.Editable = True
        Me.dtpDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateEnd.HasAssociateLabel = False
        Me.dtpDateEnd.Location = New System.Drawing.Point(563, 39)
        Me.dtpDateEnd.Name = "dtpDateEnd"
        Me.dtpDateEnd.Size = New System.Drawing.Size(93, 20)
        Me.dtpDateEnd.TabIndex = 6
        Me.dtpDateEnd.TabStop = False
        Me.dtpDateEnd.Value = New Date(2007, 8, 28, 0, 0, 0, 0)
        '
        'ckbSearchDetail
        '
        Me.ckbSearchDetail.AutoSize = True
        Me.ckbSearchDetail.Editable = True
        Me.ckbSearchDetail.Location = New System.Drawing.Point(352, 18)
        Me.ckbSearchDetail.Name = "ckbSearchDetail"
        Me.ckbSearchDetail.Size = New System.Drawing.Size(15, 14)
        Me.ckbSearchDetail.TabIndex = 1
        Me.ckbSearchDetail.UseVisualStyleBackColor = True
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(41, 42)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(93, 13)
        Me.TeltanorLabel1.TabIndex = 0
        Me.TeltanorLabel1.Text = "Warrant # Range:"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'txtTranLow
        '
        Me.txtTranLow.AllowNegativeNumbers = False
        Me.txtTranLow.AssociateLabel = Nothing
        Me.txtTranLow.AssociateLabelAutoSize = False
        Me.txtTranLow.AssociateLabelHighlightOnFocus = False
        Me.txtTranLow.AssociateLabelPadding = 0
        Me.txtTranLow.AssociateLabelText = Nothing
        Me.txtTranLow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranLow.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranLow.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranLow.ChangeBackColorOnFocus = True
        Me.txtTranLow.Editable = True
        Me.txtTranLow.EnforceLowerCase = False
        Me.txtTranLow.EnforceNormalCase = False
        Me.txtTranLow.EnforceUpperCase = False
        Me.txtTranLow.HasAssociateLabel = False
        Me.txtTranLow.Location = New System.Drawing.Point(140, 65)
        Me.txtTranLow.MaxLength = 6
        Me.txtTranLow.MoneyPrecision = 2
        Me.txtTranLow.Name = "txtTranLow"
        Me.txtTranLow.Size = New System.Drawing.Size(79, 20)
        Me.txtTranLow.StripTabsAndNewlinesFromClipboardText = False
        Me.txtTranLow.StripTabsFromClipboardText = True
        Me.txtTranLow.TabIndex = 7
        Me.txtTranLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel13
        '
        Me.TeltanorLabel13.AutoSize = True
        Me.TeltanorLabel13.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel13.BorderWidth = 1.3!
        Me.TeltanorLabel13.Location = New System.Drawing.Point(541, 42)
        Me.TeltanorLabel13.Name = "TeltanorLabel13"
        Me.TeltanorLabel13.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.Size = New System.Drawing.Size(16, 13)
        Me.TeltanorLabel13.TabIndex = 14
        Me.TeltanorLabel13.Text = "to"
        Me.TeltanorLabel13.WillDrawBorder = True
        '
        'txtWarrLow
        '
        Me.txtWarrLow.AllowNegativeNumbers = False
        Me.txtWarrLow.AssociateLabel = Nothing
        Me.txtWarrLow.AssociateLabelAutoSize = False
        Me.txtWarrLow.AssociateLabelHighlightOnFocus = False
        Me.txtWarrLow.AssociateLabelPadding = 0
        Me.txtWarrLow.AssociateLabelText = Nothing
        Me.txtWarrLow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarrLow.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarrLow.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarrLow.ChangeBackColorOnFocus = True
        Me.txtWarrLow.Editable = True
        Me.txtWarrLow.EnforceLowerCase = False
        Me.txtWarrLow.EnforceNormalCase = False
        Me.txtWarrLow.EnforceUpperCase = False
        Me.txtWarrLow.HasAssociateLabel = False
        Me.txtWarrLow.Location = New System.Drawing.Point(140, 39)
        Me.txtWarrLow.MaxLength = 8
        Me.txtWarrLow.MoneyPrecision = 2
        Me.txtWarrLow.Name = "txtWarrLow"
        Me.txtWarrLow.Size = New System.Drawing.Size(79, 20)
        Me.txtWarrLow.StripTabsAndNewlinesFromClipboardText = False
        Me.txtWarrLow.StripTabsFromClipboardText = True
        Me.txtWarrLow.TabIndex = 3
        Me.txtWarrLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel11
        '
        Me.TeltanorLabel11.AutoSize = True
        Me.TeltanorLabel11.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel11.BorderWidth = 1.3!
        Me.TeltanorLabel11.Location = New System.Drawing.Point(388, 67)
        Me.TeltanorLabel11.Name = "TeltanorLabel11"
        Me.TeltanorLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.Size = New System.Drawing.Size(48, 13)
        Me.TeltanorLabel11.TabIndex = 10
        Me.TeltanorLabel11.Text = "Audit ID:"
        Me.TeltanorLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel11.WillDrawBorder = True
        '
        'TeltanorLabel7
        '
        Me.TeltanorLabel7.AutoSize = True
        Me.TeltanorLabel7.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel7.BorderWidth = 1.3!
        Me.TeltanorLabel7.Location = New System.Drawing.Point(216, 16)
        Me.TeltanorLabel7.Name = "TeltanorLabel7"
        Me.TeltanorLabel7.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.Size = New System.Drawing.Size(130, 13)
        Me.TeltanorLabel7.TabIndex = 1
        Me.TeltanorLabel7.Text = "Search Detail Description:"
        Me.TeltanorLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel7.WillDrawBorder = True
        '
        'TeltanorLabel8
        '
        Me.TeltanorLabel8.AutoSize = True
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = 1.3!
        Me.TeltanorLabel8.Location = New System.Drawing.Point(368, 42)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(68, 13)
        Me.TeltanorLabel8.TabIndex = 12
        Me.TeltanorLabel8.Text = "Date Range:"
        Me.TeltanorLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel8.WillDrawBorder = True
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Location = New System.Drawing.Point(225, 68)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(16, 13)
        Me.TeltanorLabel4.TabIndex = 6
        Me.TeltanorLabel4.Text = "to"
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(225, 42)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(16, 13)
        Me.TeltanorLabel3.TabIndex = 2
        Me.TeltanorLabel3.Text = "to"
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'txtAuditID
        '
        Me.txtAuditID.AcceptsTab = True
        Me.txtAuditID.AllowNegativeNumbers = False
        Me.txtAuditID.AssociateLabel = Nothing
        Me.txtAuditID.AssociateLabelAutoSize = False
        Me.txtAuditID.AssociateLabelHighlightOnFocus = False
        Me.txtAuditID.AssociateLabelPadding = 0
        Me.txtAuditID.AssociateLabelText = Nothing
        Me.txtAuditID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAuditID.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAuditID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAuditID.ChangeBackColorOnFocus = True
        Me.txtAuditID.Editable = True
        Me.txtAuditID.EnforceLowerCase = False
        Me.txtAuditID.EnforceNormalCase = False
        Me.txtAuditID.EnforceUpperCase = False
        Me.txtAuditID.HasAssociateLabel = False
        Me.txtAuditID.Location = New System.Drawing.Point(442, 65)
        Me.txtAuditID.MaxLength = 4
        Me.txtAuditID.MoneyPrecision = 2
        Me.txtAuditID.Name = "txtAuditID"
        Me.txtAuditID.Size = New System.Drawing.Size(53, 20)
        Me.txtAuditID.StripTabsAndNewlinesFromClipboardText = False
        Me.txtAuditID.StripTabsFromClipboardText = True
        Me.txtAuditID.TabIndex = 9
        '
        'txtTranHigh
        '
        Me.txtTranHigh.AllowNegativeNumbers = False
        Me.txtTranHigh.AssociateLabel = Nothing
        Me.txtTranHigh.AssociateLabelAutoSize = False
        Me.txtTranHigh.AssociateLabelHighlightOnFocus = False
        Me.txtTranHigh.AssociateLabelPadding = 0
        Me.txtTranHigh.AssociateLabelText = Nothing
        Me.txtTranHigh.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranHigh.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranHigh.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranHigh.ChangeBackColorOnFocus = True
        Me.txtTranHigh.Editable = True
        Me.txtTranHigh.EnforceLowerCase = False
        Me.txtTranHigh.EnforceNormalCase = False
        Me.txtTranHigh.EnforceUpperCase = False
        Me.txtTranHigh.HasAssociateLabel = False
        Me.txtTranHigh.Location = New System.Drawing.Point(247, 65)
        Me.txtTranHigh.MaxLength = 6
        Me.txtTranHigh.MoneyPrecision = 2
        Me.txtTranHigh.Name = "txtTranHigh"
        Me.txtTranHigh.Size = New System.Drawing.Size(79, 20)
        Me.txtTranHigh.StripTabsAndNewlinesFromClipboardText = False
        Me.txtTranHigh.StripTabsFromClipboardText = True
        Me.txtTranHigh.TabIndex = 8
        Me.txtTranHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(23, 68)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(111, 13)
        Me.TeltanorLabel2.TabIndex = 4
        Me.TeltanorLabel2.Text = "Transaction # Range:"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel2.WillDrawBorder = True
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
        Me.grdMain.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.NotSet
        Me.grdMain.ContextMenuStrip = Me.ContextMenu1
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
        Me.grdMain.FileSaveLocation = Nothing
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
        Me.grdMain.Location = New System.Drawing.Point(0, 170)
        Me.grdMain.Name = "grdMain"
        Me.grdMain.Persistence = False
        Me.grdMain.PresetNewAccountClassColumnWithWildCards = False
        Me.grdMain.ProcessBackTabKeyPressed = False
        Me.grdMain.RowHeight = 22
        Me.grdMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMain.Size = New System.Drawing.Size(694, 377)
        Me.grdMain.SmartCombo = False
        Me.grdMain.TabIndex = 2
        Me.grdMain.WordWrap = True
        '
        'ContextMenu1
        '
        Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuAddWarrant, Me.cmnuInspect, Me.cmnuDelete, Me.cmnuNotes, Me.cmnuQuickView, Me.cmnuShowHistory, Me.ToolStripSeparator1, Me.csmAttachments})
        Me.ContextMenu1.Name = "ContextMenuStrip1"
        Me.ContextMenu1.Size = New System.Drawing.Size(232, 164)
        '
        'cmnuAddWarrant
        '
        Me.cmnuAddWarrant.Name = "cmnuAddWarrant"
        Me.cmnuAddWarrant.Size = New System.Drawing.Size(231, 22)
        Me.cmnuAddWarrant.Text = "Add Transfer For This Warrant"
        '
        'cmnuInspect
        '
        Me.cmnuInspect.Name = "cmnuInspect"
        Me.cmnuInspect.Size = New System.Drawing.Size(231, 22)
        Me.cmnuInspect.Text = "Inspect"
        '
        'cmnuDelete
        '
        Me.cmnuDelete.Name = "cmnuDelete"
        Me.cmnuDelete.Size = New System.Drawing.Size(231, 22)
        Me.cmnuDelete.Text = "Delete"
        '
        'cmnuNotes
        '
        Me.cmnuNotes.Name = "cmnuNotes"
        Me.cmnuNotes.Size = New System.Drawing.Size(231, 22)
        Me.cmnuNotes.Text = "Notes"
        '
        'cmnuQuickView
        '
        Me.cmnuQuickView.Name = "cmnuQuickView"
        Me.cmnuQuickView.Size = New System.Drawing.Size(231, 22)
        Me.cmnuQuickView.Text = "Quick View"
        '
        'cmnuShowHistory
        '
        Me.cmnuShowHistory.Name = "cmnuShowHistory"
        Me.cmnuShowHistory.Size = New System.Drawing.Size(231, 22)
        Me.cmnuShowHistory.Text = "Show Transfer History"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(228, 6)
        '
        'csmAttachments
        '
        Me.csmAttachments.Name = "csmAttachments"
        Me.csmAttachments.Size = New System.Drawing.Size(231, 22)
        Me.csmAttachments.Text = "Attachments"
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
        Me.inpMain.Location = New System.Drawing.Point(352, 314)
        Me.inpMain.Name = "inpMain"
        Me.inpMain.Size = New System.Drawing.Size(10, 10)
        Me.inpMain.TabIndex = 68
        Me.inpMain.Visible = False
        '
        'uctlSingleFund
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Controls.Add(Me.inpMain)
        Me.Controls.Add(Me.grdMain)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.DoubleBuffered = True
        Me.MinimumSize = New System.Drawing.Size(694, 547)
        Me.Name = "uctlSingleFund"
        Me.Size = New System.Drawing.Size(694, 547)
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TeltanorPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents TeltanorLabel8 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel9 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents dtpDateEnd As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents TeltanorLabel14 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel13 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents dtpApproveBegin As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents dtpApproveEnd As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents txtTranHigh As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtWarrHigh As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtTranLow As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWarrLow As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel11 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtAuditID As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtApprovalUser As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents grdMain As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents TeltanorLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtDescription As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboDistrict As System.Windows.Forms.ComboBox
    Friend WithEvents ckbSearchDetail As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents TeltanorLabel7 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnBoth As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnUnapproved As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnApproved As System.Windows.Forms.RadioButton
    Friend WithEvents dtpDateStart As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuNotes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuInspect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuQuickView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents inpMain As TELTANORSystem.TELTANORInstaPrint
    Friend WithEvents cmnuAddWarrant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuShowHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csmAttachments As System.Windows.Forms.ToolStripMenuItem

End Class
