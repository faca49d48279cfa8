' Modal dialog for choosing one of three printing modes. Each button stores a code in tipo, sets
' DialogResult to OK and closes, so a caller can read tipo once the dialog returns OK. The
' constructor colours the form, resizes it to a caller-given size and places it at a given
' position.
Imports System.Data.OleDb
Imports System.Drawing.Text
Public Class frmSelTipoImpresora

    Dim cn, conn As System.Data.Common.DbConnection
    Dim Redimensionador As Redimensionar.Redimensionar
    Dim coloreador As Redimensionar.Colorear
    Dim disco_s As String
    Dim procesador_s As String
    Dim precioVenta As Double
    Dim costo As Double

    Dim motivoCancela As String
    Dim direccion As String
    Dim observacion As String

    ''' <summary>
    ''' Stays 0 unless a button is clicked; the buttons set 1, 2 or 3.
    ''' </summary>
    Public property tipo As Integer


    Public Sub New(_bd As ConexionBD.ConexionBD, _disco As String, _proc As String, posicion As Point, tamaño As Size)
        cn = _bd.conexion
        disco_s = _disco
        procesador_s = _proc
        Redimensionador = New Redimensionar.Redimensionar()
        ' Built before lanzarPrincipal runs, because that method uses it right after
        ' InitializeComponent.
        coloreador = New Redimensionar.Colorear(_bd.conexion, disco_s, procesador_s)
        lanzarPrincipal(tamaño, posicion)

    End Sub
    Sub lanzarPrincipal(tamaño As Size, posicion As Point)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.coloreador.ColorearFormulario(Me)
        ' Scales the form from its designer size to the requested size.
        Me.Redimensionador.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height)
        Me.Top = posicion.Y
        Me.Left = posicion.X
    End Sub


    Private Sub btnImpresionGeerica_Click(sender As Object, e As EventArgs) Handles btnImpresionGeerica.Click
        tipo = 2
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub


    Private Sub btnOtros_Click(sender As Object, e As EventArgs) Handles btnOtros.Click
        tipo = 3
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmSelTipoImpresora_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Gives Panel1 the bar colour, separate from the form-wide colouring.
        Panel1.BackColor = coloreador.ObtenerColor_Barras
    End Sub

    Private Sub btnPowerPacks_Click(sender As Object, e As EventArgs) Handles btnPowerPacks.Click
        tipo = 1

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
