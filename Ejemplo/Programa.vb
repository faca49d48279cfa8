''' <summary>
''' The host program's part: opens the connection and starts the job named on the command line,
''' then runs the message loop until the job's last form closes.
''' </summary>
Module Programa
    Private ReadOnly Trabajos As String() = {
        "descuento <codigo> <fecha aaaa-mm-dd> <valor>",
        "contrato <codcliente> [tamaño]",
        "sobre <codcliente>",
        "ticketpantalla <texto> [codigoBarras [color]]"}

    Sub Main(args As String())
        If args.Length = 0 Then
            Console.WriteLine("Ejemplo.exe <trabajo> [argumentos]" & vbLf & "  " & String.Join(vbLf & "  ", Trabajos))
            Return
        End If
        Dim bd As ConexionBD.ConexionBD = ConexionBD.ConexionBD.AbrirConexion()
        Dim a As New List(Of String)(args)
        Do While a.Count < 5
            a.Add("")
        Loop
        Select Case args(0).ToLower()
            Case "descuento"
                Dim m As New MostrarDescuento(bd, a(1), Date.Parse(a(2), Globalization.CultureInfo.InvariantCulture), CInt(a(3)))
            Case "contrato"
                Dim m As New MostrarContrato(bd, CLng(a(1)), a(2))
            Case "sobre"
                Dim m As New MostrarSobre(bd, CLng(a(1)))
            Case "ticketpantalla"
                If args.Length > 3 Then
                    Call New frmTicketPantalla(a(1), a(2), Color.FromName(a(3))).Show()
                Else
                    Call New frmTicketPantalla(a(1), a(2)).Show()
                End If
            Case Else
                Console.Error.WriteLine("Trabajo desconocido: " & args(0))
                Return
        End Select
        Do While Application.OpenForms.Count > 0
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub
End Module
