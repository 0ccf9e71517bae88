' Designer-generated half of a WinForms form that declares its controls (labels, totals text
' boxes, a four-column rental-history grid and two print buttons) and disposes them. It also keeps
' selection and maintenance-job state fields, and the constructor builds the controls before
' anything else runs.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_ViewModifyApartment
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer, and the
            ' container may be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' InitializeComponent assigns these fields, and WithEvents lets Handles clauses attach to
    ''' their events.
    ''' </summary>
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Txt_Occupancy As System.Windows.Forms.TextBox
    Friend WithEvents Txt_TotalLegalFee As System.Windows.Forms.TextBox
    Friend WithEvents Txt_TotalAgentCommission As System.Windows.Forms.TextBox
    Friend WithEvents Txt_TotalRentReceived As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents DGV_RentalHistory As System.Windows.Forms.DataGridView
    Friend WithEvents TenantName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TenacyStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TenancyEnds As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RentPaid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Btn_Print As System.Windows.Forms.Button
    Friend WithEvents Btn_Print_Inventory As System.Windows.Forms.Button

    ''' <summary>
    ''' A value of -1 means no row is selected, because valid grid row indexes start at 0.
    ''' </summary>
    Private iSelectedRow As Integer = -1
    ''' <summary>
    ''' An upper bound of 9 gives ten slots, indexes 0 through 9, all starting as Nothing.
    ''' </summary>
    Private ApartmentMaintenance(9) As Job_Class
    Private EventByPassFlag As Boolean = False
    Private NewMainenanceJobFlag As Boolean = True

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent has run.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
