''' <summary>
''' Collects a source folder, the data sets to import and a range of years, then passes them all to
''' importarDatos and disposes itself. Ticking the history box reveals the year range, prefilled
''' from 2015 to the current year.
''' </summary>
Public Class frmImportarTaberdic
    Private Sub btnBuscarLogo_Click(sender As Object, e As EventArgs) Handles btnBuscarRuta.Click
        Dim rutaBuscarLogo As New FolderBrowserDialog
        ' Browsing starts in the application folder, and the chosen path replaces the text only
        ' when the user confirms.
        rutaBuscarLogo.SelectedPath = Application.StartupPath
        If DialogResult.OK = rutaBuscarLogo.ShowDialog() Then
            txtRuta.Text = rutaBuscarLogo.SelectedPath
        End If
    End Sub


    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' Without a folder nothing happens, and blank year boxes both fall back to 2024.
        If txtRuta.Text = "" Then Exit Sub
        If txtEjercicioDesde.Text = "" Then txtEjercicioDesde.Text = 2024
        If txtEjercicioHasta.Text = "" Then txtEjercicioHasta.Text = 2024
        importarDatos(txtRuta.Text, chPersonal.Checked, chProductos.Checked, chSalones.Checked, chClientes.Checked, chHistorico.Checked, txtEjercicioDesde.Text, txtEjercicioHasta.Text)
        ' Disposes as soon as importarDatos returns.
        Me.Dispose()
    End Sub

    Private Sub chHistorico_CheckedChanged(sender As Object, e As EventArgs) Handles chHistorico.CheckedChanged
        If chHistorico.Checked Then
            pnEjercicios.Visible = True
            ' Each tick resets the range. Unticking only hides the panel and keeps the typed
            ' years.
            txtEjercicioDesde.Text = 2015
            txtEjercicioHasta.Text = Date.Now.Year
        Else
            pnEjercicios.Visible = False
        End If
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub
End Class
