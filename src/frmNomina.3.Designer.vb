Partial Class frmNomina
    Inherits System.Windows.Forms.Form

End Class
