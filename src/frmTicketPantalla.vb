Public Class frmTicketPantalla

    Public Sub New(texto As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtTicket.Text = texto
        Panel1.BackColor = Color.Gainsboro
    End Sub
    Public Sub New(texto As String, codigoBarras As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtTicket.Text = texto
        ' codigoBarras must not be Nothing, and a non-empty value must convert with CLng or the
        ' constructor throws.
        If codigoBarras.Length > 0 Then MostrarCodBarras(CLng(codigoBarras))
        Panel1.BackColor = Color.Gainsboro
    End Sub
    Public Sub New(texto As String, codigoBarras As String, colorFondo As System.Drawing.Color)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtTicket.Text = texto
        If codigoBarras.Length > 0 Then MostrarCodBarras(CLng(codigoBarras))
        Panel1.BackColor = colorFondo
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub MostrarCodBarras(numCodBarras As Long)
        Dim ncodBarras As String
        ncodBarras = rellenarBarras(numCodBarras.ToString)
        txtCodBarras.Text = ncodBarras
        txtCodBarras.Visible = True
    End Sub

    Private Function rellenarBarras(numBarras As String) As String
        Dim nuevoCod As String
        Dim canCeros As Integer

        nuevoCod = numBarras
        canCeros = Len(numBarras)

        ' Runs once per missing digit up to three: "7" gets two zeros to become "007", "42"
        ' becomes "042", and three or more digits skip the loop unchanged.
        For i As Integer = canCeros To 2
            nuevoCod = "0" & nuevoCod
        Next


        Return nuevoCod
    End Function


End Class
