<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_NewTenant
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_NewTenant))
        Me.Btn_Close = New System.Windows.Forms.Button()
        Me.Btn_Save = New System.Windows.Forms.Button()
        Me.Tab_TenantData = New System.Windows.Forms.TabControl()
        Me.TabPage_BasicData = New System.Windows.Forms.TabPage()
        Me.Rtx_TenantOfficeAddress = New System.Windows.Forms.RichTextBox()
        Me.Cbo_TenantMaritalStatus = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Txt_TenantOfficeName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Txt_TenantProfession = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Txt_TenantEMail = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txt_TenantPhone = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Txt_TenantAge = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Cbo_TenantSex = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Txt_TenantOtherNames = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt_TenantLastName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage_Spouse = New System.Windows.Forms.TabPage()
        Me.Rtx_SpouseAddress = New System.Windows.Forms.RichTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Txt_SpouseEmail = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Txt_SpousePhone = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Txt_SpouseOtherNames = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Txt_SpouseLastName = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TabPage_NextofKin = New System.Windows.Forms.TabPage()
        Me.Rtx_NextofKinAddress = New System.Windows.Forms.RichTextBox()
        Me.Chk_SpouseIsKin = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Txt_NextofKinEMail = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Txt_NextofKinPhone = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Txt_NextofKinRelationship = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Txt_NextofKinOtherNames = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Txt_NextofKinLastName = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabPage_Guarantor = New System.Windows.Forms.TabPage()
        Me.Rtx_GuarantorAddress = New System.Windows.Forms.RichTextBox()
        Me.Txt_GuarantorProfession = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Txt_GuarantorEMAil = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Txt_GuarantorPhone = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Txt_GuarantorOtherNames = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Txt_GuarantorLastName = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TabPage_Rent = New System.Windows.Forms.TabPage()
        Me.DTP_TenancyEnds = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_LegalFee = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt_AgentCommission = New System.Windows.Forms.TextBox()
        Me.Cbo_ApartmentProperty = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Btn_ProcessPayment = New System.Windows.Forms.Button()
        Me.DTP_TenancyStart = New System.Windows.Forms.DateTimePicker()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Txt_RentPaid = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.DGV_Rent = New System.Windows.Forms.DataGridView()
        Me.Rent_Paid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AgentCommission = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LegalFee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Paid_On = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tenancy_Start = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tenancy_Ends = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Apt_Property = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Txt_CurrentRent = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TabPage_Document = New System.Windows.Forms.TabPage()
        Me.Btn_Add = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Btn_FileLocation = New System.Windows.Forms.Button()
        Me.Txt_DocumentLocation = New System.Windows.Forms.TextBox()
        Me.Txt_DocumentDescription = New System.Windows.Forms.TextBox()
        Me.DGV_Document = New System.Windows.Forms.DataGridView()
        Me.Doc_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Doc_Location = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tab_TenantData.SuspendLayout()
        Me.TabPage_BasicData.SuspendLayout()
        Me.TabPage_Spouse.SuspendLayout()
        Me.TabPage_NextofKin.SuspendLayout()
        Me.TabPage_Guarantor.SuspendLayout()
        Me.TabPage_Rent.SuspendLayout()
        CType(Me.DGV_Rent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Document.SuspendLayout()
        CType(Me.DGV_Document, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_Close
        '
        Me.Btn_Close.Location = New System.Drawing.Point(444, 304)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Close.TabIndex = 41
        Me.Btn_Close.Text = "&Close"
        Me.Btn_Close.UseVisualStyleBackColor = True
        '
        'Btn_Save
        '
        Me.Btn_Save.Location = New System.Drawing.Point(363, 304)
        Me.Btn_Save.Name = "Btn_Save"
        Me.Btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Save.TabIndex = 40
        Me.Btn_Save.Text = "&Save"
        Me.Btn_Save.UseVisualStyleBackColor = True
        '
        'Tab_TenantData
        '
        Me.Tab_TenantData.Controls.Add(Me.TabPage_BasicData)
        Me.Tab_TenantData.Controls.Add(Me.TabPage_Spouse)
        Me.Tab_TenantData.Controls.Add(Me.TabPage_NextofKin)
        Me.Tab_TenantData.Controls.Add(Me.TabPage_Guarantor)
        Me.Tab_TenantData.Controls.Add(Me.TabPage_Rent)
        Me.Tab_TenantData.Controls.Add(Me.TabPage_Document)
        Me.Tab_TenantData.Location = New System.Drawing.Point(13, 13)
        Me.Tab_TenantData.Name = "Tab_TenantData"
        Me.Tab_TenantData.SelectedIndex = 0
        Me.Tab_TenantData.Size = New System.Drawing.Size(506, 285)
        Me.Tab_TenantData.TabIndex = 69
        '
        'TabPage_BasicData
        '
        Me.TabPage_BasicData.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_BasicData.Controls.Add(Me.Rtx_TenantOfficeAddress)
        Me.TabPage_BasicData.Controls.Add(Me.Cbo_TenantMaritalStatus)
        Me.TabPage_BasicData.Controls.Add(Me.Label12)
        Me.TabPage_BasicData.Controls.Add(Me.Label11)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_TenantOfficeName)
        Me.TabPage_BasicData.Controls.Add(Me.Label10)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_TenantProfession)
        Me.TabPage_BasicData.Controls.Add(Me.Label9)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_TenantEMail)
        Me.TabPage_BasicData.Controls.Add(Me.Label8)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_TenantPhone)
        Me.TabPage_BasicData.Controls.Add(Me.Label5)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_TenantAge)
        Me.TabPage_BasicData.Controls.Add(Me.Label4)
        Me.TabPage_BasicData.Controls.Add(Me.Cbo_TenantSex)
        Me.TabPage_BasicData.Controls.Add(Me.Label3)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_TenantOtherNames)
        Me.TabPage_BasicData.Controls.Add(Me.Label7)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_TenantLastName)
        Me.TabPage_BasicData.Controls.Add(Me.Label6)
        Me.TabPage_BasicData.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_BasicData.Name = "TabPage_BasicData"
        Me.TabPage_BasicData.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_BasicData.Size = New System.Drawing.Size(498, 259)
        Me.TabPage_BasicData.TabIndex = 0
        Me.TabPage_BasicData.Text = "Basic Data"
        '
        'Rtx_TenantOfficeAddress
        '
        Me.Rtx_TenantOfficeAddress.Location = New System.Drawing.Point(88, 169)
        Me.Rtx_TenantOfficeAddress.Name = "Rtx_TenantOfficeAddress"
        Me.Rtx_TenantOfficeAddress.Size = New System.Drawing.Size(355, 53)
        Me.Rtx_TenantOfficeAddress.TabIndex = 111
        Me.Rtx_TenantOfficeAddress.Text = ""
        '
        'Cbo_TenantMaritalStatus
        '
        Me.Cbo_TenantMaritalStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_TenantMaritalStatus.FormattingEnabled = True
        Me.Cbo_TenantMaritalStatus.Items.AddRange(New Object() {"Single", "Married", "Divorced", "Seperated"})
        Me.Cbo_TenantMaritalStatus.Location = New System.Drawing.Point(87, 228)
        Me.Cbo_TenantMaritalStatus.Name = "Cbo_TenantMaritalStatus"
        Me.Cbo_TenantMaritalStatus.Size = New System.Drawing.Size(152, 21)
        Me.Cbo_TenantMaritalStatus.TabIndex = 110
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 228)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(74, 13)
        Me.Label12.TabIndex = 109
        Me.Label12.Text = "Marital Status:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(2, 168)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 13)
        Me.Label11.TabIndex = 107
        Me.Label11.Text = "Office Address:"
        '
        'Txt_TenantOfficeName
        '
        Me.Txt_TenantOfficeName.Location = New System.Drawing.Point(87, 142)
        Me.Txt_TenantOfficeName.Name = "Txt_TenantOfficeName"
        Me.Txt_TenantOfficeName.Size = New System.Drawing.Size(356, 20)
        Me.Txt_TenantOfficeName.TabIndex = 106
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 142)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 13)
        Me.Label10.TabIndex = 105
        Me.Label10.Text = "Office Name:"
        '
        'Txt_TenantProfession
        '
        Me.Txt_TenantProfession.Location = New System.Drawing.Point(87, 116)
        Me.Txt_TenantProfession.Name = "Txt_TenantProfession"
        Me.Txt_TenantProfession.Size = New System.Drawing.Size(356, 20)
        Me.Txt_TenantProfession.TabIndex = 104
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(22, 116)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 103
        Me.Label9.Text = "Profession:"
        '
        'Txt_TenantEMail
        '
        Me.Txt_TenantEMail.Location = New System.Drawing.Point(87, 90)
        Me.Txt_TenantEMail.Name = "Txt_TenantEMail"
        Me.Txt_TenantEMail.Size = New System.Drawing.Size(356, 20)
        Me.Txt_TenantEMail.TabIndex = 102
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(40, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 101
        Me.Label8.Text = "E-Mail:"
        '
        'Txt_TenantPhone
        '
        Me.Txt_TenantPhone.Location = New System.Drawing.Point(251, 64)
        Me.Txt_TenantPhone.Name = "Txt_TenantPhone"
        Me.Txt_TenantPhone.Size = New System.Drawing.Size(192, 20)
        Me.Txt_TenantPhone.TabIndex = 100
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(204, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 99
        Me.Label5.Text = "Phone:"
        '
        'Txt_TenantAge
        '
        Me.Txt_TenantAge.Location = New System.Drawing.Point(87, 64)
        Me.Txt_TenantAge.Name = "Txt_TenantAge"
        Me.Txt_TenantAge.Size = New System.Drawing.Size(74, 20)
        Me.Txt_TenantAge.TabIndex = 98
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(52, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 97
        Me.Label4.Text = "Age:"
        '
        'Cbo_TenantSex
        '
        Me.Cbo_TenantSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_TenantSex.FormattingEnabled = True
        Me.Cbo_TenantSex.Items.AddRange(New Object() {"Male", "Female"})
        Me.Cbo_TenantSex.Location = New System.Drawing.Point(291, 11)
        Me.Cbo_TenantSex.Name = "Cbo_TenantSex"
        Me.Cbo_TenantSex.Size = New System.Drawing.Size(152, 21)
        Me.Cbo_TenantSex.TabIndex = 96
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(257, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 95
        Me.Label3.Text = "Sex:"
        '
        'Txt_TenantOtherNames
        '
        Me.Txt_TenantOtherNames.Location = New System.Drawing.Point(87, 38)
        Me.Txt_TenantOtherNames.Name = "Txt_TenantOtherNames"
        Me.Txt_TenantOtherNames.Size = New System.Drawing.Size(356, 20)
        Me.Txt_TenantOtherNames.TabIndex = 94
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 93
        Me.Label7.Text = "Other Names:"
        '
        'Txt_TenantLastName
        '
        Me.Txt_TenantLastName.Location = New System.Drawing.Point(87, 12)
        Me.Txt_TenantLastName.Name = "Txt_TenantLastName"
        Me.Txt_TenantLastName.Size = New System.Drawing.Size(152, 20)
        Me.Txt_TenantLastName.TabIndex = 92
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 91
        Me.Label6.Text = "Last Name:"
        '
        'TabPage_Spouse
        '
        Me.TabPage_Spouse.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Spouse.Controls.Add(Me.Rtx_SpouseAddress)
        Me.TabPage_Spouse.Controls.Add(Me.Label19)
        Me.TabPage_Spouse.Controls.Add(Me.Txt_SpouseEmail)
        Me.TabPage_Spouse.Controls.Add(Me.Label23)
        Me.TabPage_Spouse.Controls.Add(Me.Txt_SpousePhone)
        Me.TabPage_Spouse.Controls.Add(Me.Label24)
        Me.TabPage_Spouse.Controls.Add(Me.Txt_SpouseOtherNames)
        Me.TabPage_Spouse.Controls.Add(Me.Label29)
        Me.TabPage_Spouse.Controls.Add(Me.Txt_SpouseLastName)
        Me.TabPage_Spouse.Controls.Add(Me.Label30)
        Me.TabPage_Spouse.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Spouse.Name = "TabPage_Spouse"
        Me.TabPage_Spouse.Size = New System.Drawing.Size(498, 259)
        Me.TabPage_Spouse.TabIndex = 4
        Me.TabPage_Spouse.Text = "Spouse"
        '
        'Rtx_SpouseAddress
        '
        Me.Rtx_SpouseAddress.Location = New System.Drawing.Point(83, 116)
        Me.Rtx_SpouseAddress.Name = "Rtx_SpouseAddress"
        Me.Rtx_SpouseAddress.Size = New System.Drawing.Size(354, 77)
        Me.Rtx_SpouseAddress.TabIndex = 138
        Me.Rtx_SpouseAddress.Text = ""
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(29, 116)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 13)
        Me.Label19.TabIndex = 137
        Me.Label19.Text = "Address:"
        '
        'Txt_SpouseEmail
        '
        Me.Txt_SpouseEmail.Location = New System.Drawing.Point(83, 90)
        Me.Txt_SpouseEmail.Name = "Txt_SpouseEmail"
        Me.Txt_SpouseEmail.Size = New System.Drawing.Size(356, 20)
        Me.Txt_SpouseEmail.TabIndex = 136
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(36, 90)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(39, 13)
        Me.Label23.TabIndex = 135
        Me.Label23.Text = "E-Mail:"
        '
        'Txt_SpousePhone
        '
        Me.Txt_SpousePhone.Location = New System.Drawing.Point(83, 64)
        Me.Txt_SpousePhone.Name = "Txt_SpousePhone"
        Me.Txt_SpousePhone.Size = New System.Drawing.Size(192, 20)
        Me.Txt_SpousePhone.TabIndex = 134
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(36, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 13)
        Me.Label24.TabIndex = 133
        Me.Label24.Text = "Phone:"
        '
        'Txt_SpouseOtherNames
        '
        Me.Txt_SpouseOtherNames.Location = New System.Drawing.Point(83, 38)
        Me.Txt_SpouseOtherNames.Name = "Txt_SpouseOtherNames"
        Me.Txt_SpouseOtherNames.Size = New System.Drawing.Size(356, 20)
        Me.Txt_SpouseOtherNames.TabIndex = 130
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(5, 38)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(72, 13)
        Me.Label29.TabIndex = 129
        Me.Label29.Text = "Other Names:"
        '
        'Txt_SpouseLastName
        '
        Me.Txt_SpouseLastName.Location = New System.Drawing.Point(83, 12)
        Me.Txt_SpouseLastName.Name = "Txt_SpouseLastName"
        Me.Txt_SpouseLastName.Size = New System.Drawing.Size(152, 20)
        Me.Txt_SpouseLastName.TabIndex = 128
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(16, 15)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(61, 13)
        Me.Label30.TabIndex = 127
        Me.Label30.Text = "Last Name:"
        '
        'TabPage_NextofKin
        '
        Me.TabPage_NextofKin.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_NextofKin.Controls.Add(Me.Rtx_NextofKinAddress)
        Me.TabPage_NextofKin.Controls.Add(Me.Chk_SpouseIsKin)
        Me.TabPage_NextofKin.Controls.Add(Me.Label13)
        Me.TabPage_NextofKin.Controls.Add(Me.Txt_NextofKinEMail)
        Me.TabPage_NextofKin.Controls.Add(Me.Label16)
        Me.TabPage_NextofKin.Controls.Add(Me.Txt_NextofKinPhone)
        Me.TabPage_NextofKin.Controls.Add(Me.Label17)
        Me.TabPage_NextofKin.Controls.Add(Me.Txt_NextofKinRelationship)
        Me.TabPage_NextofKin.Controls.Add(Me.Label18)
        Me.TabPage_NextofKin.Controls.Add(Me.Txt_NextofKinOtherNames)
        Me.TabPage_NextofKin.Controls.Add(Me.Label20)
        Me.TabPage_NextofKin.Controls.Add(Me.Txt_NextofKinLastName)
        Me.TabPage_NextofKin.Controls.Add(Me.Label21)
        Me.TabPage_NextofKin.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_NextofKin.Name = "TabPage_NextofKin"
        Me.TabPage_NextofKin.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_NextofKin.Size = New System.Drawing.Size(498, 259)
        Me.TabPage_NextofKin.TabIndex = 1
        Me.TabPage_NextofKin.Text = "Next of Kin"
        '
        'Rtx_NextofKinAddress
        '
        Me.Rtx_NextofKinAddress.Location = New System.Drawing.Point(91, 134)
        Me.Rtx_NextofKinAddress.Name = "Rtx_NextofKinAddress"
        Me.Rtx_NextofKinAddress.Size = New System.Drawing.Size(355, 56)
        Me.Rtx_NextofKinAddress.TabIndex = 128
        Me.Rtx_NextofKinAddress.Text = ""
        '
        'Chk_SpouseIsKin
        '
        Me.Chk_SpouseIsKin.AutoSize = True
        Me.Chk_SpouseIsKin.Location = New System.Drawing.Point(91, 7)
        Me.Chk_SpouseIsKin.Name = "Chk_SpouseIsKin"
        Me.Chk_SpouseIsKin.Size = New System.Drawing.Size(124, 17)
        Me.Chk_SpouseIsKin.TabIndex = 127
        Me.Chk_SpouseIsKin.Text = "Spouse is next of kin"
        Me.Chk_SpouseIsKin.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(37, 134)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 13)
        Me.Label13.TabIndex = 125
        Me.Label13.Text = "Address:"
        '
        'Txt_NextofKinEMail
        '
        Me.Txt_NextofKinEMail.Location = New System.Drawing.Point(91, 108)
        Me.Txt_NextofKinEMail.Name = "Txt_NextofKinEMail"
        Me.Txt_NextofKinEMail.Size = New System.Drawing.Size(356, 20)
        Me.Txt_NextofKinEMail.TabIndex = 120
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(44, 108)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 13)
        Me.Label16.TabIndex = 119
        Me.Label16.Text = "E-Mail:"
        '
        'Txt_NextofKinPhone
        '
        Me.Txt_NextofKinPhone.Location = New System.Drawing.Point(255, 82)
        Me.Txt_NextofKinPhone.Name = "Txt_NextofKinPhone"
        Me.Txt_NextofKinPhone.Size = New System.Drawing.Size(192, 20)
        Me.Txt_NextofKinPhone.TabIndex = 118
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(208, 82)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 13)
        Me.Label17.TabIndex = 117
        Me.Label17.Text = "Phone:"
        '
        'Txt_NextofKinRelationship
        '
        Me.Txt_NextofKinRelationship.Location = New System.Drawing.Point(91, 82)
        Me.Txt_NextofKinRelationship.Name = "Txt_NextofKinRelationship"
        Me.Txt_NextofKinRelationship.Size = New System.Drawing.Size(111, 20)
        Me.Txt_NextofKinRelationship.TabIndex = 116
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(15, 82)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(68, 13)
        Me.Label18.TabIndex = 115
        Me.Label18.Text = "Relationship:"
        '
        'Txt_NextofKinOtherNames
        '
        Me.Txt_NextofKinOtherNames.Location = New System.Drawing.Point(91, 56)
        Me.Txt_NextofKinOtherNames.Name = "Txt_NextofKinOtherNames"
        Me.Txt_NextofKinOtherNames.Size = New System.Drawing.Size(356, 20)
        Me.Txt_NextofKinOtherNames.TabIndex = 112
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(13, 56)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 13)
        Me.Label20.TabIndex = 111
        Me.Label20.Text = "Other Names:"
        '
        'Txt_NextofKinLastName
        '
        Me.Txt_NextofKinLastName.Location = New System.Drawing.Point(91, 30)
        Me.Txt_NextofKinLastName.Name = "Txt_NextofKinLastName"
        Me.Txt_NextofKinLastName.Size = New System.Drawing.Size(152, 20)
        Me.Txt_NextofKinLastName.TabIndex = 110
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(24, 33)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(61, 13)
        Me.Label21.TabIndex = 109
        Me.Label21.Text = "Last Name:"
        '
        'TabPage_Guarantor
        '
        Me.TabPage_Guarantor.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Guarantor.Controls.Add(Me.Rtx_GuarantorAddress)
        Me.TabPage_Guarantor.Controls.Add(Me.Txt_GuarantorProfession)
        Me.TabPage_Guarantor.Controls.Add(Me.Label27)
        Me.TabPage_Guarantor.Controls.Add(Me.Label14)
        Me.TabPage_Guarantor.Controls.Add(Me.Txt_GuarantorEMAil)
        Me.TabPage_Guarantor.Controls.Add(Me.Label15)
        Me.TabPage_Guarantor.Controls.Add(Me.Txt_GuarantorPhone)
        Me.TabPage_Guarantor.Controls.Add(Me.Label22)
        Me.TabPage_Guarantor.Controls.Add(Me.Txt_GuarantorOtherNames)
        Me.TabPage_Guarantor.Controls.Add(Me.Label25)
        Me.TabPage_Guarantor.Controls.Add(Me.Txt_GuarantorLastName)
        Me.TabPage_Guarantor.Controls.Add(Me.Label26)
        Me.TabPage_Guarantor.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Guarantor.Name = "TabPage_Guarantor"
        Me.TabPage_Guarantor.Size = New System.Drawing.Size(498, 259)
        Me.TabPage_Guarantor.TabIndex = 2
        Me.TabPage_Guarantor.Text = "Guarantor"
        '
        'Rtx_GuarantorAddress
        '
        Me.Rtx_GuarantorAddress.Location = New System.Drawing.Point(80, 119)
        Me.Rtx_GuarantorAddress.Name = "Rtx_GuarantorAddress"
        Me.Rtx_GuarantorAddress.Size = New System.Drawing.Size(355, 51)
        Me.Rtx_GuarantorAddress.TabIndex = 143
        Me.Rtx_GuarantorAddress.Text = ""
        '
        'Txt_GuarantorProfession
        '
        Me.Txt_GuarantorProfession.Location = New System.Drawing.Point(80, 179)
        Me.Txt_GuarantorProfession.Name = "Txt_GuarantorProfession"
        Me.Txt_GuarantorProfession.Size = New System.Drawing.Size(356, 20)
        Me.Txt_GuarantorProfession.TabIndex = 142
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(15, 179)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(59, 13)
        Me.Label27.TabIndex = 141
        Me.Label27.Text = "Profession:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(26, 119)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 13)
        Me.Label14.TabIndex = 139
        Me.Label14.Text = "Address:"
        '
        'Txt_GuarantorEMAil
        '
        Me.Txt_GuarantorEMAil.Location = New System.Drawing.Point(80, 93)
        Me.Txt_GuarantorEMAil.Name = "Txt_GuarantorEMAil"
        Me.Txt_GuarantorEMAil.Size = New System.Drawing.Size(356, 20)
        Me.Txt_GuarantorEMAil.TabIndex = 138
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(33, 93)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(39, 13)
        Me.Label15.TabIndex = 137
        Me.Label15.Text = "E-Mail:"
        '
        'Txt_GuarantorPhone
        '
        Me.Txt_GuarantorPhone.Location = New System.Drawing.Point(80, 67)
        Me.Txt_GuarantorPhone.Name = "Txt_GuarantorPhone"
        Me.Txt_GuarantorPhone.Size = New System.Drawing.Size(192, 20)
        Me.Txt_GuarantorPhone.TabIndex = 136
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(33, 67)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 13)
        Me.Label22.TabIndex = 135
        Me.Label22.Text = "Phone:"
        '
        'Txt_GuarantorOtherNames
        '
        Me.Txt_GuarantorOtherNames.Location = New System.Drawing.Point(80, 41)
        Me.Txt_GuarantorOtherNames.Name = "Txt_GuarantorOtherNames"
        Me.Txt_GuarantorOtherNames.Size = New System.Drawing.Size(356, 20)
        Me.Txt_GuarantorOtherNames.TabIndex = 130
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(2, 41)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(72, 13)
        Me.Label25.TabIndex = 129
        Me.Label25.Text = "Other Names:"
        '
        'Txt_GuarantorLastName
        '
        Me.Txt_GuarantorLastName.Location = New System.Drawing.Point(80, 15)
        Me.Txt_GuarantorLastName.Name = "Txt_GuarantorLastName"
        Me.Txt_GuarantorLastName.Size = New System.Drawing.Size(152, 20)
        Me.Txt_GuarantorLastName.TabIndex = 128
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(13, 18)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(61, 13)
        Me.Label26.TabIndex = 127
        Me.Label26.Text = "Last Name:"
        '
        'TabPage_Rent
        '
        Me.TabPage_Rent.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Rent.Controls.Add(Me.DTP_TenancyEnds)
        Me.TabPage_Rent.Controls.Add(Me.Label1)
        Me.TabPage_Rent.Controls.Add(Me.Txt_LegalFee)
        Me.TabPage_Rent.Controls.Add(Me.Label2)
        Me.TabPage_Rent.Controls.Add(Me.Txt_AgentCommission)
        Me.TabPage_Rent.Controls.Add(Me.Cbo_ApartmentProperty)
        Me.TabPage_Rent.Controls.Add(Me.Label28)
        Me.TabPage_Rent.Controls.Add(Me.Btn_ProcessPayment)
        Me.TabPage_Rent.Controls.Add(Me.DTP_TenancyStart)
        Me.TabPage_Rent.Controls.Add(Me.Label36)
        Me.TabPage_Rent.Controls.Add(Me.Txt_RentPaid)
        Me.TabPage_Rent.Controls.Add(Me.Label37)
        Me.TabPage_Rent.Controls.Add(Me.DGV_Rent)
        Me.TabPage_Rent.Controls.Add(Me.Label35)
        Me.TabPage_Rent.Controls.Add(Me.Txt_CurrentRent)
        Me.TabPage_Rent.Controls.Add(Me.Label34)
        Me.TabPage_Rent.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Rent.Name = "TabPage_Rent"
        Me.TabPage_Rent.Size = New System.Drawing.Size(498, 259)
        Me.TabPage_Rent.TabIndex = 6
        Me.TabPage_Rent.Text = "Rent"
        '
        'DTP_TenancyEnds
        '
        Me.DTP_TenancyEnds.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_TenancyEnds.Location = New System.Drawing.Point(360, 204)
        Me.DTP_TenancyEnds.Name = "DTP_TenancyEnds"
        Me.DTP_TenancyEnds.Size = New System.Drawing.Size(115, 20)
        Me.DTP_TenancyEnds.TabIndex = 109
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(192, 232)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 108
        Me.Label1.Text = "Legal  Fee:"
        '
        'Txt_LegalFee
        '
        Me.Txt_LegalFee.Location = New System.Drawing.Point(258, 232)
        Me.Txt_LegalFee.Name = "Txt_LegalFee"
        Me.Txt_LegalFee.Size = New System.Drawing.Size(96, 20)
        Me.Txt_LegalFee.TabIndex = 107
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1, 232)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = "Agent Commission:"
        '
        'Txt_AgentCommission
        '
        Me.Txt_AgentCommission.Location = New System.Drawing.Point(98, 230)
        Me.Txt_AgentCommission.Name = "Txt_AgentCommission"
        Me.Txt_AgentCommission.Size = New System.Drawing.Size(88, 20)
        Me.Txt_AgentCommission.TabIndex = 105
        '
        'Cbo_ApartmentProperty
        '
        Me.Cbo_ApartmentProperty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_ApartmentProperty.FormattingEnabled = True
        Me.Cbo_ApartmentProperty.Location = New System.Drawing.Point(125, 151)
        Me.Cbo_ApartmentProperty.Name = "Cbo_ApartmentProperty"
        Me.Cbo_ApartmentProperty.Size = New System.Drawing.Size(350, 21)
        Me.Cbo_ApartmentProperty.TabIndex = 104
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(17, 151)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(102, 13)
        Me.Label28.TabIndex = 103
        Me.Label28.Text = "Apartment/Property:"
        '
        'Btn_ProcessPayment
        '
        Me.Btn_ProcessPayment.Location = New System.Drawing.Point(360, 229)
        Me.Btn_ProcessPayment.Name = "Btn_ProcessPayment"
        Me.Btn_ProcessPayment.Size = New System.Drawing.Size(115, 23)
        Me.Btn_ProcessPayment.TabIndex = 102
        Me.Btn_ProcessPayment.Text = "&Process Payment"
        Me.Btn_ProcessPayment.UseVisualStyleBackColor = True
        '
        'DTP_TenancyStart
        '
        Me.DTP_TenancyStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_TenancyStart.Location = New System.Drawing.Point(125, 204)
        Me.DTP_TenancyStart.Name = "DTP_TenancyStart"
        Me.DTP_TenancyStart.Size = New System.Drawing.Size(115, 20)
        Me.DTP_TenancyStart.TabIndex = 101
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(37, 204)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(82, 13)
        Me.Label36.TabIndex = 100
        Me.Label36.Text = "Tenancy Starts:"
        '
        'Txt_RentPaid
        '
        Me.Txt_RentPaid.Location = New System.Drawing.Point(360, 178)
        Me.Txt_RentPaid.Name = "Txt_RentPaid"
        Me.Txt_RentPaid.Size = New System.Drawing.Size(115, 20)
        Me.Txt_RentPaid.TabIndex = 99
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(297, 178)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(57, 13)
        Me.Label37.TabIndex = 98
        Me.Label37.Text = "Rent Paid:"
        '
        'DGV_Rent
        '
        Me.DGV_Rent.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Rent.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Rent_Paid, Me.AgentCommission, Me.LegalFee, Me.Paid_On, Me.Tenancy_Start, Me.Tenancy_Ends, Me.Apt_Property})
        Me.DGV_Rent.Location = New System.Drawing.Point(14, 10)
        Me.DGV_Rent.Name = "DGV_Rent"
        Me.DGV_Rent.Size = New System.Drawing.Size(461, 133)
        Me.DGV_Rent.TabIndex = 97
        '
        'Rent_Paid
        '
        DataGridViewCellStyle4.Format = "N2"
        Me.Rent_Paid.DefaultCellStyle = DataGridViewCellStyle4
        Me.Rent_Paid.HeaderText = "Rent Paid"
        Me.Rent_Paid.Name = "Rent_Paid"
        '
        'AgentCommission
        '
        DataGridViewCellStyle5.Format = "N2"
        Me.AgentCommission.DefaultCellStyle = DataGridViewCellStyle5
        Me.AgentCommission.HeaderText = "Agent Commission"
        Me.AgentCommission.Name = "AgentCommission"
        '
        'LegalFee
        '
        DataGridViewCellStyle6.Format = "N2"
        Me.LegalFee.DefaultCellStyle = DataGridViewCellStyle6
        Me.LegalFee.HeaderText = "Legal Fee"
        Me.LegalFee.Name = "LegalFee"
        '
        'Paid_On
        '
        Me.Paid_On.HeaderText = "Paid On"
        Me.Paid_On.Name = "Paid_On"
        '
        'Tenancy_Start
        '
        Me.Tenancy_Start.HeaderText = "Tenancy Start"
        Me.Tenancy_Start.Name = "Tenancy_Start"
        '
        'Tenancy_Ends
        '
        Me.Tenancy_Ends.HeaderText = "Tenancy Ends"
        Me.Tenancy_Ends.Name = "Tenancy_Ends"
        '
        'Apt_Property
        '
        Me.Apt_Property.HeaderText = "Apartment : Property"
        Me.Apt_Property.Name = "Apt_Property"
        Me.Apt_Property.Width = 200
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(278, 204)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(74, 13)
        Me.Label35.TabIndex = 95
        Me.Label35.Text = "Tenancy End:"
        '
        'Txt_CurrentRent
        '
        Me.Txt_CurrentRent.Location = New System.Drawing.Point(125, 178)
        Me.Txt_CurrentRent.Name = "Txt_CurrentRent"
        Me.Txt_CurrentRent.ReadOnly = True
        Me.Txt_CurrentRent.Size = New System.Drawing.Size(115, 20)
        Me.Txt_CurrentRent.TabIndex = 94
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(49, 178)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(70, 13)
        Me.Label34.TabIndex = 93
        Me.Label34.Text = "Current Rent:"
        '
        'TabPage_Document
        '
        Me.TabPage_Document.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Document.Controls.Add(Me.Btn_Add)
        Me.TabPage_Document.Controls.Add(Me.Label32)
        Me.TabPage_Document.Controls.Add(Me.Label33)
        Me.TabPage_Document.Controls.Add(Me.Btn_FileLocation)
        Me.TabPage_Document.Controls.Add(Me.Txt_DocumentLocation)
        Me.TabPage_Document.Controls.Add(Me.Txt_DocumentDescription)
        Me.TabPage_Document.Controls.Add(Me.DGV_Document)
        Me.TabPage_Document.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Document.Name = "TabPage_Document"
        Me.TabPage_Document.Size = New System.Drawing.Size(498, 259)
        Me.TabPage_Document.TabIndex = 5
        Me.TabPage_Document.Text = "Document"
        '
        'Btn_Add
        '
        Me.Btn_Add.Location = New System.Drawing.Point(406, 228)
        Me.Btn_Add.Name = "Btn_Add"
        Me.Btn_Add.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Add.TabIndex = 51
        Me.Btn_Add.Text = "&Add"
        Me.Btn_Add.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(239, 186)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(100, 13)
        Me.Label32.TabIndex = 50
        Me.Label32.Text = "Document Location"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(17, 186)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(112, 13)
        Me.Label33.TabIndex = 49
        Me.Label33.Text = "Document Description"
        '
        'Btn_FileLocation
        '
        Me.Btn_FileLocation.Image = CType(resources.GetObject("Btn_FileLocation.Image"), System.Drawing.Image)
        Me.Btn_FileLocation.Location = New System.Drawing.Point(442, 202)
        Me.Btn_FileLocation.Name = "Btn_FileLocation"
        Me.Btn_FileLocation.Size = New System.Drawing.Size(39, 23)
        Me.Btn_FileLocation.TabIndex = 48
        Me.Btn_FileLocation.UseVisualStyleBackColor = True
        '
        'Txt_DocumentLocation
        '
        Me.Txt_DocumentLocation.Location = New System.Drawing.Point(242, 202)
        Me.Txt_DocumentLocation.Name = "Txt_DocumentLocation"
        Me.Txt_DocumentLocation.Size = New System.Drawing.Size(194, 20)
        Me.Txt_DocumentLocation.TabIndex = 47
        '
        'Txt_DocumentDescription
        '
        Me.Txt_DocumentDescription.Location = New System.Drawing.Point(20, 202)
        Me.Txt_DocumentDescription.Name = "Txt_DocumentDescription"
        Me.Txt_DocumentDescription.Size = New System.Drawing.Size(215, 20)
        Me.Txt_DocumentDescription.TabIndex = 46
        '
        'DGV_Document
        '
        Me.DGV_Document.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Document.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Doc_Description, Me.Doc_Location})
        Me.DGV_Document.Location = New System.Drawing.Point(20, 9)
        Me.DGV_Document.Name = "DGV_Document"
        Me.DGV_Document.Size = New System.Drawing.Size(461, 175)
        Me.DGV_Document.TabIndex = 45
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
        'Frm_NewTenant
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(531, 333)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tab_TenantData)
        Me.Controls.Add(Me.Btn_Close)
        Me.Controls.Add(Me.Btn_Save)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_NewTenant"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Oga LandLord (New Tenant)"
        Me.Tab_TenantData.ResumeLayout(False)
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
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Friend WithEvents Btn_Save As System.Windows.Forms.Button
    Friend WithEvents Tab_TenantData As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_BasicData As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_NextofKin As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Guarantor As System.Windows.Forms.TabPage
    Friend WithEvents Cbo_TenantMaritalStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Txt_TenantOfficeName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Txt_TenantProfession As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Txt_TenantEMail As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Txt_TenantPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Txt_TenantAge As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Cbo_TenantSex As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt_TenantOtherNames As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txt_TenantLastName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Txt_NextofKinEMail As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Txt_NextofKinPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Txt_NextofKinRelationship As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Txt_NextofKinOtherNames As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Txt_NextofKinLastName As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Txt_GuarantorProfession As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Txt_GuarantorEMAil As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Txt_GuarantorPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Txt_GuarantorOtherNames As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Txt_GuarantorLastName As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TabPage_Spouse As System.Windows.Forms.TabPage
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Txt_SpouseEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Txt_SpousePhone As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Txt_SpouseOtherNames As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Txt_SpouseLastName As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Chk_SpouseIsKin As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage_Document As System.Windows.Forms.TabPage
    Friend WithEvents Btn_Add As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Btn_FileLocation As System.Windows.Forms.Button
    Friend WithEvents Txt_DocumentLocation As System.Windows.Forms.TextBox
    Friend WithEvents Txt_DocumentDescription As System.Windows.Forms.TextBox
    Friend WithEvents DGV_Document As System.Windows.Forms.DataGridView
    Friend WithEvents Doc_Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Doc_Location As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage_Rent As System.Windows.Forms.TabPage
    Friend WithEvents DGV_Rent As System.Windows.Forms.DataGridView
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Txt_CurrentRent As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents DTP_TenancyStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Txt_RentPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Btn_ProcessPayment As System.Windows.Forms.Button
    Friend WithEvents Cbo_ApartmentProperty As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Rtx_TenantOfficeAddress As System.Windows.Forms.RichTextBox
    Friend WithEvents Rtx_SpouseAddress As System.Windows.Forms.RichTextBox
    Friend WithEvents Rtx_NextofKinAddress As System.Windows.Forms.RichTextBox
    Friend WithEvents Rtx_GuarantorAddress As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_LegalFee As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_AgentCommission As System.Windows.Forms.TextBox
    Friend WithEvents DTP_TenancyEnds As System.Windows.Forms.DateTimePicker
    Friend WithEvents Rent_Paid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AgentCommission As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LegalFee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Paid_On As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tenancy_Start As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tenancy_Ends As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Apt_Property As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
