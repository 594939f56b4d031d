<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uctlMerge
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Panel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.cboDistrict = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cboSummType = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTranNum30 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum29 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum28 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum27 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum26 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum25 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum24 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum23 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum22 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum21 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum20 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum19 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum18 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum17 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum16 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum15 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum14 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum13 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum12 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum11 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTranNum1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel11 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtTransCode = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.dtpDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtDescription = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRangeEnd = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtRangeStart = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.cboDistrict)
        Me.Panel1.Controls.Add(Me.cboSummType)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtTranNum30)
        Me.Panel1.Controls.Add(Me.txtTranNum29)
        Me.Panel1.Controls.Add(Me.txtTranNum28)
        Me.Panel1.Controls.Add(Me.txtTranNum27)
        Me.Panel1.Controls.Add(Me.txtTranNum26)
        Me.Panel1.Controls.Add(Me.txtTranNum25)
        Me.Panel1.Controls.Add(Me.txtTranNum24)
        Me.Panel1.Controls.Add(Me.txtTranNum23)
        Me.Panel1.Controls.Add(Me.txtTranNum22)
        Me.Panel1.Controls.Add(Me.txtTranNum21)
        Me.Panel1.Controls.Add(Me.txtTranNum20)
        Me.Panel1.Controls.Add(Me.txtTranNum19)
        Me.Panel1.Controls.Add(Me.txtTranNum18)
        Me.Panel1.Controls.Add(Me.txtTranNum17)
        Me.Panel1.Controls.Add(Me.txtTranNum16)
        Me.Panel1.Controls.Add(Me.txtTranNum15)
        Me.Panel1.Controls.Add(Me.txtTranNum14)
        Me.Panel1.Controls.Add(Me.txtTranNum13)
        Me.Panel1.Controls.Add(Me.txtTranNum12)
        Me.Panel1.Controls.Add(Me.txtTranNum11)
        Me.Panel1.Controls.Add(Me.txtTranNum10)
        Me.Panel1.Controls.Add(Me.txtTranNum9)
        Me.Panel1.Controls.Add(Me.txtTranNum8)
        Me.Panel1.Controls.Add(Me.txtTranNum7)
        Me.Panel1.Controls.Add(Me.txtTranNum6)
        Me.Panel1.Controls.Add(Me.txtTranNum5)
        Me.Panel1.Controls.Add(Me.txtTranNum4)
        Me.Panel1.Controls.Add(Me.txtTranNum3)
        Me.Panel1.Controls.Add(Me.txtTranNum2)
        Me.Panel1.Controls.Add(Me.txtTranNum1)
        Me.Panel1.Controls.Add(Me.TeltanorLabel11)
        Me.Panel1.Controls.Add(Me.TeltanorLabel1)
        Me.Panel1.Controls.Add(Me.txtTransCode)
        Me.Panel1.Controls.Add(Me.TeltanorLabel4)
        Me.Panel1.Controls.Add(Me.dtpDate)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TeltanorLabel6)
        Me.Panel1.Controls.Add(Me.txtDescription)
        Me.Panel1.Controls.Add(Me.txtRangeEnd)
        Me.Panel1.Controls.Add(Me.TeltanorLabel8)
        Me.Panel1.Controls.Add(Me.TeltanorLabel2)
        Me.Panel1.Controls.Add(Me.txtRangeStart)
        Me.Panel1.Curvature = 10
        Me.Panel1.CurveMode = TELTANORSystem.GUI.Controls.CornerCurveMode.T2LHalfCircle
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel1.Size = New System.Drawing.Size(694, 547)
        Me.Panel1.TabIndex = 2
        '
        'cboDistrict
        '
        Me.cboDistrict.AssociateLabel = Nothing
        Me.cboDistrict.AssociateLabelAutoSize = False
        Me.cboDistrict.AssociateLabelHighlightOnFocus = False
        Me.cboDistrict.AssociateLabelPadding = 0
        Me.cboDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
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
        Me.cboDistrict.Location = New System.Drawing.Point(264, 105)
        Me.cboDistrict.Name = "cboDistrict"
        Me.cboDistrict.Size = New System.Drawing.Size(36, 21)
        Me.cboDistrict.TabIndex = 0
        '
        'cboSummType
        '
        Me.cboSummType.AssociateLabel = Nothing
        Me.cboSummType.AssociateLabelAutoSize = False
        Me.cboSummType.AssociateLabelHighlightOnFocus = False
        Me.cboSummType.AssociateLabelPadding = 0
        Me.cboSummType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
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
        Me.cboSummType.Location = New System.Drawing.Point(264, 211)
        Me.cboSummType.Name = "cboSummType"
        Me.cboSummType.Size = New System.Drawing.Size(134, 21)
        Me.cboSummType.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(152, 214)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 13)
        Me.Label5.TabIndex = 221
        Me.Label5.Text = "Create transfers with:"
        '
        'txtTranNum30
        '
        Me.txtTranNum30.AllowNegativeNumbers = False
        Me.txtTranNum30.AssociateLabel = Nothing
        Me.txtTranNum30.AssociateLabelAutoSize = False
        Me.txtTranNum30.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum30.AssociateLabelPadding = 0
        Me.txtTranNum30.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum30.AssociateLabelText = Nothing
        Me.txtTranNum30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum30.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum30.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum30.ChangeBackColorOnFocus = True
        Me.txtTranNum30.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum30.Editable = True
        Me.txtTranNum30.EnforceLowerCase = False
        Me.txtTranNum30.EnforceNormalCase = False
        Me.txtTranNum30.EnforceUpperCase = False
        Me.txtTranNum30.HasAssociateLabel = False
        Me.txtTranNum30.Location = New System.Drawing.Point(553, 377)
        Me.txtTranNum30.MaxLength = 6
        Me.txtTranNum30.MoneyPrecision = 2
        Me.txtTranNum30.Name = "txtTranNum30"
        Me.txtTranNum30.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum30.TabIndex = 36
        Me.txtTranNum30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum29
        '
        Me.txtTranNum29.AllowNegativeNumbers = False
        Me.txtTranNum29.AssociateLabel = Nothing
        Me.txtTranNum29.AssociateLabelAutoSize = False
        Me.txtTranNum29.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum29.AssociateLabelPadding = 0
        Me.txtTranNum29.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum29.AssociateLabelText = Nothing
        Me.txtTranNum29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum29.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum29.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum29.ChangeBackColorOnFocus = True
        Me.txtTranNum29.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum29.Editable = True
        Me.txtTranNum29.EnforceLowerCase = False
        Me.txtTranNum29.EnforceNormalCase = False
        Me.txtTranNum29.EnforceUpperCase = False
        Me.txtTranNum29.HasAssociateLabel = False
        Me.txtTranNum29.Location = New System.Drawing.Point(468, 377)
        Me.txtTranNum29.MaxLength = 6
        Me.txtTranNum29.MoneyPrecision = 2
        Me.txtTranNum29.Name = "txtTranNum29"
        Me.txtTranNum29.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum29.TabIndex = 35
        Me.txtTranNum29.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum28
        '
        Me.txtTranNum28.AllowNegativeNumbers = False
        Me.txtTranNum28.AssociateLabel = Nothing
        Me.txtTranNum28.AssociateLabelAutoSize = False
        Me.txtTranNum28.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum28.AssociateLabelPadding = 0
        Me.txtTranNum28.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum28.AssociateLabelText = Nothing
        Me.txtTranNum28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum28.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum28.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum28.ChangeBackColorOnFocus = True
        Me.txtTranNum28.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum28.Editable = True
        Me.txtTranNum28.EnforceLowerCase = False
        Me.txtTranNum28.EnforceNormalCase = False
        Me.txtTranNum28.EnforceUpperCase = False
        Me.txtTranNum28.HasAssociateLabel = False
        Me.txtTranNum28.Location = New System.Drawing.Point(383, 377)
        Me.txtTranNum28.MaxLength = 6
        Me.txtTranNum28.MoneyPrecision = 2
        Me.txtTranNum28.Name = "txtTranNum28"
        Me.txtTranNum28.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum28.TabIndex = 34
        Me.txtTranNum28.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum27
        '
        Me.txtTranNum27.AllowNegativeNumbers = False
        Me.txtTranNum27.AssociateLabel = Nothing
        Me.txtTranNum27.AssociateLabelAutoSize = False
        Me.txtTranNum27.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum27.AssociateLabelPadding = 0
        Me.txtTranNum27.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum27.AssociateLabelText = Nothing
        Me.txtTranNum27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum27.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum27.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum27.ChangeBackColorOnFocus = True
        Me.txtTranNum27.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum27.Editable = True
        Me.txtTranNum27.EnforceLowerCase = False
        Me.txtTranNum27.EnforceNormalCase = False
        Me.txtTranNum27.EnforceUpperCase = False
        Me.txtTranNum27.HasAssociateLabel = False
        Me.txtTranNum27.Location = New System.Drawing.Point(298, 377)
        Me.txtTranNum27.MaxLength = 6
        Me.txtTranNum27.MoneyPrecision = 2
        Me.txtTranNum27.Name = "txtTranNum27"
        Me.txtTranNum27.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum27.TabIndex = 33
        Me.txtTranNum27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum26
        '
        Me.txtTranNum26.AllowNegativeNumbers = False
        Me.txtTranNum26.AssociateLabel = Nothing
        Me.txtTranNum26.AssociateLabelAutoSize = False
        Me.txtTranNum26.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum26.AssociateLabelPadding = 0
        Me.txtTranNum26.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum26.AssociateLabelText = Nothing
        Me.txtTranNum26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum26.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum26.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum26.ChangeBackColorOnFocus = True
        Me.txtTranNum26.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum26.Editable = True
        Me.txtTranNum26.EnforceLowerCase = False
        Me.txtTranNum26.EnforceNormalCase = False
        Me.txtTranNum26.EnforceUpperCase = False
        Me.txtTranNum26.HasAssociateLabel = False
        Me.txtTranNum26.Location = New System.Drawing.Point(213, 377)
        Me.txtTranNum26.MaxLength = 6
        Me.txtTranNum26.MoneyPrecision = 2
        Me.txtTranNum26.Name = "txtTranNum26"
        Me.txtTranNum26.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum26.TabIndex = 32
        Me.txtTranNum26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum25
        '
        Me.txtTranNum25.AllowNegativeNumbers = False
        Me.txtTranNum25.AssociateLabel = Nothing
        Me.txtTranNum25.AssociateLabelAutoSize = False
        Me.txtTranNum25.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum25.AssociateLabelPadding = 0
        Me.txtTranNum25.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum25.AssociateLabelText = Nothing
        Me.txtTranNum25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum25.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum25.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum25.ChangeBackColorOnFocus = True
        Me.txtTranNum25.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum25.Editable = True
        Me.txtTranNum25.EnforceLowerCase = False
        Me.txtTranNum25.EnforceNormalCase = False
        Me.txtTranNum25.EnforceUpperCase = False
        Me.txtTranNum25.HasAssociateLabel = False
        Me.txtTranNum25.Location = New System.Drawing.Point(128, 377)
        Me.txtTranNum25.MaxLength = 6
        Me.txtTranNum25.MoneyPrecision = 2
        Me.txtTranNum25.Name = "txtTranNum25"
        Me.txtTranNum25.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum25.TabIndex = 31
        Me.txtTranNum25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum24
        '
        Me.txtTranNum24.AllowNegativeNumbers = False
        Me.txtTranNum24.AssociateLabel = Nothing
        Me.txtTranNum24.AssociateLabelAutoSize = False
        Me.txtTranNum24.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum24.AssociateLabelPadding = 0
        Me.txtTranNum24.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum24.AssociateLabelText = Nothing
        Me.txtTranNum24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum24.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum24.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum24.ChangeBackColorOnFocus = True
        Me.txtTranNum24.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum24.Editable = True
        Me.txtTranNum24.EnforceLowerCase = False
        Me.txtTranNum24.EnforceNormalCase = False
        Me.txtTranNum24.EnforceUpperCase = False
        Me.txtTranNum24.HasAssociateLabel = False
        Me.txtTranNum24.Location = New System.Drawing.Point(553, 351)
        Me.txtTranNum24.MaxLength = 6
        Me.txtTranNum24.MoneyPrecision = 2
        Me.txtTranNum24.Name = "txtTranNum24"
        Me.txtTranNum24.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum24.TabIndex = 30
        Me.txtTranNum24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum23
        '
        Me.txtTranNum23.AllowNegativeNumbers = False
        Me.txtTranNum23.AssociateLabel = Nothing
        Me.txtTranNum23.AssociateLabelAutoSize = False
        Me.txtTranNum23.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum23.AssociateLabelPadding = 0
        Me.txtTranNum23.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum23.AssociateLabelText = Nothing
        Me.txtTranNum23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum23.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum23.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum23.ChangeBackColorOnFocus = True
        Me.txtTranNum23.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum23.Editable = True
        Me.txtTranNum23.EnforceLowerCase = False
        Me.txtTranNum23.EnforceNormalCase = False
        Me.txtTranNum23.EnforceUpperCase = False
        Me.txtTranNum23.HasAssociateLabel = False
        Me.txtTranNum23.Location = New System.Drawing.Point(468, 351)
        Me.txtTranNum23.MaxLength = 6
        Me.txtTranNum23.MoneyPrecision = 2
        Me.txtTranNum23.Name = "txtTranNum23"
        Me.txtTranNum23.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum23.TabIndex = 29
        Me.txtTranNum23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum22
        '
        Me.txtTranNum22.AllowNegativeNumbers = False
        Me.txtTranNum22.AssociateLabel = Nothing
        Me.txtTranNum22.AssociateLabelAutoSize = False
        Me.txtTranNum22.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum22.AssociateLabelPadding = 0
        Me.txtTranNum22.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum22.AssociateLabelText = Nothing
        Me.txtTranNum22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum22.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum22.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum22.ChangeBackColorOnFocus = True
        Me.txtTranNum22.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum22.Editable = True
        Me.txtTranNum22.EnforceLowerCase = False
        Me.txtTranNum22.EnforceNormalCase = False
        Me.txtTranNum22.EnforceUpperCase = False
        Me.txtTranNum22.HasAssociateLabel = False
        Me.txtTranNum22.Location = New System.Drawing.Point(383, 351)
        Me.txtTranNum22.MaxLength = 6
        Me.txtTranNum22.MoneyPrecision = 2
        Me.txtTranNum22.Name = "txtTranNum22"
        Me.txtTranNum22.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum22.TabIndex = 28
        Me.txtTranNum22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum21
        '
        Me.txtTranNum21.AllowNegativeNumbers = False
        Me.txtTranNum21.AssociateLabel = Nothing
        Me.txtTranNum21.AssociateLabelAutoSize = False
        Me.txtTranNum21.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum21.AssociateLabelPadding = 0
        Me.txtTranNum21.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum21.AssociateLabelText = Nothing
        Me.txtTranNum21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum21.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum21.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum21.ChangeBackColorOnFocus = True
        Me.txtTranNum21.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum21.Editable = True
        Me.txtTranNum21.EnforceLowerCase = False
        Me.txtTranNum21.EnforceNormalCase = False
        Me.txtTranNum21.EnforceUpperCase = False
        Me.txtTranNum21.HasAssociateLabel = False
        Me.txtTranNum21.Location = New System.Drawing.Point(298, 351)
        Me.txtTranNum21.MaxLength = 6
        Me.txtTranNum21.MoneyPrecision = 2
        Me.txtTranNum21.Name = "txtTranNum21"
        Me.txtTranNum21.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum21.TabIndex = 27
        Me.txtTranNum21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum20
        '
        Me.txtTranNum20.AllowNegativeNumbers = False
        Me.txtTranNum20.AssociateLabel = Nothing
        Me.txtTranNum20.AssociateLabelAutoSize = False
        Me.txtTranNum20.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum20.AssociateLabelPadding = 0
        Me.txtTranNum20.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum20.AssociateLabelText = Nothing
        Me.txtTranNum20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum20.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum20.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum20.ChangeBackColorOnFocus = True
        Me.txtTranNum20.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum20.Editable = True
        Me.txtTranNum20.EnforceLowerCase = False
        Me.txtTranNum20.EnforceNormalCase = False
        Me.txtTranNum20.EnforceUpperCase = False
        Me.txtTranNum20.HasAssociateLabel = False
        Me.txtTranNum20.Location = New System.Drawing.Point(213, 351)
        Me.txtTranNum20.MaxLength = 6
        Me.txtTranNum20.MoneyPrecision = 2
        Me.txtTranNum20.Name = "txtTranNum20"
        Me.txtTranNum20.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum20.TabIndex = 26
        Me.txtTranNum20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum19
        '
        Me.txtTranNum19.AllowNegativeNumbers = False
        Me.txtTranNum19.AssociateLabel = Nothing
        Me.txtTranNum19.AssociateLabelAutoSize = False
        Me.txtTranNum19.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum19.AssociateLabelPadding = 0
        Me.txtTranNum19.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum19.AssociateLabelText = Nothing
        Me.txtTranNum19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum19.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum19.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum19.ChangeBackColorOnFocus = True
        Me.txtTranNum19.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum19.Editable = True
        Me.txtTranNum19.EnforceLowerCase = False
        Me.txtTranNum19.EnforceNormalCase = False
        Me.txtTranNum19.EnforceUpperCase = False
        Me.txtTranNum19.HasAssociateLabel = False
        Me.txtTranNum19.Location = New System.Drawing.Point(128, 351)
        Me.txtTranNum19.MaxLength = 6
        Me.txtTranNum19.MoneyPrecision = 2
        Me.txtTranNum19.Name = "txtTranNum19"
        Me.txtTranNum19.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum19.TabIndex = 25
        Me.txtTranNum19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum18
        '
        Me.txtTranNum18.AllowNegativeNumbers = False
        Me.txtTranNum18.AssociateLabel = Nothing
        Me.txtTranNum18.AssociateLabelAutoSize = False
        Me.txtTranNum18.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum18.AssociateLabelPadding = 0
        Me.txtTranNum18.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum18.AssociateLabelText = Nothing
        Me.txtTranNum18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum18.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum18.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum18.ChangeBackColorOnFocus = True
        Me.txtTranNum18.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum18.Editable = True
        Me.txtTranNum18.EnforceLowerCase = False
        Me.txtTranNum18.EnforceNormalCase = False
        Me.txtTranNum18.EnforceUpperCase = False
        Me.txtTranNum18.HasAssociateLabel = False
        Me.txtTranNum18.Location = New System.Drawing.Point(553, 325)
        Me.txtTranNum18.MaxLength = 6
        Me.txtTranNum18.MoneyPrecision = 2
        Me.txtTranNum18.Name = "txtTranNum18"
        Me.txtTranNum18.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum18.TabIndex = 24
        Me.txtTranNum18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum17
        '
        Me.txtTranNum17.AllowNegativeNumbers = False
        Me.txtTranNum17.AssociateLabel = Nothing
        Me.txtTranNum17.AssociateLabelAutoSize = False
        Me.txtTranNum17.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum17.AssociateLabelPadding = 0
        Me.txtTranNum17.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum17.AssociateLabelText = Nothing
        Me.txtTranNum17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum17.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum17.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum17.ChangeBackColorOnFocus = True
        Me.txtTranNum17.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum17.Editable = True
        Me.txtTranNum17.EnforceLowerCase = False
        Me.txtTranNum17.EnforceNormalCase = False
        Me.txtTranNum17.EnforceUpperCase = False
        Me.txtTranNum17.HasAssociateLabel = False
        Me.txtTranNum17.Location = New System.Drawing.Point(468, 325)
        Me.txtTranNum17.MaxLength = 6
        Me.txtTranNum17.MoneyPrecision = 2
        Me.txtTranNum17.Name = "txtTranNum17"
        Me.txtTranNum17.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum17.TabIndex = 23
        Me.txtTranNum17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum16
        '
        Me.txtTranNum16.AllowNegativeNumbers = False
        Me.txtTranNum16.AssociateLabel = Nothing
        Me.txtTranNum16.AssociateLabelAutoSize = False
        Me.txtTranNum16.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum16.AssociateLabelPadding = 0
        Me.txtTranNum16.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum16.AssociateLabelText = Nothing
        Me.txtTranNum16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum16.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum16.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum16.ChangeBackColorOnFocus = True
        Me.txtTranNum16.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum16.Editable = True
        Me.txtTranNum16.EnforceLowerCase = False
        Me.txtTranNum16.EnforceNormalCase = False
        Me.txtTranNum16.EnforceUpperCase = False
        Me.txtTranNum16.HasAssociateLabel = False
        Me.txtTranNum16.Location = New System.Drawing.Point(383, 325)
        Me.txtTranNum16.MaxLength = 6
        Me.txtTranNum16.MoneyPrecision = 2
        Me.txtTranNum16.Name = "txtTranNum16"
        Me.txtTranNum16.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum16.TabIndex = 22
        Me.txtTranNum16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum15
        '
        Me.txtTranNum15.AllowNegativeNumbers = False
        Me.txtTranNum15.AssociateLabel = Nothing
        Me.txtTranNum15.AssociateLabelAutoSize = False
        Me.txtTranNum15.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum15.AssociateLabelPadding = 0
        Me.txtTranNum15.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum15.AssociateLabelText = Nothing
        Me.txtTranNum15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum15.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum15.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum15.ChangeBackColorOnFocus = True
        Me.txtTranNum15.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum15.Editable = True
        Me.txtTranNum15.EnforceLowerCase = False
        Me.txtTranNum15.EnforceNormalCase = False
        Me.txtTranNum15.EnforceUpperCase = False
        Me.txtTranNum15.HasAssociateLabel = False
        Me.txtTranNum15.Location = New System.Drawing.Point(298, 325)
        Me.txtTranNum15.MaxLength = 6
        Me.txtTranNum15.MoneyPrecision = 2
        Me.txtTranNum15.Name = "txtTranNum15"
        Me.txtTranNum15.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum15.TabIndex = 21
        Me.txtTranNum15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum14
        '
        Me.txtTranNum14.AllowNegativeNumbers = False
        Me.txtTranNum14.AssociateLabel = Nothing
        Me.txtTranNum14.AssociateLabelAutoSize = False
        Me.txtTranNum14.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum14.AssociateLabelPadding = 0
        Me.txtTranNum14.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum14.AssociateLabelText = Nothing
        Me.txtTranNum14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum14.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum14.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum14.ChangeBackColorOnFocus = True
        Me.txtTranNum14.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum14.Editable = True
        Me.txtTranNum14.EnforceLowerCase = False
        Me.txtTranNum14.EnforceNormalCase = False
        Me.txtTranNum14.EnforceUpperCase = False
        Me.txtTranNum14.HasAssociateLabel = False
        Me.txtTranNum14.Location = New System.Drawing.Point(213, 325)
        Me.txtTranNum14.MaxLength = 6
        Me.txtTranNum14.MoneyPrecision = 2
        Me.txtTranNum14.Name = "txtTranNum14"
        Me.txtTranNum14.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum14.TabIndex = 20
        Me.txtTranNum14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum13
        '
        Me.txtTranNum13.AllowNegativeNumbers = False
        Me.txtTranNum13.AssociateLabel = Nothing
        Me.txtTranNum13.AssociateLabelAutoSize = False
        Me.txtTranNum13.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum13.AssociateLabelPadding = 0
        Me.txtTranNum13.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum13.AssociateLabelText = Nothing
        Me.txtTranNum13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum13.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum13.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum13.ChangeBackColorOnFocus = True
        Me.txtTranNum13.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum13.Editable = True
        Me.txtTranNum13.EnforceLowerCase = False
        Me.txtTranNum13.EnforceNormalCase = False
        Me.txtTranNum13.EnforceUpperCase = False
        Me.txtTranNum13.HasAssociateLabel = False
        Me.txtTranNum13.Location = New System.Drawing.Point(128, 325)
        Me.txtTranNum13.MaxLength = 6
        Me.txtTranNum13.MoneyPrecision = 2
        Me.txtTranNum13.Name = "txtTranNum13"
        Me.txtTranNum13.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum13.TabIndex = 19
        Me.txtTranNum13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum12
        '
        Me.txtTranNum12.AllowNegativeNumbers = False
        Me.txtTranNum12.AssociateLabel = Nothing
        Me.txtTranNum12.AssociateLabelAutoSize = False
        Me.txtTranNum12.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum12.AssociateLabelPadding = 0
        Me.txtTranNum12.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum12.AssociateLabelText = Nothing
        Me.txtTranNum12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum12.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum12.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum12.ChangeBackColorOnFocus = True
        Me.txtTranNum12.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum12.Editable = True
        Me.txtTranNum12.EnforceLowerCase = False
        Me.txtTranNum12.EnforceNormalCase = False
        Me.txtTranNum12.EnforceUpperCase = False
        Me.txtTranNum12.HasAssociateLabel = False
        Me.txtTranNum12.Location = New System.Drawing.Point(553, 299)
        Me.txtTranNum12.MaxLength = 6
        Me.txtTranNum12.MoneyPrecision = 2
        Me.txtTranNum12.Name = "txtTranNum12"
        Me.txtTranNum12.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum12.TabIndex = 18
        Me.txtTranNum12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum11
        '
        Me.txtTranNum11.AllowNegativeNumbers = False
        Me.txtTranNum11.AssociateLabel = Nothing
        Me.txtTranNum11.AssociateLabelAutoSize = False
        Me.txtTranNum11.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum11.AssociateLabelPadding = 0
        Me.txtTranNum11.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum11.AssociateLabelText = Nothing
        Me.txtTranNum11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum11.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum11.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum11.ChangeBackColorOnFocus = True
        Me.txtTranNum11.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum11.Editable = True
        Me.txtTranNum11.EnforceLowerCase = False
        Me.txtTranNum11.EnforceNormalCase = False
        Me.txtTranNum11.EnforceUpperCase = False
        Me.txtTranNum11.HasAssociateLabel = False
        Me.txtTranNum11.Location = New System.Drawing.Point(468, 299)
        Me.txtTranNum11.MaxLength = 6
        Me.txtTranNum11.MoneyPrecision = 2
        Me.txtTranNum11.Name = "txtTranNum11"
        Me.txtTranNum11.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum11.TabIndex = 17
        Me.txtTranNum11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum10
        '
        Me.txtTranNum10.AcceptsTab = True
        Me.txtTranNum10.AllowNegativeNumbers = False
        Me.txtTranNum10.AssociateLabel = Nothing
        Me.txtTranNum10.AssociateLabelAutoSize = False
        Me.txtTranNum10.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum10.AssociateLabelPadding = 0
        Me.txtTranNum10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum10.AssociateLabelText = Nothing
        Me.txtTranNum10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum10.ChangeBackColorOnFocus = True
        Me.txtTranNum10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum10.Editable = True
        Me.txtTranNum10.EnforceLowerCase = False
        Me.txtTranNum10.EnforceNormalCase = False
        Me.txtTranNum10.EnforceUpperCase = False
        Me.txtTranNum10.HasAssociateLabel = False
        Me.txtTranNum10.Location = New System.Drawing.Point(383, 299)
        Me.txtTranNum10.MaxLength = 6
        Me.txtTranNum10.MoneyPrecision = 2
        Me.txtTranNum10.Name = "txtTranNum10"
        Me.txtTranNum10.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum10.TabIndex = 16
        Me.txtTranNum10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum9
        '
        Me.txtTranNum9.AllowNegativeNumbers = False
        Me.txtTranNum9.AssociateLabel = Nothing
        Me.txtTranNum9.AssociateLabelAutoSize = False
        Me.txtTranNum9.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum9.AssociateLabelPadding = 0
        Me.txtTranNum9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum9.AssociateLabelText = Nothing
        Me.txtTranNum9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum9.ChangeBackColorOnFocus = True
        Me.txtTranNum9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum9.Editable = True
        Me.txtTranNum9.EnforceLowerCase = False
        Me.txtTranNum9.EnforceNormalCase = False
        Me.txtTranNum9.EnforceUpperCase = False
        Me.txtTranNum9.HasAssociateLabel = False
        Me.txtTranNum9.Location = New System.Drawing.Point(298, 299)
        Me.txtTranNum9.MaxLength = 6
        Me.txtTranNum9.MoneyPrecision = 2
        Me.txtTranNum9.Name = "txtTranNum9"
        Me.txtTranNum9.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum9.TabIndex = 15
        Me.txtTranNum9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum8
        '
        Me.txtTranNum8.AllowNegativeNumbers = False
        Me.txtTranNum8.AssociateLabel = Nothing
        Me.txtTranNum8.AssociateLabelAutoSize = False
        Me.txtTranNum8.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum8.AssociateLabelPadding = 0
        Me.txtTranNum8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum8.AssociateLabelText = Nothing
        Me.txtTranNum8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum8.ChangeBackColorOnFocus = True
        Me.txtTranNum8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum8.Editable = True
        Me.txtTranNum8.EnforceLowerCase = False
        Me.txtTranNum8.EnforceNormalCase = False
        Me.txtTranNum8.EnforceUpperCase = False
        Me.txtTranNum8.HasAssociateLabel = False
        Me.txtTranNum8.Location = New System.Drawing.Point(213, 299)
        Me.txtTranNum8.MaxLength = 6
        Me.txtTranNum8.MoneyPrecision = 2
        Me.txtTranNum8.Name = "txtTranNum8"
        Me.txtTranNum8.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum8.TabIndex = 14
        Me.txtTranNum8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum7
        '
        Me.txtTranNum7.AllowNegativeNumbers = False
        Me.txtTranNum7.AssociateLabel = Nothing
        Me.txtTranNum7.AssociateLabelAutoSize = False
        Me.txtTranNum7.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum7.AssociateLabelPadding = 0
        Me.txtTranNum7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum7.AssociateLabelText = Nothing
        Me.txtTranNum7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum7.ChangeBackColorOnFocus = True
        Me.txtTranNum7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum7.Editable = True
        Me.txtTranNum7.EnforceLowerCase = False
        Me.txtTranNum7.EnforceNormalCase = False
        Me.txtTranNum7.EnforceUpperCase = False
        Me.txtTranNum7.HasAssociateLabel = False
        Me.txtTranNum7.Location = New System.Drawing.Point(128, 299)
        Me.txtTranNum7.MaxLength = 6
        Me.txtTranNum7.MoneyPrecision = 2
        Me.txtTranNum7.Name = "txtTranNum7"
        Me.txtTranNum7.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum7.TabIndex = 13
        Me.txtTranNum7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum6
        '
        Me.txtTranNum6.AllowNegativeNumbers = False
        Me.txtTranNum6.AssociateLabel = Nothing
        Me.txtTranNum6.AssociateLabelAutoSize = False
        Me.txtTranNum6.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum6.AssociateLabelPadding = 0
        Me.txtTranNum6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum6.AssociateLabelText = Nothing
        Me.txtTranNum6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum6.ChangeBackColorOnFocus = True
        Me.txtTranNum6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum6.Editable = True
        Me.txtTranNum6.EnforceLowerCase = False
        Me.txtTranNum6.EnforceNormalCase = False
        Me.txtTranNum6.EnforceUpperCase = False
        Me.txtTranNum6.HasAssociateLabel = False
        Me.txtTranNum6.Location = New System.Drawing.Point(553, 273)
        Me.txtTranNum6.MaxLength = 6
        Me.txtTranNum6.MoneyPrecision = 2
        Me.txtTranNum6.Name = "txtTranNum6"
        Me.txtTranNum6.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum6.TabIndex = 12
        Me.txtTranNum6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum5
        '
        Me.txtTranNum5.AllowNegativeNumbers = False
        Me.txtTranNum5.AssociateLabel = Nothing
        Me.txtTranNum5.AssociateLabelAutoSize = False
        Me.txtTranNum5.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum5.AssociateLabelPadding = 0
        Me.txtTranNum5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum5.AssociateLabelText = Nothing
        Me.txtTranNum5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum5.ChangeBackColorOnFocus = True
        Me.txtTranNum5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum5.Editable = True
        Me.txtTranNum5.EnforceLowerCase = False
        Me.txtTranNum5.EnforceNormalCase = False
        Me.txtTranNum5.EnforceUpperCase = False
        Me.txtTranNum5.HasAssociateLabel = False
        Me.txtTranNum5.Location = New System.Drawing.Point(468, 273)
        Me.txtTranNum5.MaxLength = 6
        Me.txtTranNum5.MoneyPrecision = 2
        Me.txtTranNum5.Name = "txtTranNum5"
        Me.txtTranNum5.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum5.TabIndex = 11
        Me.txtTranNum5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum4
        '
        Me.txtTranNum4.AllowNegativeNumbers = False
        Me.txtTranNum4.AssociateLabel = Nothing
        Me.txtTranNum4.AssociateLabelAutoSize = False
        Me.txtTranNum4.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum4.AssociateLabelPadding = 0
        Me.txtTranNum4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum4.AssociateLabelText = Nothing
        Me.txtTranNum4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum4.ChangeBackColorOnFocus = True
        Me.txtTranNum4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum4.Editable = True
        Me.txtTranNum4.EnforceLowerCase = False
        Me.txtTranNum4.EnforceNormalCase = False
        Me.txtTranNum4.EnforceUpperCase = False
        Me.txtTranNum4.HasAssociateLabel = False
        Me.txtTranNum4.Location = New System.Drawing.Point(383, 273)
        Me.txtTranNum4.MaxLength = 6
        Me.txtTranNum4.MoneyPrecision = 2
        Me.txtTranNum4.Name = "txtTranNum4"
        Me.txtTranNum4.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum4.TabIndex = 10
        Me.txtTranNum4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum3
        '
        Me.txtTranNum3.AllowNegativeNumbers = False
        Me.txtTranNum3.AssociateLabel = Nothing
        Me.txtTranNum3.AssociateLabelAutoSize = False
        Me.txtTranNum3.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum3.AssociateLabelPadding = 0
        Me.txtTranNum3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum3.AssociateLabelText = Nothing
        Me.txtTranNum3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum3.ChangeBackColorOnFocus = True
        Me.txtTranNum3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum3.Editable = True
        Me.txtTranNum3.EnforceLowerCase = False
        Me.txtTranNum3.EnforceNormalCase = False
        Me.txtTranNum3.EnforceUpperCase = False
        Me.txtTranNum3.HasAssociateLabel = False
        Me.txtTranNum3.Location = New System.Drawing.Point(298, 273)
        Me.txtTranNum3.MaxLength = 6
        Me.txtTranNum3.MoneyPrecision = 2
        Me.txtTranNum3.Name = "txtTranNum3"
        Me.txtTranNum3.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum3.TabIndex = 9
        Me.txtTranNum3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum2
        '
        Me.txtTranNum2.AllowNegativeNumbers = False
        Me.txtTranNum2.AssociateLabel = Nothing
        Me.txtTranNum2.AssociateLabelAutoSize = False
        Me.txtTranNum2.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum2.AssociateLabelPadding = 0
        Me.txtTranNum2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum2.AssociateLabelText = Nothing
        Me.txtTranNum2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum2.ChangeBackColorOnFocus = True
        Me.txtTranNum2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum2.Editable = True
        Me.txtTranNum2.EnforceLowerCase = False
        Me.txtTranNum2.EnforceNormalCase = False
        Me.txtTranNum2.EnforceUpperCase = False
        Me.txtTranNum2.HasAssociateLabel = False
        Me.txtTranNum2.Location = New System.Drawing.Point(213, 273)
        Me.txtTranNum2.MaxLength = 6
        Me.txtTranNum2.MoneyPrecision = 2
        Me.txtTranNum2.Name = "txtTranNum2"
        Me.txtTranNum2.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum2.TabIndex = 8
        Me.txtTranNum2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTranNum1
        '
        Me.txtTranNum1.AllowNegativeNumbers = False
        Me.txtTranNum1.AssociateLabel = Nothing
        Me.txtTranNum1.AssociateLabelAutoSize = False
        Me.txtTranNum1.AssociateLabelHighlightOnFocus = False
        Me.txtTranNum1.AssociateLabelPadding = 0
        Me.txtTranNum1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTranNum1.AssociateLabelText = Nothing
        Me.txtTranNum1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTranNum1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTranNum1.ChangeBackColorOnFocus = True
        Me.txtTranNum1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtTranNum1.Editable = True
        Me.txtTranNum1.EnforceLowerCase = False
        Me.txtTranNum1.EnforceNormalCase = False
        Me.txtTranNum1.EnforceUpperCase = False
        Me.txtTranNum1.HasAssociateLabel = False
        Me.txtTranNum1.Location = New System.Drawing.Point(128, 273)
        Me.txtTranNum1.MaxLength = 6
        Me.txtTranNum1.MoneyPrecision = 2
        Me.txtTranNum1.Name = "txtTranNum1"
        Me.txtTranNum1.Size = New System.Drawing.Size(79, 20)
        Me.txtTranNum1.TabIndex = 7
        Me.txtTranNum1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel11
        '
        Me.TeltanorLabel11.AutoSize = True
        Me.TeltanorLabel11.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel11.BorderWidth = 1.3!
        Me.TeltanorLabel11.Location = New System.Drawing.Point(181, 136)
        Me.TeltanorLabel11.Name = "TeltanorLabel11"
        Me.TeltanorLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.Size = New System.Drawing.Size(77, 13)
        Me.TeltanorLabel11.TabIndex = 31
        Me.TeltanorLabel11.Text = "Transfer Code:"
        Me.TeltanorLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel11.WillDrawBorder = True
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(63, 276)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(59, 13)
        Me.TeltanorLabel1.TabIndex = 32
        Me.TeltanorLabel1.Text = "Transfer #:"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'txtTransCode
        '
        Me.txtTransCode.AcceptsTab = True
        Me.txtTransCode.AllowNegativeNumbers = False
        Me.txtTransCode.AssociateLabel = Nothing
        Me.txtTransCode.AssociateLabelAutoSize = False
        Me.txtTransCode.AssociateLabelHighlightOnFocus = False
        Me.txtTransCode.AssociateLabelPadding = 0
        Me.txtTransCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtTransCode.AssociateLabelText = Nothing
        Me.txtTransCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTransCode.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTransCode.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTransCode.ChangeBackColorOnFocus = True
        Me.txtTransCode.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Normal
        Me.txtTransCode.Editable = False
        Me.txtTransCode.EnforceLowerCase = False
        Me.txtTransCode.EnforceNormalCase = False
        Me.txtTransCode.EnforceUpperCase = False
        Me.txtTransCode.HasAssociateLabel = False
        Me.txtTransCode.Location = New System.Drawing.Point(264, 133)
        Me.txtTransCode.MaxLength = 2
        Me.txtTransCode.MoneyPrecision = 2
        Me.txtTransCode.Name = "txtTransCode"
        Me.txtTransCode.ReadOnly = True
        Me.txtTransCode.Size = New System.Drawing.Size(36, 20)
        Me.txtTransCode.TabIndex = 1
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Location = New System.Drawing.Point(213, 250)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(16, 13)
        Me.TeltanorLabel4.TabIndex = 6
        Me.TeltanorLabel4.Text = "to"
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'dtpDate
        '
        Me.dtpDate.AssociateLabel = Nothing
        Me.dtpDate.AssociateLabelAutoSize = False
        Me.dtpDate.AssociateLabelHighlightOnFocus = False
        Me.dtpDate.AssociateLabelPadding = 0
        Me.dtpDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.dtpDate.AssociateLabelText = Nothing
        Me.dtpDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpDate.ChangeBackColorOnFocus = True
        Me.dtpDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Blank
        Me.dtpDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.US_SHORT_DATE
        Me.dtpDate.Editable = True
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.HasAssociateLabel = False
        Me.dtpDate.Location = New System.Drawing.Point(264, 159)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(93, 20)
        Me.dtpDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.QSSDPS_Enhanced
        Me.dtpDate.TabIndex = 2
        Me.dtpDate.TabStop = False
        Me.dtpDate.Value = New Date(2007, 8, 28, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(213, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "District :"
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = 1.3!
        Me.TeltanorLabel6.Location = New System.Drawing.Point(195, 188)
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
        Me.txtDescription.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtDescription.AssociateLabelText = Nothing
        Me.txtDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDescription.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDescription.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDescription.ChangeBackColorOnFocus = True
        Me.txtDescription.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Normal
        Me.txtDescription.Editable = True
        Me.txtDescription.EnforceLowerCase = False
        Me.txtDescription.EnforceNormalCase = False
        Me.txtDescription.EnforceUpperCase = False
        Me.txtDescription.HasAssociateLabel = False
        Me.txtDescription.Location = New System.Drawing.Point(264, 185)
        Me.txtDescription.MaxLength = 30
        Me.txtDescription.MoneyPrecision = 2
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(214, 20)
        Me.txtDescription.TabIndex = 3
        '
        'txtRangeEnd
        '
        Me.txtRangeEnd.AllowNegativeNumbers = False
        Me.txtRangeEnd.AssociateLabel = Nothing
        Me.txtRangeEnd.AssociateLabelAutoSize = False
        Me.txtRangeEnd.AssociateLabelHighlightOnFocus = False
        Me.txtRangeEnd.AssociateLabelPadding = 0
        Me.txtRangeEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtRangeEnd.AssociateLabelText = Nothing
        Me.txtRangeEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRangeEnd.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRangeEnd.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRangeEnd.ChangeBackColorOnFocus = True
        Me.txtRangeEnd.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtRangeEnd.Editable = True
        Me.txtRangeEnd.EnforceLowerCase = False
        Me.txtRangeEnd.EnforceNormalCase = False
        Me.txtRangeEnd.EnforceUpperCase = False
        Me.txtRangeEnd.HasAssociateLabel = False
        Me.txtRangeEnd.Location = New System.Drawing.Point(235, 247)
        Me.txtRangeEnd.MaxLength = 6
        Me.txtRangeEnd.MoneyPrecision = 2
        Me.txtRangeEnd.Name = "txtRangeEnd"
        Me.txtRangeEnd.Size = New System.Drawing.Size(79, 20)
        Me.txtRangeEnd.TabIndex = 6
        Me.txtRangeEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel8
        '
        Me.TeltanorLabel8.AutoSize = True
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = 1.3!
        Me.TeltanorLabel8.Location = New System.Drawing.Point(225, 163)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(33, 13)
        Me.TeltanorLabel8.TabIndex = 12
        Me.TeltanorLabel8.Text = "Date:"
        Me.TeltanorLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel8.WillDrawBorder = True
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(80, 250)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(42, 13)
        Me.TeltanorLabel2.TabIndex = 4
        Me.TeltanorLabel2.Text = "Range:"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'txtRangeStart
        '
        Me.txtRangeStart.AllowNegativeNumbers = False
        Me.txtRangeStart.AssociateLabel = Nothing
        Me.txtRangeStart.AssociateLabelAutoSize = False
        Me.txtRangeStart.AssociateLabelHighlightOnFocus = False
        Me.txtRangeStart.AssociateLabelPadding = 0
        Me.txtRangeStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.DefaultPosition
        Me.txtRangeStart.AssociateLabelText = Nothing
        Me.txtRangeStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRangeStart.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRangeStart.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRangeStart.ChangeBackColorOnFocus = True
        Me.txtRangeStart.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumericWithPeriod
        Me.txtRangeStart.Editable = True
        Me.txtRangeStart.EnforceLowerCase = False
        Me.txtRangeStart.EnforceNormalCase = False
        Me.txtRangeStart.EnforceUpperCase = False
        Me.txtRangeStart.HasAssociateLabel = False
        Me.txtRangeStart.Location = New System.Drawing.Point(128, 247)
        Me.txtRangeStart.MaxLength = 6
        Me.txtRangeStart.MoneyPrecision = 2
        Me.txtRangeStart.Name = "txtRangeStart"
        Me.txtRangeStart.Size = New System.Drawing.Size(79, 20)
        Me.txtRangeStart.TabIndex = 5
        Me.txtRangeStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'uctlMerge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.MinimumSize = New System.Drawing.Size(694, 547)
        Me.Name = "uctlMerge"
        Me.Size = New System.Drawing.Size(694, 547)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents dtpDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TeltanorLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtDescription As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtRangeStart As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel8 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtRangeEnd As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtTranNum30 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum29 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum28 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum27 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum26 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum25 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum24 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum23 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum22 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum21 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum20 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum19 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum18 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum17 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum16 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum15 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum14 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum13 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum12 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum11 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTranNum1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel11 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtTransCode As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents cboSummType As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboDistrict As TELTANORSystem.GUI.Controls.TELTANORComboBox
End Class
