<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ApartmentListing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ApartmentListing))
        Me.Btn_New = New System.Windows.Forms.Button
        Me.DGV_Apartment = New System.Windows.Forms.DataGridView
        Me.ApartmentStatus = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Apartment_Name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Property_Name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Apartment_ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Btn_Back = New System.Windows.Forms.Button
        Me.Btn_View = New System.Windows.Forms.Button
        CType(Me.DGV_Apartment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_New
        '
        Me.Btn_New.Location = New System.Drawing.Point(288, 294)
        Me.Btn_New.Name = "Btn_New"
        Me.Btn_New.Size = New System.Drawing.Size(75, 23)
        Me.Btn_New.TabIndex = 20
        Me.Btn_New.Text = "&New"
        Me.Btn_New.UseVisualStyleBackColor = True
        '
        'DGV_Apartment
        '
        Me.DGV_Apartment.AllowUserToAddRows = False
        Me.DGV_Apartment.AllowUserToDeleteRows = False
        Me.DGV_Apartment.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Apartment.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ApartmentStatus, Me.Apartment_Name, Me.Property_Name, Me.Apartment_ID})
        Me.DGV_Apartment.Location = New System.Drawing.Point(19, 15)
        Me.DGV_Apartment.Name = "DGV_Apartment"
        Me.DGV_Apartment.ReadOnly = True
        Me.DGV_Apartment.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Apartment.Size = New System.Drawing.Size(505, 265)
        Me.DGV_Apartment.TabIndex = 19
        '
        'ApartmentStatus
        '
        Me.ApartmentStatus.HeaderText = "Status"
        Me.ApartmentStatus.Name = "ApartmentStatus"
        Me.ApartmentStatus.ReadOnly = True
        Me.ApartmentStatus.Width = 75
        '
        'Apartment_Name
        '
        Me.Apartment_Name.HeaderText = "Apartment Name"
        Me.Apartment_Name.Name = "Apartment_Name"
        Me.Apartment_Name.ReadOnly = True
        Me.Apartment_Name.Width = 200
        '
        'Property_Name
        '
        Me.Property_Name.HeaderText = "Property Name"
        Me.Property_Name.Name = "Property_Name"
        Me.Property_Name.ReadOnly = True
        Me.Property_Name.Width = 200
        '
        'Apartment_ID
        '
        Me.Apartment_ID.HeaderText = "Apartment ID"
        Me.Apartment_ID.Name = "Apartment_ID"
        Me.Apartment_ID.ReadOnly = True
        Me.Apartment_ID.Visible = False
        '
        'Btn_Back
        '
        Me.Btn_Back.Location = New System.Drawing.Point(450, 294)
        Me.Btn_Back.Name = "Btn_Back"
        Me.Btn_Back.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Back.TabIndex = 18
        Me.Btn_Back.Text = "&Back"
        Me.Btn_Back.UseVisualStyleBackColor = True
        '
        'Btn_View
        '
        Me.Btn_View.Location = New System.Drawing.Point(369, 294)
        Me.Btn_View.Name = "Btn_View"
        Me.Btn_View.Size = New System.Drawing.Size(75, 23)
        Me.Btn_View.TabIndex = 17
        Me.Btn_View.Text = "&View/Modify"
        Me.Btn_View.UseVisualStyleBackColor = True
        '
        'Frm_ApartmentListing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(545, 332)
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_New)
        Me.Controls.Add(Me.DGV_Apartment)
        Me.Controls.Add(Me.Btn_Back)
        Me.Controls.Add(Me.Btn_View)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_ApartmentListing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Oga LandLord (Apartment List)"
        CType(Me.DGV_Apartment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_New As System.Windows.Forms.Button
    Friend WithEvents DGV_Apartment As System.Windows.Forms.DataGridView
    Friend WithEvents Btn_Back As System.Windows.Forms.Button
    Friend WithEvents Btn_View As System.Windows.Forms.Button
    Friend WithEvents ApartmentStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Apartment_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Property_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Apartment_ID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
