' Produces a discount voucher for one sale and shows it in a report viewer. The voucher number,
' discount, end date and minimum next purchase are copied onto a GenerarListado, and its
' CrearListadoValeDescuento runs on a background thread behind a wait form. Once that thread ends,
' the result lists go to a frmGrafico that shows RepValeDescuento.rdlc.
Imports Utilidades

Public Class MostrarReportValeDescuento
    Private frmEspera As frmEspera
    Private miImpresion As GenerarListado
    Private HiloGeneraListado As System.Threading.Thread


    Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal tipoVenta As String, ByVal numeroVenta As Long, ByVal numvale As Long, ByVal Descuento As Double, ByVal FechaHasta As String, ByVal minproximaCompra As Double, Optional nomArchivoPDF As String = "", Optional tamaño As String = "", Optional seccion As Integer = -1)
        miImpresion = New GenerarListado(bd)
        miImpresion.NumeroVentaImprimir = numeroVenta
        miImpresion.numvale = numvale
        miImpresion.descuento = Descuento
        ' FechaHasta is passed on as the caller's string, with no parsing at this point.
        miImpresion.fechahasta = FechaHasta
        miImpresion.minproximacompra = minproximaCompra
        ' The sale number also serves as the abono number for this listing.
        miImpresion.NumeroAbonoImprimir = numeroVenta
        Me.HiloGeneraListado = New Threading.Thread(AddressOf Me.miImpresion.CrearListadoValeDescuento)
        Me.HiloGeneraListado.Start()
        Me.mostrarPantallaEspera(True)

        Dim EstaHilo As Boolean = True
        ' Polls IsAlive with DoEvents so the wait form stays responsive, and the lists are read
        ' only after the thread finishes.
        While (EstaHilo)
            EstaHilo = Me.HiloGeneraListado.IsAlive
            System.Windows.Forms.Application.DoEvents()
            If Not EstaHilo Then
                Me.mostrarPantallaEspera(False)
            End If
        End While


        Dim miGrafico As New frmGrafico
        miGrafico.tabla = miImpresion.listaResultado
        miGrafico.Observaciones = miImpresion.listaObservaciones
        miGrafico.desgloseImpuestos = miImpresion.listaSubInforme
        miGrafico.nomArchivo = nomArchivoPDF
        Dim reporte As String = "ImpresionVentas.RepValeDescuento"

        miGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = reporte + ".rdlc"
        miGrafico.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        miGrafico.Show()
    End Sub
    ''' <summary>
    ''' Returns True only when configuration 26 has a first row with int1 equal to 2; if there is no
    ''' row it returns False.
    ''' </summary>
    Private Function MostrarAbonoEnSegRVBD(ByVal mConexionBD As ConexionBD.ConexionBD) As Boolean
        Dim devolver As Boolean = False
        Dim sentencia As String = "SELECT dbo.tbConfiguracion.int1 FROM dbo.tbConfiguracion WHERE dbo.tbConfiguracion.codConfiguracion=26"
        Dim dr As DataTableReader = mConexionBD.ConsultaBD_DataTableReader(sentencia)
        If dr.Read Then
            If dr.Item("int1") = 2 Then
                devolver = True
            End If
        End If
        Return devolver
    End Function
    ''' <summary>
    ''' A False call closes the instance from the preceding True call.
    ''' </summary>
    Private Sub mostrarPantallaEspera(ByVal mostrar As Boolean)
        If mostrar Then
            frmEspera = New frmEspera("Generando listado...")
            frmEspera.Show()
        Else
            frmEspera.Cerrar()
        End If

    End Sub
End Class
