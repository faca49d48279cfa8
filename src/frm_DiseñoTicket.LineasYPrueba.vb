' Lets the user lay out a printed ticket and run test prints. A click on any ct_datos box appends
' the content of txtSeleccionado, but only when both boxes share the same parent Tag, and the
' selection is then cleared. The buttons print through objImprimir, or open a printer notice when
' nombreImpresora is empty. The check boxes write their state to the database through conexion
' whenever they change. ct_datos_16 inserts a break on its own once its current line reaches the
' count in txtCaracteres.
Imports ConexionBD
Imports Redimensionar
Imports System.Drawing.Printing

Partial Public Class frm_DiseñoTicket
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drawn at the top-left corner with fuenteImpresion by the PrintPage handler.
    ''' </summary>
    Private textoImprimir As String
    ''' <summary>
    ''' The box whose text the next ct_datos click consumes; it is reset to Nothing after each
    ''' successful append.
    ''' </summary>
    Private txtSeleccionado As TextBox
    Private conexion As ConexionBD.ConexionBD
    Private objImprimir As Imprimir
    ''' <summary>
    ''' parametroImpresion1 and parametroImpresion2 are passed to both the character print and the
    ''' test ticket print.
    ''' </summary>
    Private parametroImpresion1 As String
    Private parametroImpresion2 As String
    ''' <summary>
    ''' Blocks re-entry, because assigning Text inside TextChanged raises TextChanged again.
    ''' </summary>
    Private insertandoSalto As Boolean
    Private fuenteImpresion As Font

    ''' <summary>
    ''' Nothing happens without a pending selection or when the parents' Tags differ. When the
    ''' selection's Tag is 1, the text is built from pieces chosen by the selection's Name;
    ''' otherwise its text is appended unchanged.
    ''' </summary>
    Private Sub ct_datos_Click(sender As Object, e As EventArgs) Handles ct_datos_20.Click, ct_datos_19.Click, ct_datos_17.Click, ct_datos_16.Click, ct_datos_15.Click, ct_datos_14.Click, ct_datos_13.Click, ct_datos_12.Click, ct_datos_11.Click, ct_datos_10.Click, ct_datos_9.Click, ct_datos_8.Click, ct_datos_7.Click, ct_datos_6.Click, ct_datos_5.Click, ct_datos_4.Click, ct_datos_3.Click, ct_datos_2.Click, ct_datos_1.Click, ct_datos_0.Click, ct_datos_18.Click
        Dim txt As TextBox = CType(sender, TextBox)
        If txtSeleccionado IsNot Nothing Then
            If txt.Parent.Tag = txtSeleccionado.Parent.Tag Then
                If txtSeleccionado.Tag = 1 Then
                    If txt.Text.Length > 0 Then
                        ' The Length check comes first because Substring(Length - 1, 1) would
                        ' throw on an empty box.
                        If txt.Text.Substring(txt.Text.Length - 1, 1) = "" Then txt.Text = txt.Text & ""
                    End If
                    Select Case txtSeleccionado.Name
                        Case ""
                            txt.Text = txt.Text & ""
                        Case ""
                            txt.Text = txt.Text & ""
                        Case ""
                            txt.Text = txt.Text & ""
                        Case ""
                            ' Only this branch adds a value from ObtenerValorCampo.
                            txt.Text = txt.Text & ObtenerValorCampo() & ""
                        Case ""
                            txt.Text = txt.Text & ""
                        Case ""
                            txt.Text = txt.Text & ""
                    End Select
                    ' Tag is already 1 inside this branch, so only the Name comparison picks the
                    ' form.
                    If (txtSeleccionado.Tag = 1) And (txtSeleccionado.Name = "") Then
                        txt.Text = txt.Text & "" & txtSeleccionado.Text & ""
                    Else
                        txt.Text = txt.Text & "" & txtSeleccionado.Text & ""
                    End If
                Else
                    txt.Text = txt.Text & txtSeleccionado.Text
                End If
                ' Restoring the colour, clearing the selection and stopping tmrResalto together
                ' mean the next click needs a fresh selection.
                txtSeleccionado.BackColor = objColorear.ObtenercolorTextBox
                txtSeleccionado = Nothing
                tmrResalto.Enabled = False
            End If
        End If
    End Sub

    Private Sub cmdImpCaracteres_Click(sender As Object, e As EventArgs) Handles cmdImpCaracteres.Click
        ' With no printer name, frmAvisoImpresora opens without blocking and nothing is printed.
        If nombreImpresora.Length > 0 Then
            objImprimir.ImprimirCaracteresImpresora(nombreImpresora, parametroImpresion1, parametroImpresion2, "", "")
        Else
            Dim aviso As New frmAvisoImpresora(conexion, objUtilidades)
            aviso.Show()
        End If
    End Sub

    ''' <summary>
    ''' The whole text goes onto one page; HasMorePages is never set, so longer text is cut off at
    ''' the page edge.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        e.Graphics.DrawString(textoImprimir, fuenteImpresion, Brushes.Black, 0F, 0F)
    End Sub

    Private Sub cmdPrueba_Click(sender As Object, e As EventArgs) Handles cmdPrueba.Click
        ' Val reads leading digits and ignores the rest, so "32abc" gives 32 and "abc" gives 0.
        objImprimir.ImprimirTicket(nombreImpresora, CInt(Val(txtCaracteres.Text)), -1L, "", "", parametroImpresion1, parametroImpresion2, False, False, False)
    End Sub

    ''' <summary>
    ''' Eight boxes get the limit; the others, ct_datos_16 among them, keep their own MaxLength.
    ''' </summary>
    Private Sub EstablecerLongitudMaxima(longitud As Integer)
        ct_datos_11.MaxLength = longitud
        ct_datos_12.MaxLength = longitud
        ct_datos_13.MaxLength = longitud
        ct_datos_14.MaxLength = longitud
        ct_datos_15.MaxLength = longitud
        ct_datos_17.MaxLength = longitud
        ct_datos_19.MaxLength = longitud
        ct_datos_20.MaxLength = longitud
    End Sub

    Private Sub GuardarCodBarras()
        Dim consulta As String = ""
        ' If the query returns a row, the setting is updated; otherwise a new one is inserted.
        Dim lector As DataTableReader = conexion.ConsultaBD_DataTableReader(consulta)
        If lector.Read() Then
            conexion.Update_BD_Local("", "" & IIf(chkCodBarras.Checked, "", "") & "", "")
        Else
            conexion.GrabacionBD("" & IIf(chkCodBarras.Checked, "", "") & "")
        End If
    End Sub

    Private Sub chkCodBarras_CheckedChanged(sender As Object, e As EventArgs) Handles chkCodBarras.CheckedChanged
        ' Saves on every change, including changes made from code.
        GuardarCodBarras()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' After the modal dialog closes, mInstancia is cleared and this form closes.
        Dim impresoras As New frm_Impresoras(conexion, objUtilidades.disco_num, objUtilidades.proc)
        impresoras.ShowDialog()
        mInstancia = Nothing
        Close()
    End Sub

    Private Sub ct_datos_16_TextChanged(sender As Object, e As EventArgs) Handles ct_datos_16.TextChanged
        If Not insertandoSalto Then
            Dim texto As String = ct_datos_16.Text
            ' If the caret is inside the text rather than at either end, only the text before it
            ' is measured.
            If Not (ct_datos_16.SelectionStart = ct_datos_16.TextLength) And ct_datos_16.SelectionStart <> 0 Then texto = Mid(texto, 1, ct_datos_16.SelectionStart)
            If SuperaCaracteres(texto) Then
                insertandoSalto = True
                ' The break goes in at the caret, and the caret then moves to the end of the text.
                ct_datos_16.Text = ct_datos_16.Text.Insert(ct_datos_16.SelectionStart, "")
                ct_datos_16.SelectionStart = ct_datos_16.TextLength
                insertandoSalto = False
            End If
        End If
    End Sub

    Private Function SuperaCaracteres(texto As String) As Boolean
        Dim resultado As Boolean = False
        Dim ultimaLinea As String = texto
        ' Mid counts from 1 and LastIndexOf from 0, so the offset is applied to turn the 0-based
        ' index into a starting point for the last line.
        If texto.Contains("") Then ultimaLinea = Mid(texto, texto.LastIndexOf("") + 2)
        ' Reaching the limit counts as going over it. With a limit of 32, a 32-character line
        ' returns True. If txtCaracteres does not hold a number, no limit applies.
        Dim limite As Double
        If Double.TryParse(txtCaracteres.Text, limite) AndAlso ultimaLinea.Length >= limite Then resultado = True
        Return resultado
    End Function

    Private Sub ct_datos_9_Resize(sender As Object, e As EventArgs) Handles ct_datos_9.Resize
    End Sub

    Private Sub ct_datos_9_TextChanged(sender As Object, e As EventArgs) Handles ct_datos_9.TextChanged
    End Sub

    Private Sub lbl_datos_10_TextChanged(sender As Object, e As EventArgs) Handles lbl_datos_10.TextChanged
    End Sub

    Private Sub chkMostrarPUnit_CheckedChanged(sender As Object, e As EventArgs) Handles chkMostrarPUnit.CheckedChanged
        GuardarMostrarPUnit(chkMostrarPUnit.Checked)
    End Sub

    ''' <summary>
    ''' Deleting first and then inserting leaves a single stored value rather than adding another
    ''' one each time.
    ''' </summary>
    Private Sub GuardarMostrarPUnit(mostrar As Boolean)
        conexion.Delete_BD_Local("", "")
        If mostrar Then
            conexion.Insert_BD_Local("", "", "")
        Else
            conexion.Insert_BD_Local("", "", "")
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the query yields no rows; only the first row is read.
    ''' </summary>
    Private Function SinRegistros() As Boolean
        Dim lector As DataTableReader = conexion.ConsultaBD_DataTableReader("")
        If lector.Read() Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub ct_datos_10_TextChanged(sender As Object, e As EventArgs) Handles ct_datos_10.TextChanged
    End Sub
End Class
