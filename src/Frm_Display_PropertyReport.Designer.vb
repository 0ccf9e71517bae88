<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Display_PropertyReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Display_PropertyReport))
        Me.Apartment2BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PropertyAnalysisDataSet = New OgaLandlord.PropertyAnalysisDataSet()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.Apartment2TableAdapter = New OgaLandlord.PropertyAnalysisDataSetTableAdapters.Apartment2TableAdapter()
        CType(Me.Apartment2BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PropertyAnalysisDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Apartment2BindingSource
        '
        Me.Apartment2BindingSource.DataMember = "Apartment2"
        Me.Apartment2BindingSource.DataSource = Me.PropertyAnalysisDataSet
        '
        'PropertyAnalysisDataSet
        '
        Me.PropertyAnalysisDataSet.DataSetName = "PropertyAnalysisDataSet"
        Me.PropertyAnalysisDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "PropertyAnalysis"
        ReportDataSource1.Value = Me.Apartment2BindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "OgaLandlord.Rpt_Property.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(776, 533)
        Me.ReportViewer1.TabIndex = 0
        '
        'Apartment2TableAdapter
        '
        Me.Apartment2TableAdapter.ClearBeforeFill = True
        '
        'Frm_Display_PropertyReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(776, 533)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_Display_PropertyReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Oga LandLord (Property Report)"
        CType(Me.Apartment2BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PropertyAnalysisDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents Apartment2BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents PropertyAnalysisDataSet As OgaLandlord.PropertyAnalysisDataSet
    Friend WithEvents Apartment2TableAdapter As OgaLandlord.PropertyAnalysisDataSetTableAdapters.Apartment2TableAdapter
End Class
