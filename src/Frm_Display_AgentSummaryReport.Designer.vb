<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Display_AgentSummaryReport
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
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Display_AgentSummaryReport))
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.DataSet_Agent = New OgaLandlord.DataSet_Agent()
        Me.ApartmentBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ApartmentTableAdapter = New OgaLandlord.DataSet_AgentTableAdapters.ApartmentTableAdapter()
        CType(Me.DataSet_Agent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ApartmentBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "Agent"
        ReportDataSource1.Value = Me.ApartmentBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "OgaLandlord.Rpt_Agent.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(776, 533)
        Me.ReportViewer1.TabIndex = 0
        '
        'DataSet_Agent
        '
        Me.DataSet_Agent.DataSetName = "DataSet_Agent"
        Me.DataSet_Agent.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ApartmentBindingSource
        '
        Me.ApartmentBindingSource.DataMember = "Apartment"
        Me.ApartmentBindingSource.DataSource = Me.DataSet_Agent
        '
        'ApartmentTableAdapter
        '
        Me.ApartmentTableAdapter.ClearBeforeFill = True
        '
        'Frm_Display_AgentSummaryReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(776, 533)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_Display_AgentSummaryReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Oga LandLord (Agent Summary Report)"
        CType(Me.DataSet_Agent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ApartmentBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents ApartmentBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DataSet_Agent As OgaLandlord.DataSet_Agent
    Friend WithEvents ApartmentTableAdapter As OgaLandlord.DataSet_AgentTableAdapters.ApartmentTableAdapter
End Class
