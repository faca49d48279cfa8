' Windows form for choosing which installed printer a terminal uses for each of three jobs:
' tickets, listings and labels. The terminal name is looked up from the disk and process values
' given at construction. A selection panel sets the job type, then reads any saved row for that
' terminal and type into the editing panel. Clicking the brand, width and list buttons records
' choices in form fields. Aceptar then inserts or updates the row, depending on whether a row was
' found, and marks the terminal's process as not updated.
Imports ConexionBD
Imports Utilidades
Imports Redimensionar
Imports System.IO
Imports System.Drawing.Printing

Public Class frm_Impresoras
    ''' <summary>
    ''' Combined with proc, each with quotes doubled, to match the disco column of config_TPV_pcs in
    ''' ObtenerTerminal.
    ''' </summary>
    Dim disco As String = ""
    Dim proc As String = ""
    ''' <summary>
    ''' Replaced in lanzarPrincipal when the connection string contains a known marker; the DALSATIX
    ''' value makes the form skip the selection panel and close on Aceptar, Cancelar or Salir.
    ''' </summary>
    Dim CarpetaPlantillas As String = "@TipoGT"


    Dim cTemaPantalla As Colorear

    ''' <summary>
    ''' Empty while the selection panel is showing; "I", "IL" or "IE" once tickets, listings or
    ''' labels were chosen.
    ''' </summary>
    Dim sTipo_GT As String = ""
    Dim clsBD As ConexionBD.ConexionBD

    Shared _Instance As frm_Impresoras

    Dim sTipoImpresora As String = ""
    ''' <summary>
    ''' Set by inicializaControlesImpresora from whether a row exists; cargaClase uses it to choose
    ''' between insert and update.
    ''' </summary>
    Dim bExisteImpresora As Boolean = False
    ''' <summary>
    ''' Brand index set by the Epson (0), Samsung (1) or Otros (2) buttons, or preset to 2 for
    ''' listings; saved into the iTipoImpresora column.
    ''' </summary>
    Dim iModelo As Integer = -1
    Dim iTipo As Integer = -1 '0 Term - 1 Matricial
    Dim sTipoLetra As String = ""
    Dim sTerminal As String = ""

    ''' <summary>
    ''' clsBD, disco and proc are assigned before lanzarPrincipal because it reads the connection
    ''' and passes disco and proc to Colorear.
    ''' </summary>
    Public Sub New(_bd As ConexionBD.ConexionBD, disco As String, proc As String)

        clsBD = _bd
        Me.disco = disco
        Me.proc = proc
        lanzarPrincipal()

    End Sub

    Public Sub New()

        clsBD = ConexionBD.ConexionBD.AbrirConexion()
        disco = "@SistemaGestion"
        proc = "@IDProcesoRep"
        lanzarPrincipal()
    End Sub
    ''' <summary>
    ''' Reuses one live form. When it already exists and is not disposed, the given connection,
    ''' disco and proc are ignored and the existing form is only activated.
    ''' </summary>
    Shared ReadOnly Property Instance(ByVal _bd As ConexionBD.ConexionBD, ByVal disco As String, ByVal proc As String) As frm_Impresoras
        Get
            If _Instance Is Nothing OrElse _Instance.IsDisposed Then

                _Instance = New frm_Impresoras(_bd, disco, proc)
            Else

                _Instance.Activate()
            End If

            Return _Instance
        End Get
    End Property


    ''' <summary>
    ''' Hides the flag first, so any error skipped by On Error Resume Next leaves it hidden. With
    ''' idCliente 5 and tienda 2 the query ends "where cliente = 5 and tienda = 2". With idCliente
    ''' -1 there is no filter, and the first row read is used.
    ''' </summary>
    Private Sub cbBandera()
        '...................................................................
        'Atención con la bandera de los restaurantes.
        '...................................................................
        On Error Resume Next
        Bandera.Image = Nothing
        Bandera.Visible = False

        Dim sSql As String = "Select Bandera from config_TPV_restaurantes "
        If clsBD.idCliente > -1 Then
            sSql = sSql & " where cliente = " & clsBD.idCliente
            If clsBD.tienda > -1 Then
                sSql = sSql & " and tienda = " & clsBD.tienda
            End If
        End If
        Dim dt As DataTableReader = clsBD.ConsultaBD_DataTableReader(sSql)
        If dt.Read Then
            If File.Exists(Application.StartupPath & "\recursos\" & dt("Bandera")) Then
                Bandera.Load(Application.StartupPath & "\recursos\" & dt("Bandera"))
                Bandera.Visible = True
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before resizing and coloring, because both walk the form's
    ''' controls. cTemaPantalla is created here because Impresoras_Load reads its bar color.
    ''' </summary>
    Sub lanzarPrincipal()
        InitializeComponent()

        Dim obj As New Redimensionar.Redimensionar
        obj.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
        cTemaPantalla = New Redimensionar.Colorear(clsBD.conexion, disco, proc)

        cTemaPantalla.ColorearFormulario(Me)
        ' UCase makes the marker match case-insensitively; the first matching marker wins.
        If UCase(clsBD.conexion.connectionstring).Contains("LORDARIO") Then
            CarpetaPlantillas = "fichaBandera"
        ElseIf UCase(clsBD.conexion.connectionstring).Contains("BRIDELIO") Then
            CarpetaPlantillas = "bridelio"
        ElseIf UCase(clsBD.conexion.connectionstring).Contains("DALSATIX") Then
            CarpetaPlantillas = "DALSATIX"
        End If

        cbBandera()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal, for example O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function TextoSQL(ByVal sValor As String) As String
        Return Replace(sValor, "'", "''")
    End Function

    Private Sub cmd_Salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Salir.Click
        ' An empty sTipo_GT means the selection panel is showing, so Salir closes the form.
        ' Otherwise it returns to the selection panel. DALSATIX always closes.
        If CarpetaPlantillas = "DALSATIX" Then
            _Instance = Nothing
            Me.Close()
        Else
            If sTipo_GT = "" Then
                _Instance = Nothing
                Me.Close()
            Else
                fr_AltaImpresora.Visible = False
                frSeleccion.Visible = True
                cmdEliminar.Visible = False
                sTipo_GT = ""
            End If
        End If
    End Sub

    Private Sub cmdAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAyuda.Click
        ' For a title "DeVenta - Impresoras" this looks for video\impresoras.chm under the startup
        ' folder.
        If System.IO.File.Exists(Application.StartupPath & "\video\" & LCase(Replace(lblTitulo.Text, "DeVenta - ", "")) & ".chm") Then
            System.Diagnostics.Process.Start(Application.StartupPath & "\video\" & LCase(Replace(lblTitulo.Text, "DeVenta - ", "")) & ".chm")
        Else
            MsgBox("No se ha encontrado el archivo de ayuda para la opción " & LCase(Replace(lblTitulo.Text, "DeVenta - ", "")) & ". Entre en la carpeta " & _
                   Application.StartupPath & " y descarguelo de nuevo.", MsgBoxStyle.Information, "Ayuda")
        End If

    End Sub

    Private Sub Impresoras_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The terminal must be known before any job type is chosen, since every later query
        ' filters on it.
        sTerminal = ObtenerTerminal()
        fr_AltaImpresora.Top = 25
        fr_AltaImpresora.Left = 25

        Cargar_Impresoras()


        Me.BackColor = cTemaPantalla.ObtenerColor_Barras



        cmdYoutube.Location = cmdAyuda.Location
        If CarpetaPlantillas = "fichaBandera" Then
            cmdAyuda.Visible = False
            cmdYoutube.Visible = True
        End If
        ' With any other CarpetaPlantillas value, both buttons keep their designer visibility.
        If CarpetaPlantillas = "" Then
            cmdAyuda.Visible = True
            cmdYoutube.Visible = False
        End If


        frHijo.Top = fr_cabecera.Height + 1
        fr_botones.Top = fr_cabecera.Height + frHijo.Height + 2
        ' DALSATIX skips the selection panel and opens the listados editor directly.
        If CarpetaPlantillas = "DALSATIX" Then cmdListados_Click(cmdListados, Nothing)

    End Sub

    ''' <summary>
    ''' Opens a fixed web address with the system's default handler.
    ''' </summary>
    Private Sub cmdYoutube_Click(sender As Object, e As EventArgs) Handles cmdYoutube.Click
        System.Diagnostics.Process.Start("https://www.youtube.com/user/lordario2007")

    End Sub

    Private Sub cmdTickets_Click(sender As Object, e As EventArgs) Handles cmdTickets.Click
        frSeleccion.Visible = False
        Label2.Visible = True
        fr_AltaImpresora.Visible = True

        sTipo_GT = "I"
        sTipoImpresora = "TICKETS"
        lblTitAlta.Text = "Impresora " & cmdTickets.Text & " - Parámetros"
        inicializaControlesImpresora()

    End Sub
    Private Sub cmdListados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdListados.Click
        frSeleccion.Visible = False
        Label2.Visible = False
        fr_AltaImpresora.Visible = True

        sTipo_GT = "IL"
        sTipoImpresora = "LISTADOS"
        ' Listings have no brand or width buttons, so brand 2 and width 0 are preset; saving then
        ' writes iTipoImpresora 2 and iModeloImpresora -1.
        iModelo = 2
        iTipo = 0
        lblTitAlta.Text = "Impresora " & cmdListados.Text & " - Parámetros"
        inicializaControlesImpresora()
    End Sub

    Private Sub cmdEtiquetas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEtiquetas.Click

        frSeleccion.Visible = False
        fr_AltaImpresora.Visible = True

        sTipo_GT = "IE"
        sTipoImpresora = "ETIQUETAS"
        lblTitAlta.Text = "Impresora " & cmdEtiquetas.Text & " - Parámetros"
        inicializaControlesImpresora()
    End Sub


    '------------------------------------------------------------------------
    'Rutina para alta, modificación y borrado de impresoras enlazadas  a ellas *******************************
    '------------------------------------------------------------------------
    Private Sub Cargar_Impresoras()

        lb_Impresoras.Items.Clear()
        ' Fills the list from the printers installed on this machine, not from the database.
        For Each strPrinter As String In PrinterSettings.InstalledPrinters
            lb_Impresoras.Items.Add(strPrinter.ToString)
        Next

    End Sub

    Private Sub lb_Impresoras_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb_Impresoras.Click
        txtImpresora.Text = lb_Impresoras.SelectedItem
        ' For tickets and labels the first click only reveals the brand panel; later clicks call
        ' Cargar_Modelo. Listings call it at once.
        If sTipoImpresora = "TICKETS" Or sTipoImpresora = "ETIQUETAS" Then
            If Not frModelo.Visible Then
                frModelo.Visible = True
            Else
                Cargar_Modelo()
            End If
        Else
            Cargar_Modelo()
        End If
    End Sub

    Private Sub inicializaControlesImpresora()

        ' Reads the saved row for the chosen job type on this terminal. sTipoImpresora is always
        ' one of the three fixed values set by the selection buttons.
        Dim sSql As String = "select NombreImpresora, iModeloImpresora, iTipoImpresora, sTipoLetra " & _
                             " from config_TPV_impresoras " & _
                             " where sTipoImpresora = '" & sTipoImpresora & "' " & _
                             " and terminal = '" & TextoSQL(sTerminal) & "'"
        Dim dt As DataTableReader = clsBD.ConsultaBD_DataTableReader(sSql)
        If dt.Read Then
            txtImpresora.Text = IIf(IsDBNull(dt("NombreImpresora")), "", dt("NombreImpresora"))
            If sTipoImpresora = "TICKETS" Or sTipoImpresora = "ETIQUETAS" Then
                frModelo.Visible = True
                ' Only highlights the saved brand; buttons not named here keep their current
                ' color.
                Select Case dt("iTipoImPresora")
                    Case 0
                        cmdEpson.BackColor = Color.Yellow
                    Case 1
                        cmdSamsung.BackColor = Color.Yellow
                    Case 2
                        cmdOtros.BackColor = Color.Yellow
                End Select
                frTipo.Visible = True
                ' A stored value that compares equal to True (the -1 written by cargaClase when
                ' iTipo is 0) means Térmica.
                If dt("iModeloImpresora") = True Then '1 pulgada
                    cmdTermica.BackColor = Color.Yellow
                    cmdMatricial.BackColor = Color.White
                Else '1/2 pulgada
                    cmdTermica.BackColor = Color.White
                    cmdMatricial.BackColor = Color.Yellow
                End If
            Else
                frModelo.Visible = False
                frTipo.Visible = False
            End If

            cmdEliminar.Visible = True
            bExisteImpresora = True
        Else
            txtImpresora.Text = ""
            frTipo.Visible = False
            frModelo.Visible = False

            cmdEliminar.Visible = False

            bExisteImpresora = False
        End If

    End Sub

    Public Function ObtenerTerminal() As String

        ' Empty when the PC is not registered, which makes all printer rows for this form share an
        ' empty terminal.
        Dim dt As DataTableReader = clsBD.ConsultaBD_DataTableReader("select Terminal from config_TPV_pcs where disco='" & TextoSQL(disco) & TextoSQL(proc) & "'")
        If dt.Read Then
            Return IIf(IsDBNull(dt("Terminal")), "", dt("Terminal"))
        Else
            Return ""
        End If

    End Function

    Private Sub cmdCancelar_Click_1(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        If CarpetaPlantillas = "DALSATIX" Then
            Me.Close()
        Else
            fr_AltaImpresora.Visible = False
            frSeleccion.Visible = True
            fm_boton.Visible = False
            sTipo_GT = ""
        End If
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        cargaClase()
        If CarpetaPlantillas = "DALSATIX" Then
            Me.Close()
        Else
            fr_AltaImpresora.Visible = False
            frSeleccion.Visible = True
            fm_boton.Visible = False
            sTipo_GT = ""
        End If
    End Sub

    ''' <summary>
    ''' Each assignment is prefixed with a comma and passed whole to the insert or update helper.
    ''' Brand iModelo goes to iTipoImpresora, and width iTipo 0 becomes -1 (else 0) in
    ''' iModeloImpresora.
    ''' </summary>
    Private Sub cargaClase()
        Dim sCampos As String = ""

        sCampos = sCampos & ", NombreImpresora = '" & TextoSQL(txtImpresora.Text) & "'"
        sCampos = sCampos & ", terminal = '" & TextoSQL(sTerminal) & "'"
        sCampos = sCampos & ", sTipoImpresora = '" & sTipoImpresora & "'"
        sCampos = sCampos & ", iTipoImpresora = '" & iModelo & "'"
        sCampos = sCampos & ", iModeloImpresora = '" & IIf(iTipo = 0, -1, 0) & "'"
        sCampos = sCampos & ", sTipoLetra = '" & sTipoLetra & "'"
        sCampos = sCampos & ", fechaUltAct = getdate()"

        ' Updating matches on terminal and job type, the same key that
        ' inicializaControlesImpresora reads with.
        If bExisteImpresora = False Then

            '--------------> Inserto
            clsBD.Insert_BD_Local("Impresoras", sCampos, "")
        Else

            '---------------> Actualizo
            clsBD.Update_BD_Local("Impresoras", sCampos, " where terminal = '" & TextoSQL(sTerminal) & "' and sTipoImpresora = '" & sTipoImpresora & "'")
        End If

        ' Resets the actualizado flag for the config_TPV_pcs row whose idProceso equals the job
        ' type.
        clsBD.GrabacionBD("update config_TPV_pcs set actualizado = 0 where terminal = '" & TextoSQL(sTerminal) & "' and idProceso = '" & sTipoImpresora & "'")
    End Sub

    Private Sub cmdEpson_Click(sender As Object, e As EventArgs) Handles cmdEpson.Click
        iModelo = 0
        ' Each brand button also fixes the font value saved with the row; Otros saves it empty.
        sTipoLetra = "6x12"
        cmdEpson.BackColor = Color.Yellow
        cmdSamsung.BackColor = Color.White
        cmdOtros.BackColor = Color.White
        frTipo.Visible = True
        Cargar_Modelo()
    End Sub

    Private Sub cmdSamsung_Click(sender As Object, e As EventArgs) Handles cmdSamsung.Click
        iModelo = 1
        sTipoLetra = "ANSI 12x4"
        cmdEpson.BackColor = Color.White
        cmdSamsung.BackColor = Color.Yellow
        cmdOtros.BackColor = Color.White
        frTipo.Visible = True
        Cargar_Modelo()
    End Sub

    Private Sub cmdOtros_Click(sender As Object, e As EventArgs) Handles cmdOtros.Click
        iModelo = 2
        sTipoLetra = ""
        cmdEpson.BackColor = Color.White
        cmdSamsung.BackColor = Color.White
        cmdOtros.BackColor = Color.Yellow
        frTipo.Visible = True
        Cargar_Modelo()
    End Sub

    ''' <summary>
    ''' Places fm_boton where cmdYoutube sits and shows it; Cancelar and Aceptar hide it again.
    ''' </summary>
    Private Sub Cargar_Modelo()
        fm_boton.Left = cmdYoutube.Left
        fm_boton.Top = cmdYoutube.Top

        fm_boton.Visible = True

    End Sub

    Private Sub cmdTermica_Click(sender As Object, e As EventArgs) Handles cmdTermica.Click
        ' iTipo 0 is stored as -1 in iModeloImpresora by cargaClase, and read back as Térmica.
        iTipo = 0 '1 pulgada
        cmdTermica.BackColor = Color.Yellow
        cmdMatricial.BackColor = Color.White
        Cargar_Modelo()
    End Sub

    Private Sub cmdMatricial_Click(sender As Object, e As EventArgs) Handles cmdMatricial.Click
        iTipo = 1  '1/2 pulgada
        cmdTermica.BackColor = Color.White
        cmdMatricial.BackColor = Color.Yellow
        Cargar_Modelo()
    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        Dim msgResult As MsgBoxResult
        Dim sCampos As String = ""
        ' An unknown type leaves the description empty in the confirmation text.
        Select Case sTipoImpresora
            Case "TICKETS"
                sCampos = "Impresora de tickets"
            Case "LISTADOS"
                sCampos = "Impresora de listados"
            Case "ETIQUETAS"
                sCampos = "Impresora de etiquetas"
        End Select

        msgResult = MsgBox("¿Desea eliminar el registro de la " & sCampos & "?", MsgBoxStyle.YesNo, "Eliminar impresora")
        If msgResult = MsgBoxResult.Yes Then


            clsBD.Delete_BD_Local("Impresoras", "where terminal = '" & TextoSQL(sTerminal) & "' and sTipoImpresora = '" & sTipoImpresora & "'")

            ' Re-reading after the delete finds no row, which clears the fields, hides Eliminar
            ' and sets bExisteImpresora to False, so the next Aceptar inserts.
            inicializaControlesImpresora()
        End If

    End Sub

End Class
