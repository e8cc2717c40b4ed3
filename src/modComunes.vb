Module modComunes
    ''' <summary>
    ''' Fila de la empresa activa (gtd_comun.empresas), cargada por frmPrincipal.cargarEmpresa.
    ''' </summary>
    Public RWEMPRESA As DataRow
    ' Teclados en pantalla, tomados de la fila de control al arrancar.
    Public TECLADOALFABETICO As Boolean
    Public TECLADONUMERICO As Boolean
End Module
