' Builds a ticket header from company fields that the user switches on or off, edits line by line
' and can mark as centred, with a live preview. Each toggle's handler passes its stored field text
' to ValidaOnOff. Switching a field on appends a line to ListaCabecera through InsertarLinea and
' points txtEditar at that line; switching it off blanks the line through QuitaOnOff. Every change
' ends in VuelcaListadoEnControles, which redraws up to eight preview boxes from the list. Load
' must run first: it builds the Imprimir object and makes sure the design table exists, and while
' it loads, bIniciando stops any lines being added.
Imports System.IO
Imports ConexionBD
Imports Utilidades
Partial Public Class frm_DisTicketOnOff
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Connection used for the table check, the vales count and for deriving the path of the design
    ''' database.
    ''' </summary>
    Private objConexionBD As ConexionBD.ConexionBD

    ''' <summary>
    ''' True only while Load runs. While it is set, InsertarLinea adds nothing and returns -1.
    ''' </summary>
    Private bIniciando As Boolean
    Private intIDTienda As Integer
    ''' <summary>
    ''' Company field texts. ValidaOnOff uses one of them as the line text when its toggle is
    ''' switched on.
    ''' </summary>
    Private NombreEmpresa As String
    Private Direccion1 As String
    Private Poblacion As String
    Private Provincia As String
    Private Telefono1 As String
    Private CIF As String
    Private WEB As String
    Private Email As String
    Private strNomTicket As String
    Private strImpresora As String
    Private intIDTerminal As Integer
    Private objImprimir As Imprimir
    Private strPathDataBase As String

    Private Sub frm_DisTicketOnOff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bIniciando = True
        objImprimir = New Imprimir(objConexionBD, intIDTienda)
        ' The same Imprimir instance is also assigned to Ticket and c_imp, so all three refer to
        ' one object.
        Ticket = objImprimir : c_imp = objImprimir
        ' Removes the file name from the connection's DataSource and adds the design file name, so
        ' C:\datos\tpv.mdb gives C:\datos\Tabla_ConfigDisTicket.mdb.
        strPathDataBase = objConexionBD.conexion.DataSource.Replace(Path.GetFileName(objConexionBD.conexion.DataSource), "") & "Tabla_ConfigDisTicket.mdb"
        ' The table check runs before the components and tickets are loaded, all while bIniciando
        ' is still True.
        Consulta_TablaConfigDisTicket_DisEnLinea_Nota1()
        CargarComponentes()
        Cargar_tickets()
        bIniciando = False
    End Sub

    ''' <summary>
    ''' Returns True when at least one VALES row has today's date in FECHA.
    ''' </summary>
    Public Function ExisteValeActivo() As Boolean
        Dim bResultado As Boolean = False
        Dim strFormatoFecha As String = "MM/dd/yyyy"
        Dim bSql86 As Boolean = False
        Dim objTable As DataTableReader
        Dim strSQL As String

        If LCase(objConexionBD.conexion.ConnectionString).Contains("access2003") Or _
            LCase(objConexionBD.conexion.ConnectionString).Contains("\tpv_impresionv3.mdb") Then
            bSql86 = True
            strFormatoFecha = "MM/dd/yyyy"
        End If

        ' Both bounds are today's date, written month/day/year inside # delimiters as Access date
        ' literals expect. This counts today's rows when FECHA holds a date with no time.
        strSQL = "SELECT COUNT(*) AS TOTAL" & _
                    " FROM VALES" & _
                    " WHERE FECHA >=#" & _
                    Format(DateTime.Now, strFormatoFecha) & "# AND FECHA<=#" & Format(DateTime.Now, strFormatoFecha) & "#"

        objTable = objConexionBD.ConsultaBD_DataTableReader(strSQL)
        ' The result stays False if no row is read. The reader is closed before returning in both
        ' cases.
        If objTable.Read Then
            If objTable("TOTAL") > 0 Then bResultado = True
        End If
        objTable.Close()

        Return bResultado
    End Function

    Private Sub cmd_Salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    Private Sub txtComentarioFinal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Shows the characters left: with a MaxLength of 200 and 150 typed, the label shows 50.
        lblCaracteres.Text = txtComentarioFinal.MaxLength - txtComentarioFinal.Text.Length
        lbl_txtComentarioFinal.Text = txtComentarioFinal.Text
    End Sub

    'Inserta en la lista un nuevo valor, siempre lo añade al final de la lista
    Private Function InsertarLinea(ByVal valor As String) As String

        If bIniciando = False Then
            ' An empty value is stored as one space, so the line counts as used in QuitaOnOff's
            ' emptiness scan and in the preview.
            If Len(valor) = 0 Then valor = " "
            Dim intIndexListBox As Integer = -1
            ListaCabecera.Items.Add(valor)
            ' A new line always goes at the end, so its index is Count - 1; the third line gets 2.
            ' The index is kept in txtEditar.Tag so txtEditar_TextChanged writes edits back to
            ' that line.
            intIndexListBox = ListaCabecera.Items.Count - 1
            txtEditar.Tag = intIndexListBox
            txtEditar.Text = valor
            txtEditar.Focus()
            InsertarLinea = intIndexListBox
        Else
            ' -1 tells the caller that no line was created.
            InsertarLinea = -1
        End If
    End Function

    Private Sub cmdImprimirPrueba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirPrueba.Click
        ' Saves the design before printing, so the test ticket uses what is on screen.
        Call cmdGuardarDiseño_Click(cmdGuardarDiseño, Nothing)
        strNomTicket = txtNomTicket.Text
        objImprimir.ImprimirTicket1(strNomTicket, intIDTerminal, strImpresora, -1, "", 0, 0, Nothing)
    End Sub

    Private Sub ValidaOnOffNombre() Handles btnOnOffNombre.CambiaValor
        ValidaOnOff(btnOnOffNombre, NombreEmpresa)
    End Sub

    Private Sub QuitaOnOff(ByVal objbtnOnOff As btnOnOff)
        Dim bEmpty As Boolean
        Dim i As Integer

        ' A toggle with Linea -1 has no line, so there is nothing to remove.
        If (objbtnOnOff.Linea > -1) Then
            txtEditar.Tag = -1
            txtEditar.Text = ""
            ' The line is blanked rather than removed, so the Linea indexes held by other toggles
            ' keep pointing at their own lines.
            ListaCabecera.Items.Item(objbtnOnOff.Linea) = ""
            objbtnOnOff.Linea = -1

            'Comprobamos que el listado esté vacío y lo vaciamos
            bEmpty = True
            ' i starts at 0. The scan stops at the first non-empty entry.
            While bEmpty And i < ListaCabecera.Items.Count
                If Len(ListaCabecera.Items.Item(i)) > 0 Then
                    bEmpty = False
                End If
                i += 1
            End While
            ' When every entry is blank the list is cleared, so the next insertion starts again at
            ' index 0.
            If bEmpty = True Then ListaCabecera.Items.Clear()

        End If
    End Sub

    Private Sub ValidaOnOffDireccion() Handles btnOnOffDireccion.CambiaValor
        ValidaOnOff(btnOnOffDireccion, Direccion1)
    End Sub

    Private Sub ValidaOnOff(ByVal objbtnOnOff As btnOnOff, ByVal strTextoControl As String)
        If objbtnOnOff.Valor = True Then
            ' Each switch-on appends a fresh line. A line blanked by an earlier switch-off stays
            ' in the list as an empty entry.
            objbtnOnOff.Linea = InsertarLinea(strTextoControl)
            txtEditar.Visible = True
        Else
            QuitaOnOff(objbtnOnOff)
            txtEditar.Visible = False
        End If

        VuelcaListadoEnControles()
    End Sub

    Private Sub ValidaOnOffPoblacion() Handles btnOnOffPoblacion.CambiaValor
        ValidaOnOff(btnOnOffPoblacion, Poblacion)
    End Sub

    Private Sub btnOnOffNombre_Centrado_CheckedChanged() Handles btnOnOffNombre.Centrado_CheckedChanged
        ValidaCentrado(btnOnOffNombre)
    End Sub

    Private Sub ValidaCentrado(ByVal objbtnOnOff As btnOnOff)
        ' Any runtime error here is skipped and the preview is still redrawn.
        On Error Resume Next
        If objbtnOnOff.Linea <> -1 And objbtnOnOff.Valor = True Then
            Dim Cad As String
            Cad = ListaCabecera.Items.Item(objbtnOnOff.Linea)
            If objbtnOnOff.chkCentrado.Checked Then
                ' The InStr check adds the centring marker only once. Unchecking removes every
                ' occurrence of it.
                If InStr(Cad, strCentrado) = 0 Then
                    ListaCabecera.Items.Item(objbtnOnOff.Linea) = Cad & strCentrado
                End If
            Else
                ListaCabecera.Items.Item(objbtnOnOff.Linea) = Replace(Cad, strCentrado, "")
            End If
        End If
        VuelcaListadoEnControles()
        On Error GoTo 0
    End Sub

    Private Sub btnOnOffDireccion_Centrado_CheckedChanged() Handles btnOnOffDireccion.Centrado_CheckedChanged
        ValidaCentrado(btnOnOffDireccion)
    End Sub

    Private Sub btnOnOffPoblacion_Centrado_CheckedChanged() Handles btnOnOffPoblacion.Centrado_CheckedChanged
        ValidaCentrado(btnOnOffPoblacion)
    End Sub

    Private Sub VuelcaListadoEnControles()
        Dim lngIndex As Integer, i As Integer
        Dim objControl As TextBox
        Dim bCentrado As Boolean

        ' Boxes cCabeceraAccion1 to cCabeceraAccion8 are hidden and cleared first, so boxes no
        ' longer needed do not keep old text.
        For i = 1 To 8
            objControl = Me.Controls.Find(cCabeceraAccion & i, True)(0)
            objControl.Visible = False
            objControl.Text = ""
        Next

        lngIndex = 1
        ' Only non-empty lines fill boxes, in list order, so blank entries leave no gaps: "A", "",
        ' "B" fill boxes 1 and 2.
        For i = 0 To ListaCabecera.Items.Count - 1
            bCentrado = False
            Dim strCadena As String = ListaCabecera.Items.Item(i)
            ' The marker is only a flag. It is removed from the shown text and turned into centred
            ' alignment.
            If InStr(strCadena, strCentrado) <> 0 Then
                bCentrado = True
                strCadena = Replace(strCadena, strCentrado, "")
            End If
            If Len(strCadena) > 0 Then
                objControl = Me.Controls.Find(cCabeceraAccion & lngIndex, True)(0)
                objControl.Visible = True
                objControl.Text = strCadena
                If bCentrado Then
                    objControl.TextAlign = HorizontalAlignment.Center
                Else
                    objControl.TextAlign = HorizontalAlignment.Left
                End If
                lngIndex += 1
            End If
        Next
    End Sub

    Private Sub ValidaOnOffProvincia() Handles btnOnOffProvincia.CambiaValor
        ValidaOnOff(btnOnOffProvincia, Provincia)
    End Sub

    Private Sub ValidaOnOffCIF() Handles btnOnOffCIF.CambiaValor
        ValidaOnOff(btnOnOffCIF, CIF)
    End Sub

    Private Sub ValidaOnOffWeb() Handles btnOnOffWeb.CambiaValor
        ValidaOnOff(btnOnOffWeb, WEB)
    End Sub

    Private Sub ValidaOnOffTelefono() Handles btnOnOffTelefono.CambiaValor
        ValidaOnOff(btnOnOffTelefono, Telefono1)
    End Sub

    Private Sub ValidaOnOffEmail() Handles btnOnOffEmail.CambiaValor
        ValidaOnOff(btnOnOffEmail, Email)
    End Sub

    Private Sub btnOnOffProvincia_Centrado_CheckedChanged() Handles btnOnOffProvincia.Centrado_CheckedChanged
        ValidaCentrado(btnOnOffProvincia)
    End Sub

    Private Sub btnOnOffCIF_Centrado_CheckedChanged() Handles btnOnOffCIF.Centrado_CheckedChanged
        ValidaCentrado(btnOnOffCIF)
    End Sub

    Private Sub btnOnOffWeb_Centrado_CheckedChanged() Handles btnOnOffWeb.Centrado_CheckedChanged
        ValidaCentrado(btnOnOffWeb)
    End Sub

    Private Sub btnOnOffTelefono_Centrado_CheckedChanged() Handles btnOnOffTelefono.Centrado_CheckedChanged
        ValidaCentrado(btnOnOffTelefono)
    End Sub

    Private Sub btnOnOffEmail_Centrado_CheckedChanged() Handles btnOnOffEmail.Centrado_CheckedChanged
        ValidaCentrado(btnOnOffEmail)
    End Sub

    Private Sub Labels_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNomTicket.TextChanged, txtCambio.TextChanged, txtEntrega.TextChanged, txtTotalFinal.TextChanged, txtTotal.TextChanged, txtPUnit.TextChanged, txtDescripcion.TextChanged, txtUds.TextChanged, txtDireccion.TextChanged, txtTelefono.TextChanged, txtDNI.TextChanged, _
    txtCliente.TextChanged, txtEmpleado.TextChanged, txtCuota.TextChanged, txtBase.TextChanged, txtNomImpuesto.TextChanged, txtComentarioFinal.TextChanged, txtGracias.TextChanged, txtImpuestosIncluidos.TextChanged, txtFormaPago.TextChanged, txtPoblacion.TextChanged
        On Error Resume Next
        ' Each source control is mirrored into its preview box, "lbl_" plus its own name, e.g.
        ' txtCambio updates lbl_txtCambio. If none exists, the error is skipped and nothing is
        ' copied.
        Dim TextControl As TextBox = Me.Controls.Find("lbl_" & sender.Name, True)(0)
        If Not IsNothing(TextControl) Then
            TextControl.Text = sender.Text
        End If
        On Error GoTo 0
    End Sub

    Private Sub txtEditar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEditar.TextChanged
        ' A Tag of -1, set by QuitaOnOff, means no line is being edited, so only the preview is
        ' refreshed.
        If txtEditar.Tag <> -1 Then
            Dim strCadena As String
            Dim bCentrado As Boolean = False
            strCadena = ListaCabecera.Items.Item(txtEditar.Tag)
            If InStr(strCadena, strCentrado) <> 0 Then
                bCentrado = True
            End If
            ' The edited text replaces the whole entry, so the centring marker is put back at the
            ' end when it was present. An emptied line keeps a single space, as InsertarLinea does,
            ' so it still counts as used.
            ListaCabecera.Items.Item(txtEditar.Tag) = IIf(Len(txtEditar.Text) = 0, " ", txtEditar.Text) & IIf(bCentrado = True, strCentrado, "")
        End If

        ' Redraws the preview even when no line is selected.
        VuelcaListadoEnControles()
    End Sub

    'Crea la tabla de diseño del ticket con la columna Nota1 si no existe
    Private Sub Consulta_TablaConfigDisTicket_DisEnLinea_Nota1()
        Dim objCon As System.Data.Common.DbConnection = objConexionBD.conexion
        Dim dtbl As DataTable = Nothing
        Dim ds As New DataSet

        Dim bResult As Boolean = False

        ' A failing schema read or CREATE is skipped, so the form still opens.
        On Error Resume Next
        dtbl = objCon.GetSchema("Tables")

        bResult = False
        Dim i As Integer = 0
        ' Looks for strTabla_DisTicket among the table names returned by the schema and stops at
        ' the first match.
        While i < dtbl.Rows.Count And bResult = False
            If dtbl.Rows(i).Item("TABLE_NAME").ToString = strTabla_DisTicket Then
                bResult = True
            End If
            i += 1
        End While

        If bResult = False Then
            ' The check and the CREATE both go through the main connection, not the file at
            ' strPathDataBase. The new table has an auto-numbered CODIGO primary key and a Nota1
            ' text column of up to 255 characters, empty by default.
            Dim strSQL As String = "CREATE TABLE " & strTabla_DisTicket & " ("
            strSQL = strSQL & "CODIGO COUNTER CONSTRAINT NC_CODIGO PRIMARY KEY, "
            strSQL = strSQL & "Nota1 TEXT(255) DEFAULT '')"
            objConexionBD.GrabacionBD(strSQL)
        End If
        On Error GoTo 0
    End Sub
End Class
