<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ViewModifyTenant
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents TabControl_TenantData As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_BasicData As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Spouse As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_TenantLastName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Txt_TenantEMail As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Txt_TenantPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt_TenantAge As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_TenantOtherNames As System.Windows.Forms.TextBox
    Friend WithEvents Cbo_TenantSex As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Txt_TenantOfficeName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txt_TenantProfession As System.Windows.Forms.TextBox
    Friend WithEvents Rtx_TenantOfficeAddress As System.Windows.Forms.RichTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Cbo_TenantMaritalStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Friend WithEvents Btn_Save As System.Windows.Forms.Button
    Friend WithEvents Btn_Delete As System.Windows.Forms.Button
    Friend WithEvents Btn_Edit As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Rtx_SpouseAddress As System.Windows.Forms.RichTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Txt_SpouseEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Txt_SpousePhone As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Txt_SpouseOtherNames As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Txt_SpouseLastName As System.Windows.Forms.TextBox
    Friend WithEvents TabPage_NextofKin As System.Windows.Forms.TabPage
    Friend WithEvents Chk_SpouseIsKin As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Txt_NextofKinEMail As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Txt_NextofKinRelationship As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Txt_NextofKinOtherNames As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Txt_NextofKinLastName As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Txt_NextofKinPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Rtx_NextofKinAddress As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPage_Guarantor As System.Windows.Forms.TabPage
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Rtx_GuarantorAddress As System.Windows.Forms.RichTextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Txt_GuarantorPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Txt_GuarantorEMAil As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Txt_GuarantorProfession As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Txt_GuarantorOtherNames As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Txt_GuarantorLastName As System.Windows.Forms.TextBox
    Friend WithEvents TabPage_Rent As System.Windows.Forms.TabPage
    Friend WithEvents DGV_Rent As System.Windows.Forms.DataGridView
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Cbo_ApartmentProperty As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Txt_RentPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Txt_CurrentRent As System.Windows.Forms.TextBox
    Friend WithEvents DTP_TenancyStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Btn_ProcessPayment As System.Windows.Forms.Button
    Friend WithEvents TabPage_Document As System.Windows.Forms.TabPage
    Friend WithEvents DGV_Document As System.Windows.Forms.DataGridView
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Txt_DocumentLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Txt_DocumentDescription As System.Windows.Forms.TextBox
    Friend WithEvents Btn_FileLocation As System.Windows.Forms.Button
    Friend WithEvents Btn_Add As System.Windows.Forms.Button
    Friend WithEvents Doc_Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Doc_Location As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocumentID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Btn_OpenDocument As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Txt_LegalFee As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Txt_AgentCommission As System.Windows.Forms.TextBox
    Friend WithEvents DTP_TenancyEnds As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents RentPaid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AgentCommission As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LegalFees As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PaidOn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TenancyStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TenancyEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ApartmentProperty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RentID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage_Analysis As System.Windows.Forms.TabPage
    Friend WithEvents Chk_FormerTenant As System.Windows.Forms.CheckBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents DGV_RenewalHistory As System.Windows.Forms.DataGridView
    Friend WithEvents ApartmentName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TenacyStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TenancyEnds As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Txt_TotalRentPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Btn_Print As System.Windows.Forms.Button
End Class
