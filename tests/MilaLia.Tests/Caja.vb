' Lo que comparten las pruebas de pedidos y de facturas: una empresa nueva no tiene salones, mesas,
' grupos, productos ni personal, así que se insertan los mínimos una vez; las ventas se hacen luego
' desde la pantalla principal como las haría el camarero (mesa, productos, persona, botón).
Public Module Caja
    Public Salon(1), Mesa(2), Producto(1), Personal(1) As Integer
    Public Grupo As Integer

    ''' <summary>Pantalla principal con los datos mínimos de la empresa ya cargados.</summary>
    Public Function Preparar() As frmPrincipal
        Dim f = Principal()
        If Grupo = 0 Then
            For i = 0 To 1
                Salon(i) = Insertar("INSERT INTO lcl_salones (nombre, orden) VALUES (@p0, @p1)", {"Terraza", "Comedor"}(i), i + 1)
                Mesa(i) = Insertar("INSERT INTO lcl_mesas (idsalon, idmesa, nombre) VALUES (@p0, 1, @p1)", Salon(i), "M" & (i + 1))
                Personal(i) = Insertar("INSERT INTO rrhh_personal (nombre, orden) VALUES (@p0, @p1)", {"Luis", "Marta"}(i), i + 1)
            Next
            Mesa(2) = Insertar("INSERT INTO lcl_mesas (idsalon, idmesa, nombre) VALUES (@p0, 1, 'M3')", Salon(1))
            Grupo = Insertar("INSERT INTO alm_grupos (concepto, impresora, visible, orden) VALUES ('Cocina', 'cocina', 1, 1)")
            Producto(0) = Insertar("INSERT INTO alm_productos (idgrupo, concepto, abreviado, precio_venta, tipoiva) VALUES (@p0, 'Caña', 'Caña', 2.50, 'REDUCIDO')", Grupo)
            Producto(1) = Insertar("INSERT INTO alm_productos (idgrupo, concepto, abreviado, precio_venta, tipoiva) VALUES (@p0, 'Bocadillo', 'Bocadillo', 4.00, 'GENERAL')", Grupo)
        End If
        Recargar(f)
        Return f
    End Function
End Module
