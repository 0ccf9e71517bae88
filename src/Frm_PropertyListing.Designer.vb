<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_PropertyListing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_PropertyListing))
        Me.Btn_Back = New System.Windows.Forms.Button()
        Me.Btn_View = New System.Windows.Forms.Button()
        Me.DGV_Property = New System.Windows.Forms.DataGridView()
        Me.Property_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Btn_New = New System.Windows.Forms.Button()
        CType(Me.DGV_Property, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_Back
        '
        Me.Btn_Back.Location = New System.Drawing.Point(458, 297)
        Me.Btn_Back.Name = "Btn_Back"
        Me.Btn_Back.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Back.TabIndex = 14
        Me.Btn_Back.Text = "&Back"
        Me.Btn_Back.UseVisualStyleBackColor = True
        '
        'Btn_View
        '
        Me.Btn_View.Location = New System.Drawing.Point(377, 297)
        Me.Btn_View.Name = "Btn_View"
        Me.Btn_View.Size = New System.Drawing.Size(75, 23)
        Me.Btn_View.TabIndex = 13
        Me.Btn_View.Text = "&View/Modify"
        Me.Btn_View.UseVisualStyleBackColor = True
        '
        'DGV_Property
        '
        Me.DGV_Property.AllowUserToAddRows = False
        Me.DGV_Property.AllowUserToDeleteRows = False
        Me.DGV_Property.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Property.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Property_Name, Me.ID})
        Me.DGV_Property.Location = New System.Drawing.Point(27, 18)
        Me.DGV_Property.MultiSelect = False
        Me.DGV_Property.Name = "DGV_Property"
        Me.DGV_Property.ReadOnly = True
        Me.DGV_Property.Size = New System.Drawing.Size(505, 265)
        Me.DGV_Property.TabIndex = 15
        '
        'Property_Name
        '
        Me.Property_Name.HeaderText = "Property Name"
        Me.Property_Name.Name = "Property_Name"
        Me.Property_Name.ReadOnly = True
        Me.Property_Name.Width = 460
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'Btn_New
        '
        Me.Btn_New.Location = New System.Drawing.Point(296, 297)
        Me.Btn_New.Name = "Btn_New"
        Me.Btn_New.Size = New System.Drawing.Size(75, 23)
        Me.Btn_New.TabIndex = 16
        Me.Btn_New.Text = "&New"
        Me.Btn_New.UseVisualStyleBackColor = True
        '
        'Frm_PropertyListing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(545, 332)
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_New)
        Me.Controls.Add(Me.DGV_Property)
        Me.Controls.Add(Me.Btn_Back)
        Me.Controls.Add(Me.Btn_View)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_PropertyListing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Oga LandLord (Property List)"
        CType(Me.DGV_Property, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_Back As System.Windows.Forms.Button
    Friend WithEvents Btn_View As System.Windows.Forms.Button
    Friend WithEvents DGV_Property As System.Windows.Forms.DataGridView
    Friend WithEvents Btn_New As System.Windows.Forms.Button
    Friend WithEvents Property_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
