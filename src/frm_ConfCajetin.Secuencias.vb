' Form handlers that check a port option is selected, open the port with the selected port name
' and the values typed into one group of text boxes, and save those values as one comma-joined
' string. A separate USB handler sends a small file to a printer shared on the local machine and
' then writes the port name into the conf table. ValorCom and prgCodConf are shared form state
' that all handlers read, so they must be set before any button is pressed.
Imports ConexionBD
Partial Public Class frm_ConfCajetin
    Inherits System.Windows.Forms.Form

    Private oConexionBD As ConexionBD.ConexionBD
    ''' <summary>
    ''' Port or printer name passed to AperturaPuerto; the USB handler also strips its double quotes
    ''' to build a share path and stores it in conf.val.
    ''' </summary>
    Private ValorCom As String
    ''' <summary>
    ''' Key of the conf row updated by the USB handler.
    ''' </summary>
    Private prgCodConf As String

    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' With no COM option checked, only a message is shown and nothing is opened or saved.
        If opt_Com1.Checked = True Or opt_Com2.Checked = True Or opt_Com3.Checked = True Or opt_Com4.Checked = True Then
            AperturaPuerto(ValorCom, TextBox11.Text, TextBox12.Text, TextBox13.Text, TextBox14.Text, TextBox15.Text)

            ' Values are joined in text box order with no escaping, so empty boxes still give
            ' separators: five empty boxes produce ",,,," and "a","b","c","d","e" produces
            ' "a,b,c,d,e".
            Dim ValorConf As String = TextBox11.Text & "," & TextBox12.Text & "," & TextBox13.Text & "," & TextBox14.Text & "," & TextBox15.Text
            Dim ValorReem As String = """"
            GuardarConfiguracion(ValorConf)
        Else
            MsgBox("No ha verificado la configuración", MsgBoxStyle.Information)
            Exit Sub
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If opt_LPT1.Checked = True Or opt_LPT2.Checked = True Then
            AperturaPuerto(ValorCom, TextBox26.Text, TextBox27.Text, TextBox28.Text, "", "")

            ' Only three values here, so the saved string has two commas, e.g. "a,b,c".
            Dim ValorConf As String = TextBox26.Text & "," & TextBox27.Text & "," & TextBox28.Text
            Dim ValorReem As String = """"
            GuardarConfiguracion(ValorConf)
        Else
            MsgBox("No ha verificado la configuración", MsgBoxStyle.Information)
            Exit Sub
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If opt_LPT1.Checked = True Or opt_LPT2.Checked = True Then
            AperturaPuerto(ValorCom, TextBox21.Text, TextBox22.Text, TextBox23.Text, TextBox24.Text, TextBox25.Text)

            Dim ValorConf As String = TextBox21.Text & "," & TextBox22.Text & "," & TextBox23.Text & "," & TextBox24.Text & "," & TextBox25.Text
            Dim ValorReem As String = """"
            GuardarConfiguracion(ValorConf)
        Else
            MsgBox("No ha verificado la configuración", MsgBoxStyle.Information)
            Exit Sub
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If opt_LPT1.Checked = True Or opt_LPT2.Checked = True Then
            AperturaPuerto(ValorCom, TextBox16.Text, TextBox17.Text, TextBox18.Text, TextBox19.Text, TextBox20.Text)

            Dim ValorConf As String = TextBox16.Text & "," & TextBox17.Text & "," & TextBox18.Text & "," & TextBox19.Text & "," & TextBox20.Text
            Dim ValorReem As String = """"
            GuardarConfiguracion(ValorConf)
        Else
            MsgBox("No ha verificado la configuración", MsgBoxStyle.Information)
            Exit Sub
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Same open-then-save sequence as the COM and LPT handlers, gated on the USB option.
        If opt_USB.Checked = True Then
            AperturaPuerto(ValorCom, TextBox41.Text, TextBox42.Text, TextBox43.Text, TextBox44.Text, TextBox45.Text)

            Dim ValorConf As String = TextBox41.Text & "," & TextBox42.Text & "," & TextBox43.Text & "," & TextBox44.Text & "," & TextBox45.Text
            Dim ValorReem As String = """"
            GuardarConfiguracion(ValorConf)
        Else
            MsgBox("No ha verificado la configuración", MsgBoxStyle.Information)
            Exit Sub
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If opt_USB.Checked = True Then
            ' Errors while writing the file or starting the copy are ignored, so the database
            ' update below still runs.
            On Error Resume Next
            Dim FreeNumFileUSB% = FreeFile()
            FileOpen(1, "POS58.TXT", OpenMode.Output)
            PrintLine(1, "P-ENT")
            FileClose(1)

            Shell("cmd.exe /c copy POS58.TXT ""\\127.0.0.1\" & Replace(ValorCom, """", "") & """ /y", AppWinStyle.NormalFocus)

            ' Restores normal error handling so database failures are raised instead of skipped.
            On Error GoTo 0
            ' Single quotes are doubled so the values fit inside SQL string literals.
            Dim readerConf As DataTableReader = oConexionBD.ConsultaBD_DataTableReader("SELECT * FROM conf WHERE prgcod='" & Replace(prgCodConf, "'", "''") & "'")
            ' The update runs only when a conf row for prgCodConf already exists; no row is
            ' inserted.
            If readerConf.Read() Then
                oConexionBD.GrabacionBD("UPDATE conf SET val='" & Replace(ValorCom, "'", "''") & "' WHERE prgcod='" & Replace(prgCodConf, "'", "''") & "'")
            Else
                MsgBox("No se encontro la configuración, existe un error de base de datos diríjase al area de soporte informático", MsgBoxStyle.Information, "ERROR DE BASE DE DATOS")
            End If
            ' Runs on both branches so connections are closed whether or not the row was found.
            Call Cerrar_Conexiones()
        End If
    End Sub
End Class
