<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_AgentListing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_AgentListing))
        Me.Btn_New = New System.Windows.Forms.Button
        Me.DGV_Agent = New System.Windows.Forms.DataGridView
        Me.Agent_CompanyName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AgentID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Btn_Back = New System.Windows.Forms.Button
        Me.Btn_View = New System.Windows.Forms.Button
        CType(Me.DGV_Agent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_New
        '
        Me.Btn_New.Location = New System.Drawing.Point(289, 298)
        Me.Btn_New.Name = "Btn_New"
        Me.Btn_New.Size = New System.Drawing.Size(75, 23)
        Me.Btn_New.TabIndex = 24
        Me.Btn_New.Text = "&New"
        Me.Btn_New.UseVisualStyleBackColor = True
        '
        'DGV_Agent
        '
        Me.DGV_Agent.AllowUserToAddRows = False
        Me.DGV_Agent.AllowUserToDeleteRows = False
        Me.DGV_Agent.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Agent.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Agent_CompanyName, Me.AgentID})
        Me.DGV_Agent.Location = New System.Drawing.Point(20, 19)
        Me.DGV_Agent.Name = "DGV_Agent"
        Me.DGV_Agent.ReadOnly = True
        Me.DGV_Agent.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Agent.Size = New System.Drawing.Size(505, 265)
        Me.DGV_Agent.TabIndex = 23
        '
        'Agent_CompanyName
        '
        Me.Agent_CompanyName.HeaderText = "Company Name"
        Me.Agent_CompanyName.Name = "Agent_CompanyName"
        Me.Agent_CompanyName.ReadOnly = True
        Me.Agent_CompanyName.Width = 460
        '
        'AgentID
        '
        Me.AgentID.HeaderText = "AgentID"
        Me.AgentID.Name = "AgentID"
        Me.AgentID.ReadOnly = True
        Me.AgentID.Visible = False
        '
        'Btn_Back
        '
        Me.Btn_Back.Location = New System.Drawing.Point(451, 298)
        Me.Btn_Back.Name = "Btn_Back"
        Me.Btn_Back.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Back.TabIndex = 22
        Me.Btn_Back.Text = "&Back"
        Me.Btn_Back.UseVisualStyleBackColor = True
        '
        'Btn_View
        '
        Me.Btn_View.Location = New System.Drawing.Point(370, 298)
        Me.Btn_View.Name = "Btn_View"
        Me.Btn_View.Size = New System.Drawing.Size(75, 23)
        Me.Btn_View.TabIndex = 21
        Me.Btn_View.Text = "&View/Modify"
        Me.Btn_View.UseVisualStyleBackColor = True
        '
        'Frm_AgentListing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 333)
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_New)
        Me.Controls.Add(Me.DGV_Agent)
        Me.Controls.Add(Me.Btn_Back)
        Me.Controls.Add(Me.Btn_View)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_AgentListing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Oga LandLord (Agent List)"
        CType(Me.DGV_Agent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_New As System.Windows.Forms.Button
    Friend WithEvents DGV_Agent As System.Windows.Forms.DataGridView
    Friend WithEvents Btn_Back As System.Windows.Forms.Button
    Friend WithEvents Btn_View As System.Windows.Forms.Button
    Friend WithEvents Agent_CompanyName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AgentID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
