' Hosts the ReportViewer used by the Mostrar classes. Callers fill the three public lists and
' nomArchivo and set the embedded report before Show, and Load binds them. An empty nomArchivo
' leaves the report on screen. Any other value hides the form, writes the report as PDF to that
' path and closes it.
Imports Microsoft.Reporting.WinForms
Imports System.IO

Public Class frmGrafico
    Public nomArchivo As String

    Public tabla As New List(Of DatosListados)
    Public desgloseImpuestos As New List(Of DatosListados)
    Public Observaciones As New List(Of DatosListados)

    Private Sub frmGrafico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DsDatosImpresion", tabla))

        ' Subreports get their data only through this handler, which adds the observations and the
        ' tax breakdown each time a subreport is processed.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf infoParametros
        ReportViewer1.LocalReport.EnableExternalImages = True
        ReportViewer1.RefreshReport()

        If nomArchivo.Length > 0 Then
            ' The zero size and hidden state keep the form from showing while it only exports.
            Me.Size = New System.Drawing.Size(0, 0)
            Me.Visible = False

            TopMost = False
            ExportarInformeReportViewer(nomArchivo)
        End If
    End Sub

    Public Sub infoParametros(sender As Object, e As SubreportProcessingEventArgs)
        Dim original As New ReportDataSource
        original.Name = "DsDatosImpresionObservaciones"
        original.Value = Observaciones
        e.DataSources.Add(original)

        Dim original2 As New ReportDataSource
        original2.Name = "DsDatosImpresionImpuestos"
        original2.Value = desgloseImpuestos
        e.DataSources.Add(original2)
    End Sub

    Private Sub ExportarInformeReportViewer(directorio As String)
        If File.Exists(directorio) Then File.Delete(directorio)
        Dim warnings As Microsoft.Reporting.WinForms.Warning() = Nothing
        Dim streamids As String() = Nothing
        Dim mimeType As String = Nothing
        Dim encoding As String = Nothing
        Dim extension As String = Nothing

        ' Render returns the whole PDF as one byte array. The out parameters are filled by the
        ' call and not used further.
        Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)

        Dim fs As FileStream = New FileStream(directorio, FileMode.Create)
        fs.Write(bytes, 0, bytes.Length)
        fs.Close()
        fs.Dispose()

        Do While File.Exists(directorio) = False
            'Esperamos a que se haya creado el archivo.
        Loop
        Close()
    End Sub
End Class
