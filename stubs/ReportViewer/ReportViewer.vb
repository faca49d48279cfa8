' Stand-in for Microsoft Report Viewer (WinForms): not a renderer; it shows the report name and the rows
' of the main data source, and Render("PDF") writes a small PDF with that text.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    Public Enum DisplayMode
        Normal
        PrintLayout
    End Enum

    Public Class Warning
    End Class

    Public Class ReportDataSource
        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub

        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class ReportDataSourceCollection
        Inherits System.Collections.ObjectModel.Collection(Of ReportDataSource)
    End Class

    Public Class SubreportProcessingEventArgs
        Inherits EventArgs

        Public ReadOnly Property DataSources As New ReportDataSourceCollection()
    End Class

    Public Delegate Sub SubreportProcessingEventHandler(sender As Object, e As SubreportProcessingEventArgs)

    Public Class LocalReport
        Public ReadOnly Property DataSources As New ReportDataSourceCollection()
        Public Property ReportEmbeddedResource As String
        Public Property EnableExternalImages As Boolean

        Public Event SubreportProcessing As SubreportProcessingEventHandler

        Public Function Render(format As String, deviceInfo As String, ByRef mimeType As String, ByRef encoding As String,
                               ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
            ' Any format other than PDF throws here, and deviceInfo is ignored; the real
            ' LocalReport.Render also produces formats such as Excel, Word and images, and reads
            ' page settings from deviceInfo.
            If Not String.Equals(format, "PDF", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException("Only PDF is supported by this stand-in: " & format)
            End If
            mimeType = "application/pdf"
            encoding = Nothing
            fileNameExtension = "pdf"
            streams = New String() {}
            warnings = New Warning() {}
            Return CrearPdf(Lineas())
        End Function

        ' Report name, the rows of the main data source, then the rows of each sub-report source (after its name).
        Public Function Lineas() As List(Of String)
            ' ReportEmbeddedResource is only written as the first text line here; the real
            ' LocalReport loads the report definition from that embedded resource.
            Dim resultado As New List(Of String) From {If(ReportEmbeddedResource, "")}
            Dim args As New SubreportProcessingEventArgs()
            ' Raised once, before any rows, with arguments that carry no report path, parameters
            ' or data source names, unlike the real LocalReport, which raises it for each
            ' subreport instance while processing the layout.
            RaiseEvent SubreportProcessing(Me, args)

            Dim principal As ReportDataSource = Nothing
            For Each ds In DataSources
                If Not String.IsNullOrEmpty(ds.Name) Then principal = ds : Exit For
            Next
            If principal Is Nothing AndAlso DataSources.Count > 0 Then principal = DataSources(0)
            If principal IsNot Nothing Then resultado.AddRange(Filas(principal.Value))

            For Each ds In args.DataSources
                Dim filasSub = Filas(ds.Value)
                If filasSub.Count > 0 Then
                    resultado.Add(ds.Name)
                    resultado.AddRange(filasSub)
                End If
            Next
            Return resultado
        End Function

        Private Shared Function Filas(valor As Object) As List(Of String)
            Dim resultado As New List(Of String)
            Dim items = TryCast(valor, IEnumerable)
            If items Is Nothing OrElse TypeOf valor Is String Then Return resultado
            For Each item In items
                If item IsNot Nothing Then resultado.Add(Fila(item))
            Next
            Return resultado
        End Function

        Private Shared Function Fila(item As Object) As String
            Dim partes As New List(Of String)
            For Each p In item.GetType().GetProperties()
                If Not p.CanRead OrElse p.GetIndexParameters().Length > 0 Then Continue For
                Dim v = p.GetValue(item, Nothing)
                If TieneValor(v) Then partes.Add(p.Name & "=" & Convert.ToString(v))
            Next
            Return String.Join("; ", partes)
        End Function

        Private Shared Function TieneValor(v As Object) As Boolean
            If v Is Nothing Then Return False
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.String
                    Return CStr(v).Length > 0
                Case TypeCode.DateTime
                    Return CDate(v) <> Date.MinValue
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return Convert.ToDecimal(v) <> 0D
                Case Else
                    Return True
            End Select
        End Function

        ' Minimal PDF 1.4: A4 pages, Helvetica (WinAnsiEncoding) 9 pt, leading 11; a line longer than 110
        ' characters wraps at its last space before them.
        Private Shared Function CrearPdf(filas As List(Of String)) As Byte()
            Const PorPagina As Integer = 70
            Dim lineas As New List(Of String)
            For Each linea In filas
                Dim s = If(linea, "").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
                Do While s.Length > 110
                    Dim corte = s.LastIndexOf(" "c, 110)
                    If corte <= 0 Then corte = 110
                    lineas.Add(s.Substring(0, corte))
                    s = s.Substring(corte).TrimStart()
                Loop
                lineas.Add(s)
            Next
            Dim enc = Codificacion()
            Dim nPaginas = Math.Max(1, (lineas.Count + PorPagina - 1) \ PorPagina)
            Dim offsets As New List(Of Long)
            Using ms As New MemoryStream()
                Dim escribir As Action(Of String) = Sub(s)
                                                        Dim b = enc.GetBytes(s)
                                                        ms.Write(b, 0, b.Length)
                                                    End Sub
                Dim objeto As Action(Of String) = Sub(cuerpo)
                                                      offsets.Add(ms.Position)
                                                      escribir(offsets.Count & " 0 obj" & vbLf & cuerpo & vbLf & "endobj" & vbLf)
                                                  End Sub
                escribir("%PDF-1.4" & vbLf & "%" & ChrW(226) & ChrW(227) & ChrW(207) & ChrW(211) & vbLf)

                Dim kids As New List(Of String)
                For i = 0 To nPaginas - 1
                    kids.Add((4 + 2 * i) & " 0 R")
                Next
                objeto("<< /Type /Catalog /Pages 2 0 R >>")
                objeto("<< /Type /Pages /Kids [" & String.Join(" ", kids) & "] /Count " & nPaginas & " >>")
                objeto("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>")

                For i = 0 To nPaginas - 1
                    Dim sb As New StringBuilder("BT /F1 9 Tf 11 TL 40 817 Td" & vbLf)
                    For j = i * PorPagina To Math.Min(lineas.Count, (i + 1) * PorPagina) - 1
                        sb.Append("T* (").Append(Escapar(lineas(j))).Append(") Tj").Append(vbLf)
                    Next
                    sb.Append("ET")
                    Dim contenido = sb.ToString()
                    objeto("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " &
                           (5 + 2 * i) & " 0 R >>")
                    objeto("<< /Length " & enc.GetByteCount(contenido) & " >>" & vbLf & "stream" & vbLf & contenido & vbLf & "endstream")
                Next

                Dim inicioXref = ms.Position
                Dim xref As New StringBuilder("xref" & vbLf & "0 " & (offsets.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
                For Each o In offsets
                    xref.Append(o.ToString("D10", CultureInfo.InvariantCulture)).Append(" 00000 n ").Append(vbLf)
                Next
                xref.Append("trailer" & vbLf & "<< /Size " & (offsets.Count + 1) & " /Root 1 0 R >>" & vbLf)
                xref.Append("startxref" & vbLf & inicioXref & vbLf & "%%EOF" & vbLf)
                escribir(xref.ToString())
                Return ms.ToArray()
            End Using
        End Function

        Private Shared Function Escapar(linea As String) As String
            Return linea.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
        End Function

        Private Shared Function Codificacion() As Encoding
            Try
                Return Encoding.GetEncoding(1252)
            Catch
                Return Encoding.GetEncoding(28591)
            End Try
        End Function
    End Class

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly _texto As New TextBox()
        Private _modo As DisplayMode = DisplayMode.Normal

        Public Sub New()
            LocalReport = New LocalReport()
            _texto.Multiline = True
            _texto.ReadOnly = True
            _texto.Dock = DockStyle.Fill
            _texto.ScrollBars = ScrollBars.Both
            _texto.WordWrap = False
            _texto.Font = New Font(FontFamily.GenericMonospace, 9.0F)
            Controls.Add(_texto)
        End Sub

        Public ReadOnly Property LocalReport As LocalReport

        Public Sub SetDisplayMode(mode As DisplayMode)
            ' Only stores the mode, which nothing reads, so the view does not change; the real
            ' ReportViewer switches to a print-layout preview.
            _modo = mode
        End Sub

        Public Sub RefreshReport()
            ' Fills the text box with plain lines, whereas the real ReportViewer processes and
            ' renders the report layout.
            _texto.Text = String.Join(Environment.NewLine, LocalReport.Lineas())
        End Sub
    End Class

End Namespace
