' Shows a single-instance form that sends the user to the printer selection dialog or lets them
' cancel. The shared _Instance holds the open form so that Instance reuses and reactivates it.
' Both constructors load the disc number and proc values, then call lanzarPrincipal to build the
' controls, apply colours and fit the form to the screen. Each button sets DialogResult and clears
' _Instance before closing, so the next Instance call builds a new form.
Imports System.Data.OleDb
Imports ConexionBD.ConexionBD
Imports FacturacionElectronicaPV
Imports Utilidades.Utilidades1

Public Class frmAvisoImpresora
    Dim db As OleDbConnection
    Dim disco_num, proc, empresa, cadena As String
    Dim cFcta, cOlor As Color 'Esto para colorear la ventana
    Dim BD As ConexionBD.ConexionBD
    Dim util As Utilidades.Utilidades1

    Private Shared _Instance As frmAvisoImpresora

    ''' <summary>
    ''' The arguments are used only when no form is cached; otherwise the existing form is brought
    ''' to the front.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1) As frmAvisoImpresora
        Get
            If _Instance Is Nothing Then
                _Instance = New frmAvisoImpresora(_bd, _ut)
            Else
                _Instance.Activate()
            End If

            Return _Instance
        End Get
    End Property

    Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1)
        BD = _bd
        util = _ut

        disco_num = util.disco_num
        proc = util.proc
        empresa = disco_num & proc


        lanzarPrincipal()
    End Sub

    Sub New()
        ' Opens its own connection and builds the utilities from configuration, instead of
        ' receiving both from the caller.
        BD = ConexionBD.ConexionBD.AbrirConexion()

        util = New Utilidades.Utilidades1(BD.conexion, StringsConfig.CONFIG, StringsConfig.empresas, StringsConfig.registry, Application.StartupPath)

        disco_num = util.disco_num
        proc = util.proc
        empresa = util.disco_num & util.proc


        lanzarPrincipal()
    End Sub

    Sub lanzarPrincipal()
        Me.InitializeComponent()

        cOlor = Color.Black
        ' Keeps the designer border colour of cmd_Salir, taken before ColorearFormulario runs.
        cFcta = cmd_Salir.FlatAppearance.BorderColor

        Dim colorea As New Redimensionar.Colorear(BD.conexion, util.disco_num, util.proc)
        colorea.ColorearFormulario(Me)

        'Colores de letra
        If Not BD.conexion.ConnectionString.Contains(StringsConfig.RUTAFICHERO) Then
            ' The text colour comes from Colorear when the connection string lacks RUTAFICHERO, or
            ' contains SCOM in any case; otherwise it stays black.
            cOlor = colorea.Obtenercolorletra
        Else
            If UCase(BD.conexion.ConnectionString).Contains("SCOM") Then
                cOlor = colorea.Obtenercolorletra
            End If
        End If


        'CambiarVentana
        Dim redimension As New Redimensionar.Redimensionar
        ' Scales the form from its current size to the primary screen's working area.
        redimension.CambiarTamaño(Me,
                                  Me.Width, Me.Height,
                                  Screen.PrimaryScreen.WorkingArea.Width,
                                  Screen.PrimaryScreen.WorkingArea.Height)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Miniform = New ImpresionVentas.frm_Impresoras(BD, util.disco_num, util.proc)
        Miniform.ShowDialog()

        ' OK is set once the printer dialog returns, whatever that dialog's own result was.
        Me.DialogResult = DialogResult.OK
        ' Clearing the cache before closing stops Instance from returning a closed form.
        _Instance = Nothing
        Me.Close()
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.DialogResult = DialogResult.Cancel
        _Instance = Nothing
        Me.Close()
    End Sub
End Class
