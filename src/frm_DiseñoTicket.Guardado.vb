' Builds and saves the receipt layout in the local table tbDiseñoTicket, where each row pairs a
' line number (NumLinea) with its text (CamposTickets), and drives the highlighting of the design
' form. CrearDiseñoPredefinido and cmdGuardarDiseño_Click both delete every row before inserting,
' so each call replaces the whole layout. cmdAceptarCaracteres_Click rewrites a single row and
' then reloads the lines. The label click handler marks one control as the current selection and
' starts tmrResalto, which makes that control blink. All database work goes through the shared
' conBD field, and TextoSQL doubles quotes before values are placed inside SQL text.
Imports System.Data.OleDb
Imports Redimensionar
Imports System.Drawing.Bitmap
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Math
Imports ConexionBD
Imports Configuracion
Imports Utilidades
Imports System.Windows.Forms.ToolTip
Imports Impresora_Datos.BD
Imports System.Drawing.Printing

Partial Public Class frm_DiseñoTicket
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Provides the focus, normal and zoom colours used by the selection and blink code.
    ''' </summary>
    Private tColor As Redimensionar.Colorear
    ''' <summary>
    ''' Holds the control clicked last; the timer blinks it, and the next click restores its normal
    ''' colour.
    ''' </summary>
    Private CajaTextoDiseño As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Written into CamposTickets by cmdAceptarCaracteres_Click.
    ''' </summary>
    Private strTabla As String
    Private conBD As ConexionBD.ConexionBD

    ''' <summary>
    ''' Rows 0 to 4 are written only when tbCopiaSeguridad has a row, so with an empty backup the
    ''' layout starts at row 5. Rows 5 to 14 are always written as fixed literal text.
    ''' </summary>
    Public Sub CrearDiseñoPredefinido()
        conBD.Delete_BD_Local("tbDiseñoTicket", "")
        Dim Linea As String
        ' Only the first row of the backup is read.
        Dim lectorCopiaSeguridad As DataTableReader = conBD.ConsultaBD_DataTableReader("tbCopiaSeguridad")
        If lectorCopiaSeguridad.Read Then 'Si existe una versión anterior guardada
            Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 0 & ","
            Linea = Linea & "'" & TextoSQL(lectorCopiaSeguridad.Item("EmpresaCabecera")) & "')"
            conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")

            Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 1 & ","
            Linea = Linea & "'" & TextoSQL(lectorCopiaSeguridad.Item("Titulo_Cabecera")) & "')"
            conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")

            Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 2 & ","
            ' Row 2 joins both address fields, separated by a space.
            Linea = Linea & "'" & TextoSQL(lectorCopiaSeguridad.Item("Cabecera_Dir1")) & " " & TextoSQL(lectorCopiaSeguridad.Item("Cabecera_Dir2")) & "')"
            conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")

            Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 3 & ","
            ' Row 3 takes its first part from ObtenerEmpresa_Cabecera rather than from the backup,
            ' followed by "Fax:" and TelefonoFax.
            Linea = Linea & "'" & TextoSQL(ObtenerEmpresa_Cabecera()) & " " & "Fax:" & TextoSQL(lectorCopiaSeguridad.Item("TelefonoFax")) & "')"
            conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")

            Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 4 & ","
            Linea = Linea & "'" & TextoSQL(lectorCopiaSeguridad.Item("Cabecera_Web")) & "')"
            conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")

        End If
        Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 5 & ","
        Linea = Linea & "'DatosArticulos')"
        conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")

        Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 6 & ","
        Linea = Linea & "'DatosFiscales')"
        conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")

        Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 7 & ","
        Linea = Linea & "'DatosCliente')"
        conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")

        Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 8 & ","
        Linea = Linea & "'DatosPie')"
        conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")

        Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 9 & ","
        Linea = Linea & "'Ct_datos_5')"
        conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")

        Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 10 & ","
        Linea = Linea & "'Ct_datos_6')"
        conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")

        Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 11 & ","
        Linea = Linea & "'Ct_datos_7')"
        conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")

        Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 12 & ","
        Linea = Linea & "'Ct_datos_8')"
        conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")

        Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 13 & ","
        Linea = Linea & "'Ct_datos_9')"
        conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")

        Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 14 & ","
        Linea = Linea & "'Ct_datos_10')"
        conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")


    End Sub

    ''' <summary>
    ''' fr_cabecera stays disabled while the rows are rewritten and is enabled again at the end.
    ''' </summary>
    Private Sub cmdGuardarDiseño_Click(sender As System.Object, e As System.EventArgs) Handles cmdGuardarDiseño.Click
        Dim Linea As String
        fr_cabecera.Enabled = False
        conBD.Delete_BD_Local("tbDiseñoTicket", "")

        ' Controls.Find searches nested containers; indexing with (0) throws if no control with
        ' that name exists. Row 16 is skipped here because it may need several rows.
        For i = 0 To 20
            If i <> 16 Then
                Dim ct_texto As System.Windows.Forms.TextBox = Controls.Find("ct_datos_" & i, True)(0)

                Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & i & ","
                ' Doubling single quotes keeps the text inside the SQL string literal.
                Linea = Linea & "'" & ct_texto.Text.Replace("'", "''") & "')"
                conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")
            End If
        Next
        ' Text of exactly 250 characters still fits in the single row 16.
        If ct_datos_16.TextLength <= 250 Then
            Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & 16 & ","
            Linea = Linea & "'" & ct_datos_16.Text.Replace("'", "''") & "')"
            conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")
        Else
            Dim contadorLinea As Integer = 16
            Dim contadorCaracteres As Integer = 0
            ' Over 250 characters the text is split into 250-character rows: row 16, then from row
            ' 21 on, past the rows 17 to 20 that the loop above wrote. For example, 600 characters
            ' go to rows 16 (1-250), 21 (251-500) and 22 (501-600).
            While contadorCaracteres < ct_datos_16.TextLength
                Linea = "INSERT INTO tbDiseñoTicket(NumLinea,CamposTickets) values(" & contadorLinea & ","
                Linea = Linea & "'" & Mid(ct_datos_16.Text, contadorCaracteres + 1, 250).Replace("'", "''") & "')"
                conBD.Insert_BD_Local("tbDiseñoTicket", Linea, "")
                contadorLinea += 1

                ' This jump happens only once, after the first chunk, because the counter moves
                ' past 17 after that.
                If contadorLinea = 17 Then
                    contadorLinea = 21
                End If
                contadorCaracteres += 250
            End While
        End If


        ' tbNumLineas is left with one row holding the trimmed line count, inserted without quotes
        ' so it goes in as a number.
        conBD.GrabacionBD("DELETE FROM tbNumLineas")
        conBD.GrabacionBD("INSERT INTO tbNumLineas(NumLineas) values(" & Trim(lblNumLineas.Text) & ")")
        fr_cabecera.Enabled = True
        ' MostrarGuardado(True) is called after a save, and Button1 calls it with False.
        MostrarGuardado(True)
    End Sub


    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        MostrarGuardado(False)
    End Sub


    ''' <summary>
    ''' An empty box targets row 38; otherwise the typed number picks the row, and the same number
    ''' goes to OcultarEditarCaracteres. CargarLineas then reloads the lines so the form shows the
    ''' change.
    ''' </summary>
    Private Sub cmdAceptarCaracteres_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptarCaracteres.Click
        If txtCaracteres.Text.Length = 0 Then
            conBD.Update_BD_Local("tbDiseñoTicket", "NumLinea=38", "CamposTickets='" & strTabla & "'")
            OcultarEditarCaracteres(38)
        Else
            conBD.Update_BD_Local("tbDiseñoTicket", "NumLinea=" & txtCaracteres.Text, "CamposTickets='" & strTabla & "'")
            OcultarEditarCaracteres(txtCaracteres.Text)
        End If

        CargarLineas()
        MostrarGuardado(True)
    End Sub

    Private Sub txtCaracteres_GotFocus(sender As Object, e As System.EventArgs) Handles txtCaracteres.GotFocus

        txtCaracteres.BackColor = tColor.ObtenerColor_Foco

    End Sub
    ''' <summary>
    ''' Whatever character textoSoloNumeros returns replaces the typed key.
    ''' </summary>
    Private Sub txtCaracteres_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCaracteres.KeyPress
        Dim c As New Comprobaciones
        e.KeyChar = c.textoSoloNumeros(e.KeyChar)
    End Sub
    Private Sub txtCaracteres_LostFocus(sender As Object, e As System.EventArgs) Handles txtCaracteres.LostFocus
        txtCaracteres.BackColor = tColor.ObtenercolorTextBox

    End Sub


    ''' <summary>
    ''' Shared by all the listed labels. The previous selection gets its normal colour back, and the
    ''' sender becomes the new selection. The section that holds the sender's parent gets the zoom
    ''' colour, and the other two get frDatosCabecera's colour. A parent with any other name leaves
    ''' the section colours as they were.
    ''' </summary>
    Private Sub lbl_datos_3_Click(sender As Object, e As System.EventArgs) Handles lbl_datos_0.Click, lbl_datos_1.Click, lbl_datos_10.Click, lbl_datos_11.Click, lbl_datos_12.Click, lbl_datos_13.Click, lbl_datos_2.Click, lbl_datos_20.Click, lbl_datos_21.Click, lbl_datos_3.Click, lbl_datos_4.Click, lbl_datos_5.Click, lbl_datos_6.Click, lbl_datos_7.Click, lbl_datos_8.Click, lbl_datos_9.Click
        If CajaTextoDiseño IsNot Nothing Then
            CajaTextoDiseño.BackColor = tColor.ObtenercolorTextBox
        End If
        Dim ZoomColor As Color = tColor.ObtenercolorZoom2
        Dim backcolorOriginal As Color = frDatosCabecera.BackColor
        ' txtSeleccionado is set to the same control.
        CajaTextoDiseño = sender : txtSeleccionado = sender
        Select Case CajaTextoDiseño.Parent.Name
            Case "fr_cabecera"
                frDiseñoCabecera.BackColor = ZoomColor
                frDiseñoFiscales.BackColor = backcolorOriginal
                frDiseñoPie.BackColor = backcolorOriginal
            Case "frDiseñoFiscales"
                frDiseñoCabecera.BackColor = backcolorOriginal
                frDiseñoFiscales.BackColor = ZoomColor
                frDiseñoPie.BackColor = backcolorOriginal

            Case "frDiseñoPie"
                frDiseñoCabecera.BackColor = backcolorOriginal
                frDiseñoFiscales.BackColor = backcolorOriginal
                frDiseñoPie.BackColor = ZoomColor
        End Select
        ' When the sender is named ct_datos_10, its text switches between a nine-dash line and
        ' empty.
        If sender.name = "ct_datos_10" Then
            ' Contains combined with equal length means the text is exactly the dash line; dashes
            ' mixed with other text get replaced by the plain line.
            If (ct_datos_10.Text.Contains("---------") And ct_datos_10.Text.Length = "---------".Length) Then
                ct_datos_10.Text = ""
            Else
                ct_datos_10.Text = "---------"
            End If
        End If
        ' The timer runs until something else disables it, and the current selection keeps
        ' blinking.
        tmrResalto.Enabled = True
    End Sub

    ''' <summary>
    ''' Each tick swaps between the focus and normal colours, which makes the selection blink.
    ''' </summary>
    Private Sub tmrResalto_Tick(sender As Object, e As System.EventArgs) Handles tmrResalto.Tick
        If CajaTextoDiseño.BackColor = tColor.ObtenerColor_Foco Then
            CajaTextoDiseño.BackColor = tColor.ObtenercolorTextBox
        Else
            CajaTextoDiseño.BackColor = tColor.ObtenerColor_Foco
        End If
    End Sub

    ''' <summary>
    ''' Nothing and DBNull both become an empty string, so missing backup fields are stored as empty
    ''' text.
    ''' </summary>
    Private Function TextoSQL(valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return CStr(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Starts from Empresa_Cabecera and replaces it with EmpresaCabecera from the first
    ''' serverconfig row when a row exists.
    ''' </summary>
    Private Function ObtenerEmpresa_Cabecera() As String
        Dim rst As DataTableReader
        Dim strEjecucion As String
        Dim valorEmpresa As String

        valorEmpresa = Empresa_Cabecera

        strEjecucion = "SELECT * FROM serverconfig"
        rst = conBD.ConsultaBD_DataTableReader(strEjecucion)
        If rst.Read Then
            valorEmpresa = rst.Item("EmpresaCabecera")
        End If
        Return valorEmpresa
    End Function
End Class
