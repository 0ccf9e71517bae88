Partial Class Frm_ViewModifyTenant
    Inherits System.Windows.Forms.Form

End Class
