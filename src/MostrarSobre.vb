' Produces the RepSobre listing for one customer and shows it in a report viewer.
' CrearListadoSobre runs on a background thread behind a wait form. Once it ends, only the result
' table, with no PDF file name, is given to a frmGrafico that shows RepSobre.rdlc.
Imports Utilidades

Public Class MostrarSobre
    Private frmEspera As frmEspera
    Private miImpresion As GenerarListado
    Private HiloGeneraListado As System.Threading.Thread
    Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal codcliente As Long)
        miImpresion = New GenerarListado(bd)
        miImpresion.codCliente = codcliente
        Me.HiloGeneraListado = New Threading.Thread(AddressOf Me.miImpresion.CrearListadoSobre)
        Me.HiloGeneraListado.Start()
        Me.mostrarPantallaEspera(True)

        Dim EstaHilo As Boolean = True
        ' DoEvents keeps the wait form responsive until IsAlive turns False, and listaResultado is
        ' read only after that.
        While (EstaHilo)
            EstaHilo = Me.HiloGeneraListado.IsAlive
            System.Windows.Forms.Application.DoEvents()
            If Not EstaHilo Then
                Me.mostrarPantallaEspera(False)
            End If
        End While

        Dim miGrafico As New frmGrafico
        miGrafico.tabla = miImpresion.listaResultado
        miGrafico.nomArchivo = ""
        Dim reporte As String = "ImpresionVentas.RepSobre"
        miGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = reporte + ".rdlc"
        miGrafico.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        miGrafico.Show()
    End Sub
    ''' <summary>
    ''' A False call closes the form made by the earlier True call.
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
