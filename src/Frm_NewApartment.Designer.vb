<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_NewApartment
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_NewApartment))
        Me.Btn_Close = New System.Windows.Forms.Button()
        Me.Btn_Save = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_BasicData = New System.Windows.Forms.TabPage()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.DTP_Rentable = New System.Windows.Forms.DateTimePicker()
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
        Me.TabPage_Document = New System.Windows.Forms.TabPage()
        Me.Btn_Add = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Btn_FileLocation = New System.Windows.Forms.Button()
        Me.Txt_DocumentLocation = New System.Windows.Forms.TextBox()
        Me.Txt_DocumentDescription = New System.Windows.Forms.TextBox()
        Me.DGV_Document = New System.Windows.Forms.DataGridView()
        Me.Doc_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Doc_Location = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_BasicData.SuspendLayout()
        Me.TabPage_Inventory.SuspendLayout()
        CType(Me.DGV_Inventory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Document.SuspendLayout()
        CType(Me.DGV_Document, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_Close
        '
        Me.Btn_Close.Location = New System.Drawing.Point(438, 300)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Close.TabIndex = 24
        Me.Btn_Close.Text = "&Close"
        Me.Btn_Close.UseVisualStyleBackColor = True
        '
        'Btn_Save
        '
        Me.Btn_Save.Location = New System.Drawing.Point(357, 300)
        Me.Btn_Save.Name = "Btn_Save"
        Me.Btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Save.TabIndex = 23
        Me.Btn_Save.Text = "&Save"
        Me.Btn_Save.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage_BasicData)
        Me.TabControl1.Controls.Add(Me.TabPage_Inventory)
        Me.TabControl1.Controls.Add(Me.TabPage_Document)
        Me.TabControl1.Location = New System.Drawing.Point(15, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(499, 286)
        Me.TabControl1.TabIndex = 36
        '
        'TabPage_BasicData
        '
        Me.TabPage_BasicData.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_BasicData.Controls.Add(Me.Label20)
        Me.TabPage_BasicData.Controls.Add(Me.DTP_Rentable)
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
        Me.Label20.Location = New System.Drawing.Point(43, 234)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 13)
        Me.Label20.TabIndex = 162
        Me.Label20.Text = "Rentable:"
        '
        'DTP_Rentable
        '
        Me.DTP_Rentable.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_Rentable.Location = New System.Drawing.Point(102, 234)
        Me.DTP_Rentable.Name = "DTP_Rentable"
        Me.DTP_Rentable.Size = New System.Drawing.Size(115, 20)
        Me.DTP_Rentable.TabIndex = 161
        '
        'Cbo_RentDuration
        '
        Me.Cbo_RentDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_RentDuration.FormattingEnabled = True
        Me.Cbo_RentDuration.Items.AddRange(New Object() {"Daily", "Weekly", "Monthly", "Yearly"})
        Me.Cbo_RentDuration.Location = New System.Drawing.Point(342, 181)
        Me.Cbo_RentDuration.Name = "Cbo_RentDuration"
        Me.Cbo_RentDuration.Size = New System.Drawing.Size(114, 21)
        Me.Cbo_RentDuration.TabIndex = 52
        '
        'Cbo_Agent
        '
        Me.Cbo_Agent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_Agent.FormattingEnabled = True
        Me.Cbo_Agent.Items.AddRange(New Object() {"NONE"})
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
        Me.Label7.Location = New System.Drawing.Point(260, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "Rent Duration:"
        '
        'Txt_Rent
        '
        Me.Txt_Rent.Location = New System.Drawing.Point(102, 181)
        Me.Txt_Rent.Name = "Txt_Rent"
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
        Me.Rtx_Notes.Size = New System.Drawing.Size(356, 46)
        Me.Rtx_Notes.TabIndex = 44
        Me.Rtx_Notes.Text = ""
        '
        'Cbo_Property
        '
        Me.Cbo_Property.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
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
        Me.Rtx_ApartmentDescription.Size = New System.Drawing.Size(356, 46)
        Me.Rtx_ApartmentDescription.TabIndex = 40
        Me.Rtx_ApartmentDescription.Text = ""
        '
        'Txt_ApartmentName
        '
        Me.Txt_ApartmentName.Location = New System.Drawing.Point(102, 46)
        Me.Txt_ApartmentName.Name = "Txt_ApartmentName"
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
        Me.TabPage_Inventory.Controls.Add(Me.DGV_Inventory)
        Me.TabPage_Inventory.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Inventory.Name = "TabPage_Inventory"
        Me.TabPage_Inventory.Size = New System.Drawing.Size(491, 260)
        Me.TabPage_Inventory.TabIndex = 1
        Me.TabPage_Inventory.Text = "Inventory"
        '
        'DGV_Inventory
        '
        Me.DGV_Inventory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Inventory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Category, Me.Description, Me.Condition})
        Me.DGV_Inventory.Location = New System.Drawing.Point(15, 10)
        Me.DGV_Inventory.Name = "DGV_Inventory"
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
        Me.Condition.Width = 75
        '
        'TabPage_Document
        '
        Me.TabPage_Document.BackColor = System.Drawing.SystemColors.Control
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
        Me.Txt_DocumentLocation.Size = New System.Drawing.Size(194, 20)
        Me.Txt_DocumentLocation.TabIndex = 2
        '
        'Txt_DocumentDescription
        '
        Me.Txt_DocumentDescription.Location = New System.Drawing.Point(13, 204)
        Me.Txt_DocumentDescription.Name = "Txt_DocumentDescription"
        Me.Txt_DocumentDescription.Size = New System.Drawing.Size(215, 20)
        Me.Txt_DocumentDescription.TabIndex = 1
        '
        'DGV_Document
        '
        Me.DGV_Document.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Document.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Doc_Description, Me.Doc_Location})
        Me.DGV_Document.Location = New System.Drawing.Point(13, 11)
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
        'Frm_NewApartment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(525, 335)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Btn_Close)
        Me.Controls.Add(Me.Btn_Save)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_NewApartment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Oga LandLord (New Apartment)"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_BasicData.ResumeLayout(False)
        Me.TabPage_BasicData.PerformLayout()
        Me.TabPage_Inventory.ResumeLayout(False)
        CType(Me.DGV_Inventory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Document.ResumeLayout(False)
        Me.TabPage_Document.PerformLayout()
        CType(Me.DGV_Document, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Friend WithEvents Btn_Save As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_BasicData As System.Windows.Forms.TabPage
    Friend WithEvents Cbo_Agent As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rent As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Rtx_Notes As System.Windows.Forms.RichTextBox
    Friend WithEvents Cbo_Property As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Rtx_ApartmentDescription As System.Windows.Forms.RichTextBox
    Friend WithEvents Txt_ApartmentName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage_Inventory As System.Windows.Forms.TabPage
    Friend WithEvents DGV_Inventory As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage_Document As System.Windows.Forms.TabPage
    Friend WithEvents Btn_Add As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Btn_FileLocation As System.Windows.Forms.Button
    Friend WithEvents Txt_DocumentLocation As System.Windows.Forms.TextBox
    Friend WithEvents Txt_DocumentDescription As System.Windows.Forms.TextBox
    Friend WithEvents DGV_Document As System.Windows.Forms.DataGridView
    Friend WithEvents Doc_Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Doc_Location As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cbo_RentDuration As System.Windows.Forms.ComboBox
    Friend WithEvents Category As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Condition As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents DTP_Rentable As System.Windows.Forms.DateTimePicker
End Class
