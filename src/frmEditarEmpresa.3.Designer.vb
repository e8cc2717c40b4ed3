Partial Class frmEditarEmpresa
    Inherits System.Windows.Forms.Form

End Class
