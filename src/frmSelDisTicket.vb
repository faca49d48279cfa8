' A Windows Forms window for choosing and opening ticket-design modes, working through a
' ConexionBD connection and a Utilidades1 helper. Both constructors end in lanzarPrincipal, which
' builds the controls, sets RUTA from the connection string, scales the form to the screen and
' colours it. On load the stored mode is read and its button highlighted; the three mode buttons
' share one handler that saves a new mode. The shared Instance property keeps one copy alive until
' FormClosing clears it.
Imports Redimensionar.Redimensionar
Imports Redimensionar.Colorear
Imports Utilidades
Imports System.ComponentModel

Public Class frmSelDisTicket
    Dim DISCO As String
    Dim PROC As String
    Dim DISCOPROC As String
    ''' <summary>
    ''' Set only when one of the connection-string checks in lanzarPrincipal matches; otherwise it
    ''' stays Nothing.
    ''' </summary>
    Dim RUTA As String
    Dim COL As Redimensionar.Colorear
    ''' <summary>
    ''' Backing field for Instance. FormClosing resets it so the next request builds a fresh form.
    ''' </summary>
    Private Shared m_FormDefInstance As frmSelDisTicket
    Dim MiBD As ConexionBD.ConexionBD
    Dim MiUT As Utilidades1

    'Constructor
    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades1)
        MiBD = _bd
        MiUT = _ut
        DISCO = MiUT.disco_num
        PROC = MiUT.proc
        ' Plain string concatenation of the two values from MiUT.
        DISCOPROC = DISCO + PROC

        'lanzo la ventana
        lanzarPrincipal()

    End Sub
    'constructor básico
    Public Sub New()

        MyBase.New()
        ' Unlike the other constructor, this one opens its own connection and builds its own
        ' Utilidades1 from it.
        MiBD = ConexionBD.ConexionBD.AbrirConexion()
        DISCO = enc(8303)
        PROC = enc(8322)
        MiUT = New Utilidades1(MiBD.conexion, DISCO, PROC, enc(6148), Application.StartupPath)
        DISCOPROC = MiUT.disco_num + MiUT.proc
        lanzarPrincipal()

    End Sub

    Public Shared ReadOnly Property Instance(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades1) As frmSelDisTicket
        'un procedimiento para forzar la instancia del formulario
        Get
            ' Only the first call uses the arguments. Later calls ignore them and just activate
            ' the existing form. The property never shows the form itself.
            If m_FormDefInstance Is Nothing Then
                m_FormDefInstance = New frmSelDisTicket(_bd, _ut)
            Else
                m_FormDefInstance.Activate()
            End If

            Return m_FormDefInstance
        End Get
    End Property

    Public Sub lanzarPrincipal()

        ' Must run before resizing and colouring, since both work on the controls it creates.
        Me.InitializeComponent()

        'comprobar si es la BD Del cliente (base de datos antigua)
        If UCase(MiBD.conexion.ConnectionString).Contains(enc(858)) Then
            RUTA = enc(899) 'forzando al diseño antiguo
        ElseIf UCase(MiBD.conexion.ConnectionString).Contains(enc(928)) Then
            RUTA = enc(975) 'forzando al diseño antiguo
        ElseIf LCase(MiBD.conexion.ConnectionString).Contains(enc(6264)) Or LCase(MiBD.conexion.ConnectionString).Contains(enc(6273)) Then
            RUTA = enc(899) 'forzando al diseño antiguo
        End If


        Dim CAMBIO As New Redimensionar.Redimensionar
        ' Rescales from the designed size to the primary screen's working area.
        CAMBIO.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height) ' Obtiene el tamaño de la pantalla actual'
        COL = New Redimensionar.Colorear(MiBD.conexion, MiUT.disco_num, MiUT.proc)
        COL.ColorearFormulario(Me)

    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        ' The same two writes as btn3_Click, followed by opening the on/off editor.
        MiBD.GrabacionBD(enc(7380))

        MiBD.GrabacionBD(enc(7510))


        Dim frm As New frm_DisTicketOnOff(MiBD, MiUT)
        frm.Show()
    End Sub

    ''' <summary>
    ''' Returns True only when the query yields at least one row. No row, or any exception, gives
    ''' False.
    ''' </summary>
    Function ExisteDisNuevo() As Boolean
        Dim resp As Boolean
        resp = True


        Try
            Dim rsp As DataTableReader
            rsp = MiBD.ConsultaBD_DataTableReader(enc(7680))

            If rsp.Read = 0 Then resp = False

        Catch ex As Exception
            resp = False
        End Try

        Return resp

    End Function

    Private Sub cmdAntiguo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAntiguo.Click
        ' Swaps which of the two frames is visible.
        frNuevo.Visible = False
        frAntiguo.Visible = True
    End Sub
    Private Sub btn3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        MiBD.GrabacionBD(enc(7380))
        MiBD.GrabacionBD(enc(7510))

        Button3.BackColor = Color.Yellow
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frm As New frm_DiseñoTicket(MiBD, MiUT)
        frm.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MiBD.GrabacionBD(enc(7729))
        MiBD.GrabacionBD(enc(7863))

        Button1.BackColor = Color.Yellow
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As New frm_DisTicketOnOff(MiBD, MiUT)
        frm.Show()
    End Sub

    Private Sub cmd_Salir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    Private Sub frmSelDisTicket_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        frNuevo.BackColor = Color.Transparent
        frAntiguo.BackColor = Color.Transparent

        btnModo1.Text = enc(7004)
        btnModo2.Text = enc(7004)
        btnModo3.Text = enc(7004)

        Dim r As DataTableReader

        r = MiBD.ConsultaBD_DataTableReader(enc(8029))

        ' With a row, tipo 1, 2 or 3 highlights the matching button, and any other value falls
        ' back to btnModo3. With no row, the click handler runs for btnModo3, so it also writes
        ' mode 3 to the database.
        If r.Read Then
            Dim tipo As Object
            tipo = r(enc(8161))


            If tipo = 1 Then
                btnModo1.BackColor = Color.Yellow
                btnModo1.Text = enc(8172)
            ElseIf tipo = 2 Then
                btnModo2.BackColor = Color.Yellow
                btnModo2.Text = enc(8172)
            ElseIf tipo = 3 Then
                btnModo3.BackColor = Color.Yellow
                btnModo3.Text = enc(8172)
            Else
                btnModo3.BackColor = Color.Yellow
                btnModo3.Text = enc(8172)
            End If

        Else
            btnModo_Click(btnModo3, Nothing)

        End If

        ' Stacks the panels with 1-pixel gaps. For example, if Panel1 is 100 high and Panel2 is
        ' 50, Panel2.Top is 101 and Panel4.Top is 152.
        Panel2.Top = Panel1.Height + 1
        Panel4.Top = Panel1.Height + Panel2.Height + 2
    End Sub

    Private Sub frmSelDisTicket_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        m_FormDefInstance = Nothing
    End Sub

    ''' <summary>
    ''' One handler for all three buttons. It resets every button to white and its default text,
    ''' writes the change, then highlights only the sender. sender is used late-bound.
    ''' </summary>
    Private Sub btnModo_Click(sender As Object, e As EventArgs) Handles btnModo1.Click, btnModo2.Click, btnModo3.Click
        btnModo1.BackColor = Color.White
        btnModo2.BackColor = Color.White
        btnModo3.BackColor = Color.White

        btnModo1.Text = enc(7004)
        btnModo2.Text = enc(7004)
        btnModo3.Text = enc(7004)

        MiBD.GrabacionBD(enc(3236))
        ' The sender's Tag goes into the local log line, so it records which mode was chosen.
        MiBD.Insert_BD_Local(enc(8189), "#Disenho nuevo ticket ingles " & sender.tag & "", "")
        sender.BackColor = Color.Yellow
        sender.Text = enc(8172)
    End Sub


End Class
