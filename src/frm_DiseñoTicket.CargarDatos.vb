' Lays out the ticket-design form and fills it from the database. On load, `PantallaInicial` runs
' the loaders in order: company header labels from `Empresa`, the settings for the named printer,
' the maximum line count and checkbox states from `Impresora`, and then the stored lines from
' `LineasImpresora` into the `ct_datos_` boxes. The line count loaded first feeds each `Imprimir`
' built later, and that object reports how many lines remain. The plus and minus buttons change
' the count label, and its change handler shows or hides the minus button. The preset button
' rebuilds the lines and shows the saved frame in place of the buttons.
Imports ConexionBD

Partial Public Class frm_DiseñoTicket
    Inherits System.Windows.Forms.Form

    Dim tipo As String
    Dim numLineasMaxTicket As Integer
    Dim nombreImpresora, anchuraTicket As String
    Dim BD As ConexionBD.ConexionBD
    Dim imprimir As Imprimir
    Dim linea1 As String
    Dim linea2 As String
    Dim cargando As Boolean

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click, Button3.Click
        ' `mInstancia` is cleared before `Close`, so the stored instance no longer refers to this
        ' closed form.
        mInstancia = Nothing
        Close()
    End Sub

    'INICIAR
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' `PantallaInicial` must run first: it loads `numLineasMaxTicket`, which the `Imprimir`
        ' below needs.
        PantallaInicial()
        imprimir = New Imprimir(BD, numLineasMaxTicket)
        ' The same `Imprimir` is also kept in `objImprimir` for use outside this method.
        objImprimir = imprimir
    End Sub

