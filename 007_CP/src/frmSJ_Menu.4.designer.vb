Partial Class frmSJ_Menu
    Inherits System.Windows.Forms.Form

End Class
