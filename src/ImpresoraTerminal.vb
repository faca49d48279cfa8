''' <summary>
''' The printer that a terminal (its disco and proc, as config_TPV_pcs names it) has set up for a
''' kind of document: TICKETS, LISTADOS or ETIQUETAS.
''' </summary>
Friend Module ImpresoraTerminal
    Function Impresora(bd As ConexionBD.ConexionBD, discoProc As String, tipo As String) As DataRow
        Dim datos As DataTable = bd.ConsultaBD_DataTable("SELECT I.NombreImpresora, I.NumCaracteres FROM Impresoras I INNER JOIN config_TPV_pcs P " &
            "ON P.Terminal = I.terminal WHERE P.disco = @p0 AND I.sTipoImpresora = @p1", discoProc, tipo)
        Return If(datos.Rows.Count > 0, datos.Rows(0), Nothing)
    End Function
End Module
