''' <summary>
''' The form's colours, port, printer and company under the names its parts use, and the setup
''' steps that its start calls.
''' </summary>
Partial Public Class frm_ConfCajetin

    ''' <summary>The printer of the drawer, Cajetin.Tamaño.</summary>
    Private ZTamano As String = ""
    Private Const EmpresaObbera As String = "OBBERA"
    Private Const EmpresaOpticaLorvinor As String = "LORVINOR"

    Private ReadOnly Property ColorFondo As Color
        Get
            Return ColorFondoInicio
        End Get
    End Property

    Private ReadOnly Property ColorSeleccion As Color
        Get
            Return ColorFocoInicio
        End Get
    End Property

    Private ReadOnly Property ColorSinFoco As Color
        Get
            Return ColorControlInicio
        End Get
    End Property

    ''' <summary>The port chosen, as its option names it (COM1, LPT1, USB…).</summary>
    Private Property ZPuerto As String
        Get
            Return ValorCom
        End Get
        Set(value As String)
            ValorCom = value
        End Set
    End Property

    ''' <summary>The company whose Cajetin row this is: the installation's company number.</summary>
    Private ReadOnly Property CodEmpresa As String
        Get
            Return Global.Configuracion.NumEmpresa
        End Get
    End Property

    ''' <summary>The title and button bars take the theme's bar colour.</summary>
    Private Sub BcBarras()
        Panel11.BackColor = ColorPrincipal.ObtenerColor_Barras
        fr_botones.BackColor = ColorPrincipal.ObtenerColor_Barras
    End Sub

    ''' <summary>Help is offered only when its file is installed.</summary>
    Private Sub ConfigControles_Ayuda()
        cmdAyuda.Enabled = System.IO.File.Exists(Application.StartupPath & "\Ayudas\Maestros\Cajones.pdf")
    End Sub

    Private Sub BcAyudas()
        cmdAyuda.BackColor = ColorSinFoco
        cmdYoutube.BackColor = ColorSinFoco
    End Sub

    ''' <summary>Closes the connection; the next statement opens it again.</summary>
    Private Sub Cerrar_Conexiones()
        oConexionBD.conexion.Close()
    End Sub
End Class
