' Builds the ticket-design form, either from a database connection and utilities object supplied
' by the caller or by opening its own connection. Both constructors then run the same setup in
' lanzarPrincipal. That setup creates the controls, scales the form to the primary screen's
' working area, colors it through the connection and shares the connection, utilities and colorer
' with other members. Instance hands out one shared form.
Imports ConexionBD.ConexionBD
Imports System.Drawing.Printing
Imports System.Drawing.Printing.PrinterSettings
Imports Microsoft.VisualBasic.Logging
Imports Configuracion.Configuracion
Imports System.Drawing

Partial Public Class frm_DiseñoTicket
    Inherits System.Windows.Forms.Form

    Private mColorear As Redimensionar.Colorear
    Private mRedimensionar As New Redimensionar.Redimensionar
    Private mUtilidades As Utilidades.Utilidades1
    Private mDiscoNum As String
    Private mProc As String
    Private mIdEquipo As String
    Private mColorBorde As Color
    Private mColorLetra As Color
    Private mNombrePrograma As String = My.Resources.NombreProgramaSplashScreen
    Private Shared mInstancia As frm_DiseñoTicket
    Private mTextBoxActual As System.Windows.Forms.TextBox = Nothing
    Private mTextoActual As String = ""
    Private mBD As ConexionBD.ConexionBD
    Private mValor1 As String = ""
    Private mValor2 As String = ""
    Private mBandera As Boolean = False

    Public Sub New(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1)
        mBD = _bd
        mUtilidades = _ut
        mDiscoNum = mUtilidades.disco_num
        mProc = mUtilidades.proc
        ' The equipment identifier is the disk number followed by the processor value, both read
        ' from the utilities object.
        mIdEquipo = mDiscoNum & mProc
        lanzarPrincipal()
    End Sub

    Public Sub New()
        mBD = ConexionBD.ConexionBD.AbrirConexion()
        mDiscoNum = ""
        mProc = ""
        ' The utilities object is built from the new connection and the application's startup
        ' folder, and the identifier below is read back from it rather than from these locals.
        mUtilidades = New Utilidades.Utilidades1(mBD.conexion, mDiscoNum, mProc, "", Application.StartupPath)
        mIdEquipo = mUtilidades.disco_num & mUtilidades.proc
        lanzarPrincipal()
    End Sub

    ''' <summary>
    ''' The arguments only matter on the first call; later calls ignore them, activate the existing
    ''' form and return it.
    ''' </summary>
    Public Shared ReadOnly Property Instance(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1) As frm_DiseñoTicket
        Get
            If mInstancia Is Nothing Then
                mInstancia = New frm_DiseñoTicket(_bd, _ut)
            Else
                mInstancia.Activate()
            End If
            Return mInstancia
        End Get
    End Property

    ''' <summary>
    ''' InitializeComponent must run first, since resizing, coloring and reading cmd_Salir all need
    ''' the controls to exist.
    ''' </summary>
    Public Sub lanzarPrincipal()
        InitializeComponent()

        'En estos lineas se presenta diferencias entre PRODUCCION O DESARROLLO
        If UCase(mBD.conexion.ConnectionString).Contains("") Then
            mNombrePrograma = ""
        ElseIf UCase(mBD.conexion.ConnectionString).Contains("") Then
            mNombrePrograma = ""
        ElseIf LCase(mBD.conexion.ConnectionString).Contains("") Or LCase(mBD.conexion.ConnectionString).Contains("") Then
            mNombrePrograma = ""
        End If

        Dim redimension As New Redimensionar.Redimensionar
        redimension.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)

        mColorear = New Redimensionar.Colorear(mBD.conexion, mUtilidades.disco_num, mUtilidades.proc)
        mColorear.ColorearFormulario(Me)
        BD = mBD : conBD = mBD : conexion = mBD : objUtilidades = mUtilidades : objColorear = mColorear : tColor = mColorear
        ' The printer name from ImpresoraDeTickets is stored in both nombreImpresora and strTabla.
        nombreImpresora = ImpresoraDeTickets() : strTabla = nombreImpresora

        mColorLetra = mColorear.Obtenercolorletra
        ' The exit button's border color is read only after ColorearFormulario has run on the
        ' form.
        mColorBorde = cmd_Salir.FlatAppearance.BorderColor
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
