' Lets the user pick or type the byte sequences sent to a printer port and to a partial paper cut,
' test them, and save them per terminal. cmdOtras_Click records the clicked button's name in the
' picker panel's Tag. grid_Otras_CellClick reads that Tag to choose which of three text-box groups
' (COM, LPT or USB) receives the picked sequence. The grid picks and Button11 split or collect up
' to five parts, pass them to AperturaPuerto and join them with commas for storage. Cut commands
' live in impresoracorteparcial, keyed by IdTerminal, and each cut-command save reloads the row
' through CargarComandoCorteParcial. Button12 writes a single byte straight to a named serial
' port.
Partial Public Class frm_ConfCajetin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Background for Panel9 while no saved cut command is shown or while editing; FondoActivo
    ''' marks a command loaded from the database.
    ''' </summary>
    Dim FondoPasivo As Color
    Dim FondoActivo As Color
    ''' <summary>
    ''' Database access used for every query and write against impresoracorteparcial in this file.
    ''' </summary>
    Dim c As ConexionBD.ConexionBD
    ''' <summary>
    ''' Passed to AperturaPuerto by the sequence grid and written to PasswordPuerto on each
    ''' cut-command save, although the cut paths pass an empty password to AperturaPuerto.
    ''' </summary>
    Dim password As String
    ''' <summary>
    ''' Key of this terminal's row in impresoracorteparcial, always quoted through TextoSQL.
    ''' </summary>
    Dim IdTerminal As String

    ''' <summary>
    ''' Shared picker for COM, LPT and USB; its Tag holds the name of the button that opened it and
    ''' decides which boxes the picked row fills.
    ''' </summary>
    Friend WithEvents fr_OtrasSecuencias As Panel
    Friend WithEvents TextBox29 As TextBox
    Friend WithEvents TextBox30 As TextBox
    Friend WithEvents TextBox31 As TextBox
    Friend WithEvents TextBox32 As TextBox
    Friend WithEvents TextBox33 As TextBox
    Friend WithEvents Panel9 As Panel

    Private Sub grid_Otras_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_Otras.CellClick
        fr_OtrasSecuencias.Visible = False
        ' Column 2 holds up to five parts separated by carriage returns. Split always yields at
        ' least one element, so Puerto(0) exists even for an empty cell.
        Dim Puerto() As String = Split(grid_Otras.CurrentRow.Cells(2).Value.ToString, Chr(13))
        ' If cmdOtras_Click never set the Tag, no case matches and no box is filled, but the port
        ' is still opened and the configuration saved below.
        Select Case fr_OtrasSecuencias.Tag
            Case "cmdOtras"
                If Puerto.Length > 0 Then
                    TextBox11.Text = Puerto(0)
                    If Puerto.Length > 1 Then
                        TextBox12.Text = Puerto(1)
                        If Puerto.Length > 2 Then
                            TextBox13.Text = Puerto(2)
                            If Puerto.Length > 3 Then
                                TextBox14.Text = Puerto(3)
                                If Puerto.Length > 4 Then
                                    TextBox15.Text = Puerto(4)
                                End If
                            End If
                        End If
                    End If
                End If
            Case "cmdOtras_2"
                If Puerto.Length > 0 Then
                    TextBox16.Text = Puerto(0)
                    If Puerto.Length > 1 Then
                        TextBox17.Text = Puerto(1)
                        If Puerto.Length > 2 Then
                            TextBox18.Text = Puerto(2)
                            If Puerto.Length > 3 Then
                                TextBox19.Text = Puerto(3)
                                If Puerto.Length > 4 Then
                                    TextBox20.Text = Puerto(4)
                                End If
                            End If
                        End If
                    End If
                End If
            Case "cmdOtras_3"
                If Puerto.Length > 0 Then
                    TextBox29.Text = Puerto(0)
                    If Puerto.Length > 1 Then
                        TextBox30.Text = Puerto(1)
                        If Puerto.Length > 2 Then
                            TextBox31.Text = Puerto(2)
                            If Puerto.Length > 3 Then
                                TextBox32.Text = Puerto(3)
                                If Puerto.Length > 4 Then
                                    TextBox33.Text = Puerto(4)
                                End If
                            End If
                        End If
                    End If
                End If
        End Select
        ' Missing parts become the literal text NULL. Example: a cell holding A, 9600 and 8 on
        ' three lines gives Comando "A,9600,8,NULL,NULL".
        Dim Orden As String = Puerto(0)
        Dim BaudRate As String
        Dim BitDatos As String
        Dim Paridad As String
        Dim BitParada As String
        If Puerto.Length > 1 Then
            BaudRate = Puerto(1)
        Else
            BaudRate = "NULL"
        End If
        If Puerto.Length > 2 Then
            BitDatos = Puerto(2)
        Else
            BitDatos = "NULL"
        End If
        If Puerto.Length > 3 Then
            Paridad = Puerto(3)
        Else
            Paridad = "NULL"
        End If
        If Puerto.Length > 4 Then
            BitParada = Puerto(4)
        Else
            BitParada = "NULL"
        End If
        ' The parts go to AperturaPuerto first and are then joined with commas for
        ' GuardarConfiguracion.
        AperturaPuerto(password, Orden, BaudRate, BitDatos, Paridad, BitParada)
        Dim Comando As String = Orden & "," & BaudRate & "," & BitDatos & "," & Paridad & "," & BitParada
        GuardarConfiguracion(Comando)
    End Sub

    Private Sub gridCortePapel_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridCortePapel.CellClick
        frCortePapel.Visible = False

        ' Same split and NULL-filling as the sequence grid, but the result always fills TextBox34
        ' to TextBox38 and is stored as the partial-cut command.
        Dim Detalle() As String = Split(Me.gridCortePapel.CurrentRow.Cells(2).Value.ToString, Chr(13))
        If Detalle.Length > 0 Then
            TextBox34.Text = Detalle(0)
            If Detalle.Length > 1 Then
                TextBox35.Text = Detalle(1)
                If Detalle.Length > 2 Then
                    TextBox36.Text = Detalle(2)
                    If Detalle.Length > 3 Then
                        TextBox37.Text = Detalle(3)
                        If Detalle.Length > 4 Then
                            TextBox38.Text = Detalle(4)
                        End If
                    End If
                End If
            End If
        End If

        Dim Orden As String = Detalle(0)
        Dim BaudRate As String
        Dim BitDatos As String
        Dim Paridad As String
        Dim BitParada As String
        If Detalle.Length > 1 Then
            BaudRate = Detalle(1)
        Else
            BaudRate = "NULL"
        End If
        If Detalle.Length > 2 Then
            BitDatos = Detalle(2)
        Else
            BitDatos = "NULL"
        End If
        If Detalle.Length > 3 Then
            Paridad = Detalle(3)
        Else
            Paridad = "NULL"
        End If
        If Detalle.Length > 4 Then
            BitParada = Detalle(4)
        Else
            BitParada = "NULL"
        End If
        ' An empty password is passed here, while GuardarComandoCorteParcial still stores the
        ' password field in PasswordPuerto.
        AperturaPuerto("", Orden, BaudRate, BitDatos, Paridad, BitParada)
        Dim Comando As String = Orden & "," & BaudRate & "," & BitDatos & "," & Paridad & "," & BitParada
        ' Only updates an existing row; if this terminal has no row, the user sees a message
        ' instead.
        GuardarComandoCorteParcial(Comando)

    End Sub

    ''' <summary>
    ''' One handler serves three buttons. Each opens the picker only when an option of its own port
    ''' kind is checked, placing it at the spot given by Label3 and Label2.
    ''' </summary>
    Private Sub cmdOtras_Click(sender As Object, e As EventArgs) Handles cmdOtras_3.Click, cmdOtras_2.Click, cmdOtras.Click
        Dim Boton As Button = sender
        Select Case Boton.Name
            Case "cmdOtras"
                If (opt_Com1.Checked = True) Or (opt_Com2.Checked = True) Or (opt_Com3.Checked = True) Or (opt_Com4.Checked = True) Then
                    fr_OtrasSecuencias.Left = Label3.Left
                    fr_OtrasSecuencias.Top = Label2.Top
                    fr_OtrasSecuencias.Visible = True
                    fr_OtrasSecuencias.Tag = Boton.Name
                Else
                    MsgBox("Seleccione un Puerto COM", MsgBoxStyle.Information)
                End If
            Case "cmdOtras_2"
                If (opt_LPT1.Checked = True) Or (opt_LPT2.Checked = True) Then
                    fr_OtrasSecuencias.Left = Label3.Left
                    fr_OtrasSecuencias.Top = Label2.Top
                    fr_OtrasSecuencias.Visible = True
                    fr_OtrasSecuencias.Tag = Boton.Name
                Else
                    MsgBox("Seleccione un Puerto LPT", MsgBoxStyle.Information)
                End If
            Case "cmdOtras_3"
                If (opt_USB.Checked = True) Then
                    fr_OtrasSecuencias.Left = Label3.Left
                    fr_OtrasSecuencias.Top = Label2.Top
                    fr_OtrasSecuencias.Visible = True
                    fr_OtrasSecuencias.Tag = Boton.Name
                Else
                    MsgBox("Seleccione un Puerto USB", MsgBoxStyle.Information)
                End If
        End Select

    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ' The button toggles between two modes. "Editar" clears the boxes for a new cut command.
        ' "Guardar" tests and saves what was typed in the terminal's row.
        If Button11.Text = "Editar" Then
            TextBox34.Text = ""
            TextBox35.Text = ""
            TextBox36.Text = ""
            TextBox37.Text = ""
            TextBox38.Text = ""

            Panel9.BackColor = FondoPasivo
            Button11.Text = "Guardar"
        Else
            ' Typed boxes are passed unchanged, so an empty box goes through as empty text rather
            ' than NULL as in the grid paths.
            AperturaPuerto("", TextBox34.Text, TextBox35.Text, TextBox36.Text, TextBox37.Text, TextBox38.Text)
            Dim Comando As String = TextBox34.Text & "," & TextBox35.Text & "," & TextBox36.Text & "," & TextBox37.Text & "," & TextBox38.Text
            GuardarComandoCorteParcial(Comando)
        End If

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal: a'b becomes
    ''' a''b.
    ''' </summary>
    Private Function TextoSQL(valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    Private Sub GuardarComandoCorteParcial(Comando As String)
        ' The row must already exist; this method never inserts, so a terminal without a row
        ' cannot get a cut command here.
        Dim rt As DataTableReader = c.ConsultaBD_DataTableReader("select Comando from impresoracorteparcial where IdTerminal = '" & TextoSQL(IdTerminal) & "'")
        If rt.Read = True Then
            c.GrabacionBD("update impresoracorteparcial set PasswordPuerto = '" & TextoSQL(password) & "', Comando = '" & TextoSQL(Comando) & "' where IdTerminal = '" & TextoSQL(IdTerminal) & "'")
        Else
            MsgBox("Debe configurar la impresora de corte parcial con algun comando antes de editar", MsgBoxStyle.Information, "Error")
        End If
        ' Reloading resets Panel9. When a command is stored, it also refills the boxes and puts
        ' Button11 back into Editar mode.
        CargarComandoCorteParcial()

    End Sub

    Private Sub ComandoReset()
        ' Removes the terminal's whole row, port included; afterwards GuardarComandoCorteParcial
        ' shows its message until a row exists again.
        c.GrabacionBD("delete from impresoracorteparcial where IdTerminal = '" & TextoSQL(IdTerminal) & "'")
    End Sub

    Private Sub CargarComandoCorteParcial()
        ' Starts passive; only a non-empty stored command turns the panel active.
        Panel9.BackColor = FondoPasivo

        Dim rt As DataTableReader = c.ConsultaBD_DataTableReader("select * from impresoracorteparcial where IdTerminal = '" & TextoSQL(IdTerminal) & "'")
        If rt.Read = True Then
            ' A puerto value outside these seven leaves every option as it was.
            Select Case rt!puerto
                Case "Com1"
                    Me.opt_Com1.Checked = True
                Case "Com2"
                    Me.opt_Com2.Checked = True
                Case "Com3"
                    Me.opt_Com3.Checked = True
                Case "Com4"
                    Me.opt_Com4.Checked = True
                Case "Lpt1"
                    Me.opt_LPT1.Checked = True
                Case "Lpt2"
                    Me.opt_LPT2.Checked = True
                Case "Usb"
                    Me.opt_USB.Checked = True
            End Select
            If Not IsDBNull(rt!Comando) And rt!Comando.ToString.Length > 0 Then
                ' Comando uses the comma format built by the save paths. Example: A,9600,8,N,1 has
                ' UBound 4, so all five boxes are filled; a box whose part is absent keeps its
                ' previous text.
                If UBound(Split(rt!Comando, ",")) > 0 Then
                    TextBox34.Text = Split(rt!Comando, ",")(0)
                End If
                If UBound(Split(rt!Comando, ",")) > 1 Then
                    TextBox35.Text = Split(rt!Comando, ",")(1)
                End If
                If UBound(Split(rt!Comando, ",")) > 2 Then
                    TextBox36.Text = Split(rt!Comando, ",")(2)
                End If
                If UBound(Split(rt!Comando, ",")) > 3 Then
                    TextBox37.Text = Split(rt!Comando, ",")(3)
                End If
                If UBound(Split(rt!Comando, ",")) >= 4 Then
                    TextBox38.Text = Split(rt!Comando, ",")(4)
                End If
                Panel9.BackColor = FondoActivo
                ' Puts Button11 in the mode where its next click clears the boxes.
                Button11.Text = "Editar"
            End If
        End If
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' Shows the cut-command picker at the same position used for the sequence picker.
        frCortePapel.Left = Label3.Left
        frCortePapel.Top = Label2.Top
        frCortePapel.Visible = True
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        ' Only the option without a register printer allows the direct write.
        If Me.opt_CajonSinImp.Checked = True Then
            Dim mensajeError As String = ""
            Dim Puerto As String = ""
            Dim comando As String = ""
            Dim PortSerial As System.IO.Ports.SerialPort = Nothing
            Puerto = Me.txtPuerto.Text
            comando = Me.txtComando.Text
            Try
                PortSerial = My.Computer.Ports.OpenSerialPort(Puerto)
                Dim buffer(0) As Byte
                ' The typed text is converted as a number to one byte, so 27 sends the byte 27.
                ' Text that is not a number or lies outside 0 to 255 throws and lands in the
                ' general handler.
                buffer(0) = CType(comando, Byte)
                PortSerial.Write(buffer, 0, 1)
            Catch ex As System.TimeoutException
                mensajeError = "Error: El tiempo de espera de respuesta a terminado."
                MsgBox(mensajeError)
            Catch ex As Exception
                MsgBox("Validar el estado de la maquina registradora e impresora.")
            Finally
                ' PortSerial stays Nothing if opening failed, so only a port that was actually
                ' opened gets closed.
                If (Not PortSerial Is Nothing) Then
                    PortSerial.Close()
                End If
            End Try
            Dim mensaje As String = ""
            ' The configuration is saved whether or not the write succeeded. The port saved becomes
            ' "USB," followed by the typed port name.
            ZPuerto = "USB," & Puerto
            GuardarConfiguracion(comando)
        Else
            MsgBox("Acttive las opciones Desactivar Caja Registradora y Acrivar Puerto USB", vbInformation)
        End If
    End Sub

    ''' <summary>
    ''' Empty; frHijo keeps its default painting.
    ''' </summary>
    Private Sub frHijo_Paint(sender As Object, e As PaintEventArgs) Handles frHijo.Paint

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so nothing in this file attaches it to an event.
    ''' </summary>
    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs)

    End Sub

End Class
