Imports System.Drawing.Printing

''' <summary>
''' Prints tickets through the printer's driver: the ticket design kept in tbDiseñoTicket, the
''' products of a gift ticket and the characters of the printer's font.
''' </summary>
Public Class Imprimir
    Private ReadOnly bd As ConexionBD.ConexionBD
    ''' <summary>Lines that a ticket can hold (the other callers pass their store or position).</summary>
    Private ReadOnly valor As Integer

    Private lineasImprimir As List(Of String)
    Private siguiente As Integer
    Private logoImprimir As Image
    Private fuente As Font
    Private margenIzquierdo As Integer

    Public Sub New(bd As ConexionBD.ConexionBD, valor As Integer)
        Me.bd = bd
        Me.valor = valor
    End Sub

    ''' <summary>Test page: the ticket design, with the printer's left margin and copies.</summary>
    Public Sub Imprimir(impresora As String, margen As Integer, numCopias As String, formato As Integer,
                        texto1 As String, texto2 As String, texto3 As String, imagen As Image)
        Enviar(impresora, LineasDiseño(0), Val(numCopias), margen, imagen)
    End Sub

    ''' <summary>The ticket design, each line cut to the characters the printer takes.</summary>
    Public Sub ImprimirTicket(impresora As String, caracteres As Integer, numVenta As Long, texto1 As String, texto2 As String,
                              parametro1 As String, parametro2 As String, opcion1 As Boolean, opcion2 As Boolean, opcion3 As Boolean)
        Enviar(impresora, LineasDiseño(caracteres), 1, 0, Nothing)
    End Sub

    ''' <summary>The ticket design with its logo on the default printer.</summary>
    Public Sub ImprimirTicket(idEmpresa As String, idSerie As Integer, copias As String, valor1 As Integer, texto As String,
                              valor2 As Integer, valor3 As Integer, logo As Image)
        Enviar("", LineasDiseño(0), Val(copias), 0, logo)
    End Sub

    ''' <summary>The named ticket design on the terminal's printer.</summary>
    Public Sub ImprimirTicket1(nomTicket As String, idTerminal As Integer, impresora As String, valor1 As Integer, texto As String,
                               valor2 As Integer, valor3 As Integer, logo As Image)
        Dim lineas As New List(Of String) From {nomTicket}
        lineas.AddRange(LineasDiseño(0))
        Enviar(impresora, lineas, 1, 0, logo)
    End Sub

    ''' <summary>Characters 32 to 255 of the printer's font, 16 to a line, in the font and size given.</summary>
    Public Sub ImprimirCaracteresImpresora(impresora As String, ip As String, puerto As String, tipoLetra As String, tamaño As String)
        Dim lineas As New List(Of String)
        For codigo As Integer = 32 To 255 Step 16
            Dim linea As String = codigo.ToString("000") & " "
            For c As Integer = codigo To codigo + 15
                linea &= ChrW(c)
            Next
            lineas.Add(linea)
        Next
        If tipoLetra <> "" AndAlso Val(tamaño) > 0 Then fuente = New Font(tipoLetra, CSng(Val(tamaño)))
        Enviar(impresora, lineas, 1, 0, Nothing)
    End Sub

    ''' <summary>
    ''' The gift ticket: its header and footer texts around the sale number and the products, each
    ''' cut to the characters of a line; a sale not yet closed says so.
    ''' </summary>
    Public Sub ImprimirTicketRegalo(impresora As String, caracteres As Integer, numVenta As Long, productos As List(Of String),
                                    cabecera As String, pie As String, pendiente As Boolean)
        Dim lineas As New List(Of String)
        If cabecera <> "" Then lineas.Add(cabecera)
        lineas.Add("TICKET REGALO")
        lineas.Add("Venta: " & numVenta & IIf(pendiente, " (sin cerrar)", ""))
        lineas.AddRange(productos)
        If pie <> "" Then lineas.Add(pie)
        Enviar(impresora, Cortar(lineas, caracteres), 1, 0, Nothing)
    End Sub

    ''' <summary>Lines still free in the ticket design: the lines it holds less those with text.</summary>
    Public Function numLineasDisponibles() As String
        Return CStr(valor - LineasDiseño(0).FindAll(Function(l) l <> "").Count)
    End Function

    Private Function LineasDiseño(caracteres As Integer) As List(Of String)
        Dim lineas As New List(Of String)
        For Each fila As DataRow In bd.ConsultaBD_DataTable("SELECT CamposTickets FROM tbDiseñoTicket ORDER BY NumLinea").Rows
            lineas.Add(IIf(IsDBNull(fila(0)), "", fila(0)))
        Next
        Return Cortar(lineas, caracteres)
    End Function

    Private Shared Function Cortar(lineas As List(Of String), caracteres As Integer) As List(Of String)
        If caracteres <= 0 Then Return lineas
        Return lineas.Select(Function(l) If(l.Length > caracteres, l.Substring(0, caracteres), l)).ToList()
    End Function

    ''' <summary>Prints the lines, after the logo when there is one; an empty name is the default printer.</summary>
    Private Sub Enviar(impresora As String, lineas As List(Of String), copias As Integer, margen As Integer, logo As Image)
        lineasImprimir = lineas
        siguiente = 0
        logoImprimir = logo
        margenIzquierdo = margen
        If fuente Is Nothing Then fuente = New Font(FontFamily.GenericMonospace, 8)
        Using documento As New PrintDocument
            If impresora <> "" Then documento.PrinterSettings.PrinterName = impresora
            documento.PrinterSettings.Copies = CShort(Math.Max(1, copias))
            documento.PrintController = New StandardPrintController
            AddHandler documento.PrintPage, AddressOf ImprimirPagina
            documento.Print()
        End Using
    End Sub

    Private Sub ImprimirPagina(sender As Object, e As PrintPageEventArgs)
        Dim y As Single = e.MarginBounds.Top
        Dim x As Single = e.MarginBounds.Left + margenIzquierdo
        If logoImprimir IsNot Nothing AndAlso siguiente = 0 Then
            e.Graphics.DrawImage(logoImprimir, x, y)
            y += logoImprimir.Height
        End If
        Dim alto As Single = fuente.GetHeight(e.Graphics)
        Do While siguiente < lineasImprimir.Count AndAlso y + alto <= e.MarginBounds.Bottom
            Dim linea As String = lineasImprimir(siguiente)
            If InStr(linea, "<C>") > 0 Then
                ' A line that the designer marks as centred (<C>) is centred on the printer's width, without the marker.
                linea = Replace(linea, "<C>", "")
                e.Graphics.DrawString(linea, fuente, Brushes.Black, e.MarginBounds.Left + (e.MarginBounds.Width - e.Graphics.MeasureString(linea, fuente).Width) / 2, y)
            Else
                e.Graphics.DrawString(linea, fuente, Brushes.Black, x, y)
            End If
            y += alto
            siguiente += 1
        Loop
        e.HasMorePages = siguiente < lineasImprimir.Count
    End Sub
End Class
