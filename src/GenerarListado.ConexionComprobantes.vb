' Opens a connection for comprobantes, using the Access file beside the executable unless the
' shared connection cn targets MySQL.
Imports System.Data.OleDb
Imports ConexionBD.ConexionBD
Imports Configuracion.Variables


Partial Public Class GenerarListado

    Dim cn As ConexionBD.ConexionBD

    Private Function AbrirConexionComprobantes() As OleDbConnection
        Dim A As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & System.Windows.Forms.Application.StartupPath + "\Comprobantes CFDI.mdb"

        ' cn must already be set; lowercasing makes any casing of mysql match.
        If LCase(cn.conexion.ConnectionString).Contains("mysql") Then
            A = "Driver={MySQL ODBC 8.0 ANSI Driver};Server=localhost;Database=empleados;User=USUARIO;Password=CONTRASENA;Option=3"
        End If

        Dim Conexion = New Data.OleDb.OleDbConnection(A)
        ' Returned already open, so the caller must close it.
        Conexion.Open()
        Return Conexion

    End Function

End Class
