' Builds and prepares a ticket settings form: each constructor obtains a database connection and a
' Utilidades1 object, then calls lanzarPrincipal to create the controls and apply settings.
' lanzarPrincipal loads the is_ralsarex value table, picks tipo_ralsarex from the connection
' string, scales and colours the form, then sets white backgrounds and chains control positions. A
' shared Instance property hands out one form object.
Imports Redimensionar
Imports System.Data.OleDb
Imports ConexionBD.Conexión
Imports Utilidades
Imports impTicket

Partial Public Class frm_DisTicketOnOff
    Inherits System.Windows.Forms.Form

    'Variables propias
    Private bd As ConexionBD.ConexionBD
    Private ut As Utilidades.Utilidades1
    Private conxBaseDatos As System.Data.Common.DbConnection
    Private disco As String
    Private proceso As String
    Private disco_proc As String

    'ralsarex
    Dim tipo_ralsarex As String = ""
    Dim ruta_plantillas As String = ""
    Dim ruta_app As String = ""
    Dim tip_prod As String = ""
    Dim tipo_letra As String = ""
    Dim formato_ticket As String = ""
    Dim NumDecTicket As Integer = 38
    Dim texto_pie As String = ""

    Dim sep As String = ChrW(8896)

    Dim RBFin As Single = 7.2
    Dim RBCortes As Single = 7.2

    ''' <summary>
    ''' Reuses the caller's connection and utilities, so every form built this way shares them.
    ''' </summary>
    Public Sub New(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1)
        bd = _bd
        ut = _ut
        conxBaseDatos = bd.conexion

        disco = ut.disco_num
        proceso = ut.proc
        disco_proc = disco & proceso

        Me.lanzarPrincipal()
    End Sub
    ''' <summary>
    ''' Opens its own connection and passes fixed disco and proceso codes to a new Utilidades1.
    ''' conxBaseDatos must be set before obtenerNombreBD runs inside the Utilidades1 call.
    ''' </summary>
    Public Sub New()

        bd = ConexionBD.ConexionBD.AbrirConexion
        conxBaseDatos = bd.conexion
        disco = CStr(5098)
        proceso = CStr(5119)

        ut = New Utilidades.Utilidades1(bd.conexion, disco, proceso, obtenerNombreBD(), Application.StartupPath)
        disco_proc = ut.disco_num & ut.proc

        Me.lanzarPrincipal()
    End Sub

    Private Shared instancia As frm_DisTicketOnOff

    ''' <summary>
    ''' Only the first call builds the form with the given arguments. Later calls ignore them, bring
    ''' the existing form to the front and return it.
    ''' </summary>
    Public Shared ReadOnly Property Instance(_bd As ConexionBD.ConexionBD, _ut As Utilidades1) As frm_DisTicketOnOff
        Get
            If instancia Is Nothing Then

                instancia = New frm_DisTicketOnOff(_bd, _ut)

            Else
                instancia.Activate()
            End If
            Return instancia
        End Get
    End Property

    ''' <summary>
    ''' Keeps only the file name from DataSource, takes the text before any backslash and
    ''' upper-cases it. For example, "C:\datos\empresa.mdb" gives "EMPRESA.MDB".
    ''' </summary>
    Public Function obtenerNombreBD() As String
        Dim palabras() As String
        Dim nombreBD As String = ""

        palabras = Split(System.IO.Path.GetFileName(conxBaseDatos.DataSource), "\")
        nombreBD = palabras(0)
        palabras = Nothing

        Return UCase(nombreBD)

    End Function

    Sub lanzarPrincipal()
        InitializeComponent()
        ' Runs after InitializeComponent and before the table load, so objConexionBD, CONTA and cn
        ' all point at bd, and Util points at ut.
        objConexionBD = bd : CONTA = bd : cn = bd : Util = ut

        '------------------------------------------------------------------------
        '--Obtiene la tabla de valores de is_ralsarex 
        obtenerTablaValoresIsRalsarex()

        ' Checks run in this order, so a connection string naming both MITANO and RALSAREX gives
        ' "MITANO". RALSAREX maps to "FENDAVO". With no match, tipo_ralsarex stays "". The UCase
        ' and LCase calls make every check case-insensitive.
        If UCase(bd.conexion.ConnectionString).Contains("MITANO") Then
            tipo_ralsarex = "MITANO"
        ElseIf UCase(bd.conexion.ConnectionString).Contains("RALSAREX") Then
            tipo_ralsarex = "FENDAVO"
        ElseIf LCase(bd.conexion.ConnectionString).Contains("primicia") Or LCase(bd.conexion.ConnectionString).Contains("taltato") Then
            tipo_ralsarex = "MITANO"
        End If
        '------------------------------------------------------------------------
        Dim red As New Redimensionar.Redimensionar
        ' Scales the form from its designed size to the primary screen's working area, which
        ' excludes the taskbar.
        red.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)


        Dim cr As New Redimensionar.Colorear(bd.conexion, ut.disco_num, ut.proc)
        cr.ColorearFormulario(Me)


        'Fondo blanco
        Me.frCabecera.BackColor = Color.White
        Me.frDatosCliente.BackColor = Color.White
        Me.frDetalles.BackColor = Color.White
        Me.frPie.BackColor = Color.White

        ' Runs after frCabecera is set to white, so these buttons copy white. Moving these lines
        ' above the background settings would give them the old colour.
        Me.btnOnOffImagen.BackColor = Me.frCabecera.BackColor
        Me.btnOnOffNombre.BackColor = Me.frCabecera.BackColor
        Me.btnOnOffDireccion.BackColor = Me.frCabecera.BackColor
        Me.btnOnOffPoblacion.BackColor = Me.frCabecera.BackColor
        Me.btnOnOffProvincia.BackColor = Me.frCabecera.BackColor
        Me.btnOnOffCIF.BackColor = Me.frCabecera.BackColor
        Me.btnOnOffWeb.BackColor = Me.frCabecera.BackColor
        Me.btnOnOffTelefono.BackColor = Me.frCabecera.BackColor
        Me.btnOnOffEmail.BackColor = Me.frCabecera.BackColor

        ' These buttons take Panel12's colour as it stands after ColorearFormulario, because
        ' Panel12 is not reset to white here.
        Me.btnOnOffPUnitario.BackColor = Me.Panel12.BackColor
        Me.btnOnOffDesglose.BackColor = Me.Panel12.BackColor
        Me.btnOnOffTotalLetras.BackColor = Me.Panel12.BackColor
        Me.BtnOnOffVariasLineasDesc.BackColor = Me.Panel12.BackColor
        Me.btnSubTotal.BackColor = Me.Panel12.BackColor
        Me.btnOnOffCodBarrasDesc.BackColor = Me.Panel12.BackColor

        Me.btnOnOffCodBarras.BackColor = Me.frPie.BackColor

        ' AutoSize is switched on before Width is read, so each position uses the fitted width.
        ' With Label43.Left 10 and Width 50, PictureBox7.Left becomes 62.
        Me.Label43.AutoSize = True
        Me.PictureBox7.Left = Me.Label43.Left + Me.Label43.Width + 2

        Me.lblNumDecimales.AutoSize = True
        Me.lblNumDecimales.Left = Me.PictureBox7.Left + Me.PictureBox7.Width + 2
        Me.PictureBox6.Left = Me.lblNumDecimales.Left + Me.lblNumDecimales.Width + 2
        Me.PictureBox5.Left = Me.lblNumDecimales.Left

        Me.PictureBox4.Left = Me.PictureBox7.Left

        ' lblNumCaracteres lines up under lblNumDecimales. PictureBox3 sits a wider 10-pixel gap
        ' after it, and Label40 follows 2 pixels after PictureBox3.
        Me.lblNumCaracteres.AutoSize = True
        Me.lblNumCaracteres.Left = Me.lblNumDecimales.Left

        Me.PictureBox3.Left = Me.lblNumCaracteres.Left + Me.lblNumCaracteres.Width + 10
        Me.Label40.Left = Me.PictureBox3.Left + Me.PictureBox3.Width + 2

        Me.frImagen.BackColor = Color.White

        Me.Panel1.BackColor = Me.fr_cabecera.BackColor

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Releases the designer's components only on an explicit dispose. The Finally block
            ' makes sure the base Form cleanup still runs if that throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
