' Groups four lookups: each runs one SQL query, reads at most the first row, substitutes a default
' for a null or missing value, and closes the reader before returning. Three use the class's bd
' connection, while the last takes its own.
Imports ConexionBD

Imports Configuracion.ConfiguracionComercio
Imports Utilidades.Decimales
Imports Utilidades.Cadenas
Imports Utilidades.Pantalla
Imports Utilidades.Aplicacion
Imports Utilidades.VisualizacionPDF
Partial Public Class GenerarListado

    Function cagrarClausulaRecepcion() As String
        Dim strClausula As String = ""
        ' Only the row with registro = 1 is read, and a missing row or null clause yields an empty
        ' string.
        Dim lector As DataTableReader = bd.ConsultaBD_DataTableReader("select * from tbDevolver where registro = 1")
        If lector.Read Then
            strClausula = IIf(IsDBNull(lector.Item("ClausulaRecepcion")) = True, "", lector.Item("ClausulaRecepcion"))
        End If
        lector.Close()
        Return strClausula
    End Function

    Function obtnerNombreAseguradora(ByVal codigo As Long) As String
        Dim aseguradora As String = ""
        Dim lector As DataTableReader
        lector = bd.ConsultaBD_DataTableReader("select * from TbAseguradoras where CodigoAseguradora=" & CStr(codigo))
        If lector.Read Then
            aseguradora = IIf(IsDBNull((lector.Item("Aseguradora"))), "", lector.Item("Aseguradora"))
        End If
        lector.Close()
        Return aseguradora
    End Function

    'Funcion que devuelve si se deben mostrar los datos de envio en la impresion de facturas
    Function UsarDatosEnvio() As Boolean
        Dim enviar As Boolean = False
        ' Only the first configuration row counts, and an empty table or null value gives False.
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader("select coUsarDatosEnvio from tbConfiguraciones")
        If dr.Read Then
            enviar = IIf(IsDBNull(dr.Item("coUsarDatosEnvio")), False, dr.Item("coUsarDatosEnvio"))
        End If
        dr.Close()
        Return enviar
    End Function

    ''' <summary>
    ''' The bd parameter shadows the class field, so this query runs on the caller's connection.
    ''' </summary>
    Function ObtenerNumUltimaModificacion_F(ByVal bd As ConexionBD.ConexionBD, ByVal numFactura As Long, ByVal esBoleta As Boolean) As Long
        Dim numModif As Long = -1
        ' CStr of a Boolean gives True or False, as in EsBoleta=True, and sorting newest fechahora
        ' first picks the latest modification.
        Dim strc As String = "select top 1 Modificacion from tbValoresFra_F where NumFraV=" & CStr(numFactura) & " AND EsBoleta=" & CStr(esBoleta) & " ORDER BY fechahora desc "
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(strc)
        If dr.Read Then
            ' The value -1 signals that no modification is recorded or that the stored value is
            ' null.
            numModif = IIf(IsDBNull(dr.Item("Modificacion")), -1, dr.Item("Modificacion"))
        End If
        dr.Close()
        Return numModif
    End Function
End Class
