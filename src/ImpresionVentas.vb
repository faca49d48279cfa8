' Builds and shows a sales document as a local RDLC report, choosing how the data is built from a
' document type string. Each constructor fills a GenerarListado with the document number and
' flags, then runs one of its CrearListado methods on a worker thread. While that thread runs, a
' DoEvents loop keeps a wait indicator on screen. Once the thread ends, the result, observation
' and tax breakdown lists go to a frmGrafico. Its report resource name is assembled from the paper
' size, the document type and whether a tax breakdown, IRPF or TicketBai applies.
Imports ConexionBD

''' <summary>
''' All work happens in the constructor, so creating an instance is what builds and shows the
''' report.
''' </summary>
Public Class MostrarReport
    Dim frmEsp As Utilidades.frmEspera
    Dim oListado As GenerarListado
    Dim t As Threading.Thread
    ''' <summary>
    ''' tipoVenta must equal one of the Case labels exactly, compared case-sensitively, because no
    ''' Case Else assigns the thread t.
    ''' </summary>
    Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal tipoVenta As String, ByVal numeroVenta As Long, Optional ByVal nomArchivoPDF As String = "", Optional ByVal tamaño As String = "",
                Optional ByVal muestraPagos As Boolean = False)
        oListado = New GenerarListado(bd)
        oListado.NumeroVentaImprimir = numeroVenta
        Select Case tipoVenta
            Case "presupuesto"
                oListado.esPresupuesto = True
                ' UCase makes the TALLER test case-insensitive, and a connection string containing
                ' it selects the Talleres builder variants.
                If UCase(bd.conexion.ConnectionString).Contains("TALLER") Then
                    t = New Threading.Thread(AddressOf oListado.CrearListadoPresupuestoTalleres)
                Else
                    t = New Threading.Thread(AddressOf oListado.CrearListadoPresupuesto)
                End If
            Case "ventas"
                oListado.MuestraPagos = muestraPagos
                If UCase(bd.conexion.ConnectionString).Contains("TALLER") Then
                    t = New Threading.Thread(AddressOf oListado.CrearListadoAlbaranTalleres)
                Else
                    t = New Threading.Thread(AddressOf oListado.CrearListadoAlbaran)
                End If
            ' recibo runs the same builders as presupuesto but with esPresupuesto False and the
            ' pagos flag passed through.
            Case "recibo"
                oListado.MuestraPagos = muestraPagos
                oListado.esPresupuesto = False
                If UCase(bd.conexion.ConnectionString).Contains("TALLER") Then
                    t = New Threading.Thread(AddressOf oListado.CrearListadoPresupuestoTalleres)
                Else
                    t = New Threading.Thread(AddressOf oListado.CrearListadoPresupuesto)
                End If
            Case "boleta"
                oListado.MuestraPagos = muestraPagos
                oListado.esPresupuesto = False
                t = New Threading.Thread(AddressOf oListado.CrearListadoBoleta)

            Case "abono"
                ' The number also goes to NumeroAbonoImprimir, and NumeroVentaImprimir already
                ' holds the same value from above.
                oListado.NumeroAbonoImprimir = numeroVenta
                t = New Threading.Thread(AddressOf oListado.CrearListadoAbono)
            Case "abonoTV"
                oListado.esAbonoTicket = True
                oListado.NumeroAbonoImprimir = numeroVenta
                t = New Threading.Thread(AddressOf oListado.CrearListadoAbono)
            Case "ticket"
                oListado.MuestraPagos = muestraPagos
                oListado.esPresupuesto = False
                t = New Threading.Thread(AddressOf oListado.CrearListadoTicket)
            Case "TicketTV"
                oListado.MuestraPagos = muestraPagos
                oListado.esPresupuesto = False
                oListado.esTipoBoleta = True
                t = New Threading.Thread(AddressOf oListado.CrearListadoTicket)
            Case "recogida"
                oListado.esPresupuesto = True
                oListado.CodigoFiltro = -1
                t = New Threading.Thread(AddressOf oListado.CrearListadoRecogida)
        End Select

        ' The wait form is shown after Start, so it appears while the worker is already running.
        t.Start()
        mostrarEspera(True)
        'mientras se ejecuta el hilo muestra el mensaje de espera
        Dim estaVivo As Boolean = True
        ' The loop polls IsAlive and pumps messages so the wait form can paint; the oListado lists
        ' are read only after the thread has ended, so they are complete.
        Do While (estaVivo)
            estaVivo = t.IsAlive
            Windows.Forms.Application.DoEvents()
            ' Closes the wait form once, on the pass that first sees the thread finished.
            If estaVivo = False Then mostrarEspera(False)
        Loop
        Dim frm As New frmGrafico()
        frm.tabla = oListado.listaResultado
        frm.Observaciones = oListado.listaObservaciones
        frm.desgloseImpuestos = oListado.listaSubInforme
        frm.nomArchivo = nomArchivoPDF 'si rellena el nombre del archivo se guadara en PDF
        Dim strInforme As String = "Informe"
        ' And does not short-circuit, so esTicketBai queries the database for every tipoVenta, not
        ' only recibo.
        If esTicketBai(bd) And tipoVenta = "recibo" Then strInforme = "InformeTicketBai"
        If tipoVenta = "recogida" Then strInforme = "InformeReciboPresupuesto"


        ' For example, A4 with ventas on a TALLER connection, a non-empty breakdown and IRPF gives
        ' InformeA4SubBaseImposibleIRPF; abono takes SubBase even on TALLER.
        If tamaño = "A4" Then
            strInforme &= "A4"
            If tipoVenta <> "recogida" Then
                If frm.desgloseImpuestos.Count > 0 Then
                    If tipoVenta <> "abono" And UCase(bd.conexion.ConnectionString).Contains("TALLER") Then
                        strInforme &= "SubBaseImposible"
                    Else
                        strInforme &= "SubBase"
                    End If
                End If
                If oListado.TieneIRPF Then strInforme &= "IRPF"
            End If
        ElseIf tamaño = "ticket" Then
            ' The ticket size replaces the whole name and skips the breakdown and IRPF suffixes,
            ' though the TicketBai suffix below can still be appended.
            strInforme = "InformeA4Horizontal"
        Else
            If tipoVenta <> "recogida" Then
                If frm.desgloseImpuestos.Count > 0 Then
                    If tipoVenta <> "abono" And UCase(bd.conexion.ConnectionString).Contains("TALLER") Then
                        strInforme &= "SubBaseImposible"
                    Else
                        strInforme &= "SubBase"
                    End If
                End If
                If oListado.TieneIRPF Then strInforme &= "IRPF"
            End If
        End If
        ' For example, recibo on a TicketBai database with no size, a non-empty breakdown and no
        ' TALLER gives InformeTicketBaiSubBase, then InformeTicketBaiSubBaseTicketBai here.
        If oListado.TicketbaiActivado Then
            If tipoVenta = "recibo" Or tipoVenta = "abono" Then
                strInforme &= "TicketBai"
            End If
        End If
        ' Overrides every earlier choice, including any TicketBai suffix, when all three
        ' conditions hold; the size test here is case-sensitive.
        If LCase(bd.conexion.ConnectionString).Contains("comercialdemo") And
            tamaño = "Ticket" And
            tipoVenta = "presupuesto" Then
            strInforme = "InformeAlbaran"
        End If

        ' The assembled name must exist as an embedded .rdlc resource for the report to load.
        frm.ReportViewer1.LocalReport.ReportEmbeddedResource = strInforme & ".rdlc"
        frm.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        frm.Show()
    End Sub
    ''' <summary>
    ''' Reads only the first row of ModoTicketbai; Modo equal to 2 gives True, and an empty table or
    ''' any other value gives False.
    ''' </summary>
    Private Function esTicketBai(bd As ConexionBD.ConexionBD) As Boolean
        Dim esTB As Boolean = False
        Dim sql As String = "select * from ModoTicketbai limit 1;"

        Dim reader As System.Data.DataTableReader = bd.ConsultaBD_DataTableReader(sql)
        If reader.Read() Then
            If reader.Item("Modo") = 2 Then 'TicketBai activado
                esTB = True
            End If

        End If
        Return esTB
    End Function
    ''' <summary>
    ''' Each True call creates a new frmEspera, and a False call closes the one made by the last
    ''' True call, so it must come after one.
    ''' </summary>
    Private Sub mostrarEspera(ByVal bMostrar As Boolean)
        'muestra y oculta la ventana de espera 
        If bMostrar = True Then
            frmEsp = New Utilidades.frmEspera("Cargando el listado...")
            frmEsp.Show()
        Else
            frmEsp.Cerrar()
        End If
    End Sub
