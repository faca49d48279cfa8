' Reads and writes the Cajetin row for the current CodEmpresa, and lets the user test a preset
' command sequence before storing it. Colorear reads the stored Puerto and Comando and checks the
' matching port option. It then highlights the panel whose preset boxes, joined with commas, equal
' the stored command, or copies a non-matching command into that port's custom boxes. Choosing a
' port option sets ZPuerto. Button1 and Button2 pass ZPuerto and a preset's five boxes to
' CajonMonedas, then GuardarConfiguracion writes both back and calls Colorear so the highlight
' follows the saved value. ZTamano is filled from the row in Colorear and passed on by
' AperturaPuerto.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Public Class frm_ConfCajetin
    Inherits Form

    ''' <summary>
    ''' Repaints the port panels from the stored row; GuardarConfiguracion calls it after every
    ''' save, so it must be repeatable.
    ''' </summary>
    Private Sub Colorear()
        ' Every panel is first reset to ColorFondo so that, after the checks below, only the one
        ' chosen for the stored command shows ColorSeleccion.
        Panel1.BackColor = ColorFondo
        Panel2.BackColor = ColorFondo
        Panel3.BackColor = ColorFondo
        Panel4.BackColor = ColorFondo
        Panel5.BackColor = ColorFondo
        Panel6.BackColor = ColorFondo
        Panel7.BackColor = ColorFondo
        Panel8.BackColor = ColorFondo
        Panel10.BackColor = ColorFondo
        Panel_SinImp.BackColor = ColorFondo

        Dim RsCaj As DataTableReader = BD.ConsultaBD_DataTableReader("SELECT * FROM Cajetin WHERE Codigo_Empresa=" & CodEmpresa & "")
        ' With no row for the company, only the reset colours above are applied and no option is
        ' checked.
        If RsCaj.Read = True Then
            ' A null Puerto becomes "", which matches no case here and no branch below, so it ends
            ' in the final Else with opt_USB checked.
            Dim Puerto As String = IIf(IsDBNull(RsCaj("Puerto")) = True, "", RsCaj("Puerto"))
            ' ZTamano is kept here because AperturaPuerto passes it to CajonMonedas.Abrir on every
            ' test opening.
            ZTamano = IIf(IsDBNull(RsCaj("Tamaño")) = True, "", RsCaj("Tamaño"))
            Select Case Puerto
                Case "COM1"
                    Me.opt_Com1.Checked = True
                Case "COM2"
                    Me.opt_Com2.Checked = True
                Case "COM3"
                    Me.opt_Com3.Checked = True
                Case "COM4"
                    Me.opt_Com4.Checked = True
                Case "LPT1"
                    Me.opt_LPT1.Checked = True
                Case "LPT2"
                    Me.opt_LPT2.Checked = True
                Case "USB"
                    Me.opt_USB.Checked = True
            End Select
            ' A value containing CajonSinImp matches none of the cases above; the marker is taken
            ' out before the port is shown in txtPuerto.
            If Puerto.Contains("CajonSinImp") Then
                Me.opt_CajonSinImp.Checked = True
                Me.txtPuerto.Text = RsCaj("Puerto").ToString.Replace("CajonSinImp", "")
                Me.txtComando.Text = RsCaj("Comando")
                Panel_SinImp.BackColor = ColorSeleccion
            ElseIf Puerto = "COM1" Or Puerto = "COM2" Or Puerto = "COM3" Or Puerto = "COM4" Then
                ' Preset detection: the stored command is compared with TextBox1–5 joined by
                ' commas. Saving through Button1 stores exactly that string, so it reselects
                ' Panel1 here.
                If RsCaj("Comando") = Me.TextBox1.Text & "," & Me.TextBox2.Text & "," & Me.TextBox3.Text & "," & Me.TextBox4.Text & "," & Me.TextBox5.Text Then
                    Me.Panel1.BackColor = ColorSeleccion
                ElseIf RsCaj("Comando") = Me.TextBox6.Text & "," & Me.TextBox7.Text & "," & Me.TextBox8.Text & "," & Me.TextBox9.Text & "," & Me.TextBox10.Text Then
                    Me.Panel2.BackColor = ColorSeleccion
                Else
                    ' A COM command matching neither preset is treated as custom and split on
                    ' commas into TextBox11–15 in order.
                    Me.Panel3.BackColor = ColorSeleccion
                    Me.TextBox11.Text = Split(RsCaj("Comando"), ",")(0)
                    Me.TextBox12.Text = Split(RsCaj("Comando"), ",")(1)
                    Me.TextBox13.Text = Split(RsCaj("Comando"), ",")(2)
                    Me.TextBox14.Text = Split(RsCaj("Comando"), ",")(3)
                    Me.TextBox15.Text = Split(RsCaj("Comando"), ",")(4)
                End If
            ElseIf Puerto = "LPT1" Or Puerto = "LPT2" Then
                ' The first LPT preset has three fields (TextBox26–28) and the second has five
                ' (TextBox21–25), so stored commands of either length can match.
                If RsCaj("Comando") = TextBox26.Text & "," & TextBox27.Text & "," & TextBox28.Text Then
                    Me.Panel4.BackColor = ColorSeleccion
                ElseIf RsCaj("Comando") = TextBox21.Text & "," & TextBox22.Text & "," & TextBox23.Text & "," & TextBox24.Text & "," & TextBox25.Text Then
                    Me.Panel5.BackColor = ColorSeleccion
                Else
                    ' A non-matching LPT command fills the custom boxes TextBox16–20 field by
                    ' field.
                    Panel6.BackColor = ColorSeleccion
                    Me.TextBox16.Text = Split(RsCaj("Comando"), ",")(0)
                    Me.TextBox17.Text = Split(RsCaj("Comando"), ",")(1)
                    Me.TextBox18.Text = Split(RsCaj("Comando"), ",")(2)
                    Me.TextBox19.Text = Split(RsCaj("Comando"), ",")(3)
                    Me.TextBox20.Text = Split(RsCaj("Comando"), ",")(4)
                End If
            Else
                ' Any port not handled above, including USB and a null or unknown value, is shown
                ' as USB.
                Me.opt_USB.Checked = True
                ' DBNull.ToString returns "", so a null Comando and an empty one both select
                ' Panel8.
                If RsCaj("Comando").ToString = "" Then
                    Panel8.BackColor = ColorSeleccion
                ElseIf RsCaj("Comando") = TextBox41.Text & "," & TextBox42.Text & "," & TextBox43.Text & "," & TextBox44.Text & "," & TextBox45.Text Then
                    Panel7.BackColor = ColorSeleccion
                Else
                    Panel10.BackColor = ColorSeleccion
                    If Not IsDBNull(RsCaj("Comando")) Then
                        ' Each field is copied only if Split produced it. For example, "27,112"
                        ' fills TextBox29 and TextBox30 and leaves TextBox31–33 unchanged.
                        If UBound(Split(RsCaj("Comando"), ",")) >= 0 Then
                            Me.TextBox29.Text = Split(RsCaj("Comando"), ",")(0)
                        End If
                        If UBound(Split(RsCaj("Comando"), ",")) >= 1 Then
                            Me.TextBox30.Text = Split(RsCaj("Comando"), ",")(1)
                        End If
                        If UBound(Split(RsCaj("Comando"), ",")) >= 2 Then
                            Me.TextBox31.Text = Split(RsCaj("Comando"), ",")(2)
                        End If
                        If UBound(Split(RsCaj("Comando"), ",")) >= 3 Then
                            Me.TextBox32.Text = Split(RsCaj("Comando"), ",")(3)
                        End If
                        If UBound(Split(RsCaj("Comando"), ",")) >= 4 Then
                            Me.TextBox33.Text = Split(RsCaj("Comando"), ",")(4)
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the given sequence together with ZPuerto, the last port option checked, not a port
    ''' passed in.
    ''' </summary>
    Public Sub GuardarConfiguracion(ByVal secuencia As String)
        Dim Rs As DataTableReader = BD.ConsultaBD_DataTableReader("SELECT * FROM Cajetin WHERE Codigo_Empresa=" & CodEmpresa & "")
        If Rs.Read = True Then
            ' Single quotes in both values are doubled so they stay inside the SQL string
            ' literals.
            BD.GrabacionBD("UPDATE Cajetin SET Puerto='" & Replace(ZPuerto, "'", "''") & "', Comando='" & Replace(secuencia, "'", "''") & "' WHERE Codigo_Empresa=" & CodEmpresa & "")
        Else
            ' Only an existing row is updated; without one the user is told and nothing is
            ' written.
            MsgBox("La empresa no tiene configurado posición de cajetín.    " & vbCrLf & "Si quiere configurarla posición puede hacer 1 ó 2 ventas" & vbCrLf & "y automáticamente aparecerán las posiciones.", MsgBoxStyle.Information, "Titulo")
        End If
        ' Runs on both outcomes so the panel highlight reflects what is now stored.
        Colorear()
    End Sub

    Private Sub TextBox_GotFocus(sender As Object, e As EventArgs) Handles TextBox5.GotFocus, TextBox4.GotFocus, _
        TextBox3.GotFocus, TextBox2.GotFocus, TextBox1.GotFocus, TextBox41.GotFocus, TextBox42.GotFocus, _
        TextBox43.GotFocus, TextBox44.GotFocus, TextBox45.GotFocus, TextBox16.GotFocus, TextBox17.GotFocus, _
        TextBox18.GotFocus, TextBox19.GotFocus, TextBox20.GotFocus, TextBox21.GotFocus, TextBox22.GotFocus, _
        TextBox23.GotFocus, TextBox24.GotFocus, TextBox25.GotFocus, TextBox26.GotFocus, TextBox27.GotFocus, _
        TextBox28.GotFocus, TextBox11.GotFocus, TextBox12.GotFocus, TextBox13.GotFocus, TextBox14.GotFocus, _
        TextBox15.GotFocus, TextBox6.GotFocus, TextBox7.GotFocus, TextBox8.GotFocus, TextBox9.GotFocus, _
        TextBox10.GotFocus
        ' Shared by all listed boxes; sender is late-bound, so its BackColor is set on whichever
        ' box gained focus.
        sender.BackColor = ColorSeleccion
    End Sub

    Private Sub TextBox_LostFocus(sender As Object, e As EventArgs) Handles TextBox5.LostFocus, TextBox4.LostFocus, _
        TextBox3.LostFocus, TextBox2.LostFocus, TextBox1.LostFocus, TextBox41.LostFocus, TextBox42.LostFocus, _
        TextBox43.LostFocus, TextBox44.LostFocus, TextBox45.LostFocus, TextBox16.LostFocus, TextBox17.LostFocus, _
        TextBox18.LostFocus, TextBox19.LostFocus, TextBox20.LostFocus, TextBox21.LostFocus, TextBox22.LostFocus, _
        TextBox23.LostFocus, TextBox24.LostFocus, TextBox25.LostFocus, TextBox26.LostFocus, TextBox27.LostFocus, _
        TextBox28.LostFocus, TextBox11.LostFocus, TextBox12.LostFocus, TextBox13.LostFocus, TextBox14.LostFocus, _
        TextBox15.LostFocus, TextBox6.LostFocus, TextBox7.LostFocus, TextBox8.LostFocus, TextBox9.LostFocus, _
        TextBox10.LostFocus
        sender.BackColor = ColorSinFoco
    End Sub

    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged, TextBox4.TextChanged, _
        TextBox3.TextChanged, TextBox2.TextChanged, TextBox1.TextChanged, TextBox41.TextChanged, TextBox42.TextChanged, _
        TextBox43.TextChanged, TextBox44.TextChanged, TextBox45.TextChanged, TextBox16.TextChanged, TextBox17.TextChanged, _
        TextBox18.TextChanged, TextBox19.TextChanged, TextBox20.TextChanged, TextBox21.TextChanged, TextBox22.TextChanged, _
        TextBox23.TextChanged, TextBox24.TextChanged, TextBox25.TextChanged, TextBox26.TextChanged, TextBox27.TextChanged, _
        TextBox28.TextChanged, TextBox11.TextChanged, TextBox12.TextChanged, TextBox13.TextChanged, TextBox14.TextChanged, _
        TextBox15.TextChanged, TextBox6.TextChanged, TextBox7.TextChanged, TextBox8.TextChanged, TextBox9.TextChanged, _
        TextBox10.TextChanged
    End Sub

    ''' <summary>
    ''' Only the listed boxes are filtered. TextBox2–10 and TextBox21–28 keep whatever is typed.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox41.KeyPress, _
        TextBox42.KeyPress, TextBox43.KeyPress, TextBox44.KeyPress, TextBox45.KeyPress, _
        TextBox16.KeyPress, TextBox17.KeyPress, TextBox18.KeyPress, TextBox19.KeyPress, _
        TextBox20.KeyPress, TextBox11.KeyPress, TextBox12.KeyPress, TextBox13.KeyPress, TextBox14.KeyPress, _
        TextBox15.KeyPress
        Dim objTexto As New Comprobaciones
        ' The typed character is replaced by what textoSoloNumeros returns for it.
        e.KeyChar = objTexto.textoSoloNumeros(e.KeyChar)
    End Sub

    Private Sub opt_Com1_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Com1.CheckedChanged, _
        opt_Com2.CheckedChanged, opt_Com3.CheckedChanged, opt_Com4.CheckedChanged, opt_LPT1.CheckedChanged, _
        opt_LPT2.CheckedChanged, opt_USB.CheckedChanged
        Dim opt As RadioButton = CType(sender, RadioButton)
        ' CheckedChanged also fires on the option being unchecked. This test keeps ZPuerto set
        ' from the newly checked one only.
        If opt.Checked = True Then
            ' Spaces are dropped so a caption such as "COM 1" becomes "COM1", the form Colorear
            ' compares Puerto against.
            ZPuerto = Replace(opt.Text, " ", "")
        End If
    End Sub

    Public Sub AperturaPuerto(ByVal Puerto As String, ByVal carac1 As String, ByVal carac2 As String, ByVal carac3 As String, _
                              ByVal carac4 As String, ByVal carac5 As String)
        ' A new CajonMonedas is created per call. The five fields go to Abrir after ZTamano and
        ' the port.
        Dim objCaj As CajonMonedas = New CajonMonedas
        objCaj.Abrir(ZTamano, Puerto, carac1, carac2, carac3, carac4, carac5)
    End Sub

    ''' <summary>
    ''' Sends the port and the whole command string to AbrirSinImpresora, with no ZTamano and no
    ''' separate fields.
    ''' </summary>
    Public Sub AperturaPuertoSinImp(ByVal Puerto As String, ByVal comando As String)
        Dim objCaj As CajonMonedas = New CajonMonedas
        objCaj.AbrirSinImpresora(Puerto, comando)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cadena As String
        ' Only COM options allow this preset; with any other port checked, nothing is opened or
        ' saved.
        If opt_Com1.Checked = True Or opt_Com2.Checked = True Or opt_Com3.Checked = True Or opt_Com4.Checked = True Then
            ' The test opening runs before the save, so the preset is tried on the port before it
            ' is stored.
            AperturaPuerto(ZPuerto, TextBox1.Text, TextBox2.Text, TextBox3.Text, TextBox4.Text, TextBox5.Text)
            cadena = TextBox1.Text & "," & TextBox2.Text & "," & TextBox3.Text & "," & TextBox4.Text & "," & TextBox5.Text
            GuardarConfiguracion(cadena)
        Else
            MsgBox("Un cajón seleccionado", MsgBoxStyle.Information)
        End If
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim cadena As String
        ' Same flow as Button1, but with the second COM preset in TextBox6–10, which Colorear maps
        ' to Panel2.
        If opt_Com1.Checked = True Or opt_Com2.Checked = True Or opt_Com3.Checked = True Or opt_Com4.Checked = True Then
            AperturaPuerto(ZPuerto, TextBox6.Text, TextBox7.Text, TextBox8.Text, TextBox9.Text, TextBox10.Text)
            cadena = TextBox6.Text & "," & TextBox7.Text & "," & TextBox8.Text & "," & TextBox9.Text & "," & TextBox10.Text
            GuardarConfiguracion(cadena)
        Else
            MsgBox("Un cajón seleccionado", MsgBoxStyle.Information)
        End If

    End Sub

End Class