#Region "CARGAR DATOS"

    Sub PantallaInicial()
        CargarDatosCabecera()
        CargarDatosImpresora()
        CargarDatosIniciales()
        CargarLineas()
        frGrabado.Visible = False
        ' `frGrabado` sits where the button panel is, so `MostrarGuardado` can swap one for the
        ' other in the same spot.
        frGrabado.Location = fr_botones.Location
        cmdYoutube.Location = cmdAyuda.Location
        ' The video button takes the help button's place. `MGS` shows video and hides help,
        ' `AUTOPAGO` does the reverse, and any other type keeps the designer's visibility.
        If tipo = "MGS" Then
            cmdAyuda.Visible = False
            cmdYoutube.Visible = True
        End If
        cmdYoutube.Location = cmdAyuda.Location
        If tipo = "AUTOPAGO" Then
            cmdAyuda.Visible = True
            cmdYoutube.Visible = False
        End If
    End Sub

    Private Sub cmdYoutube_Click(sender As Object, e As EventArgs) Handles cmdYoutube.Click
        ' Opens the help video with the system's default handler.
        Process.Start("https://www.youtube.com/watch?v=wnW9Fe5R158")
    End Sub
    Sub CargarDatosCabecera()
        Dim datosTiket As DataTableReader
        Dim consulta As String
        ' The column names come from the text boxes' `Name` properties, so those control names
        ' must match columns in `Empresa`. `ct_datos_2` is skipped, so from `lbl_datos_2` on, each
        ' label shows the column of the box one number higher.
        consulta = "SELECT " & ct_datos_0.Name &
            ", " & ct_datos_1.Name &
            ", " & ct_datos_3.Name &
            ", " & ct_datos_4.Name &
            ", " & ct_datos_5.Name &
            ", " & ct_datos_6.Name &
            ", " & ct_datos_7.Name &
            " FROM Empresa "

        datosTiket = BD.ConsultaBD_DataTableReader(consulta)
        ' Only the first row is read; with no row, the labels keep their designer text.
        If datosTiket.Read Then
            'Cabecera
            lbl_datos_0.Text = IIf(IsDBNull(datosTiket.Item(ct_datos_0.Name)), "(Nombre del punto de venta)", datosTiket.Item(ct_datos_0.Name))
            lbl_datos_1.Text = IIf(IsDBNull(datosTiket.Item(ct_datos_1.Name)), "(CIF del punto de venta)", datosTiket.Item(ct_datos_1.Name))
            lbl_datos_2.Text = IIf(IsDBNull(datosTiket.Item(ct_datos_3.Name)), "(Dirección del punto de venta)", datosTiket.Item(ct_datos_3.Name))
            lbl_datos_3.Text = IIf(IsDBNull(datosTiket.Item(ct_datos_4.Name)), "(Localidad del punto de venta)", datosTiket.Item(ct_datos_4.Name))
            lbl_datos_4.Text = IIf(IsDBNull(datosTiket.Item(ct_datos_5.Name)), "(Provincia del punto de venta)", datosTiket.Item(ct_datos_5.Name))
            lbl_datos_5.Text = IIf(IsDBNull(datosTiket.Item(ct_datos_6.Name)), "(Teléfono)", datosTiket.Item(ct_datos_6.Name))
            lbl_datos_6.Text = IIf(IsDBNull(datosTiket.Item(ct_datos_7.Name)), "(Correo electrónico)", datosTiket.Item(ct_datos_7.Name))
        End If
    End Sub
    Sub CargarDatosIniciales()
        Dim datosTiket As DataTableReader
        Dim consulta As String
        consulta = "SELECT NumLineasMaxTicket FROM Impresora"
        datosTiket = BD.ConsultaBD_DataTableReader(consulta)
        If datosTiket.Read Then
            ' A null value gives 0, and with no row the previous value stays.
            numLineasMaxTicket = IIf(IsDBNull(datosTiket.Item("NumLineasMaxTicket")), 0, datosTiket.Item("NumLineasMaxTicket"))
        End If
        chkMostrarPUnit.Checked = ConfigurarPrecioUnitarioTicket()
        chkCodBarras.Checked = MostrarCodBarras(BD)
    End Sub

    Friend Function MostrarCodBarras(BD As ConexionBD.ConexionBD) As Boolean
        Dim consulta As String = "SELECT CodBarras FROM Impresora"
        Dim datos As DataTableReader
        datos = BD.ConsultaBD_DataTableReader(consulta)
        If datos.Read Then
            ' True only when the stored text is exactly "S"; any other value, null included, gives
            ' False.
            Return IIf(datos.Item("CodBarras").ToString = "S", True, False)
        Else
            Return False
        End If
    End Function

    Sub CargarDatosImpresora()
        Dim datosTiket As DataTableReader
        ' Single quotes in the printer name are doubled so the name fits inside the SQL string
        ' literal.
        datosTiket = BD.ConsultaBD_DataTableReader("SELECT Caracteres, Tamano, Logotipo, LogotipoTicket, CodBarras FROM Impresora WHERE Impresora = '" & Replace(nombreImpresora, "'", "''") & "';")
        If datosTiket.Read Then
            txtCaracteres.Text = IIf(IsDBNull(datosTiket.Item("Caracteres")), "Caracteres", datosTiket.Item("Caracteres"))
            anchuraTicket = IIf(IsDBNull(datosTiket.Item("Tamano")), "", datosTiket.Item("Tamano"))
            ' The character width of the ticket decides how many lines are offered. The placeholder
            ' word shown for a null width is no number, and sets no limit.
            EstablecerLongitudMaxima(CInt(Val(txtCaracteres.Text)))
            parametroImpresion1 = IIf(IsDBNull(datosTiket.Item("Logotipo")), "", datosTiket.Item("Logotipo"))
            parametroImpresion2 = IIf(IsDBNull(datosTiket.Item("LogotipoTicket")), "", datosTiket.Item("LogotipoTicket"))
            ' Any width that contains "caj", in any case, hides the barcode checkbox.
            If LCase(anchuraTicket).Contains("caj") Then
                chkCodBarras.Visible = False
            End If
        Else
            ' No settings row for this printer: the warning frame is laid over `frHijo` in its
            ' place.
            frAvisoImpresora.Location = frHijo.Location
            frAvisoImpresora.Visible = True
        End If
    End Sub

    Private Sub LimpiarDatosLineas()
        ct_datos_0.Text = ""
        ct_datos_1.Text = ""
        ct_datos_2.Text = ""
        ct_datos_3.Text = ""
        ct_datos_4.Text = ""
        ct_datos_5.Text = ""
        ct_datos_6.Text = ""
        ct_datos_7.Text = ""
        ct_datos_8.Text = ""
        ct_datos_9.Text = ""
        ct_datos_10.Text = ""
        ct_datos_11.Text = ""
        ct_datos_12.Text = ""
        ct_datos_13.Text = ""
        ct_datos_14.Text = ""
        ct_datos_15.Text = ""
        ct_datos_16.Text = ""
        ct_datos_17.Text = ""
        ct_datos_18.Text = ""
        ct_datos_19.Text = ""
        ct_datos_20.Text = ""
    End Sub

    Sub CargarLineas()
        ' `cargando` stays True while the boxes are filled in code, and goes back to False at the
        ' end.
        cargando = True
        ' Empty every box first, so no old text remains when the table now has fewer rows.
        LimpiarDatosLineas()
        Dim i As Integer = 0
        Dim datosTiket As DataTableReader
        Dim imp As Imprimir
        Dim linea As String = ""

        Dim consulta As String = "SELECT Linea FROM LineasImpresora ORDER BY id"
        datosTiket = BD.ConsultaBD_DataTableReader(consulta)
        While datosTiket.Read
            linea = IIf(IsDBNull(datosTiket.Item("Linea")), "", datosTiket.Item("Linea"))
            Dim ctl As TextBox
            ' Row index `i` picks the box. Rows 0 to 15, and row 18, each go into their own box.
            ' Every other row from 16 on is appended to `ct_datos_16`. With 20 rows, rows 16, 17
            ' and 19 end up joined in `ct_datos_16`, and row 18 goes to `ct_datos_18`.
            If i >= 16 And i <> 18 Then
                ctl = ct_datos_16
                ctl.Text = ctl.Text + linea
            Else
                ctl = Me.Controls.Find("ct_datos_" + CStr(i), True)(0)
                If linea.Length > ctl.MaxLength Then     'Para permitir ponerle muchas líneas, porque si se mete con teclado el control significa ppmio de muchos caracteres
                    ' Only the own-box branch is cut to `MaxLength`; text appended to
                    ' `ct_datos_16` is not cut.
                    linea = linea.Substring(0, ctl.MaxLength)
                End If
                ctl.Text = linea
            End If
            i = i + 1
        End While

        ' A fresh `Imprimir` counts the lines still free, using the maximum loaded earlier.
        imp = New Imprimir(BD, numLineasMaxTicket)
        lblNumLineas.Text = imp.numLineasDisponibles()
        cargando = False
    End Sub

    Private Sub cmdAyuda_Click(sender As Object, e As EventArgs) Handles cmdAyuda.Click
        ' If the help file is absent, nothing happens.
        If System.IO.File.Exists(Application.StartupPath & "\Ayuda\DiseñoTicket.swf") Then
            Process.Start(Application.StartupPath & "\Ayuda\DiseñoTicket.swf")
        End If
    End Sub
