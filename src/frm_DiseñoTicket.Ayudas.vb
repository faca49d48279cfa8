''' <summary>
''' The terminal's ticket printer, and the steps of the designer that the form calls by name.
''' </summary>
Partial Public Class frm_DiseñoTicket

    ''' <summary>The ticket printer that the terminal has set up, or "" when it has none.</summary>
    Private Function ImpresoraDeTickets() As String
        Dim impresora As DataRow = ImpresoraTerminal.Impresora(mBD, mIdEquipo, "TICKETS")
        Return If(impresora Is Nothing, "", CStr(impresora("NombreImpresora")))
    End Function

    ''' <summary>The unit price fits on the ticket only when a line holds 32 characters or more.</summary>
    Private Function ConfigurarPrecioUnitarioTicket() As Boolean
        Return Val(txtCaracteres.Text) >= 32
    End Function

    ''' <summary>The text of the field chosen to add to a line.</summary>
    Private Function ObtenerValorCampo() As String
        Return If(txtSeleccionado Is Nothing, "", txtSeleccionado.Text)
    End Function

    ''' <summary>Shows the characters per line that were accepted and limits the lines to them.</summary>
    Private Sub OcultarEditarCaracteres(caracteres As Object)
        txtCaracteres.Text = CStr(caracteres)
        EstablecerLongitudMaxima(CInt(Val(caracteres)))
    End Sub

    ''' <summary>The company name that heads the ticket, as loaded from Empresa.</summary>
    Private ReadOnly Property Empresa_Cabecera As String
        Get
            Return lbl_datos_0.Text
        End Get
    End Property
End Class
