''' <summary>
''' Renders the RptFactura family of reports for one abono number. Both constructors lead into
''' MuestraEspera, which runs the GenerarListado query on a worker thread while a panel and timer
''' wait indicator is toggled. It then passes the main rows, observations and tax breakdown to
''' frmGrafico. The layout name is built from suffixes chosen by the size flag, by whether a tax
''' breakdown exists and by whether IRPF applies.
''' </summary>
Public Class MostrarReportAbono
    Private listado As GenerarListado
    Private hilo As Threading.Thread

    Public Sub New(bd As ConexionBD.ConexionBD, numeroAbono As Long, posicionEspera As Point, tamEspera As Size, Optional nomArchivoPDF As String = "", Optional tamaño As String = "")
        ' In this overload the product-return flag is always False.
        MuestraEspera(bd, numeroAbono, False, nomArchivoPDF, tamaño, tamEspera, posicionEspera)
    End Sub

    Public Sub New(esDevolucionProductos As Boolean, bd As ConexionBD.ConexionBD, numeroAbono As Long, posicionEspera As Point, tamEspera As Size, Optional nomArchivoPDF As String = "", Optional tamaño As String = "")
        MuestraEspera(bd, numeroAbono, esDevolucionProductos, nomArchivoPDF, tamaño, tamEspera, posicionEspera)
    End Sub

    Private panelEspera As Panel
    Private timerEspera As Timer
    Private Sub MuestraEspera(bd As ConexionBD.ConexionBD, numeroAbono As Long, esDevolucionProductos As Boolean, nomArchivoPDF As String, tamaño As String, tamEspera As Size, posicionEspera As Point)
        panelEspera = New Panel()
        timerEspera = New Timer()
        timerEspera.Interval = 100
        timerEspera.Enabled = False
        panelEspera.Size = tamEspera
        panelEspera.Location = posicionEspera

        ' Both inputs are set before Start, so they are already in place when CrearListadoAbono
        ' runs on the other thread.
        listado = New GenerarListado(bd)
        listado.esDevolucionProductos = esDevolucionProductos
        listado.NumeroAbonoImprimir = numeroAbono
        hilo = New Threading.Thread(New Threading.ThreadStart(AddressOf listado.CrearListadoAbono))
        hilo.Start()

        Me.visibleEspera(True)
        Dim bHilo As Boolean = True
        Do
            bHilo = hilo.IsAlive
            Application.DoEvents()
            If bHilo = False Then Me.visibleEspera(False)
        Loop While bHilo

        Dim frGrafico As New frmGrafico
        frGrafico.tabla = listado.listaResultado
        frGrafico.Observaciones = listado.listaObservaciones
        frGrafico.desgloseImpuestos = listado.listaSubInforme
        ' A non-empty nomArchivoPDF makes frmGrafico export to that path and close instead of
        ' staying visible.
        frGrafico.nomArchivo = nomArchivoPDF

        Dim minuta As String = "Rdlc/RptFactura"
        ' Suffix order is fixed. For example, rPrint with a non-empty tax list and IRPF gives
        ' Rdlc/RptFactura_1_3_ImpuestosV2_IRPF.rdlc, while the empty default with no taxes and no
        ' IRPF gives Rdlc/RptFactura.rdlc.
        If tamaño = "rPrint" Then
            minuta &= "_1_3"
            If frGrafico.desgloseImpuestos.Count > 0 Then minuta &= "_ImpuestosV2"
            If listado.TieneIRPF Then minuta &= "_IRPF"
        Else
            If frGrafico.desgloseImpuestos.Count > 0 Then minuta &= "_ImpuestosV2"
            If listado.TieneIRPF Then minuta &= "_IRPF"
        End If

        frGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = minuta & ".rdlc"
        frGrafico.Show()
    End Sub

    Private Sub visibleEspera(muestra As Boolean)
        If muestra = True Then
            panelEspera.Visible = True
            timerEspera.Enabled = True
        Else
            panelEspera.Visible = False
            timerEspera.Enabled = False
        End If
    End Sub
End Class
