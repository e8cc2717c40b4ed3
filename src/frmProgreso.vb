''' <summary>
''' Shows progress: progreso sets the bar's value and labels it with the truncated percentage of its
''' maximum.
''' </summary>
Public Class frmProgreso
    Public Sub progreso(ByVal valor As Integer)
        pbProceso.Value = valor
        ' With Maximum 200 and valor 100 this shows Int(50) = 50%.
        lbEstado.Text = Int(100 / pbProceso.Maximum * valor) & "% Completado"
    End Sub

    Private Sub frmProgreso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Blocks the loading thread for 100 milliseconds before the form first appears.
        Threading.Thread.Sleep(100)
    End Sub
End Class
