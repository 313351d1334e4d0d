Partial Class PrilaRoDialog
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.EdiData = New System.Data.DataSet()
        Me.ConfigurationData = New System.Data.DataSet()
        Me.RenvetecDoorFrameXmlMappingData = New PrilaRo.RenvetecDoorFrameXmlMappingData()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.StatusListBox = New System.Windows.Forms.ListBox()
        Me.SendButton = New System.Windows.Forms.Button()
        Me.ShipViaLabel = New System.Windows.Forms.Label()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.NoteTextBox = New System.Windows.Forms.TextBox()
        Me.ShipViaComboBox = New System.Windows.Forms.ComboBox()
        Me.ShipViaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CarrierLabel = New System.Windows.Forms.Label()
        Me.CarrierBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PrepaidCollectBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CarrierComboBox = New System.Windows.Forms.ComboBox()
        Me.PrepaidCollectComboBox = New System.Windows.Forms.ComboBox()
        Me.PrepaidCollectLabel = New System.Windows.Forms.Label()
        Me.TransferShipmentGroupBox = New System.Windows.Forms.GroupBox()
        Me.TransferPointLabel = New System.Windows.Forms.Label()
        Me.TransferPointComboBox = New System.Windows.Forms.ComboBox()
        Me.TransferPointBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TransferCarrierComboBox = New System.Windows.Forms.ComboBox()
        Me.TransferCarrierBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TransferShipViaComboBox = New System.Windows.Forms.ComboBox()
        Me.TransferShipViaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TransferCarrierLabel = New System.Windows.Forms.Label()
        Me.TransferShipViaLabel = New System.Windows.Forms.Label()
        Me.QuotePrefixLabel = New System.Windows.Forms.Label()
        Me.QuotePrefixComboBox = New System.Windows.Forms.ComboBox()
        Me.QuotePrefixBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.QuoteRevisionComboBox = New System.Windows.Forms.ComboBox()
        Me.QuoteNumberLabel = New System.Windows.Forms.Label()
        Me.QuoteNumberTextBox = New System.Windows.Forms.TextBox()
        Me.QuoteRevisionLabel = New System.Windows.Forms.Label()
        Me.ProgramTypeLabel = New System.Windows.Forms.Label()
        Me.ProgramTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.ProgramTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenvetecTabControl = New System.Windows.Forms.TabControl()
        Me.StatusTabPage = New System.Windows.Forms.TabPage()
        Me.ProgramTypesTabPage = New System.Windows.Forms.TabPage()
        Me.ProgramTypesDataGridView = New System.Windows.Forms.DataGridView()
        Me.ProgramTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProgramTypeDescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SortDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProgramTypesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UseEdgeCheckBox = New System.Windows.Forms.CheckBox()
        CType(Me.EdiData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfigurationData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenvetecDoorFrameXmlMappingData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShipViaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CarrierBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrepaidCollectBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TransferShipmentGroupBox.SuspendLayout()
        CType(Me.TransferPointBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TransferCarrierBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TransferShipViaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuotePrefixBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RenvetecTabControl.SuspendLayout()
        Me.StatusTabPage.SuspendLayout()
        Me.ProgramTypesTabPage.SuspendLayout()
        CType(Me.ProgramTypesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramTypesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EdiData
        '
        Me.EdiData.DataSetName = "EdiData"
        Me.EdiData.EnforceConstraints = False
        '
        'ConfigurationData
        '
        Me.ConfigurationData.DataSetName = "ConfigurationData"
        Me.ConfigurationData.EnforceConstraints = False
        '
        'RenvetecDoorFrameXmlMappingData
        '
        Me.RenvetecDoorFrameXmlMappingData.DataSetName = "RenvetecDoorFrameXmlMappingData"
        Me.RenvetecDoorFrameXmlMappingData.EnforceConstraints = False
        Me.RenvetecDoorFrameXmlMappingData.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Enabled = False
        Me.CloseButton.Location = New System.Drawing.Point(582, 531)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 19
        Me.CloseButton.Text = "Cancel"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'StatusListBox
        '
        Me.StatusListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusListBox.FormattingEnabled = True
        Me.StatusListBox.HorizontalScrollbar = True
        Me.StatusListBox.IntegralHeight = False
        Me.StatusListBox.Location = New System.Drawing.Point(3, 3)
        Me.StatusListBox.Name = "StatusListBox"
        Me.StatusListBox.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.StatusListBox.Size = New System.Drawing.Size(658, 304)
        Me.StatusListBox.TabIndex = 0
        '
        'SendButton
        '
        Me.SendButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SendButton.Enabled = False
        Me.SendButton.Location = New System.Drawing.Point(486, 531)
        Me.SendButton.Name = "SendButton"
        Me.SendButton.Size = New System.Drawing.Size(75, 23)
        Me.SendButton.TabIndex = 18
        Me.SendButton.Text = "Send"
        Me.SendButton.UseVisualStyleBackColor = True
        '
        'ShipViaLabel
        '
        Me.ShipViaLabel.Location = New System.Drawing.Point(8, 56)
        Me.ShipViaLabel.Name = "ShipViaLabel"
        Me.ShipViaLabel.Size = New System.Drawing.Size(112, 24)
        Me.ShipViaLabel.TabIndex = 8
        Me.ShipViaLabel.Text = "Ship Via"
        Me.ShipViaLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(8, 136)
        Me.NoteLabel.Name = "NoteLabel"
        Me.NoteLabel.Size = New System.Drawing.Size(112, 24)
        Me.NoteLabel.TabIndex = 15
        Me.NoteLabel.Text = "Shipping Instructions"
        Me.NoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NoteTextBox
        '
        Me.NoteTextBox.AcceptsReturn = True
        Me.NoteTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NoteTextBox.Location = New System.Drawing.Point(120, 136)
        Me.NoteTextBox.Multiline = True
        Me.NoteTextBox.Name = "NoteTextBox"
        Me.NoteTextBox.Size = New System.Drawing.Size(552, 48)
        Me.NoteTextBox.TabIndex = 16
        '
        'ShipViaComboBox
        '
        Me.ShipViaComboBox.DataSource = Me.ShipViaBindingSource
        Me.ShipViaComboBox.DisplayMember = "Display"
        Me.ShipViaComboBox.FormattingEnabled = True
        Me.ShipViaComboBox.Location = New System.Drawing.Point(120, 56)
        Me.ShipViaComboBox.Name = "ShipViaComboBox"
        Me.ShipViaComboBox.Size = New System.Drawing.Size(192, 21)
        Me.ShipViaComboBox.TabIndex = 9
        Me.ShipViaComboBox.ValueMember = "ShipViaId"
        '
        'ShipViaBindingSource
        '
        Me.ShipViaBindingSource.DataMember = "ShipVia"
        Me.ShipViaBindingSource.DataSource = Me.RenvetecDoorFrameXmlMappingData
        '
        'CarrierLabel
        '
        Me.CarrierLabel.Location = New System.Drawing.Point(8, 80)
        Me.CarrierLabel.Name = "CarrierLabel"
        Me.CarrierLabel.Size = New System.Drawing.Size(112, 24)
        Me.CarrierLabel.TabIndex = 10
        Me.CarrierLabel.Text = "Carrier"
        Me.CarrierLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CarrierBindingSource
        '
        Me.CarrierBindingSource.DataMember = "Carrier"
        Me.CarrierBindingSource.DataSource = Me.RenvetecDoorFrameXmlMappingData
        '
        'PrepaidCollectBindingSource
        '
        Me.PrepaidCollectBindingSource.DataMember = "PrepaidCollect"
        Me.PrepaidCollectBindingSource.DataSource = Me.RenvetecDoorFrameXmlMappingData
        '
        'CarrierComboBox
        '
        Me.CarrierComboBox.DataSource = Me.CarrierBindingSource
        Me.CarrierComboBox.DisplayMember = "Display"
        Me.CarrierComboBox.FormattingEnabled = True
        Me.CarrierComboBox.Location = New System.Drawing.Point(120, 80)
        Me.CarrierComboBox.MaxDropDownItems = 20
        Me.CarrierComboBox.Name = "CarrierComboBox"
        Me.CarrierComboBox.Size = New System.Drawing.Size(192, 21)
        Me.CarrierComboBox.TabIndex = 11
        Me.CarrierComboBox.ValueMember = "CarrierId"
        '
        'PrepaidCollectComboBox
        '
        Me.PrepaidCollectComboBox.DataSource = Me.PrepaidCollectBindingSource
        Me.PrepaidCollectComboBox.DisplayMember = "Display"
        Me.PrepaidCollectComboBox.FormattingEnabled = True
        Me.PrepaidCollectComboBox.Location = New System.Drawing.Point(120, 104)
        Me.PrepaidCollectComboBox.Name = "PrepaidCollectComboBox"
        Me.PrepaidCollectComboBox.Size = New System.Drawing.Size(192, 21)
        Me.PrepaidCollectComboBox.TabIndex = 13
        Me.PrepaidCollectComboBox.ValueMember = "PrepaidCollectId"
        '
        'PrepaidCollectLabel
        '
        Me.PrepaidCollectLabel.Location = New System.Drawing.Point(8, 104)
        Me.PrepaidCollectLabel.Name = "PrepaidCollectLabel"
        Me.PrepaidCollectLabel.Size = New System.Drawing.Size(112, 24)
        Me.PrepaidCollectLabel.TabIndex = 12
        Me.PrepaidCollectLabel.Text = "Prepaid / Collect"
        Me.PrepaidCollectLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TransferShipmentGroupBox
        '
        Me.TransferShipmentGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TransferShipmentGroupBox.Controls.Add(Me.TransferPointLabel)
        Me.TransferShipmentGroupBox.Controls.Add(Me.TransferPointComboBox)
        Me.TransferShipmentGroupBox.Controls.Add(Me.TransferCarrierComboBox)
        Me.TransferShipmentGroupBox.Controls.Add(Me.TransferShipViaComboBox)
        Me.TransferShipmentGroupBox.Controls.Add(Me.TransferCarrierLabel)
        Me.TransferShipmentGroupBox.Controls.Add(Me.TransferShipViaLabel)
        Me.TransferShipmentGroupBox.Location = New System.Drawing.Point(320, 32)
        Me.TransferShipmentGroupBox.Name = "TransferShipmentGroupBox"
        Me.TransferShipmentGroupBox.Size = New System.Drawing.Size(352, 96)
        Me.TransferShipmentGroupBox.TabIndex = 14
        Me.TransferShipmentGroupBox.TabStop = False
        Me.TransferShipmentGroupBox.Text = "Service Center Transfer"
        '
        'TransferPointLabel
        '
        Me.TransferPointLabel.Location = New System.Drawing.Point(8, 16)
        Me.TransferPointLabel.Name = "TransferPointLabel"
        Me.TransferPointLabel.Size = New System.Drawing.Size(88, 24)
        Me.TransferPointLabel.TabIndex = 0
        Me.TransferPointLabel.Text = "Transfer Point"
        Me.TransferPointLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TransferPointComboBox
        '
        Me.TransferPointComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TransferPointComboBox.DataSource = Me.TransferPointBindingSource
        Me.TransferPointComboBox.DisplayMember = "Display"
        Me.TransferPointComboBox.FormattingEnabled = True
        Me.TransferPointComboBox.Location = New System.Drawing.Point(96, 16)
        Me.TransferPointComboBox.Name = "TransferPointComboBox"
        Me.TransferPointComboBox.Size = New System.Drawing.Size(248, 21)
        Me.TransferPointComboBox.TabIndex = 1
        Me.TransferPointComboBox.ValueMember = "TransferPointId"
        '
        'TransferPointBindingSource
        '
        Me.TransferPointBindingSource.DataMember = "TransferPoint"
        Me.TransferPointBindingSource.DataSource = Me.RenvetecDoorFrameXmlMappingData
        '
        'TransferCarrierComboBox
        '
        Me.TransferCarrierComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TransferCarrierComboBox.DataSource = Me.TransferCarrierBindingSource
        Me.TransferCarrierComboBox.DisplayMember = "Display"
        Me.TransferCarrierComboBox.FormattingEnabled = True
        Me.TransferCarrierComboBox.Location = New System.Drawing.Point(96, 64)
        Me.TransferCarrierComboBox.MaxDropDownItems = 20
        Me.TransferCarrierComboBox.Name = "TransferCarrierComboBox"
        Me.TransferCarrierComboBox.Size = New System.Drawing.Size(248, 21)
        Me.TransferCarrierComboBox.TabIndex = 5
        Me.TransferCarrierComboBox.ValueMember = "CarrierId"
        '
        'TransferCarrierBindingSource
        '
        Me.TransferCarrierBindingSource.DataMember = "Carrier"
        Me.TransferCarrierBindingSource.DataSource = Me.RenvetecDoorFrameXmlMappingData
        '
        'TransferShipViaComboBox
        '
        Me.TransferShipViaComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TransferShipViaComboBox.DataSource = Me.TransferShipViaBindingSource
        Me.TransferShipViaComboBox.DisplayMember = "Display"
        Me.TransferShipViaComboBox.FormattingEnabled = True
        Me.TransferShipViaComboBox.Location = New System.Drawing.Point(96, 40)
        Me.TransferShipViaComboBox.Name = "TransferShipViaComboBox"
        Me.TransferShipViaComboBox.Size = New System.Drawing.Size(248, 21)
        Me.TransferShipViaComboBox.TabIndex = 3
        Me.TransferShipViaComboBox.ValueMember = "ShipViaId"
        '
        'TransferShipViaBindingSource
        '
        Me.TransferShipViaBindingSource.DataMember = "ShipVia"
        Me.TransferShipViaBindingSource.DataSource = Me.RenvetecDoorFrameXmlMappingData
        '
        'TransferCarrierLabel
        '
        Me.TransferCarrierLabel.Location = New System.Drawing.Point(8, 64)
        Me.TransferCarrierLabel.Name = "TransferCarrierLabel"
        Me.TransferCarrierLabel.Size = New System.Drawing.Size(88, 24)
        Me.TransferCarrierLabel.TabIndex = 4
        Me.TransferCarrierLabel.Text = "Carrier"
        Me.TransferCarrierLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TransferShipViaLabel
        '
        Me.TransferShipViaLabel.Location = New System.Drawing.Point(8, 40)
        Me.TransferShipViaLabel.Name = "TransferShipViaLabel"
        Me.TransferShipViaLabel.Size = New System.Drawing.Size(88, 24)
        Me.TransferShipViaLabel.TabIndex = 2
        Me.TransferShipViaLabel.Text = "Ship Via"
        Me.TransferShipViaLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'QuotePrefixLabel
        '
        Me.QuotePrefixLabel.Location = New System.Drawing.Point(8, 8)
        Me.QuotePrefixLabel.Name = "QuotePrefixLabel"
        Me.QuotePrefixLabel.Size = New System.Drawing.Size(112, 24)
        Me.QuotePrefixLabel.TabIndex = 0
        Me.QuotePrefixLabel.Text = "Quote Prefix"
        Me.QuotePrefixLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'QuotePrefixComboBox
        '
        Me.QuotePrefixComboBox.DataSource = Me.QuotePrefixBindingSource
        Me.QuotePrefixComboBox.DisplayMember = "Display"
        Me.QuotePrefixComboBox.FormattingEnabled = True
        Me.QuotePrefixComboBox.Location = New System.Drawing.Point(120, 8)
        Me.QuotePrefixComboBox.Name = "QuotePrefixComboBox"
        Me.QuotePrefixComboBox.Size = New System.Drawing.Size(192, 21)
        Me.QuotePrefixComboBox.TabIndex = 1
        Me.QuotePrefixComboBox.ValueMember = "QuotePrefixId"
        '
        'QuotePrefixBindingSource
        '
        Me.QuotePrefixBindingSource.DataMember = "QuotePrefix"
        Me.QuotePrefixBindingSource.DataSource = Me.RenvetecDoorFrameXmlMappingData
        '
        'QuoteRevisionComboBox
        '
        Me.QuoteRevisionComboBox.FormattingEnabled = True
        Me.QuoteRevisionComboBox.Location = New System.Drawing.Point(608, 8)
        Me.QuoteRevisionComboBox.MaxDropDownItems = 20
        Me.QuoteRevisionComboBox.Name = "QuoteRevisionComboBox"
        Me.QuoteRevisionComboBox.Size = New System.Drawing.Size(64, 21)
        Me.QuoteRevisionComboBox.TabIndex = 5
        '
        'QuoteNumberLabel
        '
        Me.QuoteNumberLabel.Location = New System.Drawing.Point(328, 8)
        Me.QuoteNumberLabel.Name = "QuoteNumberLabel"
        Me.QuoteNumberLabel.Size = New System.Drawing.Size(88, 24)
        Me.QuoteNumberLabel.TabIndex = 2
        Me.QuoteNumberLabel.Text = "Quote Number"
        Me.QuoteNumberLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'QuoteNumberTextBox
        '
        Me.QuoteNumberTextBox.Location = New System.Drawing.Point(416, 8)
        Me.QuoteNumberTextBox.MaxLength = 7
        Me.QuoteNumberTextBox.Name = "QuoteNumberTextBox"
        Me.QuoteNumberTextBox.Size = New System.Drawing.Size(96, 20)
        Me.QuoteNumberTextBox.TabIndex = 3
        '
        'QuoteRevisionLabel
        '
        Me.QuoteRevisionLabel.Location = New System.Drawing.Point(520, 8)
        Me.QuoteRevisionLabel.Name = "QuoteRevisionLabel"
        Me.QuoteRevisionLabel.Size = New System.Drawing.Size(88, 24)
        Me.QuoteRevisionLabel.TabIndex = 4
        Me.QuoteRevisionLabel.Text = "Quote Revision"
        Me.QuoteRevisionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgramTypeLabel
        '
        Me.ProgramTypeLabel.Location = New System.Drawing.Point(8, 32)
        Me.ProgramTypeLabel.Name = "ProgramTypeLabel"
        Me.ProgramTypeLabel.Size = New System.Drawing.Size(112, 24)
        Me.ProgramTypeLabel.TabIndex = 6
        Me.ProgramTypeLabel.Text = "Program Type"
        Me.ProgramTypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgramTypeComboBox
        '
        Me.ProgramTypeComboBox.DataSource = Me.ProgramTypeBindingSource
        Me.ProgramTypeComboBox.DisplayMember = "Display"
        Me.ProgramTypeComboBox.FormattingEnabled = True
        Me.ProgramTypeComboBox.Location = New System.Drawing.Point(120, 32)
        Me.ProgramTypeComboBox.Name = "ProgramTypeComboBox"
        Me.ProgramTypeComboBox.Size = New System.Drawing.Size(192, 21)
        Me.ProgramTypeComboBox.TabIndex = 7
        Me.ProgramTypeComboBox.ValueMember = "ProgramTypeId"
        '
        'ProgramTypeBindingSource
        '
        Me.ProgramTypeBindingSource.DataMember = "ProgramType"
        Me.ProgramTypeBindingSource.DataSource = Me.RenvetecDoorFrameXmlMappingData
        '
        'RenvetecTabControl
        '
        Me.RenvetecTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RenvetecTabControl.Controls.Add(Me.StatusTabPage)
        Me.RenvetecTabControl.Controls.Add(Me.ProgramTypesTabPage)
        Me.RenvetecTabControl.Location = New System.Drawing.Point(8, 192)
        Me.RenvetecTabControl.Name = "RenvetecTabControl"
        Me.RenvetecTabControl.SelectedIndex = 0
        Me.RenvetecTabControl.Size = New System.Drawing.Size(672, 336)
        Me.RenvetecTabControl.TabIndex = 20
        '
        'StatusTabPage
        '
        Me.StatusTabPage.Controls.Add(Me.StatusListBox)
        Me.StatusTabPage.Location = New System.Drawing.Point(4, 22)
        Me.StatusTabPage.Name = "StatusTabPage"
        Me.StatusTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.StatusTabPage.Size = New System.Drawing.Size(664, 310)
        Me.StatusTabPage.TabIndex = 0
        Me.StatusTabPage.Text = "Status"
        Me.StatusTabPage.UseVisualStyleBackColor = True
        '
        'ProgramTypesTabPage
        '
        Me.ProgramTypesTabPage.Controls.Add(Me.ProgramTypesDataGridView)
        Me.ProgramTypesTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ProgramTypesTabPage.Name = "ProgramTypesTabPage"
        Me.ProgramTypesTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ProgramTypesTabPage.Size = New System.Drawing.Size(664, 310)
        Me.ProgramTypesTabPage.TabIndex = 1
        Me.ProgramTypesTabPage.Text = "Program Types"
        Me.ProgramTypesTabPage.UseVisualStyleBackColor = True
        '
        'ProgramTypesDataGridView
        '
        Me.ProgramTypesDataGridView.AutoGenerateColumns = False
        Me.ProgramTypesDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ProgramTypesDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ProgramTypeDataGridViewTextBoxColumn, Me.ProgramTypeDescriptionDataGridViewTextBoxColumn, Me.SortDataGridViewTextBoxColumn})
        Me.ProgramTypesDataGridView.DataSource = Me.ProgramTypesBindingSource
        Me.ProgramTypesDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgramTypesDataGridView.Location = New System.Drawing.Point(3, 3)
        Me.ProgramTypesDataGridView.Name = "ProgramTypesDataGridView"
        Me.ProgramTypesDataGridView.Size = New System.Drawing.Size(658, 304)
        Me.ProgramTypesDataGridView.TabIndex = 1
        '
        'ProgramTypeDataGridViewTextBoxColumn
        '
        Me.ProgramTypeDataGridViewTextBoxColumn.DataPropertyName = "ProgramType"
        Me.ProgramTypeDataGridViewTextBoxColumn.HeaderText = "Program Type"
        Me.ProgramTypeDataGridViewTextBoxColumn.Name = "ProgramTypeDataGridViewTextBoxColumn"
        Me.ProgramTypeDataGridViewTextBoxColumn.Width = 150
        '
        'ProgramTypeDescriptionDataGridViewTextBoxColumn
        '
        Me.ProgramTypeDescriptionDataGridViewTextBoxColumn.DataPropertyName = "ProgramTypeDescription"
        Me.ProgramTypeDescriptionDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.ProgramTypeDescriptionDataGridViewTextBoxColumn.Name = "ProgramTypeDescriptionDataGridViewTextBoxColumn"
        Me.ProgramTypeDescriptionDataGridViewTextBoxColumn.Width = 300
        '
        'SortDataGridViewTextBoxColumn
        '
        Me.SortDataGridViewTextBoxColumn.DataPropertyName = "Sort"
        Me.SortDataGridViewTextBoxColumn.HeaderText = "Sort"
        Me.SortDataGridViewTextBoxColumn.Name = "SortDataGridViewTextBoxColumn"
        '
        'ProgramTypesBindingSource
        '
        Me.ProgramTypesBindingSource.DataMember = "ProgramType"
        Me.ProgramTypesBindingSource.DataSource = Me.RenvetecDoorFrameXmlMappingData
        '
        'UseEdgeCheckBox
        '
        Me.UseEdgeCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UseEdgeCheckBox.Location = New System.Drawing.Point(24, 528)
        Me.UseEdgeCheckBox.Name = "UseEdgeCheckBox"
        Me.UseEdgeCheckBox.Size = New System.Drawing.Size(144, 32)
        Me.UseEdgeCheckBox.TabIndex = 21
        Me.UseEdgeCheckBox.Text = "Use Edge"
        Me.UseEdgeCheckBox.UseVisualStyleBackColor = True
        '
        'PrilaRoDialog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(684, 561)
        Me.Controls.Add(Me.UseEdgeCheckBox)
        Me.Controls.Add(Me.RenvetecTabControl)
        Me.Controls.Add(Me.ProgramTypeComboBox)
        Me.Controls.Add(Me.NoteTextBox)
        Me.Controls.Add(Me.NoteLabel)
        Me.Controls.Add(Me.ProgramTypeLabel)
        Me.Controls.Add(Me.QuoteRevisionLabel)
        Me.Controls.Add(Me.QuoteNumberTextBox)
        Me.Controls.Add(Me.TransferShipmentGroupBox)
        Me.Controls.Add(Me.QuotePrefixLabel)
        Me.Controls.Add(Me.QuotePrefixComboBox)
        Me.Controls.Add(Me.PrepaidCollectLabel)
        Me.Controls.Add(Me.QuoteRevisionComboBox)
        Me.Controls.Add(Me.PrepaidCollectComboBox)
        Me.Controls.Add(Me.QuoteNumberLabel)
        Me.Controls.Add(Me.CarrierComboBox)
        Me.Controls.Add(Me.ShipViaComboBox)
        Me.Controls.Add(Me.CarrierLabel)
        Me.Controls.Add(Me.ShipViaLabel)
        Me.Controls.Add(Me.SendButton)
        Me.Controls.Add(Me.CloseButton)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(700, 400)
        Me.Name = "PrilaRoDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dalmeno To Renvetec"
        CType(Me.EdiData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfigurationData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenvetecDoorFrameXmlMappingData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShipViaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CarrierBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrepaidCollectBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TransferShipmentGroupBox.ResumeLayout(False)
        CType(Me.TransferPointBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TransferCarrierBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TransferShipViaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuotePrefixBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RenvetecTabControl.ResumeLayout(False)
        Me.StatusTabPage.ResumeLayout(False)
        Me.ProgramTypesTabPage.ResumeLayout(False)
        CType(Me.ProgramTypesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramTypesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents EdiData As System.Data.DataSet
    Friend WithEvents ConfigurationData As System.Data.DataSet
    Friend WithEvents RenvetecDoorFrameXmlMappingData As PrilaRo.RenvetecDoorFrameXmlMappingData
    Friend WithEvents SendButton As System.Windows.Forms.Button
    Friend WithEvents StatusListBox As System.Windows.Forms.ListBox

End Class
