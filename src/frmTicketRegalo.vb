' Lets the user pick which items of an existing sale go on a gift ticket, then prints it.
' Construction stores the connection, screen size and sale number, then lanzarPrincipal builds the
' form and fills grid_Detalles with the sale's lines. Clicking a row in either grid moves one unit
' into the other grid, with its amounts split. The Load handler reads PosicionBusqueda, which
' cmdImprimir passes to Imprimir along with the names of the rows in grid_TicketRegalo. A second
' panel edits a stored comment: it loads the comment, then updates or inserts it on save.
Imports System.Data.OleDb
Imports System.IO
Imports Redimensionar
Imports ConexionBD
Imports Utilidades

Public Class frmTicketRegalo

    Dim ut As Utilidades1
    Dim con As System.Data.Common.DbConnection
    Dim col As Colorear
    Dim re As Redimensionar.Redimensionar
    Dim cn As ConexionBD.ConexionBD

    Public Const t_Arreglo As String = "S"

    Dim disco As String
    Dim proc As String
    Dim procDisco As String

    ''' <summary>
    ''' Sale whose lines are listed; it also goes into every grid row and onto the printed ticket.
    ''' </summary>
    Dim num_Venta As Long
    ''' <summary>
    ''' Set in lanzarPrincipal from the connection string and read in RellenarGrid_DetallesVenta, so
    ''' it must be set before the grid is filled.
    ''' </summary>
    Dim NomTipoVenta As String

    Dim ColorNormalTab As System.Drawing.Color
    Dim ColorMouseTab As System.Drawing.Color
    Dim TamañoPantalla As Size
    Dim PosicionPantalla As Point

    Dim yaCerrada As Boolean = False

    Dim esBoleta As Boolean = False

    ''' <summary>
    ''' Default used when the Load query returns no row; otherwise it is replaced from the first
    ''' row.
    ''' </summary>
    Dim PosicionBusqueda As Integer = 2

    Public listaProductos As List(Of String)

    ''' <summary>
    ''' Takes size, position and connection from the caller. Every field is assigned before
    ''' lanzarPrincipal, because lanzarPrincipal fills the grid using num_Venta, yaCerrada and
    ''' esBoleta.
    ''' </summary>
    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades1, ByVal _tamaño As Size, ByVal _posicion As Point, ByVal _numVenta As Long, ByVal _yaCerrada As Boolean, Optional ByVal _esBoleta As Boolean = False)
        TamañoPantalla = _tamaño
        PosicionPantalla = _posicion
        ut = _ut
        disco = ut.disco_num
        proc = ut.proc
        procDisco = disco & proc
        cn = _bd
        num_Venta = _numVenta
        yaCerrada = _yaCerrada
        esBoleta = _esBoleta
        lanzarPrincipal()
    End Sub

    ''' <summary>
    ''' Opens its own connection, fills the primary screen's working area at 0,0 and uses the fixed
    ''' sale number 4647 as an open sale.
    ''' </summary>
    Public Sub New()
        TamañoPantalla = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size
        PosicionPantalla = New Point(0, 0)

        cn = ConexionBD.ConexionBD.AbrirConexion
        disco = A.DecrytaPalabra(15582)
        proc = A.DecrytaPalabra(15603)
        ut = New Utilidades1(cn.conexion, disco, proc, A.DecrytaPalabra(6148), Application.StartupPath)
        procDisco = disco & proc

        num_Venta = 4647
        yaCerrada = False
        lanzarPrincipal()
    End Sub

    Sub lanzarPrincipal()

        InitializeComponent()
        con = cn.conexion

        ColorNormalTab = Drawing.Color.Black
        ' Local col and re shadow the fields of the same names, so the fields stay Nothing.
        Dim col As Colorear = New Colorear(cn.conexion, ut.disco_num, ut.proc)
        Dim re As Redimensionar.Redimensionar
        col.ColorearFormulario(Me)

        'Para colorear los jefes de sala que tienen otros tonos
        If UCase(cn.conexion.ConnectionString).Contains(A.DecrytaPalabra(858)) Then
            NomTipoVenta = A.DecrytaPalabra(899)
            ColorNormalTab = col.Obtenercolorletra
        ElseIf UCase(cn.conexion.ConnectionString).Contains(A.DecrytaPalabra(928)) Then
            NomTipoVenta = A.DecrytaPalabra(975)
        ElseIf LCase(cn.conexion.ConnectionString).Contains(A.DecrytaPalabra(6264)) _
            Or LCase(cn.conexion.ConnectionString).Contains(A.DecrytaPalabra(6273)) Then
            NomTipoVenta = A.DecrytaPalabra(899)
            ColorNormalTab = col.Obtenercolorletra
        End If

        re = New Redimensionar.Redimensionar
        ' Scales the form from its designer size to the requested size before it is placed at the
        ' requested position.
        re.CambiarTamaño(Me, Me.Width, Me.Height, TamañoPantalla.Width, TamañoPantalla.Height)
        Me.Location = PosicionPantalla

        ColorMouseTab = Me.cmdImprimir.FlatAppearance.BorderColor
        RellenarGrid_DetallesVenta(Me.num_Venta, grid_Detalles)
    End Sub

    ''' <summary>
    ''' Returns two columns of the first result row joined by a separator, or "" when the sale has
    ''' no row.
    ''' </summary>
    Private Function DevolverCampoTiposVenta(ByVal cn As ConexionBD.ConexionBD, ByVal numVenta As Long, ByVal campoDevolver As String) As String
        Dim Campo As String = ""

        Dim consulta As String = A.DecrytaPalabra(9110) & numVenta & A.DecrytaPalabra(9618) & campoDevolver & A.DecrytaPalabra(2966)
        Dim dr As DataTableReader
        dr = cn.ConsultaBD_DataTableReader(consulta)

        If dr.Read Then
            Campo = dr(A.DecrytaPalabra(9693)) & A.DecrytaPalabra(9726) & dr(A.DecrytaPalabra(9733))
        End If

        Return Campo
    End Function

    Public Function obtenerNombreBD() As String
        Dim nom As String = ""
        ' Keeps the data source's file name up to the first separator and upper-cases it.
        nom = Split(Path.GetFileName(con.DataSource), A.DecrytaPalabra(9746))(0)
        Return UCase(nom)
    End Function

    Private Sub RellenarGrid_DetallesVenta(ByVal NumVenta As Long, ByVal Grid As DataGridView)
        ' The filter starts from a default. A closed sale replaces it, and a closed receipt
        ' replaces it again, so esBoleta only matters when yaCerrada is True.
        Dim condPack As String = A.DecrytaPalabra(9749)
        If yaCerrada Then
            condPack = A.DecrytaPalabra(9790)
            If esBoleta Then condPack = A.DecrytaPalabra(9821)
        End If

        Dim consulta As String = A.DecrytaPalabra(9850) & condPack & A.DecrytaPalabra(9879) & NumVenta
        ' Only for these two sale types is an extra condition appended to the query.
        If NomTipoVenta = A.DecrytaPalabra(9922) _
            Or NomTipoVenta = A.DecrytaPalabra(9943) Then
            consulta = consulta & A.DecrytaPalabra(9962)
        End If
        Dim dr As DataTableReader
        dr = cn.ConsultaBD_DataTableReader(consulta)
        While dr.Read
            ' One grid row per result row; the new row is always the last, hence Count - 1.
            Grid.Rows.Add()
            Dim fila As Integer = Grid.Rows.Count - 1
            Grid.Rows(fila).Cells(A.DecrytaPalabra(10001)).Value = dr(A.DecrytaPalabra(10024))
            Grid.Rows(fila).Cells(A.DecrytaPalabra(10039)).Value = dr(A.DecrytaPalabra(10062))
            Grid.Rows(fila).Cells(A.DecrytaPalabra(10085)).Value = dr(A.DecrytaPalabra(10118))
            ' This cell is always left empty, whatever the query returns.
            Grid.Rows(fila).Cells(A.DecrytaPalabra(10147)).Value = ""
            Grid.Rows(fila).Cells(A.DecrytaPalabra(10180)).Value = dr(A.DecrytaPalabra(10207))
            Grid.Rows(fila).Cells(A.DecrytaPalabra(10224)).Value = dr(A.DecrytaPalabra(10237))
            Grid.Rows(fila).Cells(A.DecrytaPalabra(10250)).Value = NumVenta
            Grid.Rows(fila).Cells(A.DecrytaPalabra(10273)).Value = dr(A.DecrytaPalabra(10304))
        End While
    End Sub

    Private Sub cmdVolver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVolver.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        ' Nothing happens with an empty gift grid; the form stays open.
        If grid_TicketRegalo.Rows.Count > 0 Then

            listaProductos = New List(Of String)
            For Each Row As DataGridViewRow In grid_TicketRegalo.Rows
                ' Takes one entry per moved row. A line split by MoveItem adds a separate entry
                ' for each unit moved.
                listaProductos.Add(Row.Cells("NomProducto").Value)
            Next

            ' From here on, any failing step is skipped, and the form still closes with OK.
            On Error Resume Next
            Dim Imprimir As Imprimir = New Imprimir(cn, PosicionBusqueda)
            Dim tipoNombre As String
            Dim NomTipo As DataTableReader = cn.ConsultaBD_DataTableReader(A.DecrytaPalabra(14430) & Me.procDisco & A.DecrytaPalabra(2966))
            tipoNombre = ""
            ' Used as is when the settings query returns no row.
            Dim tipo As Integer = 38
            Dim NomH As String = ""
            Dim NomT As String = ""
            If NomTipo.Read Then
                tipoNombre = IIf(IsDBNull(NomTipo.Item(A.DecrytaPalabra(3205))), "", NomTipo.Item(A.DecrytaPalabra(3205)))
                tipo = IIf(IsDBNull(NomTipo.Item(A.DecrytaPalabra(4883))), A.DecrytaPalabra(4910), NomTipo.Item(A.DecrytaPalabra(4883)))
                NomH = IIf(IsDBNull(NomTipo.Item(A.DecrytaPalabra(4915))), "", NomTipo.Item(A.DecrytaPalabra(4915)))
                NomT = IIf(IsDBNull(NomTipo.Item(A.DecrytaPalabra(4946))), "", NomTipo.Item(A.DecrytaPalabra(4946)))
            End If

            ' The last argument is the inverse of yaCerrada, so an open sale prints with it True.
            Imprimir.ImprimirTicketRegalo(tipoNombre, tipo, num_Venta, listaProductos, NomH, NomT, Not (yaCerrada))
            On Error GoTo 0
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub grid_Detalles_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_Detalles.CellClick
        If e.RowIndex > -1 Then
            Dim codigoItem As Integer = e.RowIndex
            MoveItem(Me.grid_Detalles, Me.grid_TicketRegalo, codigoItem)
        End If
    End Sub

    ''' <summary>
    ''' Column indexes come from grid_Detalles even when moving the other way, so both grids are
    ''' expected to have the same column layout.
    ''' </summary>
    Private Sub MoveItem(ByVal grid1 As System.Windows.Forms.DataGridView, ByVal grid2 As System.Windows.Forms.DataGridView, ByVal Indice As Integer)
        Dim col_unidades_item As Integer = grid_Detalles.Columns("unidades_item").Index
        Dim col_precio_item As Integer = grid_Detalles.Columns("Precio").Index
        Dim col_impuesto_item As Integer = grid_Detalles.Columns("impuesto_item").Index
        Dim col_impuesto_2_item As Integer = grid_Detalles.Columns("impuesto_2_item").Index
        Dim col_descuento_item As Integer = grid_Detalles.Columns("descuento_item").Index
        Dim col_recargo_item As Integer = grid_Detalles.Columns("recargo_item").Index

        Dim row As DataGridViewRow
        row = grid1.Rows(Indice)
        'Si hay una sola unidad, lo movimos de un grid al otro 100%
        If row.Cells(col_unidades_item).Value = 1 Then
            grid1.Rows.Remove(row)
            grid2.Rows.Add(row)
        Else
            'Si hay mas de una unidad añadimos todas las propiedades de la fila a un nueva fila en el grid2 con la 
            'unidad solo, y descontamos una unidad al grid1 asignándole unas propiedades que serán las que queden una vez que
            'descontemos las del grid2
            grid2.Rows.Add()
            ' Each amount is split evenly per unit. Example: 3 units, Precio 30 → the new row gets
            ' 1 unit and 10, and the source keeps 20 with 2 units after the decrement below.
            For i As Integer = 0 To row.Cells.Count() - 1
                If col_unidades_item = i Then
                    grid2.Rows(grid2.Rows.Count - 1).Cells(i).Value = 1
                ElseIf col_precio_item = i Or col_impuesto_item = i Or col_impuesto_2_item = i Or col_descuento_item = i Or col_recargo_item = i Then
                    grid2.Rows(grid2.Rows.Count - 1).Cells(i).Value = (row.Cells(i).Value / row.Cells(col_unidades_item).Value)
                    row.Cells(i).Value = (row.Cells(i).Value - (row.Cells(i).Value / row.Cells(col_unidades_item).Value))
                Else
                    grid2.Rows(grid2.Rows.Count - 1).Cells(i).Value = row.Cells(i).Value
                End If
            Next

            ' Runs after the loop because the division above needs the original unit count.
            row.Cells(col_unidades_item).Value = row.Cells(col_unidades_item).Value - 1

        End If

    End Sub
    Private Sub grid_TicketRegalo_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_TicketRegalo.CellClick
        If e.RowIndex > -1 Then
            Dim codigoItem As Integer = e.RowIndex
            MoveItem(Me.grid_TicketRegalo, Me.grid_Detalles, codigoItem)
        End If
    End Sub

    Private Sub cmdComTicketRegalo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdComTicketRegalo.Click
        Me.txtComentario.Text = ObtenerComentarioTicketRegalo()
        ' Swaps the item panel for the comment editor; cmdCancelar_Click swaps them back.
        Me.panel.Visible = False
        Me.frComentario.Visible = True
    End Sub

    Private Function ObtenerComentarioTicketRegalo() As String
        Dim Comentario As String = ""
        Dim consulta As String = A.DecrytaPalabra(14904)
        Dim dr As DataTableReader
        dr = cn.ConsultaBD_DataTableReader(consulta)
        If dr.Read Then
            ' Only the first row's field is used; with no row the editor opens empty.
            Comentario = dr(A.DecrytaPalabra(15098))
        End If
        Return Comentario
    End Function

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancelar.Click
        Me.panel.Visible = True
        Me.frComentario.Visible = False
    End Sub


    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAceptar.Click
        GuardarComentarioTRegalo(Me.txtComentario.Text)
        ' Reuses the cancel handler to return to the item panel once saving is done.
        cmdCancelar_Click(sender, Nothing)
    End Sub
    Public Sub GuardarComentarioTRegalo(ByVal Comentario As String)
        Dim valorComentario As String = ""
        Dim valorComentarioResto As String = ""
        ' Text longer than 250 characters is split into two columns. Example: 300 characters → the
        ' first 250 and the remaining 50; at 250 or fewer, the second part stays "".
        If Comentario.Length > 250 Then
            valorComentario = Comentario.Substring(0, 250)
            If Len(Comentario) > 250 Then
                valorComentarioResto = Comentario.Substring(250)
            End If
        Else
            valorComentario = Comentario
        End If
        ' Single quotes are doubled because both parts are placed inside quoted text in the
        ' statements below.
        valorComentario = Replace(valorComentario, "'", "''")
        valorComentarioResto = Replace(valorComentarioResto, "'", "''")
        Dim numReg As Integer = cn.Update_BD_Local(A.DecrytaPalabra(15119),
                                                   A.DecrytaPalabra(15152) & IIf(valorComentario = "", A.DecrytaPalabra(690), valorComentario) _
                                                   & A.DecrytaPalabra(209) & A.DecrytaPalabra(15165) & IIf(valorComentarioResto = "", A.DecrytaPalabra(690), valorComentarioResto) & A.DecrytaPalabra(209),
                                                   A.DecrytaPalabra(15178))

        ' Zero updated rows means no comment row exists yet, so one is inserted with the same two
        ' values.
        If numReg = 0 Then
            cn.GrabacionBD(A.DecrytaPalabra(15245) & IIf(valorComentario = "", A.DecrytaPalabra(690), valorComentario) _
                                & A.DecrytaPalabra(15364) & IIf(valorComentarioResto = "", A.DecrytaPalabra(690), valorComentarioResto) & A.DecrytaPalabra(15371))
        End If
    End Sub
    Private Sub frmTicketRegalo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.grid_Detalles.Columns(A.DecrytaPalabra(9922)).Visible = False
        Me.grid_TicketRegalo.Columns(A.DecrytaPalabra(13039)).Visible = False 'tc (tallalacolor)

        Me.grid_TicketRegalo.DefaultCellStyle.ForeColor = Color.DarkRed

        Dim cadena As String
        cadena = A.DecrytaPalabra(15426)
        ' The store filter is added only when a client filter was added, so tienda alone is never
        ' used.
        If cn.idCliente > -1 Then
            cadena = cadena & A.DecrytaPalabra(15493) & cn.idCliente
            If cn.tienda > -1 Then
                cadena = cadena & A.DecrytaPalabra(15530) & cn.tienda
            End If
        End If
        Dim dr As DataTableReader
        dr = cn.ConsultaBD_DataTableReader(cadena)
        If dr.Read Then
            PosicionBusqueda = dr(A.DecrytaPalabra(15557))
        End If
        dr.Close()
    End Sub

    Private Sub txtComentario_TextChanged(sender As Object, e As EventArgs) Handles txtComentario.TextChanged
        ' Shows the remaining characters. Example: with MaxLength 500 and 120 typed, the label
        ' shows 380.
        Me.Label4.Text = Me.txtComentario.MaxLength - Me.txtComentario.Text.Length
    End Sub
End Class
