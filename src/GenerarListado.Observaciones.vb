' Reads an abono's VAT and surcharge, and loads observation text for abonos, sales and the footer
' into the shared listaObservaciones field as DatosListados rows. Each observation loader builds a
' query from a document number held in a class field and can narrow it with bdConexion.idCliente
' and bdConexion.tienda. It then joins the texto of every returned row in idObservacion order and
' splits that string into rows of up to 255 characters. Each call replaces listaObservaciones
' entirely, so the loader that runs last decides what the list holds.
Imports System.Data.SqlClient
Imports ConexionBD.ConexionBD
Imports Utilidades
Imports Utilidades.Utilidades
Imports Utilidades.ToolTipE
Imports System.Drawing.Printing


Imports FacturacionElectronicaPV

Imports Microsoft.Reporting.WinForms

Partial Public Class GenerarListado


    ''' <summary>
    ''' Only the first returned row is read, and a null column becomes 0. If no row comes back, the
    ''' result is 0 and recargo keeps whatever value the caller passed in, so callers should set it
    ''' beforehand.
    ''' </summary>
    Friend Function ObtenerIVAAbono(conexion As ConexionBD.ConexionBD, idAbono As Long, ByRef recargo As Double) As Double
        Dim BaseImponible As Double = 0
        Dim IVA As Double = 0
        Dim consulta As String = "" & idAbono
        Dim drAbono As DataTableReader = conexion.ConsultaBD_DataTableReader(consulta)
        If drAbono.Read Then
            IVA = IIf(IsDBNull(drAbono("")), 0, drAbono(""))
            recargo = IIf(IsDBNull(drAbono("")), 0, drAbono(""))
        End If
        drAbono.Close()
        Return IVA
    End Function
    ''' <summary>
    ''' Body rows carry their text in Texto1. A final row always carries a translated text in
    ''' Texto2, so the list has at least one element even when there are no observations.
    ''' </summary>
    Private Sub CargarObservacionesAbono()

        Dim drDatosReport As List(Of DatosListados) = New List(Of DatosListados)

        Dim CadenaLarga As String = ""
        Dim consulta As String = "" & NumeroAbonoImprimir & ""

        ' The tienda filter is added only inside the customer branch. A tienda above -1 adds
        ' nothing when idCliente is -1 or lower.
        If bdConexion.idCliente > -1 Then

            consulta = consulta & " AND (idCliente = " & bdConexion.idCliente & ")"

            If bdConexion.tienda > -1 Then
                consulta = consulta & " AND (tienda = " & bdConexion.tienda & ")"
            End If
        End If

        ' Ordering by idObservacion fixes the order in which fragments are joined, so an
        ' observation stored across several rows comes back in sequence.
        consulta = consulta + " ORDER BY idObservacion"

        Dim dr As DataTableReader = bdConexion.ConsultaBD_DataTableReader(consulta)
        While dr.Read
            CadenaLarga = CadenaLarga & dr("texto")
        End While
        dr.Close()

        Dim Tamano As Integer = 255
        Dim i As Integer = 0
        Dim numFilas As Integer = 0

        ' For a 600-character string, 600 Mod 255 = 90, so numFilas = 600 \ 255 + 1 = 3 and Mid
        ' starts at positions 1, 256 and 511. A 510-character string divides evenly and gives 2
        ' rows.
        If CadenaLarga.Length > 0 Then
            If Len(CadenaLarga) > 0 Then

                If Len(CadenaLarga) Mod Tamano <> 0 Then
                    numFilas = Val((Len(CadenaLarga) \ Tamano) + 1)
                Else
                    numFilas = Val((Len(CadenaLarga) / Tamano))
                End If

                For i = 0 To numFilas - 1
                    ' Trim strips spaces at the edges of each chunk, so a space that falls on a
                    ' 255-character boundary is dropped from the output.
                    Dim Cadena As String = Trim(Mid(CadenaLarga, (Tamano * i) + 1, Tamano))

                    Dim drDatosReportHijo As DatosListados = New DatosListados
                    drDatosReportHijo.Texto1 = Cadena
                    drDatosReport.Add(drDatosReportHijo)
                Next
            End If
        End If

        Dim dsDatosReportHijo As DatosListados = New DatosListados
        dsDatosReportHijo.Texto2 = traducirTexto(bdConexion, "")
        drDatosReport.Add(dsDatosReportHijo)

        listaObservaciones = drDatosReport
    End Sub
    Private Sub CargarObservacionesVenta()

        Dim drDatosReport As List(Of DatosListados) = New List(Of DatosListados)

        Dim CadenaLarga As String = ""
        ' esPresupuesto selects observation type 2, and any other sale selects type 3.
        Dim consulta As String = "" & NumeroVentaImprimir & "" & IIf(esPresupuesto = True, " WHERE idTipoObservacion = 2", " WHERE idTipoObservacion = 3") & ""

        ' Work-order and pickup modes replace the whole query, which drops the type filter.
        ' esRecogida is tested last, so it wins if both flags are set.
        If esOrdenTrabajo = True Then
            consulta = "" & NumeroVentaImprimir & ""
        End If
        If esRecogida = True Then
            consulta = "" & NumeroVentaImprimir & ""
        End If
        ' The customer and store conditions are appended after whichever query was chosen above,
        ' so they apply in every mode.
        If bdConexion.idCliente > -1 Then
            consulta = consulta & " AND (idCliente = " & bdConexion.idCliente & ")"

            If bdConexion.tienda > -1 Then
                consulta = consulta & " AND (tienda = " & bdConexion.tienda & ")"
            End If
        End If

        consulta = consulta + " ORDER BY idObservacion"

        Dim dr As DataTableReader = bdConexion.ConsultaBD_DataTableReader(consulta)
        While dr.Read
            CadenaLarga = CadenaLarga & dr("texto")
        End While
        dr.Close()

        Dim Tamano As Integer = 255
        Dim i As Integer = 0
        Dim numFilas As Integer = 0

        If CadenaLarga.Length > 0 Then
            If Len(CadenaLarga) > 0 Then

                If Len(CadenaLarga) Mod Tamano <> 0 Then
                    numFilas = Val((Len(CadenaLarga) \ Tamano) + 1)
                Else
                    numFilas = Val((Len(CadenaLarga) / Tamano))
                End If

                For i = 0 To numFilas - 1
                    Dim Cadena As String = Trim(Mid(CadenaLarga, (Tamano * i) + 1, Tamano))

                    Dim drDatosReportHijo As DatosListados = New DatosListados
                    drDatosReportHijo.Texto1 = Cadena
                    drDatosReport.Add(drDatosReportHijo)
                Next
            End If
        End If

        Dim dsDatosReportHijo As DatosListados = New DatosListados
        dsDatosReportHijo.Texto2 = traducirTexto(bdConexion, "")
        drDatosReport.Add(dsDatosReportHijo)

        listaObservaciones = drDatosReport
    End Sub
    ''' <summary>
    ''' This works like the sale loader but has no type filter and no work-order or pickup
    ''' overrides.
    ''' </summary>
    Private Sub CargarObservacionesVentaGeneral()

        Dim drDatosReport As List(Of DatosListados) = New List(Of DatosListados)

        Dim CadenaLarga As String = ""
        Dim consulta As String = "" & NumeroVentaImprimir & ""

        If bdConexion.idCliente > -1 Then
            consulta = consulta & " AND (idCliente = " & bdConexion.idCliente & ")"

            If bdConexion.tienda > -1 Then
                consulta = consulta & " AND (tienda = " & bdConexion.tienda & ")"
            End If
        End If

        consulta = consulta + " ORDER BY idObservacion"

        Dim dr As DataTableReader = bdConexion.ConsultaBD_DataTableReader(consulta)
        While dr.Read
            CadenaLarga = CadenaLarga & dr("texto")
        End While
        dr.Close()

        Dim Tamano As Integer = 255
        Dim i As Integer = 0
        Dim numFilas As Integer = 0

        If CadenaLarga.Length > 0 Then
            If Len(CadenaLarga) > 0 Then

                If Len(CadenaLarga) Mod Tamano <> 0 Then
                    numFilas = Val((Len(CadenaLarga) \ Tamano) + 1)
                Else
                    numFilas = Val((Len(CadenaLarga) / Tamano))
                End If

                For i = 0 To numFilas - 1
                    Dim Cadena As String = Trim(Mid(CadenaLarga, (Tamano * i) + 1, Tamano))

                    Dim drDatosReportHijo As DatosListados = New DatosListados
                    drDatosReportHijo.Texto1 = Cadena
                    drDatosReport.Add(drDatosReportHijo)
                Next
            End If
        End If

        Dim dsDatosReportHijo As DatosListados = New DatosListados
        dsDatosReportHijo.Texto2 = traducirTexto(bdConexion, "")
        drDatosReport.Add(dsDatosReportHijo)

        listaObservaciones = drDatosReport
    End Sub
    ''' <summary>
    ''' The footer text comes from the first row only and goes into Texto49. Unlike the other
    ''' loaders, no trailing Texto2 row is added, so the list is empty when there is no text or no
    ''' row.
    ''' </summary>
    Private Sub CargarObservacionesPie()

        Dim drDatosReport As List(Of DatosListados) = New List(Of DatosListados)

        Dim CadenaLarga As String = ""
        Dim dr As DataTableReader = bdConexion.ConsultaBD_DataTableReader("")
        If dr.Read Then
            CadenaLarga = dr("")
        End If
        Dim Tamano As Integer = 255
        Dim i As Integer = 0
        Dim numFilas As Integer = 0

        If CadenaLarga.Length > 0 Then
            If Len(CadenaLarga) > 0 Then

                If Len(CadenaLarga) Mod Tamano <> 0 Then
                    numFilas = Val((Len(CadenaLarga) \ Tamano) + 1)
                Else
                    numFilas = Val((Len(CadenaLarga) / Tamano))
                End If

                For i = 0 To numFilas - 1
                    Dim Cadena As String = Trim(Mid(CadenaLarga, (Tamano * i) + 1, Tamano))

                    Dim drDatosReportHijo As DatosListados = New DatosListados
                    drDatosReportHijo.Texto49 = Cadena
                    drDatosReport.Add(drDatosReportHijo)
                Next
            End If
        End If

        listaObservaciones = drDatosReport
    End Sub


End Class
