' Sets up a Windows form's connection, utilities and colours when it is built. Each constructor
' stores a connection and a Utilidades1, builds the terminal string, then calls lanzarPrincipal.
' That method loads the controls and colours them, changes the supervisor name and three colours
' when the connection string holds either company marker, scales the form to the screen, and
' copies these values into outside variables. Instance keeps one shared form.
Imports System.Data.SqlClient
Imports Redimensionar
Imports System.Drawing.Text
Imports FacturacionElectronicaPV
Imports Utilidades

Partial Public Class frm_ConfCajetin
    Inherits System.Windows.Forms.Form

    Private ut As Utilidades1
    Private clrz As Colorear
    Dim DiscoSistema As String
    Dim MySupervisor As String = "SISTEMA RALVORIA-SALUD"
    ''' <summary>
    ''' Set by the first Instance call and returned by every later call.
    ''' </summary>
    Private Shared instanciaActual As frm_ConfCajetin
    Dim ColorFondoInicio As Color
    Dim ColorFocoInicio As Color = Color.Yellow
    Dim ColorControlInicio As Color = Color.White
    Private components As System.ComponentModel.IContainer

    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades1)
        MyBase.New()
        bd = _bd
        ut = _ut
        ' Plain concatenation with no separator, so disco_num "3" and proc "A" give "3A".
        DiscoSistema = ut.disco_num & ut.proc
        lanzarPrincipal()
    End Sub
    Public Sub New()
        MyBase.New()
        bd = ConexionBD.ConexionBD.AbrirConexion
        ut = New Utilidades1(bd.conexion, StringsConfig.CONFIG, StringsConfig.empresas, StringsConfig.registry, Application.StartupPath)
        DiscoSistema = ut.disco_num & ut.proc
        lanzarPrincipal()
    End Sub
    Public Shared ReadOnly Property Instance(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades1) As frm_ConfCajetin
        Get
            ' Only the first call uses the arguments; later calls ignore them and just bring the
            ' existing form to the front.
            If instanciaActual Is Nothing Then
                instanciaActual = New frm_ConfCajetin(_bd, _ut)
            Else
                instanciaActual.Activate()
            End If
            Return instanciaActual
        End Get
    End Property

    Public Sub lanzarPrincipal()
        InitializeComponent()
        ' Panel1 exists only after InitializeComponent; the company branches below may replace
        ' this default.
        ColorFondoInicio = Panel1.BackColor
        clrz = New Colorear(bd.conexion, ut.disco_num, ut.proc)
        Dim re As Redimensionar.Redimensionar
        clrz.ColorearFormulario(Me)
        ' Upper-casing makes the match ignore case; if both markers appear, only the first branch
        ' runs.
        If UCase(bd.conexion.ConnectionString).Contains(EmpresaObbera) Then
            MySupervisor = "NIETO"
            ColorFondoInicio = clrz.ObtenercolorNieto
            ColorFocoInicio = clrz.ObtenerColor_Foco
            ColorControlInicio = clrz.ObtenercolorTextBox
        ElseIf UCase(bd.conexion.ConnectionString).Contains(EmpresaOpticaLorvinor) Then
            MySupervisor = "LORVINOR"
            ColorFondoInicio = clrz.ObtenercolorNieto
            ColorFocoInicio = clrz.ObtenerColor_Foco
            ColorControlInicio = clrz.ObtenercolorTextBox
        End If
        re = New Redimensionar.Redimensionar
        re.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
        ' Runs last, so the outside variables get the colourer and connection already prepared
        ' above.
        ColorPrincipal = clrz : ObjetoConexion = bd : oConexionBD = bd : c = bd : sTerminal = DiscoSistema : FondoActivo = ColorSeleccion : FondoPasivo = ColorFondo

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private bd As ConexionBD.ConexionBD

    Dim UsrAnulacion As String = ""
    Dim UsrDescuento As String = ""

End Class
