Imports System.Configuration
Imports MySqlConnector

''' <summary>
''' The host program's database connection: the connection string named ConexionBD of its config
''' file. A statement that the server refuses is written to standard error with its SQL, and the
''' call returns an empty result (writes do nothing).
''' </summary>
Public Class ConexionBD
    Public conexion As DbConnection
    Public idCliente As Integer = -1
    Public tienda As Integer = -1

    Public Shared Function AbrirConexion() As ConexionBD
        Dim bd As New ConexionBD
        bd.conexion = New MySqlConnection(ConfigurationManager.ConnectionStrings("ConexionBD").ConnectionString)
        bd.conexion.Open()
        Return bd
    End Function

    ''' <summary>valores fill the parameters @p0, @p1… of sql.</summary>
    Public Function ConsultaBD_DataTable(sql As String, ParamArray valores() As Object) As DataTable
        Dim tabla As New DataTable
        Try
            Using cmd As DbCommand = Comando(sql, valores)
                Using lector As DbDataReader = cmd.ExecuteReader()
                    tabla.Load(lector)
                End Using
            End Using
        Catch ex As Exception
            Rechazada(sql, ex)
        End Try
        Return tabla
    End Function

    Public Function ConsultaBD_DataTableReader(sql As String, ParamArray valores() As Object) As DataTableReader
        Return ConsultaBD_DataTable(sql, valores).CreateDataReader()
    End Function

    Public Sub GrabacionBD(sql As String, ParamArray valores() As Object)
        Ejecutar(sql, valores)
    End Sub

    ''' <summary>
    ''' campos holds either the whole statement, or "(columns) values (...)" or ", column = value"
    ''' assignments with valores empty, or the column list with the values in valores.
    ''' </summary>
    Public Sub Insert_BD_Local(tabla As String, campos As String, valores As String)
        If campos.TrimStart().StartsWith("insert", StringComparison.OrdinalIgnoreCase) Then
            Ejecutar(campos)
        ElseIf campos.TrimStart().StartsWith(",") Then
            Ejecutar("INSERT INTO " & tabla & " SET " & campos.TrimStart().Substring(1))
        ElseIf valores = "" Then
            Ejecutar("INSERT INTO " & tabla & " " & campos)
        Else
            Ejecutar("INSERT INTO " & tabla & " (" & campos & ") VALUES (" & valores & ")")
        End If
    End Sub

    ''' <summary>Returns the number of rows updated; a leading comma of the assignments is dropped.</summary>
    Public Function Update_BD_Local(tabla As String, asignaciones As String, condicion As String) As Integer
        Return Ejecutar("UPDATE " & tabla & " SET " & asignaciones.TrimStart().TrimStart(","c) & Donde(condicion))
    End Function

    Public Sub Delete_BD_Local(tabla As String, condicion As String)
        Ejecutar("DELETE FROM " & tabla & Donde(condicion))
    End Sub

    Private Shared Function Donde(condicion As String) As String
        If condicion = "" Then Return ""
        If condicion.TrimStart().StartsWith("where", StringComparison.OrdinalIgnoreCase) Then Return " " & condicion
        Return " WHERE " & condicion
    End Function

    Private Function Ejecutar(sql As String, ParamArray valores() As Object) As Integer
        Try
            Using cmd As DbCommand = Comando(sql, valores)
                Return cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Rechazada(sql, ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' A closed connection is opened again for the statement. The SQL Server/Access dialect goes through
    ''' DialectoSQL (stubs/), and a statement that is a bare table name reads the whole table.
    ''' </summary>
    Private Function Comando(sql As String, valores() As Object) As DbCommand
        If conexion.State <> ConnectionState.Open Then conexion.Open()
        Dim cmd As DbCommand = conexion.CreateCommand()
        If Regex.IsMatch(sql, "^\s*\w+\s*$") Then sql = "SELECT * FROM " & sql
        cmd.CommandText = AMariaDB(sql)
        For i As Integer = 0 To valores.Length - 1
            Dim parametro As DbParameter = cmd.CreateParameter()
            parametro.ParameterName = "@p" & i
            parametro.Value = valores(i)
            cmd.Parameters.Add(parametro)
        Next
        Return cmd
    End Function

    Private Shared Sub Rechazada(sql As String, ex As Exception)
        Console.Error.WriteLine("SQL rechazada: " & ex.Message & " | " & sql)
    End Sub
End Class
