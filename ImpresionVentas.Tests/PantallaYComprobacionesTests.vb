''' <summary>
''' Tests the ticket display form and the key-press validators of Comprobaciones, which are given
''' plain Caja objects in place of text boxes.
''' </summary>
Public Class PantallaYComprobacionesTests

    <Fact>
    Sub TicketPantalla_MuestraTextoYCodigoDeBarrasConCeros()
        Using f As New frmTicketPantalla("Hola", "7")
            Assert.Equal("Hola", f.Controls.Find("txtTicket", True)(0).Text)
            ' The code "7" is shown padded to three digits. A non-numeric code makes the
            ' constructor throw.
            Assert.Equal("007", f.Controls.Find("txtCodBarras", True)(0).Text)
        End Using
        Assert.Throws(Of InvalidCastException)(Sub() Call New frmTicketPantalla("Hola", "abc").Dispose())
    End Sub

    ''' <summary>The late-bound text box shape that the validators read: Text and Lugar.</summary>
    Class Caja
        Public Property Text As String
        Public Property Lugar As Integer
    End Class

    <Fact>
    Sub Comprobaciones_DigitosControlUnSeparadorYDecimales()
        Dim c As New Comprobaciones
        Dim sep = CChar(Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        Assert.Equal("5"c, c.textoSoloNumeros("5"c))
        Assert.Equal(ChrW(8), c.textoSoloNumeros(ChrW(8)))
        ' A rejected key comes back as Chr(0). Digits and backspace, ChrW(8), pass through
        ' unchanged.
        Assert.Equal(Chr(0), c.textoSoloNumeros("a"c))

        Dim vacia As New Caja With {.Text = ""}
        ' On an empty box, a comma gives the culture's separator and the box text becomes "0".
        ' When the text already has a separator, a second one is refused.
        Assert.Equal(sep, c.ComprobarSoloNumerosDecimales(","c, vacia))
        Assert.Equal("0", vacia.Text)
        Assert.Equal(Chr(0), c.ComprobarSoloNumerosDecimales("."c, New Caja With {.Text = "1" & sep & "5", .Lugar = 1}))

        Dim dosDecimales As New Caja With {.Text = "1" & sep & "25", .Lugar = 4}
        ' With the caret at 4 after two decimals, a third digit is refused. With one decimal and
        ' the caret at 3, a digit is still accepted.
        Assert.Equal(Chr(0), c.textoNumericoDosDecimales("3"c, dosDecimales))
        Assert.Equal("3"c, c.textoNumericoDosDecimales("3"c, New Caja With {.Text = "1" & sep & "2", .Lugar = 3}))
        Assert.Equal(Chr(0), c.textoNumerico(","c, New Caja With {.Text = "12"}, 0))
    End Sub
End Class
