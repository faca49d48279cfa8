' Reads a sale's fiscal invoice number and voucher type from tbVentas, and translates text through
' the tbTraducciones table. Each method runs one query, reads at most the first row, and closes
' its reader before returning. When traducirTexto finds no row for a text, it calls
' AnyadirTraduccion to insert that text with a NULL translation.
Imports System.Data.SqlClient
Imports Utilidades
Imports Configuracion

Imports Tools
Imports System.Drawing.Printing
Imports ThoughtWorks.QRCode
Imports System.Data

Imports System.Xml.Serialization
Imports FacturacionElectronicaPV

Imports FacturacionElectronicaPV.DNIe
Imports FacturacionElectronicaPV.ServicioLPD
Imports FacturacionElectronicaPV.InterfazMensajesForm

Imports VB = Microsoft.VisualBasic
Imports ConexionBD

Partial Public Class GenerarListado

    ''' <summary>
    ''' Returns an empty string when the sale has no row or its NUM_FACTURARD is null.
    ''' </summary>
    Public Function ObtenerNumFacturaRD(ByVal bd As ConexionBD.ConexionBD, numVenta As Long) As String
        Dim cadenanumero As String = ""
        Dim bdDatos As DataTableReader
        bdDatos = bd.ConsultaBD_DataTableReader("SELECT V.NUM_FACTURARD, V.TIPO_COMPROBANTE_FACTURARD FROM tbVentas V WHERE V.NUM_VENTA = " & numVenta)
        If bdDatos.Read() Then
            cadenanumero = IIf(IsDBNull(bdDatos("NUM_FACTURARD")), "", bdDatos("NUM_FACTURARD"))
        End If
        bdDatos.Close()
        Return cadenanumero
    End Function


    ''' <summary>
    ''' Maps voucher type codes 1 to 4 to a label. For example, code 2 gives "Consumo". Any other
    ''' code, a null code or a missing sale gives an empty string.
    ''' </summary>
    Public Function ObtenerTipoFacturaRD(ByVal bd As ConexionBD.ConexionBD, numVenta As Long) As String
        Dim cadenanumero As String = ""
        Dim bdDatos As DataTableReader
        bdDatos = bd.ConsultaBD_DataTableReader("SELECT V.NUM_FACTURARD, V.TIPO_COMPROBANTE_FACTURARD FROM tbVentas V WHERE V.NUM_VENTA = " & numVenta)
        If bdDatos.Read() Then
            If Not IsDBNull(bdDatos("TIPO_COMPROBANTE_FACTURARD")) Then
                Select Case bdDatos("TIPO_COMPROBANTE_FACTURARD")
                    Case 1
                        cadenanumero = "Credito Fiscal"
                    Case 2
                        cadenanumero = "Consumo"
                    Case 3
                        cadenanumero = "Gubernamental"
                    Case 4
                        cadenanumero = "Especial de Exportación"
                End Select

            End If
        End If
        bdDatos.Close()
        Return cadenanumero
    End Function


    ''' <summary>
    ''' Falls back to the original text unless a non-empty translation exists. An unknown text is
    ''' registered on its first call, so later calls find its row and keep returning the original
    ''' until a translation is filled in.
    ''' </summary>
    Public Function traducirTexto(ByVal bd As ConexionBD.ConexionBD, ByVal origen As String) As String
        Dim textoTraducido As String = origen



        Dim bdDatos As DataTableReader
        ' Single quotes are doubled to stay inside the SQL literal, so O'Neil is sent as O''Neil.
        bdDatos = bd.ConsultaBD_DataTableReader("SELECT * FROM tbTraducciones WHERE Original = '" + Replace(origen, "'", "''") + "'")
        If bdDatos.Read() Then
            If Not IsDBNull(bdDatos("Traduccion")) Then
                If bdDatos("Traduccion").ToString.Length > 0 Then
                    textoTraducido = bdDatos("Traduccion").ToString
                End If

            End If
        Else

            'añadir la nueva traduccion a la tabla de traducciones
            Call AnyadirTraduccion(bd, origen)
        End If
        bdDatos.Close()

        Return textoTraducido

    End Function

    Private Sub AnyadirTraduccion(ByVal bd As ConexionBD.ConexionBD, ByVal texto As String)

        Dim idTraduccion As Long = 1
        Dim bdDatos As DataTableReader
        bdDatos = bd.ConsultaBD_DataTableReader("SELECT MAX(IdTraduccion) FROM tbtraducciones")
        If bdDatos.Read Then
            ' The new id is the current maximum plus one. For example, a maximum of 41 gives 42,
            ' and an empty table yields NULL, so the id becomes 1.
            idTraduccion = IIf(IsDBNull(bdDatos.Item(0)), 0, bdDatos.Item(0)) + 1
        End If
        bdDatos.Close()


        ' The translation is stored as NULL, so traducirTexto skips it and returns the original.
        bd.GrabacionBD("INSERT INTO tbtraducciones (IdTraduccion,Original,Traduccion) values (" & idTraduccion & ",'" + Replace(texto, "'", "''") + "',NULL)")

    End Sub


End Class
