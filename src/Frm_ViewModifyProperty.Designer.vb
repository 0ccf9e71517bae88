<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ViewModifyProperty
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ViewModifyProperty))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_BasicData = New System.Windows.Forms.TabPage()
        Me.DTP_AcquisitionDate = New System.Windows.Forms.DateTimePicker()
        Me.Txt_AcquisitionCost = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Rtx_PropertyDescription = New System.Windows.Forms.RichTextBox()
        Me.Rtx_PropertyAddress = New System.Windows.Forms.RichTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt_PropertyName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage_Maintenance = New System.Windows.Forms.TabPage()
        Me.Rtx_JobDetails = New System.Windows.Forms.RichTextBox()
        Me.Btn_AddUpdateJob = New System.Windows.Forms.Button()
        Me.Btn_Clear = New System.Windows.Forms.Button()
        Me.DGV_Jobs = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Maintenance_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cbo_MaintJobStatus = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Txt_JobCost = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt_JobExecutor = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Txt_JobExecutorPhone = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DTP_JobEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.DTP_JobStart = New System.Windows.Forms.DateTimePicker()
        Me.Cbo_MaintType = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Txt_JobSummary = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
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
        Me.Document_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage_Analysis = New System.Windows.Forms.TabPage()
        Me.DGV_Apartments = New System.Windows.Forms.DataGridView()
        Me.ApartmentName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RentAndDuration = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Txt_Breakeven = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Txt_Yield = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Txt_CummulativeCurrentRent = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Txt_ApartmentsMaintenanceCost = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Txt_Occupancy = New System.Windows.Forms.TextBox()
        Me.Txt_PropertyAge = New System.Windows.Forms.TextBox()
        Me.Txt_PropertyMaintenanceCost = New System.Windows.Forms.TextBox()
        Me.Txt_TotalLegalFee = New System.Windows.Forms.TextBox()
        Me.Txt_TotalAgentCommission = New System.Windows.Forms.TextBox()
        Me.Txt_TotalRentReceived = New System.Windows.Forms.TextBox()
        Me.Txt_PropertyAquisitionCost = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Btn_Close = New System.Windows.Forms.Button()
        Me.Btn_Save = New System.Windows.Forms.Button()
        Me.Btn_Delete = New System.Windows.Forms.Button()
        Me.Btn_Edit = New System.Windows.Forms.Button()
        Me.Btn_Print = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_BasicData.SuspendLayout()
        Me.TabPage_Maintenance.SuspendLayout()
        CType(Me.DGV_Jobs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Document.SuspendLayout()
        CType(Me.DGV_Document, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Analysis.SuspendLayout()
        CType(Me.DGV_Apartments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage_BasicData)
        Me.TabControl1.Controls.Add(Me.TabPage_Maintenance)
        Me.TabControl1.Controls.Add(Me.TabPage_Document)
        Me.TabControl1.Controls.Add(Me.TabPage_Analysis)
        Me.TabControl1.Location = New System.Drawing.Point(10, 9)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(502, 281)
        Me.TabControl1.TabIndex = 16
        '
        'TabPage_BasicData
        '
        Me.TabPage_BasicData.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_BasicData.Controls.Add(Me.DTP_AcquisitionDate)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_AcquisitionCost)
        Me.TabPage_BasicData.Controls.Add(Me.Label5)
        Me.TabPage_BasicData.Controls.Add(Me.Label4)
        Me.TabPage_BasicData.Controls.Add(Me.Label3)
        Me.TabPage_BasicData.Controls.Add(Me.Rtx_PropertyDescription)
        Me.TabPage_BasicData.Controls.Add(Me.Rtx_PropertyAddress)
        Me.TabPage_BasicData.Controls.Add(Me.Label2)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_PropertyName)
        Me.TabPage_BasicData.Controls.Add(Me.Label1)
        Me.TabPage_BasicData.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_BasicData.Name = "TabPage_BasicData"
        Me.TabPage_BasicData.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_BasicData.Size = New System.Drawing.Size(494, 255)
        Me.TabPage_BasicData.TabIndex = 0
        Me.TabPage_BasicData.Text = "Basic Data"
        '
        'DTP_AcquisitionDate
        '
        Me.DTP_AcquisitionDate.Enabled = False
        Me.DTP_AcquisitionDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_AcquisitionDate.Location = New System.Drawing.Point(89, 193)
        Me.DTP_AcquisitionDate.Name = "DTP_AcquisitionDate"
        Me.DTP_AcquisitionDate.Size = New System.Drawing.Size(134, 20)
        Me.DTP_AcquisitionDate.TabIndex = 21
        '
        'Txt_AcquisitionCost
        '
        Me.Txt_AcquisitionCost.Location = New System.Drawing.Point(318, 193)
        Me.Txt_AcquisitionCost.Name = "Txt_AcquisitionCost"
        Me.Txt_AcquisitionCost.ReadOnly = True
        Me.Txt_AcquisitionCost.Size = New System.Drawing.Size(127, 20)
        Me.Txt_AcquisitionCost.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(229, 193)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Total Acq. Cost:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 193)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Acq. Date:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Description:"
        '
        'Rtx_PropertyDescription
        '
        Me.Rtx_PropertyDescription.Location = New System.Drawing.Point(89, 141)
        Me.Rtx_PropertyDescription.Name = "Rtx_PropertyDescription"
        Me.Rtx_PropertyDescription.ReadOnly = True
        Me.Rtx_PropertyDescription.Size = New System.Drawing.Size(356, 46)
        Me.Rtx_PropertyDescription.TabIndex = 15
        Me.Rtx_PropertyDescription.Text = ""
        '
        'Rtx_PropertyAddress
        '
        Me.Rtx_PropertyAddress.Location = New System.Drawing.Point(89, 39)
        Me.Rtx_PropertyAddress.Name = "Rtx_PropertyAddress"
        Me.Rtx_PropertyAddress.ReadOnly = True
        Me.Rtx_PropertyAddress.Size = New System.Drawing.Size(356, 96)
        Me.Rtx_PropertyAddress.TabIndex = 14
        Me.Rtx_PropertyAddress.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Address:"
        '
        'Txt_PropertyName
        '
        Me.Txt_PropertyName.Location = New System.Drawing.Point(89, 13)
        Me.Txt_PropertyName.Name = "Txt_PropertyName"
        Me.Txt_PropertyName.ReadOnly = True
        Me.Txt_PropertyName.Size = New System.Drawing.Size(356, 20)
        Me.Txt_PropertyName.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(45, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Name:"
        '
        'TabPage_Maintenance
        '
        Me.TabPage_Maintenance.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Maintenance.Controls.Add(Me.Rtx_JobDetails)
        Me.TabPage_Maintenance.Controls.Add(Me.Btn_AddUpdateJob)
        Me.TabPage_Maintenance.Controls.Add(Me.Btn_Clear)
        Me.TabPage_Maintenance.Controls.Add(Me.DGV_Jobs)
        Me.TabPage_Maintenance.Controls.Add(Me.Cbo_MaintJobStatus)
        Me.TabPage_Maintenance.Controls.Add(Me.Label6)
        Me.TabPage_Maintenance.Controls.Add(Me.Txt_JobCost)
        Me.TabPage_Maintenance.Controls.Add(Me.Label7)
        Me.TabPage_Maintenance.Controls.Add(Me.Txt_JobExecutor)
        Me.TabPage_Maintenance.Controls.Add(Me.Label10)
        Me.TabPage_Maintenance.Controls.Add(Me.Txt_JobExecutorPhone)
        Me.TabPage_Maintenance.Controls.Add(Me.Label11)
        Me.TabPage_Maintenance.Controls.Add(Me.Label12)
        Me.TabPage_Maintenance.Controls.Add(Me.DTP_JobEnd)
        Me.TabPage_Maintenance.Controls.Add(Me.Label13)
        Me.TabPage_Maintenance.Controls.Add(Me.DTP_JobStart)
        Me.TabPage_Maintenance.Controls.Add(Me.Cbo_MaintType)
        Me.TabPage_Maintenance.Controls.Add(Me.Label14)
        Me.TabPage_Maintenance.Controls.Add(Me.Label15)
        Me.TabPage_Maintenance.Controls.Add(Me.Txt_JobSummary)
        Me.TabPage_Maintenance.Controls.Add(Me.Label16)
        Me.TabPage_Maintenance.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Maintenance.Name = "TabPage_Maintenance"
        Me.TabPage_Maintenance.Size = New System.Drawing.Size(494, 255)
        Me.TabPage_Maintenance.TabIndex = 2
        Me.TabPage_Maintenance.Text = "Maintenance"
        '
        'Rtx_JobDetails
        '
        Me.Rtx_JobDetails.BackColor = System.Drawing.SystemColors.Control
        Me.Rtx_JobDetails.Location = New System.Drawing.Point(85, 131)
        Me.Rtx_JobDetails.Name = "Rtx_JobDetails"
        Me.Rtx_JobDetails.ReadOnly = True
        Me.Rtx_JobDetails.Size = New System.Drawing.Size(315, 44)
        Me.Rtx_JobDetails.TabIndex = 151
        Me.Rtx_JobDetails.Text = ""
        '
        'Btn_AddUpdateJob
        '
        Me.Btn_AddUpdateJob.Enabled = False
        Me.Btn_AddUpdateJob.Location = New System.Drawing.Point(415, 160)
        Me.Btn_AddUpdateJob.Name = "Btn_AddUpdateJob"
        Me.Btn_AddUpdateJob.Size = New System.Drawing.Size(75, 23)
        Me.Btn_AddUpdateJob.TabIndex = 149
        Me.Btn_AddUpdateJob.Text = "&Add/Update"
        Me.Btn_AddUpdateJob.UseVisualStyleBackColor = True
        '
        'Btn_Clear
        '
        Me.Btn_Clear.Enabled = False
        Me.Btn_Clear.Location = New System.Drawing.Point(415, 131)
        Me.Btn_Clear.Name = "Btn_Clear"
        Me.Btn_Clear.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Clear.TabIndex = 148
        Me.Btn_Clear.Text = "C&lear"
        Me.Btn_Clear.UseVisualStyleBackColor = True
        '
        'DGV_Jobs
        '
        Me.DGV_Jobs.AllowUserToAddRows = False
        Me.DGV_Jobs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Jobs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.Maintenance_ID})
        Me.DGV_Jobs.Location = New System.Drawing.Point(29, 4)
        Me.DGV_Jobs.Name = "DGV_Jobs"
        Me.DGV_Jobs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Jobs.Size = New System.Drawing.Size(461, 68)
        Me.DGV_Jobs.TabIndex = 147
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
        Me.Cbo_MaintJobStatus.Location = New System.Drawing.Point(303, 80)
        Me.Cbo_MaintJobStatus.Name = "Cbo_MaintJobStatus"
        Me.Cbo_MaintJobStatus.Size = New System.Drawing.Size(97, 21)
        Me.Cbo_MaintJobStatus.TabIndex = 146
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(237, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 145
        Me.Label6.Text = "Job Status:"
        '
        'Txt_JobCost
        '
        Me.Txt_JobCost.Location = New System.Drawing.Point(268, 205)
        Me.Txt_JobCost.Name = "Txt_JobCost"
        Me.Txt_JobCost.ReadOnly = True
        Me.Txt_JobCost.Size = New System.Drawing.Size(132, 20)
        Me.Txt_JobCost.TabIndex = 144
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(211, 208)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 143
        Me.Label7.Text = "Job Cost:"
        '
        'Txt_JobExecutor
        '
        Me.Txt_JobExecutor.Location = New System.Drawing.Point(85, 181)
        Me.Txt_JobExecutor.Name = "Txt_JobExecutor"
        Me.Txt_JobExecutor.ReadOnly = True
        Me.Txt_JobExecutor.Size = New System.Drawing.Size(315, 20)
        Me.Txt_JobExecutor.TabIndex = 142
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 181)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.TabIndex = 141
        Me.Label10.Text = "Job Executor:"
        '
        'Txt_JobExecutorPhone
        '
        Me.Txt_JobExecutorPhone.Location = New System.Drawing.Point(85, 205)
        Me.Txt_JobExecutorPhone.Name = "Txt_JobExecutorPhone"
        Me.Txt_JobExecutorPhone.ReadOnly = True
        Me.Txt_JobExecutorPhone.Size = New System.Drawing.Size(115, 20)
        Me.Txt_JobExecutorPhone.TabIndex = 140
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(36, 205)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 13)
        Me.Label11.TabIndex = 139
        Me.Label11.Text = "Phone:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(230, 231)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 13)
        Me.Label12.TabIndex = 138
        Me.Label12.Text = "End:"
        '
        'DTP_JobEnd
        '
        Me.DTP_JobEnd.Enabled = False
        Me.DTP_JobEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_JobEnd.Location = New System.Drawing.Point(268, 231)
        Me.DTP_JobEnd.Name = "DTP_JobEnd"
        Me.DTP_JobEnd.Size = New System.Drawing.Size(132, 20)
        Me.DTP_JobEnd.TabIndex = 137
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(47, 231)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 13)
        Me.Label13.TabIndex = 136
        Me.Label13.Text = "Start:"
        '
        'DTP_JobStart
        '
        Me.DTP_JobStart.Enabled = False
        Me.DTP_JobStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_JobStart.Location = New System.Drawing.Point(85, 231)
        Me.DTP_JobStart.Name = "DTP_JobStart"
        Me.DTP_JobStart.Size = New System.Drawing.Size(115, 20)
        Me.DTP_JobStart.TabIndex = 135
        '
        'Cbo_MaintType
        '
        Me.Cbo_MaintType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_MaintType.Enabled = False
        Me.Cbo_MaintType.FormattingEnabled = True
        Me.Cbo_MaintType.Items.AddRange(New Object() {"Breakdown", "Preventive"})
        Me.Cbo_MaintType.Location = New System.Drawing.Point(85, 80)
        Me.Cbo_MaintType.Name = "Cbo_MaintType"
        Me.Cbo_MaintType.Size = New System.Drawing.Size(97, 21)
        Me.Cbo_MaintType.TabIndex = 134
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 13)
        Me.Label14.TabIndex = 133
        Me.Label14.Text = "Maint. Type:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 133)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(62, 13)
        Me.Label15.TabIndex = 132
        Me.Label15.Text = "Job Details:"
        '
        'Txt_JobSummary
        '
        Me.Txt_JobSummary.Location = New System.Drawing.Point(85, 107)
        Me.Txt_JobSummary.Name = "Txt_JobSummary"
        Me.Txt_JobSummary.ReadOnly = True
        Me.Txt_JobSummary.Size = New System.Drawing.Size(315, 20)
        Me.Txt_JobSummary.TabIndex = 131
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(5, 107)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 13)
        Me.Label16.TabIndex = 130
        Me.Label16.Text = "Job Summary:"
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
        Me.TabPage_Document.Size = New System.Drawing.Size(494, 255)
        Me.TabPage_Document.TabIndex = 1
        Me.TabPage_Document.Text = "Document"
        '
        'Btn_OpenDocument
        '
        Me.Btn_OpenDocument.Location = New System.Drawing.Point(296, 225)
        Me.Btn_OpenDocument.Name = "Btn_OpenDocument"
        Me.Btn_OpenDocument.Size = New System.Drawing.Size(102, 23)
        Me.Btn_OpenDocument.TabIndex = 45
        Me.Btn_OpenDocument.Text = "&Open Document"
        Me.Btn_OpenDocument.UseVisualStyleBackColor = True
        '
        'Btn_Add
        '
        Me.Btn_Add.Enabled = False
        Me.Btn_Add.Location = New System.Drawing.Point(404, 225)
        Me.Btn_Add.Name = "Btn_Add"
        Me.Btn_Add.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Add.TabIndex = 44
        Me.Btn_Add.Text = "&Add"
        Me.Btn_Add.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(237, 183)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 13)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "Document Location"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 183)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 13)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Document Description"
        '
        'Btn_FileLocation
        '
        Me.Btn_FileLocation.Enabled = False
        Me.Btn_FileLocation.Image = CType(resources.GetObject("Btn_FileLocation.Image"), System.Drawing.Image)
        Me.Btn_FileLocation.Location = New System.Drawing.Point(440, 199)
        Me.Btn_FileLocation.Name = "Btn_FileLocation"
        Me.Btn_FileLocation.Size = New System.Drawing.Size(39, 23)
        Me.Btn_FileLocation.TabIndex = 41
        Me.Btn_FileLocation.UseVisualStyleBackColor = True
        '
        'Txt_DocumentLocation
        '
        Me.Txt_DocumentLocation.Location = New System.Drawing.Point(240, 199)
        Me.Txt_DocumentLocation.Name = "Txt_DocumentLocation"
        Me.Txt_DocumentLocation.ReadOnly = True
        Me.Txt_DocumentLocation.Size = New System.Drawing.Size(194, 20)
        Me.Txt_DocumentLocation.TabIndex = 40
        '
        'Txt_DocumentDescription
        '
        Me.Txt_DocumentDescription.Location = New System.Drawing.Point(18, 199)
        Me.Txt_DocumentDescription.Name = "Txt_DocumentDescription"
        Me.Txt_DocumentDescription.ReadOnly = True
        Me.Txt_DocumentDescription.Size = New System.Drawing.Size(215, 20)
        Me.Txt_DocumentDescription.TabIndex = 39
        '
        'DGV_Document
        '
        Me.DGV_Document.AllowUserToAddRows = False
        Me.DGV_Document.AllowUserToDeleteRows = False
        Me.DGV_Document.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Document.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Doc_Description, Me.Doc_Location, Me.Document_ID})
        Me.DGV_Document.Location = New System.Drawing.Point(18, 6)
        Me.DGV_Document.MultiSelect = False
        Me.DGV_Document.Name = "DGV_Document"
        Me.DGV_Document.ReadOnly = True
        Me.DGV_Document.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Document.Size = New System.Drawing.Size(461, 175)
        Me.DGV_Document.TabIndex = 38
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
        'Document_ID
        '
        Me.Document_ID.HeaderText = "Document_ID"
        Me.Document_ID.Name = "Document_ID"
        Me.Document_ID.ReadOnly = True
        Me.Document_ID.Visible = False
        Me.Document_ID.Width = 255
        '
        'TabPage_Analysis
        '
        Me.TabPage_Analysis.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Analysis.Controls.Add(Me.Btn_Print)
        Me.TabPage_Analysis.Controls.Add(Me.DGV_Apartments)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_Breakeven)
        Me.TabPage_Analysis.Controls.Add(Me.Label27)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_Yield)
        Me.TabPage_Analysis.Controls.Add(Me.Label26)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_CummulativeCurrentRent)
        Me.TabPage_Analysis.Controls.Add(Me.Label25)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_ApartmentsMaintenanceCost)
        Me.TabPage_Analysis.Controls.Add(Me.Label21)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_Occupancy)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_PropertyAge)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_PropertyMaintenanceCost)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_TotalLegalFee)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_TotalAgentCommission)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_TotalRentReceived)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_PropertyAquisitionCost)
        Me.TabPage_Analysis.Controls.Add(Me.Label23)
        Me.TabPage_Analysis.Controls.Add(Me.Label24)
        Me.TabPage_Analysis.Controls.Add(Me.Label22)
        Me.TabPage_Analysis.Controls.Add(Me.Label20)
        Me.TabPage_Analysis.Controls.Add(Me.Label19)
        Me.TabPage_Analysis.Controls.Add(Me.Label18)
        Me.TabPage_Analysis.Controls.Add(Me.Label17)
        Me.TabPage_Analysis.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Analysis.Name = "TabPage_Analysis"
        Me.TabPage_Analysis.Size = New System.Drawing.Size(494, 255)
        Me.TabPage_Analysis.TabIndex = 3
        Me.TabPage_Analysis.Text = "Analysis"
        '
        'DGV_Apartments
        '
        Me.DGV_Apartments.AllowUserToAddRows = False
        Me.DGV_Apartments.AllowUserToDeleteRows = False
        Me.DGV_Apartments.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Apartments.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_Apartments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Apartments.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ApartmentName, Me.Status, Me.RentAndDuration})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Apartments.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_Apartments.Location = New System.Drawing.Point(23, 157)
        Me.DGV_Apartments.Name = "DGV_Apartments"
        Me.DGV_Apartments.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Apartments.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_Apartments.RowHeadersVisible = False
        Me.DGV_Apartments.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Apartments.Size = New System.Drawing.Size(449, 97)
        Me.DGV_Apartments.TabIndex = 69
        '
        'ApartmentName
        '
        Me.ApartmentName.HeaderText = "Apartment Name"
        Me.ApartmentName.Name = "ApartmentName"
        Me.ApartmentName.ReadOnly = True
        Me.ApartmentName.Width = 210
        '
        'Status
        '
        Me.Status.HeaderText = "Status"
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.Width = 90
        '
        'RentAndDuration
        '
        Me.RentAndDuration.HeaderText = "Current Rent"
        Me.RentAndDuration.Name = "RentAndDuration"
        Me.RentAndDuration.ReadOnly = True
        Me.RentAndDuration.Width = 120
        '
        'Txt_Breakeven
        '
        Me.Txt_Breakeven.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Breakeven.Location = New System.Drawing.Point(419, 81)
        Me.Txt_Breakeven.Name = "Txt_Breakeven"
        Me.Txt_Breakeven.ReadOnly = True
        Me.Txt_Breakeven.Size = New System.Drawing.Size(55, 13)
        Me.Txt_Breakeven.TabIndex = 49
        Me.Txt_Breakeven.Text = "0.00"
        Me.Txt_Breakeven.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(311, 81)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(102, 13)
        Me.Label27.TabIndex = 48
        Me.Label27.Text = "Break Even (Years):"
        '
        'Txt_Yield
        '
        Me.Txt_Yield.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Yield.Location = New System.Drawing.Point(419, 59)
        Me.Txt_Yield.Name = "Txt_Yield"
        Me.Txt_Yield.ReadOnly = True
        Me.Txt_Yield.Size = New System.Drawing.Size(55, 13)
        Me.Txt_Yield.TabIndex = 47
        Me.Txt_Yield.Text = "0.00"
        Me.Txt_Yield.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(382, 59)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(33, 13)
        Me.Label26.TabIndex = 46
        Me.Label26.Text = "Yield:"
        '
        'Txt_CummulativeCurrentRent
        '
        Me.Txt_CummulativeCurrentRent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_CummulativeCurrentRent.Location = New System.Drawing.Point(178, 37)
        Me.Txt_CummulativeCurrentRent.Name = "Txt_CummulativeCurrentRent"
        Me.Txt_CummulativeCurrentRent.ReadOnly = True
        Me.Txt_CummulativeCurrentRent.Size = New System.Drawing.Size(75, 13)
        Me.Txt_CummulativeCurrentRent.TabIndex = 45
        Me.Txt_CummulativeCurrentRent.Text = "0.00"
        Me.Txt_CummulativeCurrentRent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(1, 37)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(171, 13)
        Me.Label25.TabIndex = 44
        Me.Label25.Text = "Cummulative Current Rent (Yearly):"
        '
        'Txt_ApartmentsMaintenanceCost
        '
        Me.Txt_ApartmentsMaintenanceCost.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_ApartmentsMaintenanceCost.Location = New System.Drawing.Point(178, 138)
        Me.Txt_ApartmentsMaintenanceCost.Name = "Txt_ApartmentsMaintenanceCost"
        Me.Txt_ApartmentsMaintenanceCost.ReadOnly = True
        Me.Txt_ApartmentsMaintenanceCost.Size = New System.Drawing.Size(75, 13)
        Me.Txt_ApartmentsMaintenanceCost.TabIndex = 43
        Me.Txt_ApartmentsMaintenanceCost.Text = "0.00"
        Me.Txt_ApartmentsMaintenanceCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(20, 138)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(152, 13)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Apartments Maintenance Cost:"
        '
        'Txt_Occupancy
        '
        Me.Txt_Occupancy.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Occupancy.Location = New System.Drawing.Point(419, 37)
        Me.Txt_Occupancy.Name = "Txt_Occupancy"
        Me.Txt_Occupancy.ReadOnly = True
        Me.Txt_Occupancy.Size = New System.Drawing.Size(55, 13)
        Me.Txt_Occupancy.TabIndex = 41
        Me.Txt_Occupancy.Text = "0.00"
        Me.Txt_Occupancy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_PropertyAge
        '
        Me.Txt_PropertyAge.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_PropertyAge.Location = New System.Drawing.Point(419, 12)
        Me.Txt_PropertyAge.Name = "Txt_PropertyAge"
        Me.Txt_PropertyAge.ReadOnly = True
        Me.Txt_PropertyAge.Size = New System.Drawing.Size(55, 13)
        Me.Txt_PropertyAge.TabIndex = 40
        Me.Txt_PropertyAge.Text = "0.00"
        Me.Txt_PropertyAge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_PropertyMaintenanceCost
        '
        Me.Txt_PropertyMaintenanceCost.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_PropertyMaintenanceCost.Location = New System.Drawing.Point(178, 119)
        Me.Txt_PropertyMaintenanceCost.Name = "Txt_PropertyMaintenanceCost"
        Me.Txt_PropertyMaintenanceCost.ReadOnly = True
        Me.Txt_PropertyMaintenanceCost.Size = New System.Drawing.Size(75, 13)
        Me.Txt_PropertyMaintenanceCost.TabIndex = 39
        Me.Txt_PropertyMaintenanceCost.Text = "0.00"
        Me.Txt_PropertyMaintenanceCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TotalLegalFee
        '
        Me.Txt_TotalLegalFee.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_TotalLegalFee.Location = New System.Drawing.Point(178, 100)
        Me.Txt_TotalLegalFee.Name = "Txt_TotalLegalFee"
        Me.Txt_TotalLegalFee.ReadOnly = True
        Me.Txt_TotalLegalFee.Size = New System.Drawing.Size(75, 13)
        Me.Txt_TotalLegalFee.TabIndex = 38
        Me.Txt_TotalLegalFee.Text = "0.00"
        Me.Txt_TotalLegalFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TotalAgentCommission
        '
        Me.Txt_TotalAgentCommission.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_TotalAgentCommission.Location = New System.Drawing.Point(178, 81)
        Me.Txt_TotalAgentCommission.Name = "Txt_TotalAgentCommission"
        Me.Txt_TotalAgentCommission.ReadOnly = True
        Me.Txt_TotalAgentCommission.Size = New System.Drawing.Size(75, 13)
        Me.Txt_TotalAgentCommission.TabIndex = 37
        Me.Txt_TotalAgentCommission.Text = "0.00"
        Me.Txt_TotalAgentCommission.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TotalRentReceived
        '
        Me.Txt_TotalRentReceived.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_TotalRentReceived.Location = New System.Drawing.Point(178, 59)
        Me.Txt_TotalRentReceived.Name = "Txt_TotalRentReceived"
        Me.Txt_TotalRentReceived.ReadOnly = True
        Me.Txt_TotalRentReceived.Size = New System.Drawing.Size(75, 13)
        Me.Txt_TotalRentReceived.TabIndex = 36
        Me.Txt_TotalRentReceived.Text = "0.00"
        Me.Txt_TotalRentReceived.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_PropertyAquisitionCost
        '
        Me.Txt_PropertyAquisitionCost.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_PropertyAquisitionCost.Location = New System.Drawing.Point(178, 12)
        Me.Txt_PropertyAquisitionCost.Name = "Txt_PropertyAquisitionCost"
        Me.Txt_PropertyAquisitionCost.ReadOnly = True
        Me.Txt_PropertyAquisitionCost.Size = New System.Drawing.Size(75, 13)
        Me.Txt_PropertyAquisitionCost.TabIndex = 35
        Me.Txt_PropertyAquisitionCost.Text = "0.00"
        Me.Txt_PropertyAquisitionCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(34, 119)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(138, 13)
        Me.Label23.TabIndex = 33
        Me.Label23.Text = "Property Maintenance Cost:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(294, 37)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(119, 13)
        Me.Label24.TabIndex = 31
        Me.Label24.Text = "Current Occupancy (%):"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(306, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(107, 13)
        Me.Label22.TabIndex = 29
        Me.Label22.Text = "Property Age (Years):"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(88, 100)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(84, 13)
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "Total Legal Fee:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(49, 81)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(123, 13)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "Total Agent Commission:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(63, 59)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(109, 13)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "Total Rent Received:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(46, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(126, 13)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "Property Acquisition cost:"
        '
        'Btn_Close
        '
        Me.Btn_Close.Location = New System.Drawing.Point(433, 296)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Close.TabIndex = 15
        Me.Btn_Close.Text = "&Close"
        Me.Btn_Close.UseVisualStyleBackColor = True
        '
        'Btn_Save
        '
        Me.Btn_Save.Enabled = False
        Me.Btn_Save.Location = New System.Drawing.Point(352, 296)
        Me.Btn_Save.Name = "Btn_Save"
        Me.Btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Save.TabIndex = 14
        Me.Btn_Save.Text = "&Save"
        Me.Btn_Save.UseVisualStyleBackColor = True
        '
        'Btn_Delete
        '
        Me.Btn_Delete.Location = New System.Drawing.Point(271, 296)
        Me.Btn_Delete.Name = "Btn_Delete"
        Me.Btn_Delete.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Delete.TabIndex = 17
        Me.Btn_Delete.Text = "&Delete"
        Me.Btn_Delete.UseVisualStyleBackColor = True
        '
        'Btn_Edit
        '
        Me.Btn_Edit.Location = New System.Drawing.Point(190, 296)
        Me.Btn_Edit.Name = "Btn_Edit"
        Me.Btn_Edit.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Edit.TabIndex = 18
        Me.Btn_Edit.Text = "&Edit"
        Me.Btn_Edit.UseVisualStyleBackColor = True
        '
        'Btn_Print
        '
        Me.Btn_Print.Location = New System.Drawing.Point(397, 128)
        Me.Btn_Print.Name = "Btn_Print"
        Me.Btn_Print.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Print.TabIndex = 70
        Me.Btn_Print.Text = "&Print"
        Me.Btn_Print.UseVisualStyleBackColor = True
        '
        'Frm_ViewModifyProperty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(523, 328)
        Me.Controls.Add(Me.Btn_Edit)
        Me.Controls.Add(Me.Btn_Delete)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Btn_Close)
        Me.Controls.Add(Me.Btn_Save)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_ViewModifyProperty"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Oga LandLord (View/Modity Property)"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_BasicData.ResumeLayout(False)
        Me.TabPage_BasicData.PerformLayout()
        Me.TabPage_Maintenance.ResumeLayout(False)
        Me.TabPage_Maintenance.PerformLayout()
        CType(Me.DGV_Jobs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Document.ResumeLayout(False)
        Me.TabPage_Document.PerformLayout()
        CType(Me.DGV_Document, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Analysis.ResumeLayout(False)
        Me.TabPage_Analysis.PerformLayout()
        CType(Me.DGV_Apartments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_BasicData As System.Windows.Forms.TabPage
    Friend WithEvents DTP_AcquisitionDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Txt_AcquisitionCost As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Rtx_PropertyDescription As System.Windows.Forms.RichTextBox
    Friend WithEvents Rtx_PropertyAddress As System.Windows.Forms.RichTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_PropertyName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage_Document As System.Windows.Forms.TabPage
    Friend WithEvents Btn_Add As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Btn_FileLocation As System.Windows.Forms.Button
    Friend WithEvents Txt_DocumentLocation As System.Windows.Forms.TextBox
    Friend WithEvents Txt_DocumentDescription As System.Windows.Forms.TextBox
    Friend WithEvents DGV_Document As System.Windows.Forms.DataGridView
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Friend WithEvents Btn_Save As System.Windows.Forms.Button
    Friend WithEvents Btn_Delete As System.Windows.Forms.Button
    Friend WithEvents Btn_Edit As System.Windows.Forms.Button
    Friend WithEvents Doc_Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Doc_Location As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Document_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Btn_OpenDocument As System.Windows.Forms.Button
    Friend WithEvents TabPage_Maintenance As System.Windows.Forms.TabPage
    Friend WithEvents Rtx_JobDetails As System.Windows.Forms.RichTextBox
    Friend WithEvents Btn_AddUpdateJob As System.Windows.Forms.Button
    Friend WithEvents Btn_Clear As System.Windows.Forms.Button
    Friend WithEvents DGV_Jobs As System.Windows.Forms.DataGridView
    Friend WithEvents Cbo_MaintJobStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Txt_JobCost As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txt_JobExecutor As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Txt_JobExecutorPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DTP_JobEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents DTP_JobStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Cbo_MaintType As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Txt_JobSummary As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Maintenance_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage_Analysis As System.Windows.Forms.TabPage
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Txt_Occupancy As System.Windows.Forms.TextBox
    Friend WithEvents Txt_PropertyAge As System.Windows.Forms.TextBox
    Friend WithEvents Txt_PropertyMaintenanceCost As System.Windows.Forms.TextBox
    Friend WithEvents Txt_TotalLegalFee As System.Windows.Forms.TextBox
    Friend WithEvents Txt_TotalAgentCommission As System.Windows.Forms.TextBox
    Friend WithEvents Txt_TotalRentReceived As System.Windows.Forms.TextBox
    Friend WithEvents Txt_PropertyAquisitionCost As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Txt_ApartmentsMaintenanceCost As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Txt_CummulativeCurrentRent As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Txt_Yield As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Txt_Breakeven As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents DGV_Apartments As System.Windows.Forms.DataGridView
    Friend WithEvents ApartmentName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Status As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RentAndDuration As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Btn_Print As System.Windows.Forms.Button

End Class
