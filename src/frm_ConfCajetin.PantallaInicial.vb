Imports ConexionBD
Imports Redimensionar
Imports Utilidades

Partial Public Class frm_ConfCajetin
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Configures the cash drawer settings screen. On load it looks up the terminal name linked to
	''' sTerminal through ObjetoConexion and stores it in MiUsuario and IdTerminal. It then paints
	''' the background, and PantallaInicial runs the colour, grid and help setup steps before
	''' stacking the panels. Two help buttons share one position, and m_Formulario picks which one
	''' shows. Exiting clears the shared objFormulario before closing.
	''' </summary>
	Private Shared objFormulario As frm_ConfCajetin
	Private ColorPrincipal As Redimensionar.Colorear
    ''' <summary>
    ''' Matched against TERMINAL_ENLAZADO.VALOR_ENLAZADO on load, so it and ObjetoConexion must be
    ''' set before the form loads.
    ''' </summary>
    Dim sTerminal As String
    ''' <summary>
    ''' Only the values "CIA" and "MANT_PARAMETROS" change which help button is visible.
    ''' </summary>
    Dim m_Formulario As String
    Dim ObjetoConexion As ConexionBD.ConexionBD
    Dim MiUsuario As String

    Friend WithEvents Button10 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents TextBox34 As TextBox
    Friend WithEvents Label40 As Label
    Friend WithEvents TextBox35 As TextBox
    Friend WithEvents Label41 As Label
    Friend WithEvents TextBox36 As TextBox
    Friend WithEvents Label42 As Label
    Friend WithEvents TextBox37 As TextBox
    Friend WithEvents Label43 As Label
    Friend WithEvents TextBox38 As TextBox
    Friend WithEvents Label54 As Label
    Friend WithEvents Label56 As Label
    Friend WithEvents Label55 As Label
    Friend WithEvents frCortePapel As Panel
    Friend WithEvents Label57 As Label
    Friend WithEvents gridCortePapel As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents Label58 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents cmdYoutube As Button
    Friend WithEvents opt_CajonSinImp As RadioButton
    Friend WithEvents Label60 As Label
    Friend WithEvents Panel_SinImp As Panel
    Friend WithEvents Button12 As Button
    Friend WithEvents txtPuerto As TextBox
    Friend WithEvents txtComando As TextBox
    Friend WithEvents Label62 As Label
    Friend WithEvents Label65 As Label
    Friend WithEvents Panel11 As Panel

    Private Sub cmd_Salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Salir.Click
        ' The shared reference is cleared before closing so it no longer points at this closed
        ' instance.
        objFormulario = Nothing
        Me.Close()
    End Sub

    Private Sub frm_ConfCajetin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' An unlinked terminal sets both MiUsuario and IdTerminal to an empty string.
		Me.MiUsuario = ObtenerTerminal() : IdTerminal = Me.MiUsuario

        Me.BackColor = ColorPrincipal.ObtenerColor_Barras
        Call PantallaInicial()
    End Sub

    Function ObtenerTerminal() As String
		' Quotes in sTerminal are doubled so the value cannot close the SQL string literal early.
		Dim reader As DataTableReader = ObjetoConexion.ConsultaBD_DataTableReader("SELECT * FROM TERMINAL_ENLAZADO WHERE VALOR_ENLAZADO='" & Replace(Me.sTerminal, "'", "''") & "'")
		' Only the first matching row is read. With no linked terminal, the result is an empty
		' string.
		If reader.Read Then
			' A NULL NOMBRE_TERMINAL also yields an empty string.
			Return IIf(IsDBNull(reader.Item("NOMBRE_TERMINAL")), "", reader.Item("NOMBRE_TERMINAL"))
		Else
			Return ""
		End If
	End Function
    Public Sub PantallaInicial()
        Colorear()
        CargarGridOtrasOperaciones()
        CargarGridCortePapel()
        BcBarras()
        ConfigControles_Ayuda()
        BcAyudas()


        ' Panels stack under the title bar with small gaps. For example, Panel11 height 40 and
        ' frHijo height 300 give frHijo a Top of 41 and fr_botones a Top of 342.
        frHijo.Top = Panel11.Height + 1
        fr_botones.Top = frHijo.Height + Panel11.Height + 2
        ' Both help buttons share one spot. Only the two known callers switch which one is
        ' visible.
        cmdYoutube.Location = cmdAyuda.Location

        ' Any other m_Formulario value keeps the designer's visibility for both buttons.
        If m_Formulario = "CIA" Then
            cmdAyuda.Visible = False
            cmdYoutube.Visible = True
        End If
        If m_Formulario = "MANT_PARAMETROS" Then
            cmdAyuda.Visible = True
            cmdYoutube.Visible = False
        End If
    End Sub

    Private Sub cmdYoutube_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdYoutube.Click
        ' Process.Start passes the address to the system's default handler for web links.
        System.Diagnostics.Process.Start("https://www.youtube.com/watch?v=fMVSOd25Goo")
    End Sub


    Private Sub cmdAyuda_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAyuda.Click
        ' If the PDF is missing, the click does nothing.
        If System.IO.File.Exists(Application.StartupPath & "\Ayudas\Maestros\" & "Cajones.pdf") Then
            ' The PDF opens in whatever program the system associates with that file type.
            System.Diagnostics.Process.Start(Application.StartupPath & "\Ayudas\Maestros\" & "Cajones.pdf")
        End If
    End Sub

End Class
