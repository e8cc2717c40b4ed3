' Copia de seguridad y restauración desde Configuración > Herramientas. La carpeta se
' elige en el diálogo de carpetas, que en Mono es un formulario con el árbol de carpetas y OK.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class CopiasDeSeguridad
    Private ReadOnly destino As String = Path.Combine(Carpeta, "copias")

    <SetUp>
    Public Sub Preparar()
        Pantalla.Vaciar()
        If Directory.Exists(destino) Then Directory.Delete(destino, True)
        Directory.CreateDirectory(destino)
    End Sub

    ' Como el usuario: abre en el árbol del diálogo My Computer y las carpetas de la ruta, marca la
    ' elegida y pulsa OK.
    Private Sub ElegirCarpeta(ruta As String)
        Pantalla.AlAbrir(Of Form)(
            Sub(f)
                Dim arbol = f.Controls.OfType(Of TreeView)().First()
                arbol.SelectedNode = Buscar(arbol.Nodes(0).Nodes, ruta)
                f.AcceptButton.PerformClick()
            End Sub)
    End Sub

    Private Function Buscar(nodos As TreeNodeCollection, ruta As String) As TreeNode
        For Each nodo As TreeNode In nodos
            Dim real = CStr(CObj(nodo).RealPath)
            If real = ruta Then Return nodo
            If real = "MyComputer://" OrElse ruta.StartsWith(real.TrimEnd("/"c) & "/") Then
                nodo.Expand()
                Dim hallado = Buscar(nodo.Nodes, ruta)
                If hallado IsNot Nothing Then Return hallado
            End If
        Next
        Return Nothing
    End Function

    ' Copia desde el botón de Herramientas; devuelve la carpeta backup_<fecha hora> que dejó.
    Private Function HacerCopia() As String
        EnHerramientas(Sub(f)
                           ElegirCarpeta(destino)
                           f.btnCopiaSeguridad.PerformClick()
                       End Sub)
        Return Directory.GetDirectories(destino, "backup_*").Single()
    End Function

    <Test>
    Public Sub LaCopiaGuardaLaBaseComunYLaDeLaEmpresa()
        Dim copia = HacerCopia()

        Dim empresa = "gtd_emp" & Valor("SELECT id FROM empresas", "gtd_comun")
        CollectionAssert.AreEquivalent({"gtd_comun.sql", empresa & ".sql"}, Directory.GetFiles(copia).Select(AddressOf Path.GetFileName))
        StringAssert.Contains("'Bar La Plaza'", File.ReadAllText(Path.Combine(copia, "gtd_comun.sql")))
        StringAssert.Contains("CREATE TABLE `ing_facturas`", File.ReadAllText(Path.Combine(copia, empresa & ".sql")))
        Assert.AreEqual(0, Pantalla.Pendientes)
    End Sub

    <Test>
    Public Sub RestaurarDevuelveLosDatosDeLaCopiaYElProgramaSigueConEllos()
        Dim copia = HacerCopia()
        Dim empresa = "gtd_emp" & Valor("SELECT id FROM empresas", "gtd_comun")
        Dim salones = CInt(Valor("SELECT COUNT(*) FROM lcl_salones", empresa))
        Dim botones = Programa.Principal().pnSalones.Controls.Count
        Consulta("UPDATE empresas SET nombrecomercial='Bar Cambiado'", "gtd_comun")
        Consulta("INSERT INTO lcl_salones (nombre) VALUES ('Salón nuevo')", empresa)

        EnHerramientas(Sub(f)
                           ElegirCarpeta(copia)
                           f.btnRestauraCopia.PerformClick()
                       End Sub)

        Assert.AreEqual("Bar La Plaza", Valor("SELECT nombrecomercial FROM empresas", "gtd_comun"))
        Assert.AreEqual(salones, CInt(Valor("SELECT COUNT(*) FROM lcl_salones", empresa)))
        Assert.AreEqual("Bar La Plaza", modComunes.RWEMPRESA("nombrecomercial"))
        Assert.AreEqual(botones, Programa.Principal().pnSalones.Controls.Count)
        Assert.AreEqual(0, Pantalla.Pendientes)
    End Sub

    ' En la copia va también la base de una empresa que este servidor no tiene: se crea al restaurar.
    <Test>
    Public Sub RestaurarCreaLaBaseDeUnaEmpresaQueElServidorNoTiene()
        Dim copia = HacerCopia()
        Dim empresa = "gtd_emp" & Valor("SELECT id FROM empresas", "gtd_comun")
        File.Copy(Path.Combine(copia, empresa & ".sql"), Path.Combine(copia, "gtd_emp999.sql"))

        Try
            EnHerramientas(Sub(f)
                               ElegirCarpeta(copia)
                               f.btnRestauraCopia.PerformClick()
                           End Sub)
            Assert.AreEqual(Valor("SELECT COUNT(*) FROM lcl_salones", empresa), Valor("SELECT COUNT(*) FROM lcl_salones", "gtd_emp999"))
        Finally
            Consulta("DROP DATABASE IF EXISTS gtd_emp999", "gtd_comun")
        End Try
    End Sub
End Class
