''' <summary>
''' On/off switch of the ticket designer, with a box to centre its line. Clicking the switch flips
''' Valor and raises CambiaValor; ticking the box raises Centrado_CheckedChanged. Linea is the
''' design line the switch fills (-1: none).
''' </summary>
Public Class btnOnOff
    Inherits UserControl

    Public Event CambiaValor()
    Public Event Centrado_CheckedChanged()

    Friend WithEvents lblValor As New Label
    Friend WithEvents chkCentrado As New CheckBox

    Private _valor As Boolean
    Public Property Linea As Integer = -1

    Public Sub New()
        lblValor.Dock = DockStyle.Left
        lblValor.Width = 50
        lblValor.TextAlign = ContentAlignment.MiddleCenter
        lblValor.BorderStyle = BorderStyle.FixedSingle
        chkCentrado.Dock = DockStyle.Fill
        chkCentrado.Text = "Centrado"
        Controls.Add(chkCentrado)
        Controls.Add(lblValor)
        Pintar()
    End Sub

    Public Property Valor As Boolean
        Get
            Return _valor
        End Get
        Set(value As Boolean)
            _valor = value
            Pintar()
        End Set
    End Property

    Private Sub Pintar()
        lblValor.Text = If(_valor, "ON", "OFF")
        lblValor.BackColor = If(_valor, Color.LimeGreen, Color.Silver)
    End Sub

    Private Sub lblValor_Click(sender As Object, e As EventArgs) Handles lblValor.Click
        Valor = Not Valor
        RaiseEvent CambiaValor()
    End Sub

    Private Sub chkCentrado_CheckedChanged(sender As Object, e As EventArgs) Handles chkCentrado.CheckedChanged
        RaiseEvent Centrado_CheckedChanged()
    End Sub
End Class
