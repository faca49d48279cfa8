''' <summary>
''' Small wait window that shows a message while a report is being built.
''' </summary>
Public Class frmEspera
    Inherits Form

    Private lblMensaje As New Label

    Public Sub New(mensaje As String)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(320, 80)
        Me.Text = mensaje
        lblMensaje.Dock = DockStyle.Fill
        lblMensaje.TextAlign = ContentAlignment.MiddleCenter
        lblMensaje.Text = mensaje
        Me.Controls.Add(lblMensaje)
    End Sub

    Public Sub Cerrar()
        Me.Close()
        Me.Dispose()
    End Sub
End Class
