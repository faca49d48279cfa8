' Produces a work-order listing for one sale and section and shows it in a report viewer. The
' constructor runs CrearListadoOrdenTrabajo on a background thread behind a wait form and polls
' until it ends. It then hands the result lists to a frmGrafico with an .rdlc chosen from tamaño,
' and the viewer opens modelessly.
Imports Utilidades

Public Class MostrarReportTalleres
    Private frmEspera As frmEspera
    Private miImpresion As GenerarListado
    Private HiloGeneraListado As System.Threading.Thread


    Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal tipoVenta As String, ByVal numeroVenta As Long, Optional nomArchivoPDF As String = "", Optional tamaño As String = "", Optional seccion As Integer = -1)
        miImpresion = New GenerarListado(bd)
        miImpresion.NumeroVentaImprimir = numeroVenta
        ' "PR" is the only code that assigns the thread started below, so callers pass "PR"; the
        ' seccion argument goes into codseccion.
        Select Case tipoVenta
            Case "PR"
                miImpresion.esPresupuesto = True
                miImpresion.codseccion = seccion
                Me.HiloGeneraListado = New Threading.Thread(AddressOf Me.miImpresion.CrearListadoOrdenTrabajo)
            Case Else
        End Select
        Me.HiloGeneraListado.Start()
        Me.mostrarPantallaEspera(True)

        Dim EstaHilo As Boolean = True
        ' DoEvents keeps the UI alive while waiting, and the lists below are read only after the
        ' thread has ended.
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

        If Me.MostrarAbonoEnSegRVBD(bd) And tipoVenta = "AV" Then
            reporte = "ImpresionVentas.RepVentaAbonoSegRV"
        End If
        If tipoVenta = "PR" Then
            reporte = "ImpresionVentas.RepOrdenTrabajo"
        End If
        ' For "PR" with "A4" the resource is ImpresionVentas.RepOrdenTrabajo_A4.rdlc, and without
        ' a size it is ImpresionVentas.RepOrdenTrabajo.rdlc.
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
    ''' Reads int1 of configuration 26 and returns True only when the first row holds 2; if there is
    ''' no row it returns False.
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
    ''' A False call closes the form created by the previous True call.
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
