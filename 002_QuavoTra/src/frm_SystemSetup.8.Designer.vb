Partial Class frm_SystemSetup
    Inherits System.Windows.Forms.Form

End Class
