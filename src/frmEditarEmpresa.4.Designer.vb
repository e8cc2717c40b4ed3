Partial Public Class frmEditarEmpresa
    Inherits System.Windows.Forms.Form

End Class