#End Region

#Region "NUMERO LIENAS"
    Private Sub lblNumLineas_TextChanged(sender As Object, e As EventArgs) Handles lblNumLineas.TextChanged
        Dim numLineas As Integer = lblNumLineas.Text
        ' At zero or below the minus button is hidden, so clicking cannot take the count under
        ' zero. For example, 1 minus one gives 0, and the minus button disappears.
        If numLineas <= 0 Then
            cmdMenos.Visible = False
        Else
            cmdMenos.Visible = True
        End If

    End Sub

    Private Sub cmdMas_Click(sender As Object, e As EventArgs) Handles cmdMas.Click
        ' Changing the text fires `lblNumLineas_TextChanged`, which decides whether the minus
        ' button shows.
        lblNumLineas.Text = CInt(lblNumLineas.Text) + 1

    End Sub

    Private Sub cmdMenos_Click(sender As Object, e As EventArgs) Handles cmdMenos.Click
        lblNumLineas.Text = CInt(lblNumLineas.Text) - 1

    End Sub


#End Region

    Private Sub cmdPredefinido_Click(sender As Object, e As EventArgs) Handles cmdPredefinido.Click
        ' The header frame is disabled while the preset design is written and the boxes are
        ' reloaded, then enabled again.
        fr_cabecera.Enabled = False
        CrearDiseñoPredefinido()
        CargarLineas()
        fr_cabecera.Enabled = True
        MostrarGuardado(True)
    End Sub

    ''' <summary>
    ''' `activar` True shows the saved frame and hides the buttons; False does the opposite.
    ''' </summary>
    Sub MostrarGuardado(activar As Boolean)
        frGrabado.Visible = activar
        fr_botones.Visible = Not activar
    End Sub

End Class
