' Loads the ticket text settings and general print settings from the database into form fields,
' then decides whether the unit-price toggle stays on. ConfiguracionGeneralTicket reads the ticket
' configuration row first, then one general catalog row whose columns come from the Sql field,
' then a revision query. The ticket character width and the revision result together set
' btnOnOffPUnitario.
Partial Public Class frm_DisTicketOnOff
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the column list placed between SELECT_TOP_1 and FROM_CATALOGOS_SISTEMA when the
    ''' general settings query is built.
    ''' </summary>
    Dim Sql As String
    Dim res As Integer
    Dim resGeneral As Boolean

    Dim msj_encabezado As String
    Dim msj_desBilletes As String
    Dim msj_desMonedas As String
    Dim msj_primeraLinea As String
    Dim msj_segundaLinea As String
    Dim msj_terceraLinea As String
    Dim msj_lineaFinal As String
    Dim msj_txtCobroFecha As String
    Dim formatoPuntos As String
    Dim msjCentrarLineas1 As String
    Dim msjCentrarLineas2 As String
    Dim numCaracteres As Integer

    Private Sub ConfiguracionGeneralTicket()
        ' These defaults stand when no configuration row is found, and res also falls back to 2
        ' when the Review column is null.
        res = 2
        resGeneral = False

        Dim rDr, rDRG As DataTableReader
        'OBTENER CONFIGURACION DEL TICKET'
        rDr = BD.ConsultaBD_DataTableReader(Sql_Configuracion_Tickets)
        If rDr.Read = True Then
            ' Each null column becomes an empty string, so the text fields never hold DBNull.
            msj_encabezado = IIf(IsDBNull(rDr(CFG_Tickets.Encabezado)) = True, "", rDr(CFG_Tickets.Encabezado))
            msj_desBilletes = IIf(IsDBNull(rDr(CFG_Tickets.DesBillete)) = True, "", rDr(CFG_Tickets.DesBillete))
            msj_desMonedas = IIf(IsDBNull(rDr(CFG_Tickets.DesMoneda)) = True, "", rDr(CFG_Tickets.DesMoneda))
            msj_primeraLinea = IIf(IsDBNull(rDr(CFG_Tickets.primeraLinea)) = True, "", rDr(CFG_Tickets.primeraLinea))
            msj_segundaLinea = IIf(IsDBNull(rDr(CFG_Tickets.segundaLinea)) = True, "", rDr(CFG_Tickets.segundaLinea))
            msj_terceraLinea = IIf(IsDBNull(rDr(CFG_Tickets.terceraLinea)) = True, "", rDr(CFG_Tickets.terceraLinea))
            msj_lineaFinal = IIf(IsDBNull(rDr(CFG_Tickets.LineaFinal)) = True, "", rDr(CFG_Tickets.LineaFinal))
            msj_txtCobroFecha = IIf(IsDBNull(rDr(CFG_Tickets.txtCobroDia)) = True, "", rDr(CFG_Tickets.txtCobroDia))

            res = IIf(IsDBNull(rDr(CFG_Tickets.Review)) = True, 2, rDr(CFG_Tickets.Review))
            rDr.Close()
        End If

        'OBTENER CONFIGURACION GENERALES'
        Dim Sql1 As String = SELECT_TOP_1 & Sql & FROM_CATALOGOS_SISTEMA
        rDRG = BD.ConsultaBD_DataTableReader(Sql1)
        If rDRG.Read = True Then
            formatoPuntos = IIf(IsDBNull(rDRG(CFG_Impresora.FormatoImpresion)) = True, "", rDRG(CFG_Impresora.FormatoImpresion))
            ' A null width falls back to VAL_32.
            numCaracteres = IIf(IsDBNull(rDRG(CFG_General.NumCaracteresTicket)) = True, VAL_32, rDRG(CFG_General.NumCaracteresTicket))
            msjCentrarLineas1 = IIf(IsDBNull(rDRG(CFG_Tickets.CentrarEncabezado)) = True, "", rDRG(CFG_Tickets.CentrarEncabezado))
            msjCentrarLineas2 = IIf(IsDBNull(rDRG(CFG_Tickets.CentrarDesglose)) = True, "", rDRG(CFG_Tickets.CentrarDesglose))
        End If
        lblNumCaracteres.Text = CStr(numCaracteres)
        ' A width below VAL_32 switches the toggle off and runs its change handler. For example, a
        ' width of 24 turns it off if it was on.
        If numCaracteres < VAL_32 Then
            If btnOnOffPUnitario.Valor = True Then
                btnOnOffPUnitario.Valor = False
                btnOnOffPUnitario_CambiaValor()
            End If
        End If

        ' Any row from the revision query sets resGeneral to False, and an empty result sets it to
        ' True.
        Dim r As DataTableReader = BD.ConsultaBD_DataTableReader(Sql_Revision_Tickets)
        If r.Read = True Then
            resGeneral = False
        Else
            resGeneral = True
        End If
        ' The toggle ends on only when the revision query returned no rows and the width is at
        ' least VAL_32. This overwrites the earlier assignment without calling the change handler
        ' again.
        btnOnOffPUnitario.Valor = resGeneral AndAlso numCaracteres >= VAL_32
    End Sub

End Class
