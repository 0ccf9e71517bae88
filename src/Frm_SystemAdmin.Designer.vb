<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_SystemAdmin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_SystemAdmin))
        Me.TabControl_SystemAdmin = New System.Windows.Forms.TabControl()
        Me.TabPage_Password = New System.Windows.Forms.TabPage()
        Me.Btn_ChangePassword = New System.Windows.Forms.Button()
        Me.Txt_ReconfirmNewPassword = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt_NewPassword = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_CurrentPassword = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage_DashBoardSettings = New System.Windows.Forms.TabPage()
        Me.Chk_CompletedApartmentMaintenance = New System.Windows.Forms.CheckBox()
        Me.Chk_OutstandingApartmentMaintenance = New System.Windows.Forms.CheckBox()
        Me.Chk_CompletedPropertyMaintenance = New System.Windows.Forms.CheckBox()
        Me.Chk_OutstandingPropertyMaintenance = New System.Windows.Forms.CheckBox()
        Me.Chk_RunningTenancy = New System.Windows.Forms.CheckBox()
        Me.Chk_ExpiredTenancy = New System.Windows.Forms.CheckBox()
        Me.Chk_OccupiedApartments = New System.Windows.Forms.CheckBox()
        Me.Chk_VacantApartments = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Cbo_DaysToExpiry = New System.Windows.Forms.ComboBox()
        Me.Btn_Back = New System.Windows.Forms.Button()
        Me.Btn_Save = New System.Windows.Forms.Button()
        Me.TabControl_SystemAdmin.SuspendLayout()
        Me.TabPage_Password.SuspendLayout()
        Me.TabPage_DashBoardSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl_SystemAdmin
        '
        Me.TabControl_SystemAdmin.Controls.Add(Me.TabPage_Password)
        Me.TabControl_SystemAdmin.Controls.Add(Me.TabPage_DashBoardSettings)
        Me.TabControl_SystemAdmin.Location = New System.Drawing.Point(12, 12)
        Me.TabControl_SystemAdmin.Name = "TabControl_SystemAdmin"
        Me.TabControl_SystemAdmin.SelectedIndex = 0
        Me.TabControl_SystemAdmin.Size = New System.Drawing.Size(499, 275)
        Me.TabControl_SystemAdmin.TabIndex = 0
        '
        'TabPage_Password
        '
        Me.TabPage_Password.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Password.Controls.Add(Me.Btn_ChangePassword)
        Me.TabPage_Password.Controls.Add(Me.Txt_ReconfirmNewPassword)
        Me.TabPage_Password.Controls.Add(Me.Label2)
        Me.TabPage_Password.Controls.Add(Me.Txt_NewPassword)
        Me.TabPage_Password.Controls.Add(Me.Label1)
        Me.TabPage_Password.Controls.Add(Me.Txt_CurrentPassword)
        Me.TabPage_Password.Controls.Add(Me.Label7)
        Me.TabPage_Password.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Password.Name = "TabPage_Password"
        Me.TabPage_Password.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Password.Size = New System.Drawing.Size(491, 249)
        Me.TabPage_Password.TabIndex = 0
        Me.TabPage_Password.Text = "Password"
        '
        'Btn_ChangePassword
        '
        Me.Btn_ChangePassword.Location = New System.Drawing.Point(225, 149)
        Me.Btn_ChangePassword.Name = "Btn_ChangePassword"
        Me.Btn_ChangePassword.Size = New System.Drawing.Size(104, 23)
        Me.Btn_ChangePassword.TabIndex = 10
        Me.Btn_ChangePassword.Text = "&ChangePassword"
        Me.Btn_ChangePassword.UseVisualStyleBackColor = True
        '
        'Txt_ReconfirmNewPassword
        '
        Me.Txt_ReconfirmNewPassword.Location = New System.Drawing.Point(153, 112)
        Me.Txt_ReconfirmNewPassword.Name = "Txt_ReconfirmNewPassword"
        Me.Txt_ReconfirmNewPassword.Size = New System.Drawing.Size(176, 20)
        Me.Txt_ReconfirmNewPassword.TabIndex = 8
        Me.Txt_ReconfirmNewPassword.UseSystemPasswordChar = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Reconfirm New Password:"
        '
        'Txt_NewPassword
        '
        Me.Txt_NewPassword.Location = New System.Drawing.Point(153, 77)
        Me.Txt_NewPassword.Name = "Txt_NewPassword"
        Me.Txt_NewPassword.Size = New System.Drawing.Size(176, 20)
        Me.Txt_NewPassword.TabIndex = 6
        Me.Txt_NewPassword.UseSystemPasswordChar = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(66, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "New Password:"
        '
        'Txt_CurrentPassword
        '
        Me.Txt_CurrentPassword.Location = New System.Drawing.Point(153, 41)
        Me.Txt_CurrentPassword.Name = "Txt_CurrentPassword"
        Me.Txt_CurrentPassword.Size = New System.Drawing.Size(176, 20)
        Me.Txt_CurrentPassword.TabIndex = 4
        Me.Txt_CurrentPassword.UseSystemPasswordChar = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(54, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Current Password:"
        '
        'TabPage_DashBoardSettings
        '
        Me.TabPage_DashBoardSettings.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_DashBoardSettings.Controls.Add(Me.Chk_CompletedApartmentMaintenance)
        Me.TabPage_DashBoardSettings.Controls.Add(Me.Chk_OutstandingApartmentMaintenance)
        Me.TabPage_DashBoardSettings.Controls.Add(Me.Chk_CompletedPropertyMaintenance)
        Me.TabPage_DashBoardSettings.Controls.Add(Me.Chk_OutstandingPropertyMaintenance)
        Me.TabPage_DashBoardSettings.Controls.Add(Me.Chk_RunningTenancy)
        Me.TabPage_DashBoardSettings.Controls.Add(Me.Chk_ExpiredTenancy)
        Me.TabPage_DashBoardSettings.Controls.Add(Me.Chk_OccupiedApartments)
        Me.TabPage_DashBoardSettings.Controls.Add(Me.Chk_VacantApartments)
        Me.TabPage_DashBoardSettings.Controls.Add(Me.Label3)
        Me.TabPage_DashBoardSettings.Controls.Add(Me.Cbo_DaysToExpiry)
        Me.TabPage_DashBoardSettings.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_DashBoardSettings.Name = "TabPage_DashBoardSettings"
        Me.TabPage_DashBoardSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_DashBoardSettings.Size = New System.Drawing.Size(491, 249)
        Me.TabPage_DashBoardSettings.TabIndex = 1
        Me.TabPage_DashBoardSettings.Text = "Dashboard Settings"
        '
        'Chk_CompletedApartmentMaintenance
        '
        Me.Chk_CompletedApartmentMaintenance.AutoSize = True
        Me.Chk_CompletedApartmentMaintenance.Location = New System.Drawing.Point(29, 195)
        Me.Chk_CompletedApartmentMaintenance.Name = "Chk_CompletedApartmentMaintenance"
        Me.Chk_CompletedApartmentMaintenance.Size = New System.Drawing.Size(226, 17)
        Me.Chk_CompletedApartmentMaintenance.TabIndex = 9
        Me.Chk_CompletedApartmentMaintenance.Text = "Display completed apartment maintenance"
        Me.Chk_CompletedApartmentMaintenance.UseVisualStyleBackColor = True
        '
        'Chk_OutstandingApartmentMaintenance
        '
        Me.Chk_OutstandingApartmentMaintenance.AutoSize = True
        Me.Chk_OutstandingApartmentMaintenance.Location = New System.Drawing.Point(29, 172)
        Me.Chk_OutstandingApartmentMaintenance.Name = "Chk_OutstandingApartmentMaintenance"
        Me.Chk_OutstandingApartmentMaintenance.Size = New System.Drawing.Size(232, 17)
        Me.Chk_OutstandingApartmentMaintenance.TabIndex = 8
        Me.Chk_OutstandingApartmentMaintenance.Text = "Display outstanding apartment maintenance"
        Me.Chk_OutstandingApartmentMaintenance.UseVisualStyleBackColor = True
        '
        'Chk_CompletedPropertyMaintenance
        '
        Me.Chk_CompletedPropertyMaintenance.AutoSize = True
        Me.Chk_CompletedPropertyMaintenance.Location = New System.Drawing.Point(29, 149)
        Me.Chk_CompletedPropertyMaintenance.Name = "Chk_CompletedPropertyMaintenance"
        Me.Chk_CompletedPropertyMaintenance.Size = New System.Drawing.Size(217, 17)
        Me.Chk_CompletedPropertyMaintenance.TabIndex = 7
        Me.Chk_CompletedPropertyMaintenance.Text = "Display completed property maintenance"
        Me.Chk_CompletedPropertyMaintenance.UseVisualStyleBackColor = True
        '
        'Chk_OutstandingPropertyMaintenance
        '
        Me.Chk_OutstandingPropertyMaintenance.AutoSize = True
        Me.Chk_OutstandingPropertyMaintenance.Location = New System.Drawing.Point(29, 126)
        Me.Chk_OutstandingPropertyMaintenance.Name = "Chk_OutstandingPropertyMaintenance"
        Me.Chk_OutstandingPropertyMaintenance.Size = New System.Drawing.Size(223, 17)
        Me.Chk_OutstandingPropertyMaintenance.TabIndex = 6
        Me.Chk_OutstandingPropertyMaintenance.Text = "Display outstanding property maintenance"
        Me.Chk_OutstandingPropertyMaintenance.UseVisualStyleBackColor = True
        '
        'Chk_RunningTenancy
        '
        Me.Chk_RunningTenancy.AutoSize = True
        Me.Chk_RunningTenancy.Location = New System.Drawing.Point(29, 103)
        Me.Chk_RunningTenancy.Name = "Chk_RunningTenancy"
        Me.Chk_RunningTenancy.Size = New System.Drawing.Size(197, 17)
        Me.Chk_RunningTenancy.TabIndex = 5
        Me.Chk_RunningTenancy.Text = "Display running tenancy agreements"
        Me.Chk_RunningTenancy.UseVisualStyleBackColor = True
        '
        'Chk_ExpiredTenancy
        '
        Me.Chk_ExpiredTenancy.AutoSize = True
        Me.Chk_ExpiredTenancy.Location = New System.Drawing.Point(29, 80)
        Me.Chk_ExpiredTenancy.Name = "Chk_ExpiredTenancy"
        Me.Chk_ExpiredTenancy.Size = New System.Drawing.Size(246, 17)
        Me.Chk_ExpiredTenancy.TabIndex = 4
        Me.Chk_ExpiredTenancy.Text = "Display expired tenancy agreements and those"
        Me.Chk_ExpiredTenancy.UseVisualStyleBackColor = True
        '
        'Chk_OccupiedApartments
        '
        Me.Chk_OccupiedApartments.AutoSize = True
        Me.Chk_OccupiedApartments.Location = New System.Drawing.Point(29, 57)
        Me.Chk_OccupiedApartments.Name = "Chk_OccupiedApartments"
        Me.Chk_OccupiedApartments.Size = New System.Drawing.Size(162, 17)
        Me.Chk_OccupiedApartments.TabIndex = 3
        Me.Chk_OccupiedApartments.Text = "Display occupied apartments"
        Me.Chk_OccupiedApartments.UseVisualStyleBackColor = True
        '
        'Chk_VacantApartments
        '
        Me.Chk_VacantApartments.AutoSize = True
        Me.Chk_VacantApartments.Location = New System.Drawing.Point(29, 34)
        Me.Chk_VacantApartments.Name = "Chk_VacantApartments"
        Me.Chk_VacantApartments.Size = New System.Drawing.Size(151, 17)
        Me.Chk_VacantApartments.TabIndex = 2
        Me.Chk_VacantApartments.Text = "Display vacant apartments"
        Me.Chk_VacantApartments.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(333, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "days to expiry"
        '
        'Cbo_DaysToExpiry
        '
        Me.Cbo_DaysToExpiry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_DaysToExpiry.FormattingEnabled = True
        Me.Cbo_DaysToExpiry.Items.AddRange(New Object() {"0", "1", "3", "7", "30", "90", "180", "270", "360"})
        Me.Cbo_DaysToExpiry.Location = New System.Drawing.Point(281, 78)
        Me.Cbo_DaysToExpiry.Name = "Cbo_DaysToExpiry"
        Me.Cbo_DaysToExpiry.Size = New System.Drawing.Size(46, 21)
        Me.Cbo_DaysToExpiry.TabIndex = 0
        '
        'Btn_Back
        '
        Me.Btn_Back.Location = New System.Drawing.Point(432, 293)
        Me.Btn_Back.Name = "Btn_Back"
        Me.Btn_Back.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Back.TabIndex = 13
        Me.Btn_Back.Text = "&Back"
        Me.Btn_Back.UseVisualStyleBackColor = True
        '
        'Btn_Save
        '
        Me.Btn_Save.Location = New System.Drawing.Point(351, 293)
        Me.Btn_Save.Name = "Btn_Save"
        Me.Btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Save.TabIndex = 14
        Me.Btn_Save.Text = "&Save"
        Me.Btn_Save.UseVisualStyleBackColor = True
        '
        'Frm_SystemAdmin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(523, 328)
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_Save)
        Me.Controls.Add(Me.Btn_Back)
        Me.Controls.Add(Me.TabControl_SystemAdmin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_SystemAdmin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Frm_SystemAdmin"
        Me.TabControl_SystemAdmin.ResumeLayout(False)
        Me.TabPage_Password.ResumeLayout(False)
        Me.TabPage_Password.PerformLayout()
        Me.TabPage_DashBoardSettings.ResumeLayout(False)
        Me.TabPage_DashBoardSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl_SystemAdmin As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Password As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_DashBoardSettings As System.Windows.Forms.TabPage
    Friend WithEvents Btn_Back As System.Windows.Forms.Button
    Friend WithEvents Txt_ReconfirmNewPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_NewPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_CurrentPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Btn_ChangePassword As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Cbo_DaysToExpiry As System.Windows.Forms.ComboBox
    Friend WithEvents Chk_CompletedApartmentMaintenance As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_OutstandingApartmentMaintenance As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_CompletedPropertyMaintenance As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_OutstandingPropertyMaintenance As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_RunningTenancy As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_ExpiredTenancy As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_OccupiedApartments As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_VacantApartments As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_Save As System.Windows.Forms.Button
End Class
