''' <summary>
''' The data-protection notice that tickets and documents print: the header text of
''' RGPD_informacion_base, edited and saved here.
''' </summary>
Public Class frmProteccionDatos
    Inherits Form

    Private Shared mInstancia As frmProteccionDatos
    Private ReadOnly bd As ConexionBD.ConexionBD
    Friend WithEvents txtTexto As New TextBox
    Friend WithEvents cmdGuardar As New Button
    Friend WithEvents cmdSalir As New Button

    ''' <summary>
    ''' A single shared form is kept: a closed (disposed) one is created again, while a live one is
    ''' only brought to the front, and the arguments of that later call are then ignored.
    ''' </summary>
    Public Shared ReadOnly Property Instance(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1) As frmProteccionDatos
        Get
            If mInstancia Is Nothing OrElse mInstancia.IsDisposed Then
                mInstancia = New frmProteccionDatos(_bd, _ut)
            Else
                mInstancia.Activate()
            End If
            Return mInstancia
        End Get
    End Property

    Public Sub New(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1)
        bd = _bd
        Text = "Protección de datos"
        ClientSize = New Size(600, 320)
        StartPosition = FormStartPosition.CenterScreen
        txtTexto.Name = "txtTexto"
        cmdGuardar.Name = "cmdGuardar"
        cmdSalir.Name = "cmdSalir"
        txtTexto.Multiline = True
        txtTexto.ScrollBars = ScrollBars.Vertical
        txtTexto.SetBounds(10, 10, 580, 250)
        cmdGuardar.Text = "Guardar"
        cmdGuardar.SetBounds(380, 270, 100, 40)
        cmdSalir.Text = "Salir"
        cmdSalir.SetBounds(490, 270, 100, 40)
        Controls.AddRange({txtTexto, cmdGuardar, cmdSalir})
        ' Only the first row is read; with no row or a null text, the box stays empty.
        Dim datos As DataTable = bd.ConsultaBD_DataTable("SELECT tex_info_cabecera FROM RGPD_informacion_base LIMIT 1")
        If datos.Rows.Count > 0 AndAlso Not IsDBNull(datos.Rows(0)(0)) Then txtTexto.Text = datos.Rows(0)(0)
    End Sub

    Private Sub cmdGuardar_Click(sender As Object, e As EventArgs) Handles cmdGuardar.Click
        ' The first save creates the row with camposolo 'FT'; later saves update it instead of
        ' adding another.
        If bd.ConsultaBD_DataTable("SELECT camposolo FROM RGPD_informacion_base").Rows.Count = 0 Then
            bd.GrabacionBD("INSERT INTO RGPD_informacion_base (camposolo, tex_info_cabecera) VALUES ('FT', @p0)", txtTexto.Text)
        Else
            ' With no WHERE clause, this update writes the same text into every row of the table.
            bd.GrabacionBD("UPDATE RGPD_informacion_base SET tex_info_cabecera = @p0", txtTexto.Text)
        End If
        Close()
    End Sub

    ''' <summary>
    ''' Closing here discards any edits, since only cmdGuardar writes to the database.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Close()
    End Sub
End Class
