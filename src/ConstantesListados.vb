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

''' <summary>
''' Hidden-string decoder of the delivery-note builder. The encoded table is not part of this
''' project: every code gives an empty string.
''' </summary>
Friend Class Principal
    Friend Class MenuPrincipal2
        Friend Shared Function TraducirTexto(codigo As Integer) As String
            Return ""
        End Function
    End Class
End Class

''' <summary>Tables of the delivery notes: history for budgets, live tables for sales.</summary>
Friend Class Ficheros
    Friend Class FicherosTablas
        Public Const TablaVentas As String = "NotasEntrega"
        Public Const TablaVentasLineas As String = "LineasNotasEntrega"
        Public Const TablaVentasHistorico As String = "NotasEntregaHistorico"
        Public Const TablaVentasLineasHistorico As String = "LineasNotasEntregaHistorico"
    End Class
End Class

Friend Class ConstantesSistema
    Public Const NACIONAL_SUFIJO As String = "ES"
    Public Const CODIGO_SERVICIO_SISTEMA As String = "SERV"
    Public Const IMPUESTO_IRPF As String = "IRPF"
    Public Const Vacio As String = ""
    Public Const CAMPO_IBAN As String = "iban"
End Class

Friend Class RecursosTextosImpresion
    Public Const CLIENTE As String = "CLIENTE"
    Public Const Temporada As String = "Temporada: "
    Public Const Calibre As String = "Calibre: "
    Public Const CabeceraAnticipoCliente As String = "ANTICIPO DE CLIENTE"
    Public Const CabeceraFactura As String = "FACTURA"
End Class

Friend Class RealUsuYcontra
    ''' <summary>Image file of the signed-in user's signature, under \imagenes.</summary>
    Public Shared ValRealUsuYContra As String = ""
End Class

Friend Class ObjDtoCadena1
    ''' <summary>A positive value restricts the work order to that management code.</summary>
    Public Shared uniTiempo As Integer
End Class

Friend Class BDUtilidades
    ''' <summary>Conditions printed on the work order.</summary>
    Public Shared comentarioVenta As String = ""
End Class

''' <summary>
''' The installation's defaults: the configuration and company that the forms opened without a
''' host use, the key of its settings, and the local database file that marks a single-shop setup.
''' </summary>
Friend Class StringsConfig
    Public Const CONFIG As String = "@SistemaGestion"
    Public Const empresas As String = "@IDProcesoRep"
    Public Const registry As String = "LlaveUtilSQL"
    Public Const RUTAFICHERO As String = "\tpv_impresionv3.mdb"
End Class
