''' <summary>
''' The terminal the host program runs on: its disco and proc, which name its rows in the
''' configuration tables.
''' </summary>
Public Class Utilidades1
    Public disco_num As String
    Public proc As String

    Public Sub New(conexion As System.Data.Common.DbConnection, disco As String, proc As String, clave As String, rutaAplicacion As String)
        disco_num = disco
        Me.proc = proc
    End Sub
End Class
