' Produces a distribution listing for one sale and shows it in a report viewer. The constructor
' runs a GenerarListado method on a background thread behind a wait form and polls until the
' thread ends. It then copies the result lists into a frmGrafico and picks the embedded .rdlc from
' tipoVenta and tamaño. The viewer is shown modelessly, so the constructor returns while it is
' still open.
Imports Utilidades

Public Class MostrarReportDistribucion
    Private frmEspera As frmEspera
    Private miImpresion As GenerarListado
    Private HiloGeneraListado As System.Threading.Thread


    Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal tipoVenta As String, ByVal numeroVenta As Long, Optional nomArchivoPDF As String = "", Optional tamaño As String = "", Optional ByVal codPadre As Integer = -1, Optional ByVal indiceOT As Long = -1)
        miImpresion = New GenerarListado(bd)
        miImpresion.NumeroVentaImprimir = numeroVenta
        ' Only "PR" and "PD" assign the thread that is started below, and only "PR" also passes
        ' indiceOT to the listing.
        Select Case tipoVenta
            Case "PR"
                miImpresion.esPresupuesto = True
                miImpresion.codpadreSeccion = codPadre
                miImpresion.numIndiceOT = indiceOT
                Me.HiloGeneraListado = New Threading.Thread(AddressOf Me.miImpresion.CrearListadoOrdenTrabajoDistribucion)
            Case "PD"
                miImpresion.esPresupuesto = True
                miImpresion.codpadreSeccion = codPadre
                Me.HiloGeneraListado = New Threading.Thread(AddressOf Me.miImpresion.CrearListadoPrevisionDistribucion)
            Case Else
        End Select
        Me.HiloGeneraListado.Start()
        Me.mostrarPantallaEspera(True)

        Dim EstaHilo As Boolean = True
        ' DoEvents keeps the wait form responsive while IsAlive is polled, and the result lists
        ' are read only after the thread has ended.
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
        Dim reporte As String = "ImpresionVentas.RepVenta"

        ' And evaluates both sides, so this configuration query runs whatever tipoVenta is.
        If Me.MostrarAbonoEnSegRVBD(bd) And tipoVenta = "AV" Then
            reporte = "ImpresionVentas.RepVentaAbonoSegRV"
        End If
        If tipoVenta = "PR" Then
            reporte = "ImpresionVentas.RepPresupuesto"
        End If
        If tipoVenta = "PD" Then
            reporte = ""
        End If
        ' For example, "PR" with "A4" gives ImpresionVentas.RepPresupuesto_A4.rdlc, and any other
        ' tamaño value keeps the base name.
        If tamaño = "A4" Then
            reporte = reporte + "_A4"
        ElseIf tamaño = "A5H" Then

            reporte = reporte + "_A5H"
        Else
        End If
        miGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = reporte + ".rdlc"
        miGrafico.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        miGrafico.Show()
    End Sub
    ''' <summary>
    ''' Returns True only when the first row for configuration 26 has int1 equal to 2; if no row
    ''' comes back it returns False.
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
    ''' A False call closes the instance made by the last True call, so True must come first.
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
