''' <summary>
''' A button opens a database connection and builds a MostrarDescuento from fixed arguments, keeping
''' no reference to it.
''' </summary>
Public Class frmPruebasAbonos

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim bd As ConexionBD.ConexionBD = Nothing

        bd = ConexionBD.ConexionBD.AbrirConexion()

        Dim extracto As New MostrarDescuento(bd, "D000001535N", #12/5/2015#, 50)

    End Sub
End Class