End Class

''' <summary>
''' Always builds through CrearListadoAlbaran and shows progress with a panel placed on the caller's
''' active form instead of a separate window.
''' </summary>
Public Class MostrarReportAlbaran
    Dim oListado As GenerarListado
    Dim t As Threading.Thread
    Dim pnlEspera As Windows.Forms.Panel
    Dim timerEspera As System.Windows.Forms.Timer

    Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal numeroAbono As Long, ByVal posicionEspera As Point, ByVal tamEspera As Size, Optional ByVal nomArchivoPDF As String = "", Optional ByVal tamaño As String = "")
        MyBase.New()
        ' Passes False for esDevolucionProductos; the other overload lets the caller choose it.
        generarListado(bd, numeroAbono, False, nomArchivoPDF, tamaño, tamEspera, posicionEspera)
    End Sub
    Public Sub New(ByVal esDevolucionProductos As Boolean, ByVal bd As ConexionBD.ConexionBD, ByVal numeroAbono As Long, ByVal posicionEspera As Point, ByVal tamEspera As Size, Optional ByVal nomArchivoPDF As String = "", Optional ByVal tamaño As String = "")
        MyBase.New()
        generarListado(bd, numeroAbono, esDevolucionProductos, nomArchivoPDF, tamaño, tamEspera, posicionEspera)
    End Sub
    Private Sub generarListado(ByVal bd As ConexionBD.ConexionBD, ByVal numeroAbono As Long, ByVal esDevolucionProductos As Boolean, ByVal nomArchivoPDF As String, ByVal tamaño As String, ByVal tamEspera As Size, ByVal posicionEspera As Point)

        ' The panel takes the caller's size and position, and the timer starts disabled until the
        ' wait begins.
        pnlEspera = New Panel
        timerEspera = New Windows.Forms.Timer
        timerEspera.Interval = 100 '0.1 segundo
        timerEspera.Enabled = False
        pnlEspera.Size = tamEspera
        pnlEspera.Location = posicionEspera
        ' With no active form the panel is never parented, so it cannot appear, and the later
        ' Remove is skipped by its Parent check.
        If Windows.Forms.Form.ActiveForm IsNot Nothing Then Windows.Forms.Form.ActiveForm.Controls.Add(pnlEspera)

        oListado = New GenerarListado(bd)
        oListado.esDevolucionProductos = esDevolucionProductos
        oListado.NumeroAbonoImprimir = numeroAbono
        ' CrearListadoAlbaran reads the number as NumeroVentaImprimir. esDevolucionProductos is
        ' chosen by the constructor overload.
        oListado.NumeroVentaImprimir = numeroAbono
        t = New Threading.Thread(AddressOf oListado.CrearListadoAlbaran)
        t.Start()
        mostrarEspera(True)
        'mientras se ejecuta el hilo muestra el mensaje de espera
        Dim estaVivo As Boolean = True
        ' Same polling as MostrarReport: DoEvents keeps the form responsive, and the lists are
        ' read only after the worker thread ends.
        Do While (estaVivo)
            estaVivo = t.IsAlive
            Windows.Forms.Application.DoEvents()
            If estaVivo = False Then mostrarEspera(False)
        Loop
        Dim frm As New frmGrafico()
        frm.tabla = oListado.listaResultado
        frm.Observaciones = oListado.listaObservaciones
        frm.desgloseImpuestos = oListado.listaSubInforme
        frm.nomArchivo = nomArchivoPDF 'si rellena el nombre del archivo se guadara en PDF
        Dim strInforme As String = "Informe"
        ' The two branches differ only in the A4 prefix; for example, A4 with a breakdown and no
        ' IRPF gives InformeA4SubBase, and without A4 it gives InformeSubBase.
        If tamaño = "A4" Then
            strInforme &= "A4"
            If frm.desgloseImpuestos.Count > 0 Then strInforme &= "SubBase"
            If oListado.TieneIRPF Then strInforme &= "IRPF"
        Else
            If frm.desgloseImpuestos.Count > 0 Then strInforme &= "SubBase"
            If oListado.TieneIRPF Then strInforme &= "IRPF"
        End If
        frm.ReportViewer1.LocalReport.ReportEmbeddedResource = strInforme & ".rdlc"
        frm.Show()
    End Sub
    Private Sub mostrarEspera(ByVal bMostrar As Boolean)
        'muestra y oculta la ventana de espera 
        If bMostrar = True Then
            pnlEspera.Visible = True
            pnlEspera.BringToFront()
            timerEspera.Enabled = True
        Else
            pnlEspera.Visible = False
            ' Removing the panel from its parent keeps repeated prints from leaving hidden panels
            ' on the form.
            If pnlEspera.Parent IsNot Nothing Then pnlEspera.Parent.Controls.Remove(pnlEspera)
            timerEspera.Enabled = False
        End If
    End Sub
End Class
