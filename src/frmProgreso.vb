Public Class frmProgreso
    Public Sub progreso(ByVal valor As Integer)
        pbProceso.Value = valor
        ' With Maximum 200 and valor 100 this shows Int(51) = 51%.
        lbEstado.Text = Int(100 / pbProceso.Maximum * valor + 1) & "% Completado"
    End Sub

    Private Sub frmProgreso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Threading.Thread.Sleep(100)
    End Sub
End Class
