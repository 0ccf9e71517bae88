<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ViewModifyAgent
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ViewModifyAgent))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Tab_TenantData = New System.Windows.Forms.TabControl()
        Me.TabPage_BasicData = New System.Windows.Forms.TabPage()
        Me.Rtx_AgentCompanyAddress = New System.Windows.Forms.RichTextBox()
        Me.Txt_AgentMobilePhone = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_AgentOfficePhone = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Txt_AgentContactPersonPosition = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt_AgentContactPerson = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Txt_AgentCompanyName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Txt_AgentEmail = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage_Document = New System.Windows.Forms.TabPage()
        Me.Btn_OpenDocument = New System.Windows.Forms.Button()
        Me.Btn_Add = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Btn_FileLocation = New System.Windows.Forms.Button()
        Me.Txt_DocumentLocation = New System.Windows.Forms.TextBox()
        Me.Txt_DocumentDescription = New System.Windows.Forms.TextBox()
        Me.DGV_Document = New System.Windows.Forms.DataGridView()
        Me.Doc_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Doc_Location = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage_Analysis = New System.Windows.Forms.TabPage()
        Me.DGV_Apartments = New System.Windows.Forms.DataGridView()
        Me.ApartmentName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RentAndDuration = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Txt_TotalCommissionReceived = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Btn_Edit = New System.Windows.Forms.Button()
        Me.Btn_Delete = New System.Windows.Forms.Button()
        Me.Btn_Save = New System.Windows.Forms.Button()
        Me.Btn_Close = New System.Windows.Forms.Button()
        Me.Btn_Print = New System.Windows.Forms.Button()
        Me.Tab_TenantData.SuspendLayout()
        Me.TabPage_BasicData.SuspendLayout()
        Me.TabPage_Document.SuspendLayout()
        CType(Me.DGV_Document, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Analysis.SuspendLayout()
        CType(Me.DGV_Apartments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Tab_TenantData
        '
        Me.Tab_TenantData.Controls.Add(Me.TabPage_BasicData)
        Me.Tab_TenantData.Controls.Add(Me.TabPage_Document)
        Me.Tab_TenantData.Controls.Add(Me.TabPage_Analysis)
        Me.Tab_TenantData.Location = New System.Drawing.Point(12, 11)
        Me.Tab_TenantData.Name = "Tab_TenantData"
        Me.Tab_TenantData.SelectedIndex = 0
        Me.Tab_TenantData.Size = New System.Drawing.Size(506, 286)
        Me.Tab_TenantData.TabIndex = 75
        '
        'TabPage_BasicData
        '
        Me.TabPage_BasicData.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_BasicData.Controls.Add(Me.Rtx_AgentCompanyAddress)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_AgentMobilePhone)
        Me.TabPage_BasicData.Controls.Add(Me.Label1)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_AgentOfficePhone)
        Me.TabPage_BasicData.Controls.Add(Me.Label5)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_AgentContactPersonPosition)
        Me.TabPage_BasicData.Controls.Add(Me.Label7)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_AgentContactPerson)
        Me.TabPage_BasicData.Controls.Add(Me.Label6)
        Me.TabPage_BasicData.Controls.Add(Me.Label11)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_AgentCompanyName)
        Me.TabPage_BasicData.Controls.Add(Me.Label10)
        Me.TabPage_BasicData.Controls.Add(Me.Txt_AgentEmail)
        Me.TabPage_BasicData.Controls.Add(Me.Label8)
        Me.TabPage_BasicData.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_BasicData.Name = "TabPage_BasicData"
        Me.TabPage_BasicData.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_BasicData.Size = New System.Drawing.Size(498, 260)
        Me.TabPage_BasicData.TabIndex = 0
        Me.TabPage_BasicData.Text = "Basic Data"
        '
        'Rtx_AgentCompanyAddress
        '
        Me.Rtx_AgentCompanyAddress.BackColor = System.Drawing.SystemColors.Control
        Me.Rtx_AgentCompanyAddress.Location = New System.Drawing.Point(136, 43)
        Me.Rtx_AgentCompanyAddress.Name = "Rtx_AgentCompanyAddress"
        Me.Rtx_AgentCompanyAddress.ReadOnly = True
        Me.Rtx_AgentCompanyAddress.Size = New System.Drawing.Size(356, 53)
        Me.Rtx_AgentCompanyAddress.TabIndex = 119
        Me.Rtx_AgentCompanyAddress.Text = ""
        '
        'Txt_AgentMobilePhone
        '
        Me.Txt_AgentMobilePhone.Location = New System.Drawing.Point(136, 206)
        Me.Txt_AgentMobilePhone.Name = "Txt_AgentMobilePhone"
        Me.Txt_AgentMobilePhone.ReadOnly = True
        Me.Txt_AgentMobilePhone.Size = New System.Drawing.Size(162, 20)
        Me.Txt_AgentMobilePhone.TabIndex = 118
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(58, 206)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 117
        Me.Label1.Text = "Mobile Phone:"
        '
        'Txt_AgentOfficePhone
        '
        Me.Txt_AgentOfficePhone.Location = New System.Drawing.Point(136, 180)
        Me.Txt_AgentOfficePhone.Name = "Txt_AgentOfficePhone"
        Me.Txt_AgentOfficePhone.ReadOnly = True
        Me.Txt_AgentOfficePhone.Size = New System.Drawing.Size(162, 20)
        Me.Txt_AgentOfficePhone.TabIndex = 116
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(58, 180)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 115
        Me.Label5.Text = "Office Phone:"
        '
        'Txt_AgentContactPersonPosition
        '
        Me.Txt_AgentContactPersonPosition.Location = New System.Drawing.Point(136, 154)
        Me.Txt_AgentContactPersonPosition.Name = "Txt_AgentContactPersonPosition"
        Me.Txt_AgentContactPersonPosition.ReadOnly = True
        Me.Txt_AgentContactPersonPosition.Size = New System.Drawing.Size(356, 20)
        Me.Txt_AgentContactPersonPosition.TabIndex = 114
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(83, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 113
        Me.Label7.Text = "Position:"
        '
        'Txt_AgentContactPerson
        '
        Me.Txt_AgentContactPerson.Location = New System.Drawing.Point(136, 128)
        Me.Txt_AgentContactPerson.Name = "Txt_AgentContactPerson"
        Me.Txt_AgentContactPerson.ReadOnly = True
        Me.Txt_AgentContactPerson.Size = New System.Drawing.Size(356, 20)
        Me.Txt_AgentContactPerson.TabIndex = 112
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(47, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "Contact Person:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(35, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 13)
        Me.Label11.TabIndex = 107
        Me.Label11.Text = "Company Address:"
        '
        'Txt_AgentCompanyName
        '
        Me.Txt_AgentCompanyName.Location = New System.Drawing.Point(136, 16)
        Me.Txt_AgentCompanyName.Name = "Txt_AgentCompanyName"
        Me.Txt_AgentCompanyName.ReadOnly = True
        Me.Txt_AgentCompanyName.Size = New System.Drawing.Size(356, 20)
        Me.Txt_AgentCompanyName.TabIndex = 106
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(45, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 13)
        Me.Label10.TabIndex = 105
        Me.Label10.Text = "Company Name:"
        '
        'Txt_AgentEmail
        '
        Me.Txt_AgentEmail.Location = New System.Drawing.Point(136, 102)
        Me.Txt_AgentEmail.Name = "Txt_AgentEmail"
        Me.Txt_AgentEmail.ReadOnly = True
        Me.Txt_AgentEmail.Size = New System.Drawing.Size(356, 20)
        Me.Txt_AgentEmail.TabIndex = 102
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(89, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 101
        Me.Label8.Text = "E-Mail:"
        '
        'TabPage_Document
        '
        Me.TabPage_Document.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Document.Controls.Add(Me.Btn_OpenDocument)
        Me.TabPage_Document.Controls.Add(Me.Btn_Add)
        Me.TabPage_Document.Controls.Add(Me.Label32)
        Me.TabPage_Document.Controls.Add(Me.Label33)
        Me.TabPage_Document.Controls.Add(Me.Btn_FileLocation)
        Me.TabPage_Document.Controls.Add(Me.Txt_DocumentLocation)
        Me.TabPage_Document.Controls.Add(Me.Txt_DocumentDescription)
        Me.TabPage_Document.Controls.Add(Me.DGV_Document)
        Me.TabPage_Document.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Document.Name = "TabPage_Document"
        Me.TabPage_Document.Size = New System.Drawing.Size(498, 260)
        Me.TabPage_Document.TabIndex = 5
        Me.TabPage_Document.Text = "Document"
        '
        'Btn_OpenDocument
        '
        Me.Btn_OpenDocument.Location = New System.Drawing.Point(299, 228)
        Me.Btn_OpenDocument.Name = "Btn_OpenDocument"
        Me.Btn_OpenDocument.Size = New System.Drawing.Size(101, 23)
        Me.Btn_OpenDocument.TabIndex = 67
        Me.Btn_OpenDocument.Text = "Open Document"
        Me.Btn_OpenDocument.UseVisualStyleBackColor = True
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
        Me.Btn_FileLocation.Text = ".."
        Me.Btn_FileLocation.UseVisualStyleBackColor = True
        '
        'Txt_DocumentLocation
        '
        Me.Txt_DocumentLocation.Location = New System.Drawing.Point(242, 202)
        Me.Txt_DocumentLocation.Name = "Txt_DocumentLocation"
        Me.Txt_DocumentLocation.ReadOnly = True
        Me.Txt_DocumentLocation.Size = New System.Drawing.Size(194, 20)
        Me.Txt_DocumentLocation.TabIndex = 47
        '
        'Txt_DocumentDescription
        '
        Me.Txt_DocumentDescription.Location = New System.Drawing.Point(20, 202)
        Me.Txt_DocumentDescription.Name = "Txt_DocumentDescription"
        Me.Txt_DocumentDescription.ReadOnly = True
        Me.Txt_DocumentDescription.Size = New System.Drawing.Size(215, 20)
        Me.Txt_DocumentDescription.TabIndex = 46
        '
        'DGV_Document
        '
        Me.DGV_Document.AllowUserToAddRows = False
        Me.DGV_Document.AllowUserToDeleteRows = False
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
        'TabPage_Analysis
        '
        Me.TabPage_Analysis.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Analysis.Controls.Add(Me.Btn_Print)
        Me.TabPage_Analysis.Controls.Add(Me.DGV_Apartments)
        Me.TabPage_Analysis.Controls.Add(Me.Label37)
        Me.TabPage_Analysis.Controls.Add(Me.Txt_TotalCommissionReceived)
        Me.TabPage_Analysis.Controls.Add(Me.Label43)
        Me.TabPage_Analysis.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Analysis.Name = "TabPage_Analysis"
        Me.TabPage_Analysis.Size = New System.Drawing.Size(498, 260)
        Me.TabPage_Analysis.TabIndex = 6
        Me.TabPage_Analysis.Text = "Analysis"
        '
        'DGV_Apartments
        '
        Me.DGV_Apartments.AllowUserToAddRows = False
        Me.DGV_Apartments.AllowUserToDeleteRows = False
        Me.DGV_Apartments.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Apartments.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Apartments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Apartments.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ApartmentName, Me.Status, Me.RentAndDuration})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Apartments.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_Apartments.Location = New System.Drawing.Point(26, 61)
        Me.DGV_Apartments.Name = "DGV_Apartments"
        Me.DGV_Apartments.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Apartments.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_Apartments.RowHeadersVisible = False
        Me.DGV_Apartments.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Apartments.Size = New System.Drawing.Size(449, 182)
        Me.DGV_Apartments.TabIndex = 88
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
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(23, 45)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(111, 13)
        Me.Label37.TabIndex = 87
        Me.Label37.Text = "Apartments Managed:"
        '
        'Txt_TotalCommissionReceived
        '
        Me.Txt_TotalCommissionReceived.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_TotalCommissionReceived.Location = New System.Drawing.Point(170, 16)
        Me.Txt_TotalCommissionReceived.Name = "Txt_TotalCommissionReceived"
        Me.Txt_TotalCommissionReceived.ReadOnly = True
        Me.Txt_TotalCommissionReceived.Size = New System.Drawing.Size(75, 13)
        Me.Txt_TotalCommissionReceived.TabIndex = 85
        Me.Txt_TotalCommissionReceived.Text = "0.00"
        Me.Txt_TotalCommissionReceived.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(23, 16)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(141, 13)
        Me.Label43.TabIndex = 84
        Me.Label43.Text = "Total Commission Received:"
        '
        'Btn_Edit
        '
        Me.Btn_Edit.Location = New System.Drawing.Point(200, 303)
        Me.Btn_Edit.Name = "Btn_Edit"
        Me.Btn_Edit.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Edit.TabIndex = 79
        Me.Btn_Edit.Text = "&Edit"
        Me.Btn_Edit.UseVisualStyleBackColor = True
        '
        'Btn_Delete
        '
        Me.Btn_Delete.Location = New System.Drawing.Point(281, 303)
        Me.Btn_Delete.Name = "Btn_Delete"
        Me.Btn_Delete.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Delete.TabIndex = 78
        Me.Btn_Delete.Text = "&Delete"
        Me.Btn_Delete.UseVisualStyleBackColor = True
        '
        'Btn_Save
        '
        Me.Btn_Save.Location = New System.Drawing.Point(362, 303)
        Me.Btn_Save.Name = "Btn_Save"
        Me.Btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Save.TabIndex = 77
        Me.Btn_Save.Text = "&Save"
        Me.Btn_Save.UseVisualStyleBackColor = True
        '
        'Btn_Close
        '
        Me.Btn_Close.Location = New System.Drawing.Point(443, 303)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Close.TabIndex = 76
        Me.Btn_Close.Text = "&Close"
        Me.Btn_Close.UseVisualStyleBackColor = True
        '
        'Btn_Print
        '
        Me.Btn_Print.Location = New System.Drawing.Point(400, 32)
        Me.Btn_Print.Name = "Btn_Print"
        Me.Btn_Print.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Print.TabIndex = 89
        Me.Btn_Print.Text = "&Print"
        Me.Btn_Print.UseVisualStyleBackColor = True
        '
        'Frm_ViewModifyAgent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(531, 336)
        Me.Controls.Add(Me.Btn_Edit)
        Me.Controls.Add(Me.Btn_Delete)
        Me.Controls.Add(Me.Btn_Save)
        Me.Controls.Add(Me.Btn_Close)
        Me.Controls.Add(Me.Tab_TenantData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_ViewModifyAgent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Oga LandLord (View/Modify Agent)"
        Me.Tab_TenantData.ResumeLayout(False)
        Me.TabPage_BasicData.ResumeLayout(False)
        Me.TabPage_BasicData.PerformLayout()
        Me.TabPage_Document.ResumeLayout(False)
        Me.TabPage_Document.PerformLayout()
        CType(Me.DGV_Document, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Analysis.ResumeLayout(False)
        Me.TabPage_Analysis.PerformLayout()
        CType(Me.DGV_Apartments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tab_TenantData As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_BasicData As System.Windows.Forms.TabPage
    Friend WithEvents Rtx_AgentCompanyAddress As System.Windows.Forms.RichTextBox
    Friend WithEvents Txt_AgentMobilePhone As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_AgentOfficePhone As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Txt_AgentContactPersonPosition As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txt_AgentContactPerson As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Txt_AgentCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Txt_AgentEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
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
    Friend WithEvents Btn_Edit As System.Windows.Forms.Button
    Friend WithEvents Btn_Delete As System.Windows.Forms.Button
    Friend WithEvents Btn_Save As System.Windows.Forms.Button
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Friend WithEvents Btn_OpenDocument As System.Windows.Forms.Button
    Friend WithEvents TabPage_Analysis As System.Windows.Forms.TabPage
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Txt_TotalCommissionReceived As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents DGV_Apartments As System.Windows.Forms.DataGridView
    Friend WithEvents ApartmentName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Status As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RentAndDuration As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Btn_Print As System.Windows.Forms.Button
End Class
