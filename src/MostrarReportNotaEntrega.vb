' Produces a delivery-note listing for one sale and shows it in a report viewer. tipoVenta chooses
' which GenerarListado method runs on a background thread and which flags it receives. The
' constructor shows a wait form, polls until the thread ends, and then passes the result,
' observation and tax-breakdown lists to a frmGrafico. The .rdlc name comes from tipoVenta, the
' configuration check and tamaño, and the viewer opens modelessly.
Imports Utilidades

Public Class MostrarReportNotaEntrega
    Private frmEspera As frmEspera
    Private miImpresion As GenerarListado
    Private HiloGeneraListado As System.Threading.Thread


    Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal tipoVenta As String, ByVal numeroVenta As Long, Optional nomArchivoPDF As String = "", Optional tamaño As String = "", Optional seccion As Integer = -1)
        miImpresion = New GenerarListado(bd)
        miImpresion.NumeroVentaImprimir = numeroVenta
        ' Each listed code assigns the thread that is started below. "AE" runs
        ' CrearListadoNotaEntregaAlbaran and leaves esPresupuesto as it was, while every other
        ' listed code runs CrearListadoNotaEntrega.
        Select Case tipoVenta
            Case "NE"
                miImpresion.esPresupuesto = True
                If (UCase(bd.conexion.ConnectionString).Contains("LA GUINDA2")) Then
                    Me.HiloGeneraListado = New Threading.Thread(AddressOf Me.miImpresion.CrearListadoNotaEntrega)
                Else
                    Me.HiloGeneraListado = New Threading.Thread(AddressOf Me.miImpresion.CrearListadoNotaEntrega)
                End If
            Case "AE"
                Me.HiloGeneraListado = New Threading.Thread(AddressOf Me.miImpresion.CrearListadoNotaEntregaAlbaran)
            Case "AV"
                miImpresion.esPresupuesto = False
                If (UCase(bd.conexion.ConnectionString).Contains("LA GUINDA2")) Then
                    Me.HiloGeneraListado = New Threading.Thread(AddressOf Me.miImpresion.CrearListadoNotaEntrega)
                Else
                    Me.HiloGeneraListado = New Threading.Thread(AddressOf Me.miImpresion.CrearListadoNotaEntrega)
                End If
            Case "AB"
                ' For "AB" the same number is set as both the sale number and the abono number to
                ' print.
                miImpresion.NumeroAbonoImprimir = numeroVenta
                Me.HiloGeneraListado = New Threading.Thread(AddressOf Me.miImpresion.CrearListadoNotaEntrega)

            Case "A5H"
                miImpresion.esPresupuesto = False
                Me.HiloGeneraListado = New Threading.Thread(AddressOf Me.miImpresion.CrearListadoNotaEntrega)
            ' An empty code prints with esPresupuesto True and codseccion -1, and further down it
            ' selects RepAlbaran.
            Case ""
                miImpresion.esPresupuesto = True
                miImpresion.codseccion = -1
                Me.HiloGeneraListado = New Threading.Thread(AddressOf Me.miImpresion.CrearListadoNotaEntrega)
            Case Else
        End Select
        Me.HiloGeneraListado.Start()
        Me.mostrarPantallaEspera(True)

        Dim EstaHilo As Boolean = True
        ' Polling with DoEvents keeps the wait form painted, and the lists are read only once
        ' IsAlive is False.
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
        Dim reporte As String = "ImpresionVentas.RepNotaEntrega"

        ' And evaluates both sides, so the configuration query runs for every tipoVenta, but only
        ' "AV" with the setting on switches to RepAbonoSegRV.
        If Me.MostrarAbonoEnSegRVBD(bd) And tipoVenta = "AV" Then
            reporte = "ImpresionVentas.RepAbonoSegRV"
        End If
        If tipoVenta = "" Then
            reporte = "ImpresionVentas.RepAlbaran"
        End If
        ' For example, "" with "A5H" gives ImpresionVentas.RepAlbaran_A5H.rdlc, and "NE" with no
        ' size gives ImpresionVentas.RepNotaEntrega.rdlc.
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
    ''' Returns True only when configuration 26 returns a row whose int1 equals 2; an empty result
    ''' gives False.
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
    ''' Closing relies on the instance created by an earlier call with True.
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
