' Builds the confidential contract report for one customer. A GenerarListado query runs on a
' worker thread while a wait form stays up, and its result list then feeds a new frmGrafico that
' shows the chosen RDLC layout in print view. The wait form is opened before the polling loop and
' closed once the thread ends.
Imports Utilidades
Public Class MostrarContrato
    Private fEspera As frmEspera
    Private listado As GenerarListado
    Private hilo As Threading.Thread

    Public Sub New(bd As ConexionBD.ConexionBD, codcliente As Long, Optional tamaño As String = "")
        MyBase.New()
        listado = New GenerarListado(bd)
        listado.codCliente = codcliente
        hilo = New Threading.Thread(New Threading.ThreadStart(AddressOf listado.CrearListadoContratoConfidencial))
        hilo.Start()

        Me.visibleEspera(True)
        Dim bHilo As Boolean = True
        ' Pumps UI messages until the worker finishes. The wait form is closed in the same pass
        ' that sees the thread stopped, so listaResultado is read only after the query has
        ' completed.
        Do
            bHilo = hilo.IsAlive
            Application.DoEvents()
            If bHilo = False Then Me.visibleEspera(False)
        Loop While bHilo

        Dim frGrafico As New frmGrafico()
        frGrafico.tabla = listado.listaResultado
        frGrafico.nomArchivo = ""
        Dim minuta As String = "Rdlc/RptContratoConfidencialTorbedor"
        ' Only "rPrint" selects RptContratoConfidencial. Any other value, including the empty
        ' default, gives the Torbedor layout.
        If tamaño = "rPrint" Then
            minuta = "Rdlc/RptContratoConfidencial"
        Else
            minuta = "Rdlc/RptContratoConfidencialTorbedor"
        End If
        frGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = minuta & ".rdlc"
        frGrafico.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        frGrafico.Show()
    End Sub

    Private Sub visibleEspera(muestra As Boolean)
        If muestra = True Then
            fEspera = New frmEspera(My.Resources.MsgEspera)
            fEspera.Show()
        Else
            fEspera.Cerrar()
        End If
    End Sub
End Class
