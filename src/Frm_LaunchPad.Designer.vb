<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_LaunchPad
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_LaunchPad))
        Me.Pan_Menu = New System.Windows.Forms.Panel()
        Me.Lbl_Exit = New System.Windows.Forms.Label()
        Me.PicExit = New System.Windows.Forms.PictureBox()
        Me.Lbl_Admin = New System.Windows.Forms.Label()
        Me.PicAdmin = New System.Windows.Forms.PictureBox()
        Me.Lbl_Agent = New System.Windows.Forms.Label()
        Me.PicAgent = New System.Windows.Forms.PictureBox()
        Me.Lbl_Tenant = New System.Windows.Forms.Label()
        Me.Lbl_Apartment = New System.Windows.Forms.Label()
        Me.Lbl_Property = New System.Windows.Forms.Label()
        Me.PicTenant = New System.Windows.Forms.PictureBox()
        Me.PicApartment = New System.Windows.Forms.PictureBox()
        Me.PicProperty = New System.Windows.Forms.PictureBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Pan_Title = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LinkLabel_About = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_ContactUs = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_UserGuide = New System.Windows.Forms.LinkLabel()
        Me.Lbl_ActivatedStatus = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Pan_Login = New System.Windows.Forms.Panel()
        Me.TabLogin = New System.Windows.Forms.TabControl()
        Me.TabPage_Login = New System.Windows.Forms.TabPage()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.TxtPassWord = New System.Windows.Forms.TextBox()
        Me.BtnLogin = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage_Activation = New System.Windows.Forms.TabPage()
        Me.Btn_RequestActivationKey = New System.Windows.Forms.Button()
        Me.Btn_CopyProdID = New System.Windows.Forms.Button()
        Me.Lbl_ProductID = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Txt_Key = New System.Windows.Forms.TextBox()
        Me.Btn_Process = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.Pan_DashBoard = New System.Windows.Forms.Panel()
        Me.DGV_Notification = New System.Windows.Forms.DataGridView()
        Me.Issue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Reference = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Details = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pan_Menu.SuspendLayout()
        CType(Me.PicExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicAdmin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicAgent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicTenant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicApartment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicProperty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_Title.SuspendLayout()
        Me.Pan_Login.SuspendLayout()
        Me.TabLogin.SuspendLayout()
        Me.TabPage_Login.SuspendLayout()
        Me.TabPage_Activation.SuspendLayout()
        Me.Pan_DashBoard.SuspendLayout()
        CType(Me.DGV_Notification, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pan_Menu
        '
        Me.Pan_Menu.BackColor = System.Drawing.Color.LightBlue
        Me.Pan_Menu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_Menu.Controls.Add(Me.Lbl_Exit)
        Me.Pan_Menu.Controls.Add(Me.PicExit)
        Me.Pan_Menu.Controls.Add(Me.Lbl_Admin)
        Me.Pan_Menu.Controls.Add(Me.PicAdmin)
        Me.Pan_Menu.Controls.Add(Me.Lbl_Agent)
        Me.Pan_Menu.Controls.Add(Me.PicAgent)
        Me.Pan_Menu.Controls.Add(Me.Lbl_Tenant)
        Me.Pan_Menu.Controls.Add(Me.Lbl_Apartment)
        Me.Pan_Menu.Controls.Add(Me.Lbl_Property)
        Me.Pan_Menu.Controls.Add(Me.PicTenant)
        Me.Pan_Menu.Controls.Add(Me.PicApartment)
        Me.Pan_Menu.Controls.Add(Me.PicProperty)
        Me.Pan_Menu.Controls.Add(Me.ShapeContainer1)
        Me.Pan_Menu.Location = New System.Drawing.Point(12, 13)
        Me.Pan_Menu.Name = "Pan_Menu"
        Me.Pan_Menu.Size = New System.Drawing.Size(98, 514)
        Me.Pan_Menu.TabIndex = 0
        '
        'Lbl_Exit
        '
        Me.Lbl_Exit.AutoSize = True
        Me.Lbl_Exit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Exit.Location = New System.Drawing.Point(45, 458)
        Me.Lbl_Exit.Name = "Lbl_Exit"
        Me.Lbl_Exit.Size = New System.Drawing.Size(35, 13)
        Me.Lbl_Exit.TabIndex = 18
        Me.Lbl_Exit.Text = "EXIT"
        '
        'PicExit
        '
        Me.PicExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicExit.Image = CType(resources.GetObject("PicExit.Image"), System.Drawing.Image)
        Me.PicExit.Location = New System.Drawing.Point(3, 418)
        Me.PicExit.Name = "PicExit"
        Me.PicExit.Size = New System.Drawing.Size(88, 63)
        Me.PicExit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicExit.TabIndex = 17
        Me.PicExit.TabStop = False
        '
        'Lbl_Admin
        '
        Me.Lbl_Admin.AutoSize = True
        Me.Lbl_Admin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Admin.Location = New System.Drawing.Point(33, 359)
        Me.Lbl_Admin.Name = "Lbl_Admin"
        Me.Lbl_Admin.Size = New System.Drawing.Size(47, 13)
        Me.Lbl_Admin.TabIndex = 15
        Me.Lbl_Admin.Text = "ADMIN"
        '
        'PicAdmin
        '
        Me.PicAdmin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicAdmin.Image = CType(resources.GetObject("PicAdmin.Image"), System.Drawing.Image)
        Me.PicAdmin.Location = New System.Drawing.Point(3, 319)
        Me.PicAdmin.Name = "PicAdmin"
        Me.PicAdmin.Size = New System.Drawing.Size(88, 63)
        Me.PicAdmin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicAdmin.TabIndex = 14
        Me.PicAdmin.TabStop = False
        '
        'Lbl_Agent
        '
        Me.Lbl_Agent.AutoSize = True
        Me.Lbl_Agent.BackColor = System.Drawing.Color.LightBlue
        Me.Lbl_Agent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Agent.Location = New System.Drawing.Point(33, 252)
        Me.Lbl_Agent.Name = "Lbl_Agent"
        Me.Lbl_Agent.Size = New System.Drawing.Size(49, 13)
        Me.Lbl_Agent.TabIndex = 11
        Me.Lbl_Agent.Text = "AGENT"
        '
        'PicAgent
        '
        Me.PicAgent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicAgent.Image = CType(resources.GetObject("PicAgent.Image"), System.Drawing.Image)
        Me.PicAgent.Location = New System.Drawing.Point(3, 210)
        Me.PicAgent.Name = "PicAgent"
        Me.PicAgent.Size = New System.Drawing.Size(88, 63)
        Me.PicAgent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicAgent.TabIndex = 10
        Me.PicAgent.TabStop = False
        '
        'Lbl_Tenant
        '
        Me.Lbl_Tenant.AutoSize = True
        Me.Lbl_Tenant.BackColor = System.Drawing.Color.LightBlue
        Me.Lbl_Tenant.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tenant.Location = New System.Drawing.Point(23, 186)
        Me.Lbl_Tenant.Name = "Lbl_Tenant"
        Me.Lbl_Tenant.Size = New System.Drawing.Size(57, 13)
        Me.Lbl_Tenant.TabIndex = 7
        Me.Lbl_Tenant.Text = "TENANT"
        '
        'Lbl_Apartment
        '
        Me.Lbl_Apartment.AutoSize = True
        Me.Lbl_Apartment.BackColor = System.Drawing.Color.LightBlue
        Me.Lbl_Apartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Apartment.Location = New System.Drawing.Point(5, 116)
        Me.Lbl_Apartment.Name = "Lbl_Apartment"
        Me.Lbl_Apartment.Size = New System.Drawing.Size(83, 13)
        Me.Lbl_Apartment.TabIndex = 6
        Me.Lbl_Apartment.Text = "APARTMENT"
        '
        'Lbl_Property
        '
        Me.Lbl_Property.AutoSize = True
        Me.Lbl_Property.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Property.Location = New System.Drawing.Point(8, 50)
        Me.Lbl_Property.Name = "Lbl_Property"
        Me.Lbl_Property.Size = New System.Drawing.Size(74, 13)
        Me.Lbl_Property.TabIndex = 1
        Me.Lbl_Property.Text = "PROPERTY"
        '
        'PicTenant
        '
        Me.PicTenant.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicTenant.Image = CType(resources.GetObject("PicTenant.Image"), System.Drawing.Image)
        Me.PicTenant.Location = New System.Drawing.Point(3, 141)
        Me.PicTenant.Name = "PicTenant"
        Me.PicTenant.Size = New System.Drawing.Size(88, 63)
        Me.PicTenant.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicTenant.TabIndex = 3
        Me.PicTenant.TabStop = False
        '
        'PicApartment
        '
        Me.PicApartment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicApartment.Image = CType(resources.GetObject("PicApartment.Image"), System.Drawing.Image)
        Me.PicApartment.Location = New System.Drawing.Point(3, 72)
        Me.PicApartment.Name = "PicApartment"
        Me.PicApartment.Size = New System.Drawing.Size(88, 63)
        Me.PicApartment.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicApartment.TabIndex = 2
        Me.PicApartment.TabStop = False
        '
        'PicProperty
        '
        Me.PicProperty.BackColor = System.Drawing.Color.LightBlue
        Me.PicProperty.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicProperty.Image = CType(resources.GetObject("PicProperty.Image"), System.Drawing.Image)
        Me.PicProperty.Location = New System.Drawing.Point(3, 3)
        Me.PicProperty.Name = "PicProperty"
        Me.PicProperty.Size = New System.Drawing.Size(88, 63)
        Me.PicProperty.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicProperty.TabIndex = 1
        Me.PicProperty.TabStop = False
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(94, 510)
        Me.ShapeContainer1.TabIndex = 19
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.Color.DodgerBlue
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 0
        Me.LineShape2.X2 = 95
        Me.LineShape2.Y1 = 399
        Me.LineShape2.Y2 = 399
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.DodgerBlue
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 0
        Me.LineShape1.X2 = 95
        Me.LineShape1.Y1 = 293
        Me.LineShape1.Y2 = 293
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(236, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(198, 31)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Oga LandLord"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(14, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(164, 122)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'Pan_Title
        '
        Me.Pan_Title.BackColor = System.Drawing.Color.LightBlue
        Me.Pan_Title.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_Title.Controls.Add(Me.Label1)
        Me.Pan_Title.Controls.Add(Me.LinkLabel_About)
        Me.Pan_Title.Controls.Add(Me.LinkLabel_ContactUs)
        Me.Pan_Title.Controls.Add(Me.LinkLabel_UserGuide)
        Me.Pan_Title.Controls.Add(Me.Lbl_ActivatedStatus)
        Me.Pan_Title.Controls.Add(Me.Label8)
        Me.Pan_Title.Controls.Add(Me.Label9)
        Me.Pan_Title.Controls.Add(Me.PictureBox1)
        Me.Pan_Title.Location = New System.Drawing.Point(128, 13)
        Me.Pan_Title.Name = "Pan_Title"
        Me.Pan_Title.Size = New System.Drawing.Size(622, 146)
        Me.Pan_Title.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(252, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(182, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Rental Property Management System"
        '
        'LinkLabel_About
        '
        Me.LinkLabel_About.AutoSize = True
        Me.LinkLabel_About.Location = New System.Drawing.Point(341, 129)
        Me.LinkLabel_About.Name = "LinkLabel_About"
        Me.LinkLabel_About.Size = New System.Drawing.Size(35, 13)
        Me.LinkLabel_About.TabIndex = 9
        Me.LinkLabel_About.TabStop = True
        Me.LinkLabel_About.Text = "About"
        '
        'LinkLabel_ContactUs
        '
        Me.LinkLabel_ContactUs.AutoSize = True
        Me.LinkLabel_ContactUs.Location = New System.Drawing.Point(259, 129)
        Me.LinkLabel_ContactUs.Name = "LinkLabel_ContactUs"
        Me.LinkLabel_ContactUs.Size = New System.Drawing.Size(60, 13)
        Me.LinkLabel_ContactUs.TabIndex = 8
        Me.LinkLabel_ContactUs.TabStop = True
        Me.LinkLabel_ContactUs.Text = "Contact Us"
        '
        'LinkLabel_UserGuide
        '
        Me.LinkLabel_UserGuide.AutoSize = True
        Me.LinkLabel_UserGuide.Location = New System.Drawing.Point(184, 129)
        Me.LinkLabel_UserGuide.Name = "LinkLabel_UserGuide"
        Me.LinkLabel_UserGuide.Size = New System.Drawing.Size(60, 13)
        Me.LinkLabel_UserGuide.TabIndex = 7
        Me.LinkLabel_UserGuide.TabStop = True
        Me.LinkLabel_UserGuide.Text = "User Guide"
        '
        'Lbl_ActivatedStatus
        '
        Me.Lbl_ActivatedStatus.AutoSize = True
        Me.Lbl_ActivatedStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ActivatedStatus.ForeColor = System.Drawing.Color.Red
        Me.Lbl_ActivatedStatus.Location = New System.Drawing.Point(324, 0)
        Me.Lbl_ActivatedStatus.Name = "Lbl_ActivatedStatus"
        Me.Lbl_ActivatedStatus.Size = New System.Drawing.Size(124, 13)
        Me.Lbl_ActivatedStatus.TabIndex = 6
        Me.Lbl_ActivatedStatus.Text = "Free trial ends in 30 days"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(382, 129)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(226, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "(c) Contoso Ltd 2011-2012. All rights reserved."
        '
        'Pan_Login
        '
        Me.Pan_Login.Controls.Add(Me.TabLogin)
        Me.Pan_Login.Location = New System.Drawing.Point(235, 189)
        Me.Pan_Login.Name = "Pan_Login"
        Me.Pan_Login.Size = New System.Drawing.Size(424, 159)
        Me.Pan_Login.TabIndex = 1
        '
        'TabLogin
        '
        Me.TabLogin.Controls.Add(Me.TabPage_Login)
        Me.TabLogin.Controls.Add(Me.TabPage_Activation)
        Me.TabLogin.Location = New System.Drawing.Point(15, 12)
        Me.TabLogin.Name = "TabLogin"
        Me.TabLogin.SelectedIndex = 0
        Me.TabLogin.Size = New System.Drawing.Size(393, 131)
        Me.TabLogin.TabIndex = 0
        '
        'TabPage_Login
        '
        Me.TabPage_Login.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Login.Controls.Add(Me.BtnExit)
        Me.TabPage_Login.Controls.Add(Me.TxtPassWord)
        Me.TabPage_Login.Controls.Add(Me.BtnLogin)
        Me.TabPage_Login.Controls.Add(Me.Label7)
        Me.TabPage_Login.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Login.Name = "TabPage_Login"
        Me.TabPage_Login.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Login.Size = New System.Drawing.Size(385, 105)
        Me.TabPage_Login.TabIndex = 0
        Me.TabPage_Login.Text = "Login"
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(216, 64)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(75, 23)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'TxtPassWord
        '
        Me.TxtPassWord.Location = New System.Drawing.Point(115, 20)
        Me.TxtPassWord.Name = "TxtPassWord"
        Me.TxtPassWord.Size = New System.Drawing.Size(176, 20)
        Me.TxtPassWord.TabIndex = 0
        Me.TxtPassWord.UseSystemPasswordChar = True
        '
        'BtnLogin
        '
        Me.BtnLogin.Location = New System.Drawing.Point(135, 64)
        Me.BtnLogin.Name = "BtnLogin"
        Me.BtnLogin.Size = New System.Drawing.Size(75, 23)
        Me.BtnLogin.TabIndex = 3
        Me.BtnLogin.Text = "&Login"
        Me.BtnLogin.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(53, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Password:"
        '
        'TabPage_Activation
        '
        Me.TabPage_Activation.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Activation.Controls.Add(Me.Btn_RequestActivationKey)
        Me.TabPage_Activation.Controls.Add(Me.Btn_CopyProdID)
        Me.TabPage_Activation.Controls.Add(Me.Lbl_ProductID)
        Me.TabPage_Activation.Controls.Add(Me.Label11)
        Me.TabPage_Activation.Controls.Add(Me.Txt_Key)
        Me.TabPage_Activation.Controls.Add(Me.Btn_Process)
        Me.TabPage_Activation.Controls.Add(Me.Label10)
        Me.TabPage_Activation.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Activation.Name = "TabPage_Activation"
        Me.TabPage_Activation.Size = New System.Drawing.Size(385, 105)
        Me.TabPage_Activation.TabIndex = 1
        Me.TabPage_Activation.Text = "Activate"
        '
        'Btn_RequestActivationKey
        '
        Me.Btn_RequestActivationKey.Location = New System.Drawing.Point(94, 63)
        Me.Btn_RequestActivationKey.Name = "Btn_RequestActivationKey"
        Me.Btn_RequestActivationKey.Size = New System.Drawing.Size(139, 23)
        Me.Btn_RequestActivationKey.TabIndex = 29
        Me.Btn_RequestActivationKey.Text = "&Request Activation Key"
        Me.Btn_RequestActivationKey.UseVisualStyleBackColor = True
        '
        'Btn_CopyProdID
        '
        Me.Btn_CopyProdID.Location = New System.Drawing.Point(284, 12)
        Me.Btn_CopyProdID.Name = "Btn_CopyProdID"
        Me.Btn_CopyProdID.Size = New System.Drawing.Size(86, 23)
        Me.Btn_CopyProdID.TabIndex = 28
        Me.Btn_CopyProdID.Text = "&Copy Prod. ID"
        Me.Btn_CopyProdID.UseVisualStyleBackColor = True
        '
        'Lbl_ProductID
        '
        Me.Lbl_ProductID.AutoSize = True
        Me.Lbl_ProductID.Location = New System.Drawing.Point(91, 12)
        Me.Lbl_ProductID.Name = "Lbl_ProductID"
        Me.Lbl_ProductID.Size = New System.Drawing.Size(27, 13)
        Me.Lbl_ProductID.TabIndex = 10
        Me.Lbl_ProductID.Text = "xxxx"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(24, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Product ID:"
        '
        'Txt_Key
        '
        Me.Txt_Key.Location = New System.Drawing.Point(91, 37)
        Me.Txt_Key.Name = "Txt_Key"
        Me.Txt_Key.Size = New System.Drawing.Size(176, 20)
        Me.Txt_Key.TabIndex = 5
        '
        'Btn_Process
        '
        Me.Btn_Process.Location = New System.Drawing.Point(284, 41)
        Me.Btn_Process.Name = "Btn_Process"
        Me.Btn_Process.Size = New System.Drawing.Size(86, 23)
        Me.Btn_Process.TabIndex = 6
        Me.Btn_Process.Text = "&Process"
        Me.Btn_Process.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(57, 37)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Key:"
        '
        'LblStatus
        '
        Me.LblStatus.AutoSize = True
        Me.LblStatus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatus.ForeColor = System.Drawing.Color.Red
        Me.LblStatus.Location = New System.Drawing.Point(128, 162)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(96, 14)
        Me.LblStatus.TabIndex = 7
        Me.LblStatus.Text = "Status Message"
        Me.LblStatus.Visible = False
        '
        'Pan_DashBoard
        '
        Me.Pan_DashBoard.Controls.Add(Me.DGV_Notification)
        Me.Pan_DashBoard.Location = New System.Drawing.Point(128, 200)
        Me.Pan_DashBoard.Name = "Pan_DashBoard"
        Me.Pan_DashBoard.Size = New System.Drawing.Size(622, 327)
        Me.Pan_DashBoard.TabIndex = 8
        '
        'DGV_Notification
        '
        Me.DGV_Notification.AllowUserToAddRows = False
        Me.DGV_Notification.AllowUserToDeleteRows = False
        Me.DGV_Notification.AllowUserToOrderColumns = True
        Me.DGV_Notification.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Notification.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Issue, Me.Reference, Me.Details})
        Me.DGV_Notification.Location = New System.Drawing.Point(0, 3)
        Me.DGV_Notification.MultiSelect = False
        Me.DGV_Notification.Name = "DGV_Notification"
        Me.DGV_Notification.ReadOnly = True
        Me.DGV_Notification.RowHeadersVisible = False
        Me.DGV_Notification.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Notification.Size = New System.Drawing.Size(619, 318)
        Me.DGV_Notification.TabIndex = 1
        '
        'Issue
        '
        Me.Issue.HeaderText = "Issue"
        Me.Issue.Name = "Issue"
        Me.Issue.ReadOnly = True
        Me.Issue.Width = 130
        '
        'Reference
        '
        Me.Reference.HeaderText = "Reference"
        Me.Reference.Name = "Reference"
        Me.Reference.ReadOnly = True
        Me.Reference.Width = 200
        '
        'Details
        '
        Me.Details.HeaderText = "Details"
        Me.Details.Name = "Details"
        Me.Details.ReadOnly = True
        Me.Details.Width = 600
        '
        'Frm_LaunchPad
        '
        Me.AcceptButton = Me.BtnLogin
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(766, 539)
        Me.Controls.Add(Me.Pan_DashBoard)
        Me.Controls.Add(Me.LblStatus)
        Me.Controls.Add(Me.Pan_Title)
        Me.Controls.Add(Me.Pan_Login)
        Me.Controls.Add(Me.Pan_Menu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Frm_LaunchPad"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Oga LandLord (Logon Screen)"
        Me.Pan_Menu.ResumeLayout(False)
        Me.Pan_Menu.PerformLayout()
        CType(Me.PicExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicAdmin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicAgent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicTenant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicApartment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicProperty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_Title.ResumeLayout(False)
        Me.Pan_Title.PerformLayout()
        Me.Pan_Login.ResumeLayout(False)
        Me.TabLogin.ResumeLayout(False)
        Me.TabPage_Login.ResumeLayout(False)
        Me.TabPage_Login.PerformLayout()
        Me.TabPage_Activation.ResumeLayout(False)
        Me.TabPage_Activation.PerformLayout()
        Me.Pan_DashBoard.ResumeLayout(False)
        CType(Me.DGV_Notification, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Pan_Menu As System.Windows.Forms.Panel
    Friend WithEvents PicTenant As System.Windows.Forms.PictureBox
    Friend WithEvents PicApartment As System.Windows.Forms.PictureBox
    Friend WithEvents PicProperty As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_Property As System.Windows.Forms.Label
    Friend WithEvents Lbl_Apartment As System.Windows.Forms.Label
    Friend WithEvents Lbl_Tenant As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pan_Title As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Agent As System.Windows.Forms.Label
    Friend WithEvents PicAgent As System.Windows.Forms.PictureBox
    Friend WithEvents Pan_Login As System.Windows.Forms.Panel
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents TabLogin As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Login As System.Windows.Forms.TabPage
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents TxtPassWord As System.Windows.Forms.TextBox
    Friend WithEvents BtnLogin As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TabPage_Activation As System.Windows.Forms.TabPage
    Friend WithEvents Lbl_ProductID As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Txt_Key As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Process As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Admin As System.Windows.Forms.Label
    Friend WithEvents PicAdmin As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_CopyProdID As System.Windows.Forms.Button
    Friend WithEvents Lbl_ActivatedStatus As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_ContactUs As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel_UserGuide As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel_About As System.Windows.Forms.LinkLabel
    Friend WithEvents Pan_DashBoard As System.Windows.Forms.Panel
    Friend WithEvents DGV_Notification As System.Windows.Forms.DataGridView
    Friend WithEvents Lbl_Exit As System.Windows.Forms.Label
    Friend WithEvents PicExit As System.Windows.Forms.PictureBox
    Friend WithEvents Issue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Reference As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Details As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Btn_RequestActivationKey As System.Windows.Forms.Button

End Class
