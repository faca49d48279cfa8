''' <summary>
''' Table names, field assignments and codes that the report builders name.
''' </summary>
Friend Class ClaseGeneral
    Public Class tablas
        Public Const Ventas As String = "Ventas"
        Public Const LineasVentas As String = "LineasVentas"
        Public Const HistoricoPedidos As String = "HistoricoPedidos"
        Public Const LineasHistoricoPedidos As String = "LineasHistoricoPedidos"
    End Class

    Public Class Constantes
        Public Class TipoLineaVenta
            Public Const Producto As String = "PRODUCTO"
        End Class
    End Class

    Public Class Campos
        ''' <summary>Marks a paid invoice.</summary>
        Public Const TxtPagare As String = "TxtPagare = 'PAGADO'"
    End Class
End Class

Friend Class FuncionesPedidos
    Public Class constantes
        Public Const observaciones As String = "OBSERVACIONES"
        Public Const obraActual As String = "obra actual)"
        Public Const doctransf As String = " - Doc. transferencia: "
        Public Const expediciones As String = "Expediciones"
    End Class
End Class

''' <summary>Tables of the boleta documents.</summary>
Friend Class BaseDatosECI
    Public Const nombreTabla As String = "Boletas"
    Public Const nombreTablaArticulos As String = "Articulos"
    Public Const nombreTablaFacturasCli As String = "FacturasClientes"
End Class

Friend Class ImpresionPresupuestoPdf
    Public Class FormasPagoPagado
        Public Const Pagado As Boolean = True
    End Class
End Class

Friend Class Madre
    ''' <summary>How a ticket was paid, shown after "Pago ".</summary>
    Public Shared FotoPago As String = ""
End Class

''' <summary>
''' Hidden-string decoder of the credit-note builder. The encoded table is not part of this
''' project: every code gives an empty string.
''' </summary>
Friend Module pers360
    Public Function traduccionTexto(codigo As Integer) As String
        Return ""
    End Function
End Module
