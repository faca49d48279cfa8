' A Windows Forms screen that lists the printers installed on this machine in a grid and marks
' which one the current terminal has assigned to each configurable field, as stored in the
' database. On load the terminal is read from the database, the columns are built, one row is
' added per installed printer, and cells that match stored assignments are marked. Clicking an
' empty cell saves an assignment and clicking a marked cell deletes it; either way the whole grid
' is rebuilt. One shared instance is kept through Instance and is cleared again when the form
' closes.
Imports ConexionBD
Imports Redimensionar
Imports System.Drawing.Printing

Public Class frmAltaImpresoras
    ''' <summary>
    ''' strDisco and strProcedencia are concatenated together into the terminal and
    ''' printer-configuration queries, and are passed to the colouring and type-selection helpers.
    ''' </summary>
    Dim strDisco As String = ""
    Dim strProcedencia As String = ""
    ''' <summary>
    ''' Starts with the Traducir(5073) text and may be replaced in lanzarPrincipal, depending on the
    ''' connection string.
    ''' </summary>
    Dim nomHTML As String = Traducir(5073)
    Dim bd As ConexionBD.ConexionBD
    Dim coloreador As Redimensionar.Colorear
    ''' <summary>
    ''' The single open form handed out by Instance; both closing paths set it back to Nothing so
    ''' the next call creates a new form.
    ''' </summary>
    Shared _instancia As frmAltaImpresoras
    ''' <summary>
    ''' Name of the grid column last clicked, which is the field stored with an assignment.
    ''' </summary>
    Dim nombrecampo As String = ""
    Dim impresora As String = ""
    Dim grabando As Boolean = False
    Dim cells_r As Integer = -1
    Dim cells_c As Integer = -1
    Dim tiendaImpresoras As String = ""
    ''' <summary>
    ''' Filled in on Load by ObtenerTerminal and used as the filter in every assignment query, so it
    ''' must be set before the grid is populated.
    ''' </summary>
    Dim terminal As String = ""

    ''' <summary>
    ''' Uses the caller's connection; bd has to be assigned before lanzarPrincipal, which reads
    ''' bd.conexion.
    ''' </summary>
    Public Sub New(_bd As ConexionBD.ConexionBD, ByVal disco As String, ByVal proc As String)
        bd = _bd
        strDisco = disco
        strProcedencia = proc
        lanzarPrincipal()
    End Sub

    ''' <summary>
    ''' Opens its own connection and takes both path values from Traducir instead of from the
    ''' caller.
    ''' </summary>
    Public Sub New()
        bd = ConexionBD.ConexionBD.AbrirConexion()
        strDisco = Traducir(5098)
        strProcedencia = Traducir(5119)
        lanzarPrincipal()
    End Sub

    ''' <summary>
    ''' When a form already exists, it is only activated and returned, and the arguments passed in
    ''' are ignored.
    ''' </summary>
    Public Shared ReadOnly Property Instance(_bd As ConexionBD.ConexionBD, ByVal disco As String, ByVal proc As String) As frmAltaImpresoras
        Get
            If _instancia Is Nothing Then
                _instancia = New frmAltaImpresoras(_bd, disco, proc)
            Else
                _instancia.Activate()
            End If
            Return _instancia
        End Get
    End Property

    Private Sub ValidarBandera()
        ' Under Resume Next any failing step is skipped, so an error in the query or file load
        ' just leaves the flag image hidden.
        On Error Resume Next
        Bandera.Image = Nothing
        Bandera.Visible = False
        Dim consulta As String = Traducir(693)

        ' The client filter is added only when idCliente is above -1, and the store filter only
        ' inside that case, so a store is never filtered without its client.
        If bd.idCliente > -1 Then
            consulta = consulta & Traducir(750) & CStr(bd.idCliente)

            If (bd.tienda > -1) Then
                consulta = consulta & Traducir(785) & CStr(bd.tienda)
            End If
        End If

        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(consulta)

        If dr.Read Then
            ' The image path is the startup folder plus a fixed part plus the value from the first
            ' row; it is loaded only when that file exists.
            If IO.File.Exists(Application.StartupPath & Traducir(810) & dr(Traducir(843))) Then
                Bandera.Load(Application.StartupPath & Traducir(810) & dr(Traducir(843)))
                Bandera.Visible = True
            End If
        End If
        On Error GoTo 0
    End Sub

    Sub lanzarPrincipal()
        InitializeComponent()

        Dim nuevoTamaño As Redimensionar.Redimensionar = New Redimensionar.Redimensionar()
        ' Scales the designer layout from the form's own size to the primary screen's working
        ' area.
        nuevoTamaño.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)

        coloreador = New Redimensionar.Colorear(bd.conexion, strDisco, strProcedencia)
        coloreador.ColorearFormulario(Me)

        ' The markers are tested in order against the upper-cased connection string, and the first
        ' match wins; if none matches, nomHTML keeps its initial value.
        If UCase(bd.conexion.ConnectionString).Contains(Traducir(858)) Then
            nomHTML = Traducir(899)
        ElseIf UCase(bd.conexion.ConnectionString).Contains(Traducir(928)) Then
            nomHTML = Traducir(975)
        ElseIf UCase(bd.conexion.ConnectionString).Contains(Traducir(986)) Then
            nomHTML = Traducir(986)
        End If
        ValidarBandera()
    End Sub

    Private Sub frmAltaImpresoras_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        terminal = ObtenerTerminal()
        PantallaInicial()
    End Sub
    Sub PantallaInicial()
        cargarcolumnasimpresoras()
        impresoras_utilizadas()
    End Sub
    Function ObtenerTerminal() As String
        ' Returns the first row's value, or an empty string when that value is DBNull or when no
        ' row exists.
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(Traducir(2841) & strDisco & strProcedencia & Traducir(2966))
        If dr.Read Then
            Return IIf(IsDBNull(dr(Traducir(2969))), "", dr(Traducir(2969)))
        Else
            Return ""
        End If
    End Function


    Sub cargarcolumnasimpresoras()
        Dim cabecera As String = Traducir(2986)
        Dim I As Integer = 0
        Dim C As Integer = 0
        ' The integer 0 is passed as the column name, so the first column is named "0"; the other
        ' two names are the field names compared against the stored assignments.
        grid_impresora_zona.Columns.Add(I, cabecera)
        grid_impresora_zona.Columns.Add(Traducir(3031), Traducir(3034))
        grid_impresora_zona.Columns.Add(Traducir(3047), Traducir(3050))

        For I = 0 To grid_impresora_zona.ColumnCount - 1
            If (I = 0) Then
                ' The first column takes 35% of the grid width and each other column 10%; for
                ' example, a grid 800 pixels wide gives 280 and 80.
                grid_impresora_zona.Columns(I).Width = ((grid_impresora_zona.Width * 35) / 100)
            Else
                grid_impresora_zona.Columns(I).Width = ((grid_impresora_zona.Width * 10) / 100)
            End If

            With grid_impresora_zona.ColumnHeadersDefaultCellStyle()
                .Font = New Font(grid_impresora_zona.Font, FontStyle.Bold)
            End With
        Next
    End Sub


    Private Sub ObtenerImpresorasInstaladas()
        ' Rows are removed one at a time from the front until the grid is empty, and the list of
        ' installed printers then provides one row each.
        While grid_impresora_zona.Rows.Count > 0
            grid_impresora_zona.Rows.RemoveAt(0)
        End While

        Dim tmp As String
        For Each tmp In PrinterSettings.InstalledPrinters
            grid_impresora_zona.Rows.Add(tmp.ToString())
        Next
    End Sub

    Sub impresoras_utilizadas()
        ObtenerImpresorasInstaladas()

        Dim i, j As Integer
        Dim totalfilas = grid_impresora_zona.RowCount
        Dim totalcolumnas = grid_impresora_zona.ColumnCount
        For i = 0 To totalfilas - 1
            ' The printer name in column 0 is compared against every record returned for the
            ' terminal; the same query is run again for each row.
            Dim nombre As String = grid_impresora_zona.Rows(i).Cells(0).Value.ToString
            Dim consulta As String
            consulta = Traducir(3067) + terminal + Traducir(2966)
            Dim objrecordset As DataTableReader = bd.ConsultaBD_DataTableReader(consulta)
            While objrecordset.Read
                Dim nombrevaloracampo As String = CStr(objrecordset(Traducir(3205)))
                Dim nombrevaloracampo1 As String = IIf(IsDBNull(objrecordset(Traducir(3224))), "", objrecordset(Traducir(3224)))
                ' A record marks a cell only if its printer name equals this row's name and its
                ' field is non-empty; the cell marked is the one whose column Name equals that
                ' field, searched from index 1.
                If nombre = nombrevaloracampo And nombrevaloracampo1.Length > 0 Then
                    For j = 1 To totalcolumnas - 1
                        If grid_impresora_zona.Columns(j).Name = nombrevaloracampo1 Then
                            grid_impresora_zona.Rows(i).Cells(j).Value = Traducir(3233)
                            grid_impresora_zona.Rows(i).Cells(j).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            grid_impresora_zona.Rows(i).Cells(j).Style.BackColor = System.Drawing.Color.Yellow
                        End If
                    Next
                End If
            End While
            objrecordset.Close()
        Next

        ' The 40-pixel row height is applied only when the grid holds more than one row.
        If grid_impresora_zona.Rows.Count > 1 Then
            For Each Mi_fila As DataGridViewRow In grid_impresora_zona.Rows
                Mi_fila.Height = 40
            Next
        End If
    End Sub


    Private Sub Cmd_Salir_Click(sender As Object, e As System.EventArgs) Handles cmd_Salir.Click
        ' Clearing the instance here is also done in FormClosing, which covers closing from the
        ' title bar.
        _instancia = Nothing
        Me.Close()
    End Sub

    Private Sub frmAltaImpresoras_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        _instancia = Nothing

    End Sub

    Private Sub grid_impresora_zona_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_impresora_zona.CellClick
        ' Header clicks (row -1) and the printer-name column (0) are ignored.
        If e.RowIndex > -1 Then
            If e.ColumnIndex > 0 Then
                If (e.ColumnIndex = 3) Then
                    impresionPrueba()
                Else
                    Dim query As String = ""
                    Dim indexfila, indexcolumna As Integer
                    Dim i As Integer = 0
                    Dim impresora As String
                    indexfila = e.RowIndex
                    indexcolumna = grid_impresora_zona.CurrentCell.ColumnIndex
                    impresora = grid_impresora_zona.Rows(indexfila).Cells(0).Value.ToString
                    nombrecampo = grid_impresora_zona.Columns(e.ColumnIndex).Name
                    If IsNothing(grid_impresora_zona.Rows(indexfila).Cells(e.ColumnIndex).Value) Then
                        ' Only the Traducir(3031) column asks for a printer type first; cancelling
                        ' the dialog leaves everything unchanged, because Exit Sub runs before any
                        ' write.
                        If nombrecampo = Traducir(3031) Then
                            Dim tipoImpresora As Integer = 3
                            ' The dialog is 627 by 298, and the offsets 314 and 149 are about half
                            ' of that, which centres it on this form.
                            Dim puntoIniParaForm As Point = New Point((Me.Width / 2) - 314, (Me.Height / 2) - 149)
                            Dim tamaño As Size = New Size(627, 298)
                            Dim objFrmTipoImpresora As frmSelTipoImpresora = New frmSelTipoImpresora(bd, strDisco, strProcedencia, puntoIniParaForm, tamaño)
                            Dim rsp As DialogResult = objFrmTipoImpresora.ShowDialog()
                            If rsp = Windows.Forms.DialogResult.OK Then
                                tipoImpresora = objFrmTipoImpresora.tipo
                                bd.GrabacionBD(Traducir(3236))
                                bd.GrabacionBD(Traducir(3355) & tipoImpresora & Traducir(3497))
                            Else
                                Exit Sub
                            End If
                        End If
                        ' Any record for this terminal and field is deleted before the new one is
                        ' inserted.
                        bd.Delete_BD_Local(Traducir(2084), Traducir(3500) + terminal + Traducir(3525) + nombrecampo + Traducir(2966))
                        query = ""
                        query = query + Traducir(3554) & impresora & Traducir(209)
                        query = query + Traducir(3575) + terminal + Traducir(209)
                        query = query + Traducir(3594) & nombrecampo & Traducir(209)
                        query = query + Traducir(3605) & 0 & Traducir(209)
                        query = query + Traducir(3620) & -1 & Traducir(209)
                        query = query + Traducir(3637)
                        query = query + Traducir(3654)
                        bd.Insert_BD_Local(Traducir(2084), query, "")
                        bd.GrabacionBD(Traducir(3689) & terminal & Traducir(3997) & nombrecampo & Traducir(2966))

                        lblConfirmacion.Text = Traducir(4044) & impresora & Traducir(4077)
                        lblConfirmacion.Left = (frHijo.Width / 2) - (lblConfirmacion.Width / 2)
                        lblConfirmacion.Visible = True
                        TmrConfirmacion.Enabled = True
                    Else
                        ' Clicking a cell that already has a value removes the assignment, so
                        ' clicks toggle between assigned and not assigned.
                        bd.Delete_BD_Local(Traducir(2084), Traducir(3500) + terminal + Traducir(3525) + nombrecampo + Traducir(2966))
                    End If
                    ' Columns are cleared as well as rows because cargarcolumnasimpresoras adds
                    ' the columns again, which would otherwise duplicate them.
                    grid_impresora_zona.Rows.Clear()
                    grid_impresora_zona.Columns.Clear()
                    PantallaInicial()
                End If
            End If
        End If
    End Sub

    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        ' Runs one statement filtered by the terminal, then shows the confirmation and rebuilds
        ' the grid the same way a cell click does.
        bd.GrabacionBD(Traducir(4142) & terminal & Traducir(2966))
        lblConfirmacion.Text = Traducir(4223) & terminal & Traducir(4276)
        lblConfirmacion.Left = (frHijo.Width / 2) - (lblConfirmacion.Width / 2)
        lblConfirmacion.Visible = True
        TmrConfirmacion.Enabled = True
        grid_impresora_zona.Rows.Clear()
        grid_impresora_zona.Columns.Clear()
        PantallaInicial()
    End Sub

    ''' <summary>
    ''' A one-shot timer: the first tick disables it and hides the confirmation label.
    ''' </summary>
    Private Sub TmrConfirmacion_Tick(sender As Object, e As EventArgs) Handles TmrConfirmacion.Tick
        TmrConfirmacion.Enabled = False
        lblConfirmacion.Visible = False
    End Sub

    Sub impresionPrueba()
        Dim formatImpresora As Integer = -1
        Dim tipoImp As Integer
        Dim impresora As String = ""
        Dim numCopias As String = ""
        Dim tipoPapel As String = ""
        ' 38 is kept only when no configuration row is found; otherwise a null margin takes the
        ' Traducir(4910) text, converted to Integer.
        Dim margen As Integer = 38
        Dim consulta As String = Traducir(4339)
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(consulta)
        If dr.Read Then
            tipoImp = IIf(IsDBNull(dr(Traducir(4384))), 2, dr(Traducir(4384)))
        End If
        dr.Close()

        ' Printer name, margin, copies and paper come from the first row that matches the same
        ' disco and procedencia values used for the terminal; with no row, the printer name stays
        ' empty.
        consulta = Traducir(4409) + strDisco + strProcedencia + Traducir(2966)
        Dim objrecordset As DataTableReader = bd.ConsultaBD_DataTableReader(consulta)
        If objrecordset.Read Then
            impresora = IIf(IsDBNull(objrecordset(Traducir(3205))), "", objrecordset(Traducir(3205)))
            margen = IIf(IsDBNull(objrecordset(Traducir(4883))), Traducir(4910), objrecordset(Traducir(4883)))
            numCopias = IIf(IsDBNull(objrecordset(Traducir(4915))), "", objrecordset(Traducir(4915)))
            tipoPapel = IIf(IsDBNull(objrecordset(Traducir(4946))), "", objrecordset(Traducir(4946)))
        End If
        objrecordset.Close()
        consulta = Traducir(4959)
        objrecordset = bd.ConsultaBD_DataTableReader(consulta)
        If objrecordset.Read Then
            ' A missing row or a null value both leave the format at -1.
            formatImpresora = IIf(IsDBNull(objrecordset(Traducir(5060))), -1, objrecordset(Traducir(5060)))
        End If
        objrecordset.Close()

        ' The test print passes the loaded printer, margin, copy count and format, with an empty
        ' string, two "0" strings and Nothing for the other arguments.
        Dim objImprimir As Imprimir = New Imprimir(bd, 2)
        objImprimir.Imprimir(impresora, margen, numCopias, formatImpresora, "", CStr(0), CStr(0), Nothing)
    End Sub

End Class
