' Fills the class's report lists from the database and from fields set by the caller. The
' observation routines read OBSERVACIONES notes for the sale in NumeroVentaImprimir, cut them into
' 255-character rows and store them in listaObservaciones. CrearListadoSobre and
' CrearListadoDescuento each replace listaResultado with their own rows. All queries go through cn
' and narrow by client and store only when cn says so. The two CAJAS helpers read type 9 cash
' records for one ticket.
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Printing

Imports Utilidades
Imports ImpresionVentas.UtilidadesReportes

Partial Public Class GenerarListado

    ''' <summary>
    ''' Template file name looked for in the Plantillas folder under the startup path; when that
    ''' file exists it replaces the default Logo.png on the envelope.
    ''' </summary>
    Dim logotipo As String

    ''' <summary>
    ''' The caller sets these three fields before calling CrearListadoDescuento, which copies them
    ''' unchanged into a single row.
    ''' </summary>
    Friend textoDescuento As String
    Friend fechaDescuento As Date
    Friend valorDescuento As Integer

    ''' <summary>
    ''' Reads return notes (tipodoc 4), joins every returned row in reader order, and emits one
    ''' trimmed Texto1 row per 255-character piece. The translated "Otros_Datos:" row is appended
    ''' even when there are no notes, so the list never ends up empty.
    ''' </summary>
    Private Sub ObtenerObservacionesDevolucion()
        Dim lista As New List(Of DatosListados)
        Dim sObservacion As String = ""
        Dim Sql As String = "SELECT datostexto  FROM  DatosNotasPV WHERE clave='OBSERVACIONES' AND numserie ='" & NumeroVentaImprimir & "' AND tipodoc=4 "
        ' The store filter is nested, so idtienda is only applied when a client id is also set.
        If cn.idCliente > -1 Then
            Sql = Sql & " AND idcliente= " & cn.idCliente
            If cn.tienda > -1 Then Sql = Sql & " AND idtienda=" & cn.tienda
        End If
        Sql &= ""
        Dim dr As System.Data.DataTableReader = cn.ConsultaBD_DataTableReader(Sql)
        Do While dr.Read = True
            sObservacion = sObservacion & dr.Item("datostexto")
        Loop
        dr.Close()
        Dim longitud As Integer = 255
        Dim i As Integer = 0
        Dim numVeces As Integer = 0
        If sObservacion.Length > 0 Then
            If Len(sObservacion) > 0 Then
                ' Rounds the piece count up. For example, 600 characters gives 600 \ 255 = 2 with
                ' 90 left over, so 3 pieces; exactly 510 gives 2.
                If (Len(sObservacion) Mod longitud) <> 0 Then
                    numVeces = Len(sObservacion) \ longitud + 1
                Else
                    numVeces = Len(sObservacion) \ longitud
                End If

                For i = 0 To numVeces - 1
                    ' Mid is 1-based, so piece i starts at 255*i+1. Trim runs after cutting, so
                    ' the piece boundaries stay fixed even when spaces are removed.
                    Dim texto As String = Trim(Mid(sObservacion, (longitud * i + 1), longitud))
                    Dim datos As New DatosListados
                    datos.Texto1 = texto
                    lista.Add(datos)
                Next
            End If
        End If

        Dim linea As New DatosListados
        linea.Texto2 = traducirTexto(cn, "Otros_Datos:")
        lista.Add(linea)

        listaObservaciones = lista


    End Sub

    ''' <summary>
    ''' Same as the return version but for sale notes (tipodoc 1). Both write listaObservaciones, so
    ''' whichever runs last wins.
    ''' </summary>
    Private Sub ObtenerObservacionesVenta()
        Dim lista As New List(Of DatosListados)
        Dim sObservacion As String = ""
        Dim Sql As String = "SELECT datostexto  FROM  DatosNotasPV WHERE clave='OBSERVACIONES' AND numserie ='" & NumeroVentaImprimir & "' AND tipodoc=1 "
        If cn.idCliente > -1 Then
            Sql = Sql & " AND idcliente= " & cn.idCliente
            If cn.tienda > -1 Then Sql = Sql & " AND idtienda=" & cn.tienda
        End If
        Sql &= ""
        Dim dr As System.Data.DataTableReader = cn.ConsultaBD_DataTableReader(Sql)
        Do While dr.Read = True
            sObservacion = sObservacion & dr.Item("datostexto")
        Loop
        dr.Close()
        Dim longitud As Integer = 255
        Dim i As Integer = 0
        Dim numVeces As Integer = 0
        If sObservacion.Length > 0 Then
            If Len(sObservacion) > 0 Then
                If (Len(sObservacion) Mod longitud) <> 0 Then
                    numVeces = Len(sObservacion) \ longitud + 1
                Else
                    numVeces = Len(sObservacion) \ longitud
                End If

                For i = 0 To numVeces - 1
                    Dim texto As String = Trim(Mid(sObservacion, (longitud * i + 1), longitud))
                    Dim datos As New DatosListados
                    datos.Texto1 = texto
                    lista.Add(datos)
                Next
            End If
        End If

        Dim linea As New DatosListados
        linea.Texto2 = traducirTexto(cn, "Otros_Datos:")
        lista.Add(linea)

        listaObservaciones = lista
    End Sub

    ''' <summary>
    ''' Builds the envelope data. Only the first BILLETEROHOTEL row matching codCliente is used, and
    ''' null columns become empty strings. When no row matches, listaResultado becomes an empty
    ''' list.
    ''' </summary>
    Public Sub CrearListadoSobre()

        Dim lista As New List(Of DatosListados)
        ' Default logo, kept when logotipo is empty or its template file is missing.
        Dim rutaLogo As String = Application.StartupPath & "\Logo.png"
        If Not IsDBNull(logotipo) OrElse logotipo.Length > 0 Then
            If File.Exists(Application.StartupPath & "\Plantillas\" & logotipo) Then
                rutaLogo = Application.StartupPath & "\Plantillas\" & logotipo
            End If
        End If
        ' codCliente is appended without quotes, so it must hold a numeric value.
        Dim Sql As String = "SELECT * FROM BILLETEROHOTEL WHERE ME=" & codCliente
        If cn.idCliente > -1 Then
            Sql = Sql & " AND CLIENTE=" & cn.idCliente
            If cn.tienda > -1 Then Sql = Sql & " AND TIENDA=" & cn.tienda
        End If

        Dim dr As System.Data.DataTableReader = cn.ConsultaBD_DataTableReader(Sql)
        If dr.Read = True Then
            Dim d As New DatosListados
            d.Texto8 = CStr(IIf(IsDBNull(dr.Item("NOMBRE")), "", dr.Item("NOMBRE")))
            d.Texto9 = CStr(IIf(IsDBNull(dr.Item("RUA")), "", dr.Item("RUA")))
            d.Texto10 = CStr(IIf(IsDBNull(dr.Item("CODPOSTAL")), "", dr.Item("CODPOSTAL")))
            d.Texto11 = CStr(IIf(IsDBNull(dr.Item("POBLACION")), "", dr.Item("POBLACION")))
            d.Texto12 = CStr(IIf(IsDBNull(dr.Item("CODPAIS")), "", dr.Item("CODPAIS")))
            d.Texto13 = CStr(IIf(IsDBNull(dr.Item("PAIS")), "", dr.Item("PAIS")))
            d.Texto14 = CStr(IIf(IsDBNull(dr.Item("PROVINCIA")), "", dr.Item("PROVINCIA")))

            d.Texto15 = CStr(IIf(IsDBNull(dr.Item("PAIS")), "", dr.Item("PAIS")))
            ' The logo path travels in Texto35 so the report can load the image itself.
            d.Texto35 = rutaLogo

            lista.Add(d)
        End If
        dr.Close()

        listaResultado = lista
    End Sub

    ''' <summary>
    ''' Returns the devuelto flag of the type 9 cash record for this ticket. When no record is found
    ''' the result stays True, so the ticket counts as already returned.
    ''' </summary>
    Private Function PagoLiquidacion(ByVal serieTicket As String, ByVal numTicket As Long) As Boolean
        Dim resultado As Boolean = True
        ' Single quotes in the series are doubled so the value stays inside the SQL string
        ' literal.
        Dim Consulta As String = "SELECT devuelto FROM CAJAS WHERE TIPODOC=9 AND NUMSERIE='" & Replace(serieTicket, "'", "''") & "' AND NUMDOCUMENTO=" & numTicket
        If cn.idCliente > -1 Then
            Consulta = Consulta & " AND idcliente=" & cn.idCliente
            If cn.tienda > -1 Then Consulta = Consulta & " AND idtienda=" & cn.tienda
        End If
        Dim dr As System.Data.DataTableReader = cn.ConsultaBD_DataTableReader(Consulta)
        If dr.Read Then resultado = CBool(dr.Item("devuelto"))
        dr.Close()
        ' Devuelve TRUE si ya se ha devuelto el importe
        Return resultado
    End Function

    ''' <summary>
    ''' Returns the concept text of the type 9 cash record, falling back to "Pago:" both when no row
    ''' exists and when concepto is null.
    ''' </summary>
    Private Function ConceptoLiquidacion(ByVal serieTicket As String, ByVal numTicket As Long) As String
        Dim resultado As String = "Pago:"
        Dim Consulta As String = "SELECT concepto,pagoDeposito FROM CAJAS WHERE TIPODOC=9 AND NUMSERIE='" & Replace(serieTicket, "'", "''") & "' AND NUMDOCUMENTO=" & numTicket
        If cn.idCliente > -1 Then
            Consulta = Consulta & " AND idcliente=" & cn.idCliente
            If cn.tienda > -1 Then Consulta = Consulta & " AND idtienda=" & cn.tienda
        End If
        Dim dr As System.Data.DataTableReader = cn.ConsultaBD_DataTableReader(Consulta)
        If dr.Read Then resultado = CStr(IIf(IsDBNull(dr.Item("concepto")), "Pago:", dr.Item("concepto")))
        dr.Close()
        Return resultado
    End Function

    ''' <summary>
    ''' Replaces listaResultado with a single row: the date in Fecha1, the text in Texto10 and the
    ''' amount in Numerico1.
    ''' </summary>
    Public Sub CrearListadoDescuento()

        Dim lista As New List(Of DatosListados)

        Dim item As New DatosListados
        item.Fecha1 = fechaDescuento
        item.Texto10 = textoDescuento
        item.Numerico1 = valorDescuento
        lista.Add(item)


        listaResultado = lista

    End Sub

End Class
