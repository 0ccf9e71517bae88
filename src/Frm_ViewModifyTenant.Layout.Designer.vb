Partial Class Frm_ViewModifyTenant
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ViewModifyTenant))
        DataGridViewCellStyle4 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl_TenantData = New System.Windows.Forms.TabControl()
        Me.TabPage_BasicData = New System.Windows.Forms.TabPage()
        Me.Chk_FormerTenant = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Cbo_TenantMaritalStatus = New System.Windows.Forms.ComboBox()
        Me.Rtx_TenantOfficeAddress = New System.Windows.Forms.RichTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txt_TenantOfficeName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt_TenantProfession = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Cbo_TenantSex = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Txt_TenantEMail = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Txt_TenantPhone = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Txt_TenantAge = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt_TenantOtherNames = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_TenantLastName = New System.Windows.Forms.TextBox()
        Me.TabPage_Spouse = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Rtx_SpouseAddress = New System.Windows.Forms.RichTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Txt_SpouseEmail = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Txt_SpousePhone = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Txt_SpouseOtherNames = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Txt_SpouseLastName = New System.Windows.Forms.TextBox()
        Me.TabPage_NextofKin = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Rtx_NextofKinAddress = New System.Windows.Forms.RichTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Txt_NextofKinPhone = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Txt_NextofKinEMail = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Txt_NextofKinRelationship = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Txt_NextofKinOtherNames = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Txt_NextofKinLastName = New System.Windows.Forms.TextBox()
        Me.Chk_SpouseIsKin = New System.Windows.Forms.CheckBox()
        Me.TabPage_Guarantor = New System.Windows.Forms.TabPage()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Rtx_GuarantorAddress = New System.Windows.Forms.RichTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Txt_GuarantorPhone = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Txt_GuarantorEMAil = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Txt_GuarantorProfession = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Txt_GuarantorOtherNames = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Txt_GuarantorLastName = New System.Windows.Forms.TextBox()
        Me.TabPage_Rent = New System.Windows.Forms.TabPage()
        Me.DTP_TenancyEnds = New System.Windows.Forms.DateTimePicker()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Txt_LegalFee = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Txt_AgentCommission = New System.Windows.Forms.TextBox()
        Me.Btn_ProcessPayment = New System.Windows.Forms.Button()
        Me.DTP_TenancyStart = New System.Windows.Forms.DateTimePicker()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Txt_RentPaid = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Txt_CurrentRent = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Cbo_ApartmentProperty = New System.Windows.Forms.ComboBox()
        Me.DGV_Rent = New System.Windows.Forms.DataGridView()
        Me.RentPaid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AgentCommission = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LegalFees = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaidOn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TenancyStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TenancyEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ApartmentProperty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RentID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage_Document = New System.Windows.Forms.TabPage()
        Me.Btn_OpenDocument = New System.Windows.Forms.Button()
        Me.Btn_Add = New System.Windows.Forms.Button()
        Me.Btn_FileLocation = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Txt_DocumentLocation = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Txt_DocumentDescription = New System.Windows.Forms.TextBox()
        Me.DGV_Document = New System.Windows.Forms.DataGridView()
        Me.Doc_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Doc_Location = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocumentID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage_Analysis = New System.Windows.Forms.TabPage()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.DGV_RenewalHistory = New System.Windows.Forms.DataGridView()
        Me.ApartmentName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TenacyStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TenancyEnds = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Txt_TotalRentPaid = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Btn_Close = New System.Windows.Forms.Button()
        Me.Btn_Save = New System.Windows.Forms.Button()
        Me.Btn_Delete = New System.Windows.Forms.Button()
        Me.Btn_Edit = New System.Windows.Forms.Button()
        Me.Btn_Print = New System.Windows.Forms.Button()
        Me.TabControl_TenantData.SuspendLayout()
        Me.TabPage_BasicData.SuspendLayout()
        Me.TabPage_Spouse.SuspendLayout()
        Me.TabPage_NextofKin.SuspendLayout()
        Me.TabPage_Guarantor.SuspendLayout()
        Me.TabPage_Rent.SuspendLayout()
        CType(Me.DGV_Rent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Document.SuspendLayout()
        CType(Me.DGV_Document, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Analysis.SuspendLayout()
        CType(Me.DGV_RenewalHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl_TenantData
        '
        Me.TabControl_TenantData.Controls.Add(Me.TabPage_BasicData)
        Me.TabControl_TenantData.Controls.Add(Me.TabPage_Spouse)
        Me.TabControl_TenantData.Controls.Add(Me.TabPage_NextofKin)
        Me.TabControl_TenantData.Controls.Add(Me.TabPage_Guarantor)
        Me.TabControl_TenantData.Controls.Add(Me.TabPage_Rent)
        Me.TabControl_TenantData.Controls.Add(Me.TabPage_Document)
        Me.TabControl_TenantData.Controls.Add(Me.TabPage_Analysis)
        Me.TabControl_TenantData.Location = New System.Drawing.Point(12, 12)
        Me.TabControl_TenantData.Name = "TabControl_TenantData"
        Me.TabControl_TenantData.SelectedIndex = 0
        Me.TabControl_TenantData.Size = New System.Drawing.Size(506, 285)
        Me.TabControl_TenantData.TabIndex = 0
        '
        'TabPage_BasicData
        '
        Me.TabPage_BasicData.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_BasicData.Controls.Add(Me.Chk_FormerTenant)
        Me.TabPage_BasicData.Controls.Add(Me.Label10)
        Me.TabPage_BasicData.Controls.Add(Me.Label9)
        Me.TabPage_BasicData.Controls.Add(Me.Cbo_TenantMaritalStatus)
        Me.TabPage_BasicData.Controls.Add(Me.Rtx_TenantOfficeAddress)
        Me.TabPage_BasicData.Controls.Add(Me.Label8)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_TenantOfficeName)
        Me.TabPage_BasicData.Controls.Add(Me.Label7)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_TenantProfession)
        Me.TabPage_BasicData.Controls.Add(Me.Label6)
        Me.TabPage_BasicData.Controls.Add(Me.Cbo_TenantSex)
        Me.TabPage_BasicData.Controls.Add(Me.Label5)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_TenantEMail)
        Me.TabPage_BasicData.Controls.Add(Me.Label4)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_TenantPhone)
        Me.TabPage_BasicData.Controls.Add(Me.Label3)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_TenantAge)
        Me.TabPage_BasicData.Controls.Add(Me.Label2)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_TenantOtherNames)
        Me.TabPage_BasicData.Controls.Add(Me.Label1)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_TenantLastName)
        Me.TabPage_BasicData.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_BasicData.Name = "TabPage_BasicData"
        Me.TabPage_BasicData.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_BasicData.Size = New System.Drawing.Size(498, 259)
        Me.TabPage_BasicData.TabIndex = 0
        Me.TabPage_BasicData.Text = "Basic Data"
        '
        'Chk_FormerTenant
        '
        Me.Chk_FormerTenant.AutoSize = True
        Me.Chk_FormerTenant.Enabled = False
        Me.Chk_FormerTenant.Location = New System.Drawing.Point(362, 227)
        Me.Chk_FormerTenant.Name = "Chk_FormerTenant"
        Me.Chk_FormerTenant.Size = New System.Drawing.Size(95, 17)
        Me.Chk_FormerTenant.TabIndex = 20
        Me.Chk_FormerTenant.Text = "Former Tenant"
        Me.Chk_FormerTenant.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 168)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Office Address:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 227)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Marital Status:"
        '
        'Cbo_TenantMaritalStatus
        '
        Me.Cbo_TenantMaritalStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_TenantMaritalStatus.FormattingEnabled = True
        Me.Cbo_TenantMaritalStatus.Items.AddRange(New Object() {"Single", "Married", "Divorced", "Seperated"})
        Me.Cbo_TenantMaritalStatus.Location = New System.Drawing.Point(101, 227)
        Me.Cbo_TenantMaritalStatus.Name = "Cbo_TenantMaritalStatus"
        Me.Cbo_TenantMaritalStatus.Size = New System.Drawing.Size(153, 21)
        Me.Cbo_TenantMaritalStatus.TabIndex = 17
        '
        'Rtx_TenantOfficeAddress
        '
        Me.Rtx_TenantOfficeAddress.BackColor = System.Drawing.SystemColors.Control
        Me.Rtx_TenantOfficeAddress.Location = New System.Drawing.Point(101, 168)
        Me.Rtx_TenantOfficeAddress.Name = "Rtx_TenantOfficeAddress"
        Me.Rtx_TenantOfficeAddress.ReadOnly = True
        Me.Rtx_TenantOfficeAddress.Size = New System.Drawing.Size(356, 53)
        Me.Rtx_TenantOfficeAddress.TabIndex = 16
        Me.Rtx_TenantOfficeAddress.Text = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(26, 141)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Office Name:"
        '
        'Txt_TenantOfficeName
        '
        Me.Txt_TenantOfficeName.Location = New System.Drawing.Point(101, 141)
        Me.Txt_TenantOfficeName.Name = "Txt_TenantOfficeName"
        Me.Txt_TenantOfficeName.ReadOnly = True
        Me.Txt_TenantOfficeName.Size = New System.Drawing.Size(357, 20)
        Me.Txt_TenantOfficeName.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(36, 115)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Profession:"
        '
        'Txt_TenantProfession
        '
        Me.Txt_TenantProfession.Location = New System.Drawing.Point(101, 115)
        Me.Txt_TenantProfession.Name = "Txt_TenantProfession"
        Me.Txt_TenantProfession.ReadOnly = True
        Me.Txt_TenantProfession.Size = New System.Drawing.Size(357, 20)
        Me.Txt_TenantProfession.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(302, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Sex:"
        '
        'Cbo_TenantSex
        '
        Me.Cbo_TenantSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_TenantSex.FormattingEnabled = True
        Me.Cbo_TenantSex.Items.AddRange(New Object() {"Male", "Female"})
        Me.Cbo_TenantSex.Location = New System.Drawing.Point(336, 10)
        Me.Cbo_TenantSex.Name = "Cbo_TenantSex"
        Me.Cbo_TenantSex.Size = New System.Drawing.Size(122, 21)
        Me.Cbo_TenantSex.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(60, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Email:"
        '
        'Txt_TenantEMail
        '
        Me.Txt_TenantEMail.Location = New System.Drawing.Point(101, 89)
        Me.Txt_TenantEMail.Name = "Txt_TenantEMail"
        Me.Txt_TenantEMail.ReadOnly = True
        Me.Txt_TenantEMail.Size = New System.Drawing.Size(357, 20)
        Me.Txt_TenantEMail.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(222, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Phone:"
        '
        'Txt_TenantPhone
        '
        Me.Txt_TenantPhone.Location = New System.Drawing.Point(269, 63)
        Me.Txt_TenantPhone.Name = "Txt_TenantPhone"
        Me.Txt_TenantPhone.ReadOnly = True
        Me.Txt_TenantPhone.Size = New System.Drawing.Size(189, 20)
        Me.Txt_TenantPhone.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(66, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Age:"
        '
        'Txt_TenantAge
        '
        Me.Txt_TenantAge.Location = New System.Drawing.Point(101, 63)
        Me.Txt_TenantAge.Name = "Txt_TenantAge"
        Me.Txt_TenantAge.ReadOnly = True
        Me.Txt_TenantAge.Size = New System.Drawing.Size(75, 20)
        Me.Txt_TenantAge.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Other Names:"
        '
        'Txt_TenantOtherNames
        '
        Me.Txt_TenantOtherNames.Location = New System.Drawing.Point(101, 37)
        Me.Txt_TenantOtherNames.Name = "Txt_TenantOtherNames"
        Me.Txt_TenantOtherNames.ReadOnly = True
        Me.Txt_TenantOtherNames.Size = New System.Drawing.Size(357, 20)
        Me.Txt_TenantOtherNames.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Last Name:"
        '
        'Txt_TenantLastName
        '
        Me.Txt_TenantLastName.Location = New System.Drawing.Point(101, 11)
        Me.Txt_TenantLastName.Name = "Txt_TenantLastName"
        Me.Txt_TenantLastName.ReadOnly = True
        Me.Txt_TenantLastName.Size = New System.Drawing.Size(153, 20)
        Me.Txt_TenantLastName.TabIndex = 0
        '
        'TabPage_Spouse
        '
        Me.TabPage_Spouse.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Spouse.Controls.Add(Me.Label11)
        Me.TabPage_Spouse.Controls.Add(Me.Rtx_SpouseAddress)
        Me.TabPage_Spouse.Controls.Add(Me.Label14)
        Me.TabPage_Spouse.Controls.Add(Me.Txt_SpouseEmail)
        Me.TabPage_Spouse.Controls.Add(Me.Label15)
        Me.TabPage_Spouse.Controls.Add(Me.Txt_SpousePhone)
        Me.TabPage_Spouse.Controls.Add(Me.Label17)
        Me.TabPage_Spouse.Controls.Add(Me.Txt_SpouseOtherNames)
        Me.TabPage_Spouse.Controls.Add(Me.Label18)
        Me.TabPage_Spouse.Controls.Add(Me.Txt_SpouseLastName)
        Me.TabPage_Spouse.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Spouse.Name = "TabPage_Spouse"
        Me.TabPage_Spouse.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Spouse.Size = New System.Drawing.Size(498, 259)
        Me.TabPage_Spouse.TabIndex = 1
        Me.TabPage_Spouse.Text = "Spouse"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(44, 118)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Address:"
        '
        'Rtx_SpouseAddress
        '
        Me.Rtx_SpouseAddress.BackColor = System.Drawing.SystemColors.Control
        Me.Rtx_SpouseAddress.Location = New System.Drawing.Point(98, 118)
        Me.Rtx_SpouseAddress.Name = "Rtx_SpouseAddress"
        Me.Rtx_SpouseAddress.ReadOnly = True
        Me.Rtx_SpouseAddress.Size = New System.Drawing.Size(356, 53)
        Me.Rtx_SpouseAddress.TabIndex = 34
        Me.Rtx_SpouseAddress.Text = ""
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(57, 92)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Email:"
        '
        'Txt_SpouseEmail
        '
        Me.Txt_SpouseEmail.Location = New System.Drawing.Point(98, 92)
        Me.Txt_SpouseEmail.Name = "Txt_SpouseEmail"
        Me.Txt_SpouseEmail.ReadOnly = True
        Me.Txt_SpouseEmail.Size = New System.Drawing.Size(357, 20)
        Me.Txt_SpouseEmail.TabIndex = 28
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(51, 66)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Phone:"
        '
        'Txt_SpousePhone
        '
        Me.Txt_SpousePhone.Location = New System.Drawing.Point(98, 66)
        Me.Txt_SpousePhone.Name = "Txt_SpousePhone"
        Me.Txt_SpousePhone.ReadOnly = True
        Me.Txt_SpousePhone.Size = New System.Drawing.Size(189, 20)
        Me.Txt_SpousePhone.TabIndex = 26
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(20, 40)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 13)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "Other Names:"
        '
        'Txt_SpouseOtherNames
        '
        Me.Txt_SpouseOtherNames.Location = New System.Drawing.Point(98, 40)
        Me.Txt_SpouseOtherNames.Name = "Txt_SpouseOtherNames"
        Me.Txt_SpouseOtherNames.ReadOnly = True
        Me.Txt_SpouseOtherNames.Size = New System.Drawing.Size(357, 20)
        Me.Txt_SpouseOtherNames.TabIndex = 22
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(31, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(61, 13)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Last Name:"
        '
        'Txt_SpouseLastName
        '
        Me.Txt_SpouseLastName.Location = New System.Drawing.Point(98, 14)
        Me.Txt_SpouseLastName.Name = "Txt_SpouseLastName"
        Me.Txt_SpouseLastName.ReadOnly = True
        Me.Txt_SpouseLastName.Size = New System.Drawing.Size(153, 20)
        Me.Txt_SpouseLastName.TabIndex = 20
        '
        'TabPage_NextofKin
        '
        Me.TabPage_NextofKin.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_NextofKin.Controls.Add(Me.Label21)
        Me.TabPage_NextofKin.Controls.Add(Me.Rtx_NextofKinAddress)
        Me.TabPage_NextofKin.Controls.Add(Me.Label20)
        Me.TabPage_NextofKin.Controls.Add(Me.Txt_NextofKinPhone)
        Me.TabPage_NextofKin.Controls.Add(Me.Label12)
        Me.TabPage_NextofKin.Controls.Add(Me.Txt_NextofKinEMail)
        Me.TabPage_NextofKin.Controls.Add(Me.Label13)
        Me.TabPage_NextofKin.Controls.Add(Me.Txt_NextofKinRelationship)
        Me.TabPage_NextofKin.Controls.Add(Me.Label16)
        Me.TabPage_NextofKin.Controls.Add(Me.Txt_NextofKinOtherNames)
        Me.TabPage_NextofKin.Controls.Add(Me.Label19)
        Me.TabPage_NextofKin.Controls.Add(Me.Txt_NextofKinLastName)
        Me.TabPage_NextofKin.Controls.Add(Me.Chk_SpouseIsKin)
        Me.TabPage_NextofKin.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_NextofKin.Name = "TabPage_NextofKin"
        Me.TabPage_NextofKin.Size = New System.Drawing.Size(498, 259)
        Me.TabPage_NextofKin.TabIndex = 2
        Me.TabPage_NextofKin.Text = "Next of Kin"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(37, 141)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 13)
        Me.Label21.TabIndex = 41
        Me.Label21.Text = "Address:"
        '
        'Rtx_NextofKinAddress
        '
        Me.Rtx_NextofKinAddress.BackColor = System.Drawing.SystemColors.Control
        Me.Rtx_NextofKinAddress.Location = New System.Drawing.Point(91, 141)
        Me.Rtx_NextofKinAddress.Name = "Rtx_NextofKinAddress"
        Me.Rtx_NextofKinAddress.ReadOnly = True
        Me.Rtx_NextofKinAddress.Size = New System.Drawing.Size(356, 53)
        Me.Rtx_NextofKinAddress.TabIndex = 40
        Me.Rtx_NextofKinAddress.Text = ""
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(211, 89)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 13)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "Phone:"
        '
        'Txt_NextofKinPhone
        '
        Me.Txt_NextofKinPhone.Location = New System.Drawing.Point(258, 89)
        Me.Txt_NextofKinPhone.Name = "Txt_NextofKinPhone"
        Me.Txt_NextofKinPhone.ReadOnly = True
        Me.Txt_NextofKinPhone.Size = New System.Drawing.Size(189, 20)
        Me.Txt_NextofKinPhone.TabIndex = 38
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(49, 115)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "Email:"
        '
        'Txt_NextofKinEMail
        '
        Me.Txt_NextofKinEMail.Location = New System.Drawing.Point(90, 115)
        Me.Txt_NextofKinEMail.Name = "Txt_NextofKinEMail"
        Me.Txt_NextofKinEMail.ReadOnly = True
        Me.Txt_NextofKinEMail.Size = New System.Drawing.Size(357, 20)
        Me.Txt_NextofKinEMail.TabIndex = 36
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 89)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(68, 13)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "Relationship:"
        '
        'Txt_NextofKinRelationship
        '
        Me.Txt_NextofKinRelationship.Location = New System.Drawing.Point(90, 89)
        Me.Txt_NextofKinRelationship.Name = "Txt_NextofKinRelationship"
        Me.Txt_NextofKinRelationship.ReadOnly = True
        Me.Txt_NextofKinRelationship.Size = New System.Drawing.Size(107, 20)
        Me.Txt_NextofKinRelationship.TabIndex = 34
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 63)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 13)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Other Names:"
        '
        'Txt_NextofKinOtherNames
        '
        Me.Txt_NextofKinOtherNames.Location = New System.Drawing.Point(90, 63)
        Me.Txt_NextofKinOtherNames.Name = "Txt_NextofKinOtherNames"
        Me.Txt_NextofKinOtherNames.ReadOnly = True
        Me.Txt_NextofKinOtherNames.Size = New System.Drawing.Size(357, 20)
        Me.Txt_NextofKinOtherNames.TabIndex = 32
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(23, 37)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 13)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "Last Name:"
        '
        'Txt_NextofKinLastName
        '
        Me.Txt_NextofKinLastName.Location = New System.Drawing.Point(90, 37)
        Me.Txt_NextofKinLastName.Name = "Txt_NextofKinLastName"
        Me.Txt_NextofKinLastName.ReadOnly = True
        Me.Txt_NextofKinLastName.Size = New System.Drawing.Size(153, 20)
        Me.Txt_NextofKinLastName.TabIndex = 30
        '
        'Chk_SpouseIsKin
        '
        Me.Chk_SpouseIsKin.AutoSize = True
        Me.Chk_SpouseIsKin.Location = New System.Drawing.Point(90, 14)
        Me.Chk_SpouseIsKin.Name = "Chk_SpouseIsKin"
        Me.Chk_SpouseIsKin.Size = New System.Drawing.Size(124, 17)
        Me.Chk_SpouseIsKin.TabIndex = 0
        Me.Chk_SpouseIsKin.Text = "Spouse is next of kin"
        Me.Chk_SpouseIsKin.UseVisualStyleBackColor = True
        '
        'TabPage_Guarantor
        '
        Me.TabPage_Guarantor.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Guarantor.Controls.Add(Me.Label22)
        Me.TabPage_Guarantor.Controls.Add(Me.Rtx_GuarantorAddress)
        Me.TabPage_Guarantor.Controls.Add(Me.Label23)
        Me.TabPage_Guarantor.Controls.Add(Me.Txt_GuarantorPhone)
        Me.TabPage_Guarantor.Controls.Add(Me.Label24)
        Me.TabPage_Guarantor.Controls.Add(Me.Txt_GuarantorEMAil)
        Me.TabPage_Guarantor.Controls.Add(Me.Label25)
        Me.TabPage_Guarantor.Controls.Add(Me.Txt_GuarantorProfession)
        Me.TabPage_Guarantor.Controls.Add(Me.Label26)
        Me.TabPage_Guarantor.Controls.Add(Me.Txt_GuarantorOtherNames)
        Me.TabPage_Guarantor.Controls.Add(Me.Label27)
        Me.TabPage_Guarantor.Controls.Add(Me.Txt_GuarantorLastName)
        Me.TabPage_Guarantor.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Guarantor.Name = "TabPage_Guarantor"
        Me.TabPage_Guarantor.Size = New System.Drawing.Size(498, 259)
        Me.TabPage_Guarantor.TabIndex = 3
        Me.TabPage_Guarantor.Text = "Guarantor"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(42, 121)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(48, 13)
        Me.Label22.TabIndex = 53
        Me.Label22.Text = "Address:"
        '
        'Rtx_GuarantorAddress
        '
        Me.Rtx_GuarantorAddress.BackColor = System.Drawing.SystemColors.Control
        Me.Rtx_GuarantorAddress.Location = New System.Drawing.Point(96, 121)
        Me.Rtx_GuarantorAddress.Name = "Rtx_GuarantorAddress"
        Me.Rtx_GuarantorAddress.ReadOnly = True
        Me.Rtx_GuarantorAddress.Size = New System.Drawing.Size(356, 53)
        Me.Rtx_GuarantorAddress.TabIndex = 52
        Me.Rtx_GuarantorAddress.Text = ""
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(48, 69)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 13)
        Me.Label23.TabIndex = 51
        Me.Label23.Text = "Phone:"
        '
        'Txt_GuarantorPhone
        '
        Me.Txt_GuarantorPhone.Location = New System.Drawing.Point(95, 69)
        Me.Txt_GuarantorPhone.Name = "Txt_GuarantorPhone"
        Me.Txt_GuarantorPhone.ReadOnly = True
        Me.Txt_GuarantorPhone.Size = New System.Drawing.Size(189, 20)
        Me.Txt_GuarantorPhone.TabIndex = 50
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(54, 95)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(35, 13)
        Me.Label24.TabIndex = 49
        Me.Label24.Text = "Email:"
        '
        'Txt_GuarantorEMAil
        '
        Me.Txt_GuarantorEMAil.Location = New System.Drawing.Point(95, 95)
        Me.Txt_GuarantorEMAil.Name = "Txt_GuarantorEMAil"
        Me.Txt_GuarantorEMAil.ReadOnly = True
        Me.Txt_GuarantorEMAil.Size = New System.Drawing.Size(357, 20)
        Me.Txt_GuarantorEMAil.TabIndex = 48
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(21, 180)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 13)
        Me.Label25.TabIndex = 47
        Me.Label25.Text = "Profession:"
        '
        'Txt_GuarantorProfession
        '
        Me.Txt_GuarantorProfession.Location = New System.Drawing.Point(95, 180)
        Me.Txt_GuarantorProfession.Name = "Txt_GuarantorProfession"
        Me.Txt_GuarantorProfession.ReadOnly = True
        Me.Txt_GuarantorProfession.Size = New System.Drawing.Size(357, 20)
        Me.Txt_GuarantorProfession.TabIndex = 46
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(17, 43)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 13)
        Me.Label26.TabIndex = 45
        Me.Label26.Text = "Other Names:"
        '
        'Txt_GuarantorOtherNames
        '
        Me.Txt_GuarantorOtherNames.Location = New System.Drawing.Point(95, 43)
        Me.Txt_GuarantorOtherNames.Name = "Txt_GuarantorOtherNames"
        Me.Txt_GuarantorOtherNames.ReadOnly = True
        Me.Txt_GuarantorOtherNames.Size = New System.Drawing.Size(357, 20)
        Me.Txt_GuarantorOtherNames.TabIndex = 44
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(28, 17)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(61, 13)
        Me.Label27.TabIndex = 43
        Me.Label27.Text = "Last Name:"
        '
        'Txt_GuarantorLastName
        '
        Me.Txt_GuarantorLastName.Location = New System.Drawing.Point(95, 17)
        Me.Txt_GuarantorLastName.Name = "Txt_GuarantorLastName"
        Me.Txt_GuarantorLastName.ReadOnly = True
        Me.Txt_GuarantorLastName.Size = New System.Drawing.Size(153, 20)
        Me.Txt_GuarantorLastName.TabIndex = 42
        '
        'TabPage_Rent
        '
        Me.TabPage_Rent.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Rent.Controls.Add(Me.DTP_TenancyEnds)
        Me.TabPage_Rent.Controls.Add(Me.Label30)
        Me.TabPage_Rent.Controls.Add(Me.Label36)
        Me.TabPage_Rent.Controls.Add(Me.Txt_LegalFee)
        Me.TabPage_Rent.Controls.Add(Me.Label35)
        Me.TabPage_Rent.Controls.Add(Me.Txt_AgentCommission)
        Me.TabPage_Rent.Controls.Add(Me.Btn_ProcessPayment)
        Me.TabPage_Rent.Controls.Add(Me.DTP_TenancyStart)
        Me.TabPage_Rent.Controls.Add(Me.Label32)
        Me.TabPage_Rent.Controls.Add(Me.Txt_RentPaid)
        Me.TabPage_Rent.Controls.Add(Me.Label31)
        Me.TabPage_Rent.Controls.Add(Me.Label29)
        Me.TabPage_Rent.Controls.Add(Me.Txt_CurrentRent)
        Me.TabPage_Rent.Controls.Add(Me.Label28)
        Me.TabPage_Rent.Controls.Add(Me.Cbo_ApartmentProperty)
        Me.TabPage_Rent.Controls.Add(Me.DGV_Rent)
        Me.TabPage_Rent.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Rent.Name = "TabPage_Rent"
        Me.TabPage_Rent.Size = New System.Drawing.Size(498, 259)
        Me.TabPage_Rent.TabIndex = 4
        Me.TabPage_Rent.Text = "Rent"
        '
        'DTP_TenancyEnds
        '
        Me.DTP_TenancyEnds.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_TenancyEnds.Location = New System.Drawing.Point(365, 207)
        Me.DTP_TenancyEnds.Name = "DTP_TenancyEnds"
        Me.DTP_TenancyEnds.Size = New System.Drawing.Size(115, 20)
        Me.DTP_TenancyEnds.TabIndex = 111
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(283, 207)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(74, 13)
        Me.Label30.TabIndex = 110
        Me.Label30.Text = "Tenancy End:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(194, 235)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(60, 13)
        Me.Label36.TabIndex = 65
        Me.Label36.Text = "Legal  Fee:"
        '
        'Txt_LegalFee
        '
        Me.Txt_LegalFee.Location = New System.Drawing.Point(257, 235)
        Me.Txt_LegalFee.Name = "Txt_LegalFee"
        Me.Txt_LegalFee.ReadOnly = True
        Me.Txt_LegalFee.Size = New System.Drawing.Size(99, 20)
        Me.Txt_LegalFee.TabIndex = 64
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(3, 235)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(96, 13)
        Me.Label35.TabIndex = 63
        Me.Label35.Text = "Agent Commission:"
        '
        'Txt_AgentCommission
        '
        Me.Txt_AgentCommission.Location = New System.Drawing.Point(100, 233)
        Me.Txt_AgentCommission.Name = "Txt_AgentCommission"
        Me.Txt_AgentCommission.ReadOnly = True
        Me.Txt_AgentCommission.Size = New System.Drawing.Size(88, 20)
        Me.Txt_AgentCommission.TabIndex = 62
        '
        'Btn_ProcessPayment
        '
        Me.Btn_ProcessPayment.Location = New System.Drawing.Point(363, 233)
        Me.Btn_ProcessPayment.Name = "Btn_ProcessPayment"
        Me.Btn_ProcessPayment.Size = New System.Drawing.Size(117, 23)
        Me.Btn_ProcessPayment.TabIndex = 61
        Me.Btn_ProcessPayment.Text = "Process Payment"
        Me.Btn_ProcessPayment.UseVisualStyleBackColor = True
        '
        'DTP_TenancyStart
        '
        Me.DTP_TenancyStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_TenancyStart.Location = New System.Drawing.Point(131, 207)
        Me.DTP_TenancyStart.Name = "DTP_TenancyStart"
        Me.DTP_TenancyStart.Size = New System.Drawing.Size(117, 20)
        Me.DTP_TenancyStart.TabIndex = 60
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(300, 184)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(57, 13)
        Me.Label32.TabIndex = 59
        Me.Label32.Text = "Rent Paid:"
        '
        'Txt_RentPaid
        '
        Me.Txt_RentPaid.Location = New System.Drawing.Point(363, 181)
        Me.Txt_RentPaid.Name = "Txt_RentPaid"
        Me.Txt_RentPaid.ReadOnly = True
        Me.Txt_RentPaid.Size = New System.Drawing.Size(117, 20)
        Me.Txt_RentPaid.TabIndex = 58
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(47, 206)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(77, 13)
        Me.Label31.TabIndex = 57
        Me.Label31.Text = "Tenancy Start:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(55, 181)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(70, 13)
        Me.Label29.TabIndex = 53
        Me.Label29.Text = "Current Rent:"
        '
        'Txt_CurrentRent
        '
        Me.Txt_CurrentRent.Location = New System.Drawing.Point(131, 181)
        Me.Txt_CurrentRent.Name = "Txt_CurrentRent"
        Me.Txt_CurrentRent.ReadOnly = True
        Me.Txt_CurrentRent.Size = New System.Drawing.Size(117, 20)
        Me.Txt_CurrentRent.TabIndex = 52
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(23, 154)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(102, 13)
        Me.Label28.TabIndex = 20
        Me.Label28.Text = "Apartment/Property:"
        '
        'Cbo_ApartmentProperty
        '
        Me.Cbo_ApartmentProperty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_ApartmentProperty.FormattingEnabled = True
        Me.Cbo_ApartmentProperty.Location = New System.Drawing.Point(131, 154)
        Me.Cbo_ApartmentProperty.Name = "Cbo_ApartmentProperty"
        Me.Cbo_ApartmentProperty.Size = New System.Drawing.Size(349, 21)
        Me.Cbo_ApartmentProperty.TabIndex = 19
        '
        'DGV_Rent
        '
        Me.DGV_Rent.AllowUserToAddRows = False
        Me.DGV_Rent.AllowUserToDeleteRows = False
        Me.DGV_Rent.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Rent.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RentPaid, Me.AgentCommission, Me.LegalFees, Me.PaidOn, Me.TenancyStart, Me.TenancyEnd, Me.ApartmentProperty, Me.RentID})
        Me.DGV_Rent.Location = New System.Drawing.Point(19, 15)
        Me.DGV_Rent.Name = "DGV_Rent"
        Me.DGV_Rent.Size = New System.Drawing.Size(461, 133)
        Me.DGV_Rent.TabIndex = 0
        '
        'RentPaid
        '
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.RentPaid.DefaultCellStyle = DataGridViewCellStyle1
        Me.RentPaid.HeaderText = "Rent Paid"
        Me.RentPaid.Name = "RentPaid"
        '
        'AgentCommission
        '
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.AgentCommission.DefaultCellStyle = DataGridViewCellStyle2
        Me.AgentCommission.HeaderText = "Agent Commission"
        Me.AgentCommission.Name = "AgentCommission"
        '
        'LegalFees
        '
        DataGridViewCellStyle3.Format = "N2"
        Me.LegalFees.DefaultCellStyle = DataGridViewCellStyle3
        Me.LegalFees.HeaderText = "Legal Fees"
        Me.LegalFees.Name = "LegalFees"
        '
        'PaidOn
        '
        Me.PaidOn.HeaderText = "Paid On"
        Me.PaidOn.Name = "PaidOn"
        '
        'TenancyStart
        '
        Me.TenancyStart.HeaderText = "Tenancy Start"
        Me.TenancyStart.Name = "TenancyStart"
        '
        'TenancyEnd
        '
        Me.TenancyEnd.HeaderText = "Tenancy End"
        Me.TenancyEnd.Name = "TenancyEnd"
        '
        'ApartmentProperty
        '
        Me.ApartmentProperty.HeaderText = "Apartment : Property"
        Me.ApartmentProperty.Name = "ApartmentProperty"
        Me.ApartmentProperty.Width = 200
        '
        'RentID
        '
        Me.RentID.HeaderText = "RentID"
        Me.RentID.Name = "RentID"
        Me.RentID.Visible = False
        '
        'TabPage_Document
        '
        Me.TabPage_Document.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Document.Controls.Add(Me.Btn_OpenDocument)
        Me.TabPage_Document.Controls.Add(Me.Btn_Add)
        Me.TabPage_Document.Controls.Add(Me.Btn_FileLocation)
        Me.TabPage_Document.Controls.Add(Me.Label34)
        Me.TabPage_Document.Controls.Add(Me.Txt_DocumentLocation)
        Me.TabPage_Document.Controls.Add(Me.Label33)
        Me.TabPage_Document.Controls.Add(Me.Txt_DocumentDescription)
        Me.TabPage_Document.Controls.Add(Me.DGV_Document)
        Me.TabPage_Document.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Document.Name = "TabPage_Document"
        Me.TabPage_Document.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Document.Size = New System.Drawing.Size(498, 259)
        Me.TabPage_Document.TabIndex = 5
        Me.TabPage_Document.Text = "Document"
        '
        'Btn_OpenDocument
        '
        Me.Btn_OpenDocument.Location = New System.Drawing.Point(296, 236)
        Me.Btn_OpenDocument.Name = "Btn_OpenDocument"
        Me.Btn_OpenDocument.Size = New System.Drawing.Size(101, 23)
        Me.Btn_OpenDocument.TabIndex = 66
        Me.Btn_OpenDocument.Text = "Open Document"
        Me.Btn_OpenDocument.UseVisualStyleBackColor = True
        '
        'Btn_Add
        '
        Me.Btn_Add.Location = New System.Drawing.Point(403, 236)
        Me.Btn_Add.Name = "Btn_Add"
        Me.Btn_Add.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Add.TabIndex = 65
        Me.Btn_Add.Text = "&Add"
        Me.Btn_Add.UseVisualStyleBackColor = True
        '
        'Btn_FileLocation
        '
        Me.Btn_FileLocation.Image = CType(resources.GetObject("Btn_FileLocation.Image"), System.Drawing.Image)
        Me.Btn_FileLocation.Location = New System.Drawing.Point(439, 207)
        Me.Btn_FileLocation.Name = "Btn_FileLocation"
        Me.Btn_FileLocation.Size = New System.Drawing.Size(39, 23)
        Me.Btn_FileLocation.TabIndex = 64
        Me.Btn_FileLocation.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(239, 193)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(100, 13)
        Me.Label34.TabIndex = 63
        Me.Label34.Text = "Document Location"
        '
        'Txt_DocumentLocation
        '
        Me.Txt_DocumentLocation.Location = New System.Drawing.Point(242, 209)
        Me.Txt_DocumentLocation.Name = "Txt_DocumentLocation"
        Me.Txt_DocumentLocation.ReadOnly = True
        Me.Txt_DocumentLocation.Size = New System.Drawing.Size(194, 20)
        Me.Txt_DocumentLocation.TabIndex = 62
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(14, 193)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(112, 13)
        Me.Label33.TabIndex = 61
        Me.Label33.Text = "Document Description"
        '
        'Txt_DocumentDescription
        '
        Me.Txt_DocumentDescription.Location = New System.Drawing.Point(17, 209)
        Me.Txt_DocumentDescription.Name = "Txt_DocumentDescription"
        Me.Txt_DocumentDescription.ReadOnly = True
        Me.Txt_DocumentDescription.Size = New System.Drawing.Size(215, 20)
        Me.Txt_DocumentDescription.TabIndex = 60
        '
        'DGV_Document
        '
        Me.DGV_Document.AllowUserToAddRows = False
        Me.DGV_Document.AllowUserToDeleteRows = False
        Me.DGV_Document.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Document.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Doc_Description, Me.Doc_Location, Me.DocumentID})
        Me.DGV_Document.Location = New System.Drawing.Point(17, 16)
        Me.DGV_Document.Name = "DGV_Document"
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
        'DocumentID
        '
        Me.DocumentID.HeaderText = "DocumentID"
        Me.DocumentID.Name = "DocumentID"
        Me.DocumentID.Visible = False
        '
        'TabPage_Analysis
        '
        Me.TabPage_Analysis.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Analysis.Controls.Add(Me.Btn_Print)
        Me.TabPage_Analysis.Controls.Add(Me.Label37)
        Me.TabPage_Analysis.Controls.Add(Me.DGV_RenewalHistory)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_TotalRentPaid)
        Me.TabPage_Analysis.Controls.Add(Me.Label43)
        Me.TabPage_Analysis.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Analysis.Name = "TabPage_Analysis"
        Me.TabPage_Analysis.Size = New System.Drawing.Size(498, 259)
        Me.TabPage_Analysis.TabIndex = 6
        Me.TabPage_Analysis.Text = "Analysis"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(23, 49)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(87, 13)
        Me.Label37.TabIndex = 83
        Me.Label37.Text = "Renewal History:"
        '
        'DGV_RenewalHistory
        '
        Me.DGV_RenewalHistory.AllowUserToAddRows = False
        Me.DGV_RenewalHistory.AllowUserToDeleteRows = False
        Me.DGV_RenewalHistory.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_RenewalHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_RenewalHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_RenewalHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ApartmentName, Me.DataGridViewTextBoxColumn1, Me.TenacyStart, Me.TenancyEnds})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_RenewalHistory.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_RenewalHistory.Location = New System.Drawing.Point(26, 65)
        Me.DGV_RenewalHistory.Name = "DGV_RenewalHistory"
        Me.DGV_RenewalHistory.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_RenewalHistory.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_RenewalHistory.RowHeadersVisible = False
        Me.DGV_RenewalHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_RenewalHistory.Size = New System.Drawing.Size(449, 183)
        Me.DGV_RenewalHistory.TabIndex = 82
        '
        'ApartmentName
        '
        Me.ApartmentName.HeaderText = "Apartment"
        Me.ApartmentName.Name = "ApartmentName"
        Me.ApartmentName.ReadOnly = True
        Me.ApartmentName.Width = 200
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Rent Paid"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 80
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
        'Txt_TotalRentPaid
        '
        Me.Txt_TotalRentPaid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_TotalRentPaid.Location = New System.Drawing.Point(113, 20)
        Me.Txt_TotalRentPaid.Name = "Txt_TotalRentPaid"
        Me.Txt_TotalRentPaid.ReadOnly = True
        Me.Txt_TotalRentPaid.Size = New System.Drawing.Size(75, 13)
        Me.Txt_TotalRentPaid.TabIndex = 74
        Me.Txt_TotalRentPaid.Text = "0.00"
        Me.Txt_TotalRentPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(23, 20)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(84, 13)
        Me.Label43.TabIndex = 70
        Me.Label43.Text = "Total Rent Paid:"
        '
        'Btn_Close
        '
        Me.Btn_Close.Location = New System.Drawing.Point(443, 303)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Close.TabIndex = 1
        Me.Btn_Close.Text = "&Close"
        Me.Btn_Close.UseVisualStyleBackColor = True
        '
        'Btn_Save
        '
        Me.Btn_Save.Location = New System.Drawing.Point(362, 303)
        Me.Btn_Save.Name = "Btn_Save"
        Me.Btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Save.TabIndex = 2
        Me.Btn_Save.Text = "&Save"
        Me.Btn_Save.UseVisualStyleBackColor = True
        '
        'Btn_Delete
        '
        Me.Btn_Delete.Location = New System.Drawing.Point(281, 303)
        Me.Btn_Delete.Name = "Btn_Delete"
        Me.Btn_Delete.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Delete.TabIndex = 3
        Me.Btn_Delete.Text = "&Delete"
        Me.Btn_Delete.UseVisualStyleBackColor = True
        '
        'Btn_Edit
        '
        Me.Btn_Edit.Location = New System.Drawing.Point(200, 303)
        Me.Btn_Edit.Name = "Btn_Edit"
        Me.Btn_Edit.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Edit.TabIndex = 4
        Me.Btn_Edit.Text = "&Edit"
        Me.Btn_Edit.UseVisualStyleBackColor = True
        '
        'Btn_Print
        '
        Me.Btn_Print.Location = New System.Drawing.Point(400, 36)
        Me.Btn_Print.Name = "Btn_Print"
        Me.Btn_Print.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Print.TabIndex = 84
        Me.Btn_Print.Text = "&Print"
        Me.Btn_Print.UseVisualStyleBackColor = True
        '
        'Frm_ViewModifyTenant
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(531, 333)
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_Edit)
        Me.Controls.Add(Me.Btn_Delete)
        Me.Controls.Add(Me.Btn_Save)
        Me.Controls.Add(Me.Btn_Close)
        Me.Controls.Add(Me.TabControl_TenantData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_ViewModifyTenant"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Oga LandLord (View/Modify Tenant)"
        Me.TabControl_TenantData.ResumeLayout(False)
        Me.TabPage_BasicData.ResumeLayout(False)
        Me.TabPage_BasicData.PerformLayout()
        Me.TabPage_Spouse.ResumeLayout(False)
        Me.TabPage_Spouse.PerformLayout()
        Me.TabPage_NextofKin.ResumeLayout(False)
        Me.TabPage_NextofKin.PerformLayout()
        Me.TabPage_Guarantor.ResumeLayout(False)
        Me.TabPage_Guarantor.PerformLayout()
        Me.TabPage_Rent.ResumeLayout(False)
        Me.TabPage_Rent.PerformLayout()
        CType(Me.DGV_Rent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Document.ResumeLayout(False)
        Me.TabPage_Document.PerformLayout()
        CType(Me.DGV_Document, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Analysis.ResumeLayout(False)
        Me.TabPage_Analysis.PerformLayout()
        CType(Me.DGV_RenewalHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
