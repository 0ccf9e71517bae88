<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_TenantListing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_TenantListing))
        Me.Btn_New = New System.Windows.Forms.Button()
        Me.DGV_Tenant = New System.Windows.Forms.DataGridView()
        Me.TenantName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ApartmentProperty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TenancyEnds = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TenantID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Btn_Back = New System.Windows.Forms.Button()
        Me.Btn_View = New System.Windows.Forms.Button()
        CType(Me.DGV_Tenant, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_New
        '
        Me.Btn_New.Location = New System.Drawing.Point(288, 298)
        Me.Btn_New.Name = "Btn_New"
        Me.Btn_New.Size = New System.Drawing.Size(75, 23)
        Me.Btn_New.TabIndex = 20
        Me.Btn_New.Text = "&New"
        Me.Btn_New.UseVisualStyleBackColor = True
        '
        'DGV_Tenant
        '
        Me.DGV_Tenant.AllowUserToAddRows = False
        Me.DGV_Tenant.AllowUserToDeleteRows = False
        Me.DGV_Tenant.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Tenant.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TenantName, Me.ApartmentProperty, Me.TenancyEnds, Me.TenantID})
        Me.DGV_Tenant.Location = New System.Drawing.Point(19, 19)
        Me.DGV_Tenant.Name = "DGV_Tenant"
        Me.DGV_Tenant.ReadOnly = True
        Me.DGV_Tenant.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Tenant.Size = New System.Drawing.Size(505, 265)
        Me.DGV_Tenant.TabIndex = 19
        '
        'TenantName
        '
        Me.TenantName.HeaderText = "Tenant Name"
        Me.TenantName.Name = "TenantName"
        Me.TenantName.ReadOnly = True
        Me.TenantName.Width = 150
        '
        'ApartmentProperty
        '
        Me.ApartmentProperty.HeaderText = "Apartment : Property"
        Me.ApartmentProperty.Name = "ApartmentProperty"
        Me.ApartmentProperty.ReadOnly = True
        Me.ApartmentProperty.Width = 210
        '
        'TenancyEnds
        '
        Me.TenancyEnds.HeaderText = "Tenancy Ends"
        Me.TenancyEnds.Name = "TenancyEnds"
        Me.TenancyEnds.ReadOnly = True
        '
        'TenantID
        '
        Me.TenantID.HeaderText = "TenantID"
        Me.TenantID.Name = "TenantID"
        Me.TenantID.ReadOnly = True
        Me.TenantID.Visible = False
        '
        'Btn_Back
        '
        Me.Btn_Back.Location = New System.Drawing.Point(450, 298)
        Me.Btn_Back.Name = "Btn_Back"
        Me.Btn_Back.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Back.TabIndex = 18
        Me.Btn_Back.Text = "&Back"
        Me.Btn_Back.UseVisualStyleBackColor = True
        '
        'Btn_View
        '
        Me.Btn_View.Location = New System.Drawing.Point(369, 298)
        Me.Btn_View.Name = "Btn_View"
        Me.Btn_View.Size = New System.Drawing.Size(75, 23)
        Me.Btn_View.TabIndex = 17
        Me.Btn_View.Text = "&View/Modify"
        Me.Btn_View.UseVisualStyleBackColor = True
        '
        'Frm_TenantListing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 333)
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_New)
        Me.Controls.Add(Me.DGV_Tenant)
        Me.Controls.Add(Me.Btn_Back)
        Me.Controls.Add(Me.Btn_View)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_TenantListing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Oga LandLord (Tenant List)"
        CType(Me.DGV_Tenant, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_New As System.Windows.Forms.Button
    Friend WithEvents DGV_Tenant As System.Windows.Forms.DataGridView
    Friend WithEvents Btn_Back As System.Windows.Forms.Button
    Friend WithEvents Btn_View As System.Windows.Forms.Button
    Friend WithEvents TenantName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ApartmentProperty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TenancyEnds As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TenantID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
