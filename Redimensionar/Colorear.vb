''' <summary>
''' The screen theme of a terminal (disco and proc): the colours of table ColoresPantalla, or the
''' plain defaults when the terminal has no row.
''' </summary>
Public Class Colorear
    ''' <summary>
    ''' These defaults stay in place when the terminal has no row in ColoresPantalla.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Fondo As Color = Color.White
    Public ReadOnly Property ObtenerColor_Barras As Color = Color.SteelBlue
    Public ReadOnly Property ObtenerColor_Foco As Color = Color.Yellow
    Public ReadOnly Property Obtenercolorletra As Color = Color.Black
    Public ReadOnly Property ObtenercolorNieto As Color = Color.Gainsboro
    Public ReadOnly Property ObtenercolorTextBox As Color = Color.White
    Public ReadOnly Property ObtenercolorZoom2 As Color = Color.LightYellow

    Public Sub New(conexion As DbConnection, disco As String, proc As String)
        Using cmd As DbCommand = conexion.CreateCommand()
            cmd.CommandText = "SELECT Fondo, Barras, Foco, Letra, Nieto, TextBox, Zoom2 FROM ColoresPantalla WHERE disco = @p0 AND proc = @p1"
            For Each valor As String In {disco, proc}
                Dim parametro As DbParameter = cmd.CreateParameter()
                ' The name follows the parameter count, so disco gets @p0 and proc gets @p1,
                ' matching the order of the placeholders in the query.
                parametro.ParameterName = "@p" & cmd.Parameters.Count
                parametro.Value = valor
                cmd.Parameters.Add(parametro)
            Next
            Using lector As DbDataReader = cmd.ExecuteReader()
                ' Only the first matching row is read. Each column holds a whole ARGB value, so -1
                ' gives opaque white, and a value with a zero top byte gives a transparent colour.
                If lector.Read() Then
                    _ObtenerColor_Fondo = Color.FromArgb(lector.GetInt32(0))
                    _ObtenerColor_Barras = Color.FromArgb(lector.GetInt32(1))
                    _ObtenerColor_Foco = Color.FromArgb(lector.GetInt32(2))
                    _Obtenercolorletra = Color.FromArgb(lector.GetInt32(3))
                    _ObtenercolorNieto = Color.FromArgb(lector.GetInt32(4))
                    _ObtenercolorTextBox = Color.FromArgb(lector.GetInt32(5))
                    _ObtenercolorZoom2 = Color.FromArgb(lector.GetInt32(6))
                End If
            End Using
        End Using
    End Sub

    ''' <summary>Background and text of the form; text boxes take their own colour.</summary>
    Public Sub ColorearFormulario(frm As Form)
        frm.BackColor = ObtenerColor_Fondo
        frm.ForeColor = Obtenercolorletra
        ' This runs after the form colours are set, so text boxes end with their own background.
        ' Other controls pick up the form's colours unless they set their own.
        ColorearCajas(frm)
    End Sub

    Private Sub ColorearCajas(contenedor As Control)
        For Each control As Control In contenedor.Controls
            If TypeOf control Is TextBox Then control.BackColor = ObtenercolorTextBox
            ' The method recurses into every child, so text boxes inside panels or group boxes are
            ' reached too.
            ColorearCajas(control)
        Next
    End Sub
End Class
