''' <summary>
''' Fits a form designed for one size to another, usually the screen's working area.
''' </summary>
Public Class Redimensionar

    ''' <summary>Scales the form and all its controls by the ratio of the two sizes.</summary>
    Public Sub CambiarTamaño(frm As Form, anchoDiseño As Integer, altoDiseño As Integer, anchoPantalla As Integer, altoPantalla As Integer)
        If anchoDiseño <= 0 OrElse altoDiseño <= 0 Then Return
        frm.Scale(New SizeF(CSng(anchoPantalla / anchoDiseño), CSng(altoPantalla / altoDiseño)))
    End Sub
End Class
