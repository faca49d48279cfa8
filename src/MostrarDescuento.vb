' Builds the discount report. The code, date and value are handed to a GenerarListado whose query
' runs on a worker thread behind a wait form, and the result list is then shown through frmGrafico
' with the RptDescuento layout in print view.
Imports Utilidades
Public Class MostrarDescuento
    Private fEspera As frmEspera
    Private listado As GenerarListado
    Private hilo As Threading.Thread

    Public Sub New(bd As ConexionBD.ConexionBD, codDescuento As String,
                              fechaDescuento As Date, valorDescuento As Integer)
        MyBase.New()
        listado = New GenerarListado(bd)
        listado.textoDescuento = codDescuento
        listado.fechaDescuento = fechaDescuento
        listado.valorDescuento = valorDescuento
        hilo = New Threading.Thread(New Threading.ThreadStart(AddressOf listado.CrearListadoDescuento))
        hilo.Start()

        Me.visibleEspera(True)
        Dim bHilo As Boolean = True
        Do
            bHilo = hilo.IsAlive
            Application.DoEvents()
            If bHilo = False Then Me.visibleEspera(False)
        Loop While bHilo

        Dim frGrafico As New frmGrafico()
        frGrafico.tabla = listado.listaResultado
        ' An empty file name makes frmGrafico show the report on screen instead of exporting it to
        ' PDF.
        frGrafico.nomArchivo = ""
        Dim minuta As String = "Rdlc/RptDescuento"

        frGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = minuta & ".rdlc"
        frGrafico.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        frGrafico.Show()
    End Sub

    Private Sub visibleEspera(muestra As Boolean)
        If muestra = True Then
            ' Each call with True creates a new wait form, so the False branch closes the one from
            ' the latest call.
            fEspera = New frmEspera(My.Resources.MsgEspera)
            fEspera.Show()
        Else
            fEspera.Cerrar()
        End If
    End Sub
End Class
