Partial Class Frm_ViewModifyApartment
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ViewModifyApartment))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_BasicData = New System.Windows.Forms.TabPage()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.DTP_Rentable = New System.Windows.Forms.DateTimePicker()
        Me.Cbo_ApartmentStatus = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Cbo_RentDuration = New System.Windows.Forms.ComboBox()
        Me.Cbo_Agent = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt_Rent = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Rtx_Notes = New System.Windows.Forms.RichTextBox()
        Me.Cbo_Property = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Rtx_ApartmentDescription = New System.Windows.Forms.RichTextBox()
        Me.Txt_ApartmentName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage_Inventory = New System.Windows.Forms.TabPage()
        Me.DGV_Inventory = New System.Windows.Forms.DataGridView()
        Me.Category = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Condition = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.TabPage_Maintenance = New System.Windows.Forms.TabPage()
        Me.Rtx_JobDetails = New System.Windows.Forms.RichTextBox()
        Me.Btn_AddUpdateJob = New System.Windows.Forms.Button()
        Me.Btn_Clear = New System.Windows.Forms.Button()
        Me.DGV_Jobs = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Maintenance_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cbo_MaintJobStatus = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Txt_JobCost = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Txt_JobExecutor = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Txt_JobExecutorPhone = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DTP_JobEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DTP_JobStart = New System.Windows.Forms.DateTimePicker()
        Me.Cbo_MaintType = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Txt_JobSummary = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabPage_Document = New System.Windows.Forms.TabPage()
        Me.Btn_OpenDocument = New System.Windows.Forms.Button()
        Me.Btn_Add = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Btn_FileLocation = New System.Windows.Forms.Button()
        Me.Txt_DocumentLocation = New System.Windows.Forms.TextBox()
        Me.Txt_DocumentDescription = New System.Windows.Forms.TextBox()
        Me.DGV_Document = New System.Windows.Forms.DataGridView()
        Me.Doc_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Doc_Location = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage_Analysis = New System.Windows.Forms.TabPage()
        Me.Btn_Print = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.DGV_RentalHistory = New System.Windows.Forms.DataGridView()
        Me.TenantName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TenacyStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TenancyEnds = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RentPaid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Txt_CurrentRent = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Txt_ApartmentMaintenanceCost = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Txt_Occupancy = New System.Windows.Forms.TextBox()
        Me.Txt_TotalLegalFee = New System.Windows.Forms.TextBox()
        Me.Txt_TotalAgentCommission = New System.Windows.Forms.TextBox()
        Me.Txt_TotalRentReceived = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Btn_Edit = New System.Windows.Forms.Button()
        Me.Btn_Delete = New System.Windows.Forms.Button()
        Me.Btn_Close = New System.Windows.Forms.Button()
        Me.Btn_Save = New System.Windows.Forms.Button()
        Me.Btn_Print_Inventory = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_BasicData.SuspendLayout()
        Me.TabPage_Inventory.SuspendLayout()
        CType(Me.DGV_Inventory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Maintenance.SuspendLayout()
        CType(Me.DGV_Jobs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Document.SuspendLayout()
        CType(Me.DGV_Document, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Analysis.SuspendLayout()
        CType(Me.DGV_RentalHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage_BasicData)
        Me.TabControl1.Controls.Add(Me.TabPage_Inventory)
        Me.TabControl1.Controls.Add(Me.TabPage_Maintenance)
        Me.TabControl1.Controls.Add(Me.TabPage_Document)
        Me.TabControl1.Controls.Add(Me.TabPage_Analysis)
        Me.TabControl1.Location = New System.Drawing.Point(14, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(499, 286)
        Me.TabControl1.TabIndex = 37
        '
        'TabPage_BasicData
        '
        Me.TabPage_BasicData.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_BasicData.Controls.Add(Me.Label20)
        Me.TabPage_BasicData.Controls.Add(Me.DTP_Rentable)
        Me.TabPage_BasicData.Controls.Add(Me.Cbo_ApartmentStatus)
        Me.TabPage_BasicData.Controls.Add(Me.Label10)
        Me.TabPage_BasicData.Controls.Add(Me.Cbo_RentDuration)
        Me.TabPage_BasicData.Controls.Add(Me.Cbo_Agent)
        Me.TabPage_BasicData.Controls.Add(Me.Label4)
        Me.TabPage_BasicData.Controls.Add(Me.Label7)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_Rent)
        Me.TabPage_BasicData.Controls.Add(Me.Label6)
        Me.TabPage_BasicData.Controls.Add(Me.Label5)
        Me.TabPage_BasicData.Controls.Add(Me.Rtx_Notes)
        Me.TabPage_BasicData.Controls.Add(Me.Cbo_Property)
        Me.TabPage_BasicData.Controls.Add(Me.Label2)
        Me.TabPage_BasicData.Controls.Add(Me.Label3)
        Me.TabPage_BasicData.Controls.Add(Me.Rtx_ApartmentDescription)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_ApartmentName)
        Me.TabPage_BasicData.Controls.Add(Me.Label1)
        Me.TabPage_BasicData.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_BasicData.Name = "TabPage_BasicData"
        Me.TabPage_BasicData.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_BasicData.Size = New System.Drawing.Size(491, 260)
        Me.TabPage_BasicData.TabIndex = 0
        Me.TabPage_BasicData.Text = "Basic Data"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(285, 237)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 13)
        Me.Label20.TabIndex = 160
        Me.Label20.Text = "Rentable:"
        '
        'DTP_Rentable
        '
        Me.DTP_Rentable.Enabled = False
        Me.DTP_Rentable.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_Rentable.Location = New System.Drawing.Point(344, 234)
        Me.DTP_Rentable.Name = "DTP_Rentable"
        Me.DTP_Rentable.Size = New System.Drawing.Size(115, 20)
        Me.DTP_Rentable.TabIndex = 159
        '
        'Cbo_ApartmentStatus
        '
        Me.Cbo_ApartmentStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_ApartmentStatus.Enabled = False
        Me.Cbo_ApartmentStatus.FormattingEnabled = True
        Me.Cbo_ApartmentStatus.Items.AddRange(New Object() {"Occupied", "Vacant"})
        Me.Cbo_ApartmentStatus.Location = New System.Drawing.Point(100, 234)
        Me.Cbo_ApartmentStatus.Name = "Cbo_ApartmentStatus"
        Me.Cbo_ApartmentStatus.Size = New System.Drawing.Size(148, 21)
        Me.Cbo_ApartmentStatus.TabIndex = 54
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(56, 234)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 13)
        Me.Label10.TabIndex = 53
        Me.Label10.Text = "Status:"
        '
        'Cbo_RentDuration
        '
        Me.Cbo_RentDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_RentDuration.Enabled = False
        Me.Cbo_RentDuration.FormattingEnabled = True
        Me.Cbo_RentDuration.Items.AddRange(New Object() {"Daily", "Weekly", "Monthly", "Yearly"})
        Me.Cbo_RentDuration.Location = New System.Drawing.Point(344, 181)
        Me.Cbo_RentDuration.Name = "Cbo_RentDuration"
        Me.Cbo_RentDuration.Size = New System.Drawing.Size(114, 21)
        Me.Cbo_RentDuration.TabIndex = 52
        '
        'Cbo_Agent
        '
        Me.Cbo_Agent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_Agent.Enabled = False
        Me.Cbo_Agent.FormattingEnabled = True
        Me.Cbo_Agent.Location = New System.Drawing.Point(102, 207)
        Me.Cbo_Agent.Name = "Cbo_Agent"
        Me.Cbo_Agent.Size = New System.Drawing.Size(356, 21)
        Me.Cbo_Agent.TabIndex = 51
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(58, 207)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "Agent:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(262, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "Rent Duration:"
        '
        'Txt_Rent
        '
        Me.Txt_Rent.Location = New System.Drawing.Point(102, 181)
        Me.Txt_Rent.Name = "Txt_Rent"
        Me.Txt_Rent.ReadOnly = True
        Me.Txt_Rent.Size = New System.Drawing.Size(116, 20)
        Me.Txt_Rent.TabIndex = 47
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(63, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Rent:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(58, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "Notes:"
        '
        'Rtx_Notes
        '
        Me.Rtx_Notes.Location = New System.Drawing.Point(102, 129)
        Me.Rtx_Notes.Name = "Rtx_Notes"
        Me.Rtx_Notes.ReadOnly = True
        Me.Rtx_Notes.Size = New System.Drawing.Size(356, 46)
        Me.Rtx_Notes.TabIndex = 44
        Me.Rtx_Notes.Text = ""
        '
        'Cbo_Property
        '
        Me.Cbo_Property.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_Property.Enabled = False
        Me.Cbo_Property.FormattingEnabled = True
        Me.Cbo_Property.Location = New System.Drawing.Point(102, 19)
        Me.Cbo_Property.Name = "Cbo_Property"
        Me.Cbo_Property.Size = New System.Drawing.Size(356, 21)
        Me.Cbo_Property.TabIndex = 43
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(47, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Property:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(33, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Description:"
        '
        'Rtx_ApartmentDescription
        '
        Me.Rtx_ApartmentDescription.Location = New System.Drawing.Point(102, 72)
        Me.Rtx_ApartmentDescription.Name = "Rtx_ApartmentDescription"
        Me.Rtx_ApartmentDescription.ReadOnly = True
        Me.Rtx_ApartmentDescription.Size = New System.Drawing.Size(356, 46)
        Me.Rtx_ApartmentDescription.TabIndex = 40
        Me.Rtx_ApartmentDescription.Text = ""
        '
        'Txt_ApartmentName
        '
        Me.Txt_ApartmentName.Location = New System.Drawing.Point(102, 46)
        Me.Txt_ApartmentName.Name = "Txt_ApartmentName"
        Me.Txt_ApartmentName.ReadOnly = True
        Me.Txt_ApartmentName.Size = New System.Drawing.Size(356, 20)
        Me.Txt_ApartmentName.TabIndex = 39
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(39, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Apt Name:"
        '
        'TabPage_Inventory
        '
        Me.TabPage_Inventory.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Inventory.Controls.Add(Me.Btn_Print_Inventory)
        Me.TabPage_Inventory.Controls.Add(Me.DGV_Inventory)
        Me.TabPage_Inventory.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Inventory.Name = "TabPage_Inventory"
        Me.TabPage_Inventory.Size = New System.Drawing.Size(491, 260)
        Me.TabPage_Inventory.TabIndex = 1
        Me.TabPage_Inventory.Text = "Inventory"
        '
        'DGV_Inventory
        '
        Me.DGV_Inventory.AllowUserToAddRows = False
        Me.DGV_Inventory.AllowUserToDeleteRows = False
        Me.DGV_Inventory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Inventory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Category, Me.Description, Me.Condition})
        Me.DGV_Inventory.Location = New System.Drawing.Point(15, 10)
        Me.DGV_Inventory.Name = "DGV_Inventory"
        Me.DGV_Inventory.ReadOnly = True
        Me.DGV_Inventory.Size = New System.Drawing.Size(464, 226)
        Me.DGV_Inventory.TabIndex = 0
        '
        'Category
        '
        Me.Category.HeaderText = "Category"
        Me.Category.Name = "Category"
        '
        'Description
        '
        Me.Description.HeaderText = "Description"
        Me.Description.Name = "Description"
        Me.Description.Width = 250
        '
        'Condition
        '
        Me.Condition.HeaderText = "Condition"
        Me.Condition.Items.AddRange(New Object() {"Good", "Bad"})
        Me.Condition.Name = "Condition"
        Me.Condition.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Condition.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Condition.Width = 75
        '
        'TabPage_Maintenance
        '
        Me.TabPage_Maintenance.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Maintenance.Controls.Add(Me.Rtx_JobDetails)
        Me.TabPage_Maintenance.Controls.Add(Me.Btn_AddUpdateJob)
        Me.TabPage_Maintenance.Controls.Add(Me.Btn_Clear)
        Me.TabPage_Maintenance.Controls.Add(Me.DGV_Jobs)
        Me.TabPage_Maintenance.Controls.Add(Me.Cbo_MaintJobStatus)
        Me.TabPage_Maintenance.Controls.Add(Me.Label11)
        Me.TabPage_Maintenance.Controls.Add(Me.Txt_JobCost)
        Me.TabPage_Maintenance.Controls.Add(Me.Label12)
        Me.TabPage_Maintenance.Controls.Add(Me.Txt_JobExecutor)
        Me.TabPage_Maintenance.Controls.Add(Me.Label13)
        Me.TabPage_Maintenance.Controls.Add(Me.Txt_JobExecutorPhone)
        Me.TabPage_Maintenance.Controls.Add(Me.Label14)
        Me.TabPage_Maintenance.Controls.Add(Me.Label15)
        Me.TabPage_Maintenance.Controls.Add(Me.DTP_JobEnd)
        Me.TabPage_Maintenance.Controls.Add(Me.Label16)
        Me.TabPage_Maintenance.Controls.Add(Me.DTP_JobStart)
        Me.TabPage_Maintenance.Controls.Add(Me.Cbo_MaintType)
        Me.TabPage_Maintenance.Controls.Add(Me.Label17)
        Me.TabPage_Maintenance.Controls.Add(Me.Label18)
        Me.TabPage_Maintenance.Controls.Add(Me.Txt_JobSummary)
        Me.TabPage_Maintenance.Controls.Add(Me.Label19)
        Me.TabPage_Maintenance.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Maintenance.Name = "TabPage_Maintenance"
        Me.TabPage_Maintenance.Size = New System.Drawing.Size(491, 260)
        Me.TabPage_Maintenance.TabIndex = 3
        Me.TabPage_Maintenance.Text = "Maintenance"
        '
        'Rtx_JobDetails
        '
        Me.Rtx_JobDetails.BackColor = System.Drawing.SystemColors.Control
        Me.Rtx_JobDetails.Location = New System.Drawing.Point(83, 134)
        Me.Rtx_JobDetails.Name = "Rtx_JobDetails"
        Me.Rtx_JobDetails.ReadOnly = True
        Me.Rtx_JobDetails.Size = New System.Drawing.Size(315, 44)
        Me.Rtx_JobDetails.TabIndex = 172
        Me.Rtx_JobDetails.Text = ""
        '
        'Btn_AddUpdateJob
        '
        Me.Btn_AddUpdateJob.Enabled = False
        Me.Btn_AddUpdateJob.Location = New System.Drawing.Point(413, 163)
        Me.Btn_AddUpdateJob.Name = "Btn_AddUpdateJob"
        Me.Btn_AddUpdateJob.Size = New System.Drawing.Size(75, 23)
        Me.Btn_AddUpdateJob.TabIndex = 171
        Me.Btn_AddUpdateJob.Text = "&Add/Update"
        Me.Btn_AddUpdateJob.UseVisualStyleBackColor = True
        '
        'Btn_Clear
        '
        Me.Btn_Clear.Enabled = False
        Me.Btn_Clear.Location = New System.Drawing.Point(413, 134)
        Me.Btn_Clear.Name = "Btn_Clear"
        Me.Btn_Clear.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Clear.TabIndex = 170
        Me.Btn_Clear.Text = "C&lear"
        Me.Btn_Clear.UseVisualStyleBackColor = True
        '
        'DGV_Jobs
        '
        Me.DGV_Jobs.AllowUserToAddRows = False
        Me.DGV_Jobs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Jobs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.Maintenance_ID})
        Me.DGV_Jobs.Location = New System.Drawing.Point(27, 7)
        Me.DGV_Jobs.Name = "DGV_Jobs"
        Me.DGV_Jobs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Jobs.Size = New System.Drawing.Size(461, 68)
        Me.DGV_Jobs.TabIndex = 169
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Job Status"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Job Summary"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 300
        '
        'Maintenance_ID
        '
        Me.Maintenance_ID.HeaderText = "Maintenance_ID"
        Me.Maintenance_ID.Name = "Maintenance_ID"
        Me.Maintenance_ID.ReadOnly = True
        Me.Maintenance_ID.Visible = False
        '
        'Cbo_MaintJobStatus
        '
        Me.Cbo_MaintJobStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_MaintJobStatus.Enabled = False
        Me.Cbo_MaintJobStatus.FormattingEnabled = True
        Me.Cbo_MaintJobStatus.Items.AddRange(New Object() {"Not Started", "On Going", "Suspended", "Completed"})
        Me.Cbo_MaintJobStatus.Location = New System.Drawing.Point(301, 83)
        Me.Cbo_MaintJobStatus.Name = "Cbo_MaintJobStatus"
        Me.Cbo_MaintJobStatus.Size = New System.Drawing.Size(97, 21)
        Me.Cbo_MaintJobStatus.TabIndex = 168
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(235, 86)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 167
        Me.Label11.Text = "Job Status:"
        '
        'Txt_JobCost
        '
        Me.Txt_JobCost.Location = New System.Drawing.Point(266, 208)
        Me.Txt_JobCost.Name = "Txt_JobCost"
        Me.Txt_JobCost.ReadOnly = True
        Me.Txt_JobCost.Size = New System.Drawing.Size(132, 20)
        Me.Txt_JobCost.TabIndex = 166
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(209, 211)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 165
        Me.Label12.Text = "Job Cost:"
        '
        'Txt_JobExecutor
        '
        Me.Txt_JobExecutor.Location = New System.Drawing.Point(83, 184)
        Me.Txt_JobExecutor.Name = "Txt_JobExecutor"
        Me.Txt_JobExecutor.ReadOnly = True
        Me.Txt_JobExecutor.Size = New System.Drawing.Size(315, 20)
        Me.Txt_JobExecutor.TabIndex = 164
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 184)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 13)
        Me.Label13.TabIndex = 163
        Me.Label13.Text = "Job Executor:"
        '
        'Txt_JobExecutorPhone
        '
        Me.Txt_JobExecutorPhone.Location = New System.Drawing.Point(83, 208)
        Me.Txt_JobExecutorPhone.Name = "Txt_JobExecutorPhone"
        Me.Txt_JobExecutorPhone.ReadOnly = True
        Me.Txt_JobExecutorPhone.Size = New System.Drawing.Size(115, 20)
        Me.Txt_JobExecutorPhone.TabIndex = 162
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(34, 208)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 13)
        Me.Label14.TabIndex = 161
        Me.Label14.Text = "Phone:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(228, 234)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 13)
        Me.Label15.TabIndex = 160
        Me.Label15.Text = "End:"
        '
        'DTP_JobEnd
        '
        Me.DTP_JobEnd.Enabled = False
        Me.DTP_JobEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_JobEnd.Location = New System.Drawing.Point(266, 234)
        Me.DTP_JobEnd.Name = "DTP_JobEnd"
        Me.DTP_JobEnd.Size = New System.Drawing.Size(132, 20)
        Me.DTP_JobEnd.TabIndex = 159
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(45, 234)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(32, 13)
        Me.Label16.TabIndex = 158
        Me.Label16.Text = "Start:"
        '
        'DTP_JobStart
        '
        Me.DTP_JobStart.Enabled = False
        Me.DTP_JobStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_JobStart.Location = New System.Drawing.Point(83, 234)
        Me.DTP_JobStart.Name = "DTP_JobStart"
        Me.DTP_JobStart.Size = New System.Drawing.Size(115, 20)
        Me.DTP_JobStart.TabIndex = 157
        '
        'Cbo_MaintType
        '
        Me.Cbo_MaintType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_MaintType.Enabled = False
        Me.Cbo_MaintType.FormattingEnabled = True
        Me.Cbo_MaintType.Items.AddRange(New Object() {"Breakdown", "Preventive"})
        Me.Cbo_MaintType.Location = New System.Drawing.Point(83, 83)
        Me.Cbo_MaintType.Name = "Cbo_MaintType"
        Me.Cbo_MaintType.Size = New System.Drawing.Size(97, 21)
        Me.Cbo_MaintType.TabIndex = 156
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(9, 83)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 13)
        Me.Label17.TabIndex = 155
        Me.Label17.Text = "Maint. Type:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(14, 136)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 13)
        Me.Label18.TabIndex = 154
        Me.Label18.Text = "Job Details:"
        '
        'Txt_JobSummary
        '
        Me.Txt_JobSummary.Location = New System.Drawing.Point(83, 110)
        Me.Txt_JobSummary.Name = "Txt_JobSummary"
        Me.Txt_JobSummary.ReadOnly = True
        Me.Txt_JobSummary.Size = New System.Drawing.Size(315, 20)
        Me.Txt_JobSummary.TabIndex = 153
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 110)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 13)
        Me.Label19.TabIndex = 152
        Me.Label19.Text = "Job Summary:"
        '
        'TabPage_Document
        '
        Me.TabPage_Document.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Document.Controls.Add(Me.Btn_OpenDocument)
        Me.TabPage_Document.Controls.Add(Me.Btn_Add)
        Me.TabPage_Document.Controls.Add(Me.Label9)
        Me.TabPage_Document.Controls.Add(Me.Label8)
        Me.TabPage_Document.Controls.Add(Me.Btn_FileLocation)
        Me.TabPage_Document.Controls.Add(Me.Txt_DocumentLocation)
        Me.TabPage_Document.Controls.Add(Me.Txt_DocumentDescription)
        Me.TabPage_Document.Controls.Add(Me.DGV_Document)
        Me.TabPage_Document.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Document.Name = "TabPage_Document"
        Me.TabPage_Document.Size = New System.Drawing.Size(491, 260)
        Me.TabPage_Document.TabIndex = 2
        Me.TabPage_Document.Text = "Document"
        '
        'Btn_OpenDocument
        '
        Me.Btn_OpenDocument.Location = New System.Drawing.Point(291, 230)
        Me.Btn_OpenDocument.Name = "Btn_OpenDocument"
        Me.Btn_OpenDocument.Size = New System.Drawing.Size(102, 23)
        Me.Btn_OpenDocument.TabIndex = 46
        Me.Btn_OpenDocument.Text = "&Open Document"
        Me.Btn_OpenDocument.UseVisualStyleBackColor = True
        '
        'Btn_Add
        '
        Me.Btn_Add.Location = New System.Drawing.Point(399, 230)
        Me.Btn_Add.Name = "Btn_Add"
        Me.Btn_Add.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Add.TabIndex = 37
        Me.Btn_Add.Text = "&Add"
        Me.Btn_Add.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(232, 188)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Document Location"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 188)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Document Description"
        '
        'Btn_FileLocation
        '
        Me.Btn_FileLocation.Image = CType(resources.GetObject("Btn_FileLocation.Image"), System.Drawing.Image)
        Me.Btn_FileLocation.Location = New System.Drawing.Point(435, 204)
        Me.Btn_FileLocation.Name = "Btn_FileLocation"
        Me.Btn_FileLocation.Size = New System.Drawing.Size(39, 23)
        Me.Btn_FileLocation.TabIndex = 3
        Me.Btn_FileLocation.UseVisualStyleBackColor = True
        '
        'Txt_DocumentLocation
        '
        Me.Txt_DocumentLocation.Location = New System.Drawing.Point(235, 204)
        Me.Txt_DocumentLocation.Name = "Txt_DocumentLocation"
        Me.Txt_DocumentLocation.ReadOnly = True
        Me.Txt_DocumentLocation.Size = New System.Drawing.Size(194, 20)
        Me.Txt_DocumentLocation.TabIndex = 2
        '
        'Txt_DocumentDescription
        '
        Me.Txt_DocumentDescription.Location = New System.Drawing.Point(13, 204)
        Me.Txt_DocumentDescription.Name = "Txt_DocumentDescription"
        Me.Txt_DocumentDescription.ReadOnly = True
        Me.Txt_DocumentDescription.Size = New System.Drawing.Size(215, 20)
        Me.Txt_DocumentDescription.TabIndex = 1
        '
        'DGV_Document
        '
        Me.DGV_Document.AllowUserToAddRows = False
        Me.DGV_Document.AllowUserToDeleteRows = False
        Me.DGV_Document.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Document.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Doc_Description, Me.Doc_Location})
        Me.DGV_Document.Location = New System.Drawing.Point(13, 11)
        Me.DGV_Document.Name = "DGV_Document"
        Me.DGV_Document.ReadOnly = True
        Me.DGV_Document.Size = New System.Drawing.Size(461, 175)
        Me.DGV_Document.TabIndex = 0
        '
        'Doc_Description
        '
        Me.Doc_Description.HeaderText = "Document Description"
        Me.Doc_Description.Name = "Doc_Description"
        Me.Doc_Description.Width = 200
        '
        'Doc_Location
        '
        Me.Doc_Location.HeaderText = "Document Location"
        Me.Doc_Location.Name = "Doc_Location"
        Me.Doc_Location.Width = 200
        '
        'TabPage_Analysis
        '
        Me.TabPage_Analysis.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Analysis.Controls.Add(Me.Btn_Print)
        Me.TabPage_Analysis.Controls.Add(Me.Label22)
        Me.TabPage_Analysis.Controls.Add(Me.DGV_RentalHistory)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_CurrentRent)
        Me.TabPage_Analysis.Controls.Add(Me.Label25)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_ApartmentMaintenanceCost)
        Me.TabPage_Analysis.Controls.Add(Me.Label21)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_Occupancy)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_TotalLegalFee)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_TotalAgentCommission)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_TotalRentReceived)
        Me.TabPage_Analysis.Controls.Add(Me.Label24)
        Me.TabPage_Analysis.Controls.Add(Me.Label28)
        Me.TabPage_Analysis.Controls.Add(Me.Label29)
        Me.TabPage_Analysis.Controls.Add(Me.Label30)
        Me.TabPage_Analysis.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Analysis.Name = "TabPage_Analysis"
        Me.TabPage_Analysis.Size = New System.Drawing.Size(491, 260)
        Me.TabPage_Analysis.TabIndex = 4
        Me.TabPage_Analysis.Text = "Analysis"
        '
        'Btn_Print
        '
        Me.Btn_Print.Location = New System.Drawing.Point(394, 105)
        Me.Btn_Print.Name = "Btn_Print"
        Me.Btn_Print.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Print.TabIndex = 70
        Me.Btn_Print.Text = "&Print"
        Me.Btn_Print.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(17, 118)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(76, 13)
        Me.Label22.TabIndex = 69
        Me.Label22.Text = "Rental History:"
        '
        'DGV_RentalHistory
        '
        Me.DGV_RentalHistory.AllowUserToAddRows = False
        Me.DGV_RentalHistory.AllowUserToDeleteRows = False
        Me.DGV_RentalHistory.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_RentalHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_RentalHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_RentalHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TenantName, Me.TenacyStart, Me.TenancyEnds, Me.RentPaid})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_RentalHistory.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_RentalHistory.Location = New System.Drawing.Point(20, 134)
        Me.DGV_RentalHistory.Name = "DGV_RentalHistory"
        Me.DGV_RentalHistory.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_RentalHistory.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_RentalHistory.RowHeadersVisible = False
        Me.DGV_RentalHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_RentalHistory.Size = New System.Drawing.Size(449, 114)
        Me.DGV_RentalHistory.TabIndex = 68
        '
        'TenantName
        '
        Me.TenantName.HeaderText = "Tenant"
        Me.TenantName.Name = "TenantName"
        Me.TenantName.ReadOnly = True
        Me.TenantName.Width = 200
        '
        'TenacyStart
        '
        Me.TenacyStart.HeaderText = "Tenancy Start"
        Me.TenacyStart.Name = "TenacyStart"
        Me.TenacyStart.ReadOnly = True
        Me.TenacyStart.Width = 80
        '
        'TenancyEnds
        '
        Me.TenancyEnds.HeaderText = "Tenancy Ends"
        Me.TenancyEnds.Name = "TenancyEnds"
        Me.TenancyEnds.ReadOnly = True
        Me.TenancyEnds.Width = 80
        '
        'RentPaid
        '
        Me.RentPaid.HeaderText = "Rent Paid"
        Me.RentPaid.Name = "RentPaid"
        Me.RentPaid.ReadOnly = True
        Me.RentPaid.Width = 80
        '
        'Txt_CurrentRent
        '
        Me.Txt_CurrentRent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_CurrentRent.Location = New System.Drawing.Point(173, 11)
        Me.Txt_CurrentRent.Name = "Txt_CurrentRent"
        Me.Txt_CurrentRent.ReadOnly = True
        Me.Txt_CurrentRent.Size = New System.Drawing.Size(75, 13)
        Me.Txt_CurrentRent.TabIndex = 67
        Me.Txt_CurrentRent.Text = "0.00"
        Me.Txt_CurrentRent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(65, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(102, 13)
        Me.Label25.TabIndex = 66
        Me.Label25.Text = "Current Yearly Rent:"
        '
        'Txt_ApartmentMaintenanceCost
        '
        Me.Txt_ApartmentMaintenanceCost.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_ApartmentMaintenanceCost.Location = New System.Drawing.Point(173, 93)
        Me.Txt_ApartmentMaintenanceCost.Name = "Txt_ApartmentMaintenanceCost"
        Me.Txt_ApartmentMaintenanceCost.ReadOnly = True
        Me.Txt_ApartmentMaintenanceCost.Size = New System.Drawing.Size(75, 13)
        Me.Txt_ApartmentMaintenanceCost.TabIndex = 65
        Me.Txt_ApartmentMaintenanceCost.Text = "0.00"
        Me.Txt_ApartmentMaintenanceCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(71, 93)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(96, 13)
        Me.Label21.TabIndex = 64
        Me.Label21.Text = "Maintenance Cost:"
        '
        'Txt_Occupancy
        '
        Me.Txt_Occupancy.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Occupancy.Location = New System.Drawing.Point(414, 11)
        Me.Txt_Occupancy.Name = "Txt_Occupancy"
        Me.Txt_Occupancy.ReadOnly = True
        Me.Txt_Occupancy.Size = New System.Drawing.Size(55, 13)
        Me.Txt_Occupancy.TabIndex = 63
        Me.Txt_Occupancy.Text = "0.00"
        Me.Txt_Occupancy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TotalLegalFee
        '
        Me.Txt_TotalLegalFee.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_TotalLegalFee.Location = New System.Drawing.Point(173, 74)
        Me.Txt_TotalLegalFee.Name = "Txt_TotalLegalFee"
        Me.Txt_TotalLegalFee.ReadOnly = True
        Me.Txt_TotalLegalFee.Size = New System.Drawing.Size(75, 13)
        Me.Txt_TotalLegalFee.TabIndex = 60
        Me.Txt_TotalLegalFee.Text = "0.00"
        Me.Txt_TotalLegalFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TotalAgentCommission
        '
        Me.Txt_TotalAgentCommission.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_TotalAgentCommission.Location = New System.Drawing.Point(173, 55)
        Me.Txt_TotalAgentCommission.Name = "Txt_TotalAgentCommission"
        Me.Txt_TotalAgentCommission.ReadOnly = True
        Me.Txt_TotalAgentCommission.Size = New System.Drawing.Size(75, 13)
        Me.Txt_TotalAgentCommission.TabIndex = 59
        Me.Txt_TotalAgentCommission.Text = "0.00"
        Me.Txt_TotalAgentCommission.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TotalRentReceived
        '
        Me.Txt_TotalRentReceived.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_TotalRentReceived.Location = New System.Drawing.Point(173, 33)
        Me.Txt_TotalRentReceived.Name = "Txt_TotalRentReceived"
        Me.Txt_TotalRentReceived.ReadOnly = True
        Me.Txt_TotalRentReceived.Size = New System.Drawing.Size(75, 13)
        Me.Txt_TotalRentReceived.TabIndex = 58
        Me.Txt_TotalRentReceived.Text = "0.00"
        Me.Txt_TotalRentReceived.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(289, 11)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(108, 13)
        Me.Label24.TabIndex = 55
        Me.Label24.Text = "Occupancy Rate (%):"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(83, 74)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(84, 13)
        Me.Label28.TabIndex = 53
        Me.Label28.Text = "Total Legal Fee:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(44, 55)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(123, 13)
        Me.Label29.TabIndex = 52
        Me.Label29.Text = "Total Agent Commission:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(80, 33)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(87, 13)
        Me.Label30.TabIndex = 51
        Me.Label30.Text = "Rents Received:"
        '
        'Btn_Edit
        '
        Me.Btn_Edit.Location = New System.Drawing.Point(191, 304)
        Me.Btn_Edit.Name = "Btn_Edit"
        Me.Btn_Edit.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Edit.TabIndex = 41
        Me.Btn_Edit.Text = "&Edit"
        Me.Btn_Edit.UseVisualStyleBackColor = True
        '
        'Btn_Delete
        '
        Me.Btn_Delete.Location = New System.Drawing.Point(272, 304)
        Me.Btn_Delete.Name = "Btn_Delete"
        Me.Btn_Delete.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Delete.TabIndex = 40
        Me.Btn_Delete.Text = "&Delete"
        Me.Btn_Delete.UseVisualStyleBackColor = True
        '
        'Btn_Close
        '
        Me.Btn_Close.Location = New System.Drawing.Point(434, 304)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Close.TabIndex = 39
        Me.Btn_Close.Text = "&Close"
        Me.Btn_Close.UseVisualStyleBackColor = True
        '
        'Btn_Save
        '
        Me.Btn_Save.Enabled = False
        Me.Btn_Save.Location = New System.Drawing.Point(353, 304)
        Me.Btn_Save.Name = "Btn_Save"
        Me.Btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Save.TabIndex = 38
        Me.Btn_Save.Text = "&Save"
        Me.Btn_Save.UseVisualStyleBackColor = True
        '
        'Btn_Print_Inventory
        '
        Me.Btn_Print_Inventory.Location = New System.Drawing.Point(416, 237)
        Me.Btn_Print_Inventory.Name = "Btn_Print_Inventory"
        Me.Btn_Print_Inventory.Size = New System.Drawing.Size(63, 23)
        Me.Btn_Print_Inventory.TabIndex = 1
        Me.Btn_Print_Inventory.Text = "Print"
        Me.Btn_Print_Inventory.UseVisualStyleBackColor = True
        '
        'Frm_ViewModifyApartment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(525, 335)
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_Edit)
        Me.Controls.Add(Me.Btn_Delete)
        Me.Controls.Add(Me.Btn_Close)
        Me.Controls.Add(Me.Btn_Save)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_ViewModifyApartment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Oga LandLord (View/Modity Apartment)"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_BasicData.ResumeLayout(False)
        Me.TabPage_BasicData.PerformLayout()
        Me.TabPage_Inventory.ResumeLayout(False)
        CType(Me.DGV_Inventory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Maintenance.ResumeLayout(False)
        Me.TabPage_Maintenance.PerformLayout()
        CType(Me.DGV_Jobs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Document.ResumeLayout(False)
        Me.TabPage_Document.PerformLayout()
        CType(Me.DGV_Document, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Analysis.ResumeLayout(False)
        Me.TabPage_Analysis.PerformLayout()
        CType(Me.DGV_RentalHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
