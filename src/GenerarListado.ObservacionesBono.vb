' Builds the observation rows for a listing. It takes the bonus observations from the ticket
' configuration, falls back to the company's observations and then to a fixed thank-you phrase,
' and splits the text into 255-character rows. It then appends a translated closing row and stores
' the result in listaObservaciones, so conexion must be set before CrearListaObservaciones runs.
Option Strict Off
Option Explicit On

Imports ConexionBD
Imports Utilidades
Imports System.Drawing.Imaging
Imports Redimensionar

Imports System.Data.SqlClient
Imports FacturacionElectronicaPV
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class GenerarListado


    Private conexion As ConexionBD.ConexionBD

    ''' <summary>
    ''' Adds one zero for each pass from the code's length up to 2: "7" becomes "007" and "12"
    ''' becomes "012", while codes of three or more characters are returned unchanged.
    ''' </summary>
    Private Function RellenarConCerosCupon(codigo As String) As String
        Dim codigoRelleno As String
        codigoRelleno = codigo
        Dim i As Integer
        For i = Len(codigo) To 2
            codigoRelleno = "0" & codigoRelleno
        Next
        RellenarConCerosCupon = codigoRelleno
    End Function


    ''' <summary>
    ''' Returns an empty string when there is no configuration row or its value is null, which makes
    ''' the caller use the fallback.
    ''' </summary>
    Private Function LeerObservaciones() As String
        Dim TEXTO_OBSERVACIONES As String = ""
        Dim sql = "select con_texto from configuracionticket where con_campo='OBSERVACIONES_BONO'"
        Dim dt As DataTableReader = conexion.ConsultaBD_DataTableReader(sql)
        If dt.Read Then
            If Not IsDBNull(dt("CON_TEXTO")) Then
                TEXTO_OBSERVACIONES = dt("CON_TEXTO")
            End If
        End If
        Return TEXTO_OBSERVACIONES
    End Function

    Private Sub CrearListaObservaciones()
        Dim Lista As New List(Of DatosListados)
        Dim Observaciones = LeerObservaciones()
        Dim t, i, Cuantos As Integer
        Dim registronuevos As DatosListados

        If Observaciones.Length = 0 Then
            Dim TextoObservaciones As String = ""
            Dim DataReaderPrincipal2 As DataTableReader
            DataReaderPrincipal2 = conexion.ConsultaBD_DataTableReader("SELECT EMP_OBSERVACIONES FROM EMPRESA")
            If DataReaderPrincipal2.Read Then
                If Not IsDBNull(DataReaderPrincipal2("EMP_OBSERVACIONES")) Then
                    TextoObservaciones = DataReaderPrincipal2("EMP_OBSERVACIONES")
                End If
            End If
            DataReaderPrincipal2.Close()
            Dim AuxIndice As Integer = 1

            If TextoObservaciones = "" Then
                TextoObservaciones = "GRACIAS POR SU VISITA"

            End If
            Observaciones = TextoObservaciones

        End If

        t = 255
        i = 0 : Cuantos = 0
        If Observaciones.Length > 0 Then
            If Len(Observaciones) > 0 Then

                ' Row count is a ceiling division: 600 characters gives 600 \ 255 + 1 = 3 rows.
                If Len(Observaciones) Mod t <> 0 Then
                    Cuantos = Val(Len(Observaciones) \ t + 1)
                Else
                    Cuantos = Val(Len(Observaciones) / t)
                End If
                For i = 0 To Cuantos - 1
                    Dim texto As String
                    ' Mid is 1-based, so row i starts at 255*i+1: for 600 characters the rows
                    ' cover 1-255, 256-510 and 511-600, each trimmed.
                    texto = Trim(Mid(Observaciones, t * i + 1, t))
                    Dim registronuevo As New DatosListados
                    registronuevo.Texto1 = texto
                    Lista.Add(registronuevo)

                Next
            End If
        End If
        ' The closing row fills Texto2 instead of Texto1 and is added even when the fallback
        ' phrase already filled the rows.
        registronuevos = New DatosListados
        registronuevos.Texto2 = traducirTexto(conexion, "GRACIAS POR SU VISITA")
        Lista.Add(registronuevos)
        listaObservaciones = Lista

    End Sub

End Class
