' Fills two grids of the form with fixed text rows, each row holding a label, a description of
' keys or options and a code string. Both loaders clear their grid first and then add rows in a
' fixed order, so calling either one again rebuilds the same contents instead of appending.
' Nothing is read from outside: every value shown comes from literals in this code.
Imports Utilidades

Imports ConexionBD.OperacionesBD

Partial Public Class frm_ConfCajetin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that handlers in this partial class can attach to the grid's events
    ''' with Handles clauses.
    ''' </summary>
    Friend WithEvents grid_Otras As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Rebuilds grid_Otras with 66 rows. Values go into cells by position (first, second, third),
    ''' so the grid needs its columns set up before this runs. Each entry's row index is its place
    ''' in this list, so inserting or removing a call shifts every row after it.
    ''' </summary>
    Private Sub CargarGridOtrasOperaciones()
        ' Clearing first keeps a second call from doubling the rows.
        grid_Otras.Rows.Clear()
        grid_Otras.Rows.Add("Cuadre de caja", "Entrada o salida de efectivo", "03/0507")
        grid_Otras.Rows.Add("Impresion Auditoria", "Cuadre Caja Manual", "04/00")
        ' Although this call spans several lines, it adds a single row whose second cell holds the
        ' whole comma-separated key list.
        grid_Otras.Rows.Add("",
                            "menu POS,F1 Lista llamadas en espera,F2 Factura Simplificada, F3 Factura (F4 Factura Proforma",
                            "03/0")
        grid_Otras.Rows.Add("", "Pulsar Letra proforma a imprimir, 1-Cerrar mesa, F5-Abrir pago por tarjeta", "04/00")
        grid_Otras.Rows.Add("", "menu POS,F7-Articulos Promocionales", "03/00")
        grid_Otras.Rows.Add("", "SP-Selección de receta a cocinar,NQ-No Quiere Cubiertos,NG-No quiere Bolsa",
                            "04/0509")
        grid_Otras.Rows.Add("", "F6-Opciones de cobro", "04/00")
        grid_Otras.Rows.Add("", "Selección de descuento", "05/00")
        grid_Otras.Rows.Add("", "Cambios de tipo o marca de bebida", "05/00")
        grid_Otras.Rows.Add("", "Cambio de ingredientes de la receta", "04/00")
        grid_Otras.Rows.Add("", "Cambio de guarnición", "04/00")
        grid_Otras.Rows.Add("", "Cambio de complemento", "04/00")
        grid_Otras.Rows.Add("", "Cambio de tamaño por corte de comanda", "04/00")
        grid_Otras.Rows.Add("", "Selección de operaciones en marcha", "05/00")
        grid_Otras.Rows.Add("", "Anular (r),renombrar,facturar,imprimir y liberar pedido de mesa en marcha", "05/00")
        grid_Otras.Rows.Add("", "Pendientes de servir,recoger,avisar", "05/00")
        grid_Otras.Rows.Add("", "F1-Buscar cliente por numero", "02/00")
        grid_Otras.Rows.Add("", "#-Nuevo pedido,1-Cerrar Mesa,3-Reimprimir Comandas", "05/00")
        grid_Otras.Rows.Add("", "1-Cerrar Mesa,2-Traspasar,3-Cambio de mesas,5-Traspasar Mesa", "04/00")
        grid_Otras.Rows.Add("", "Letra proforma a imprimir para cada una de las cuentas", "05/00")
        grid_Otras.Rows.Add("", "Letra proforma a imprimir, 1-Cerrar mesa, F5-Abrir pago por tarjeta", "05/00")
        grid_Otras.Rows.Add("", "F3-Abrir Cajón (Desbloqueo cajón porta-billetes)", "05/00")
        grid_Otras.Rows.Add("", "F7-Reimprimir última factura,F8-Cuenta no pagada", "05/00")
        grid_Otras.Rows.Add("", "Carga de saldo tarjeta fidelización", "05/00")
        grid_Otras.Rows.Add("", "Pulsar Letra proforma a imprimir, 1-Cerrar mesa, F5-Abrir pago por tarjeta", "05/00")
        grid_Otras.Rows.Add("", "Menú POS, F4-Facturas y proformas", "05/00")
        grid_Otras.Rows.Add("", "F5-Ventas diarias,F6-Facturas pendientes de cobro", "05/00")
        grid_Otras.Rows.Add("", "F3-Abrir Cajón (Desbloqueo cajón porta-billetes)", "05/00")
        grid_Otras.Rows.Add("", "Opciones de las Proformas-Duplicar,Editar, Imprimir...", "01/07")
        grid_Otras.Rows.Add("", "Opciones de la venta por cantidad o porcentaje", "04/00")
        ' From here on, most rows have empty label and description cells. They still count as rows
        ' and hold the positions of the entries that follow.
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "05/00")
        grid_Otras.Rows.Add("", "", "05/00")
        grid_Otras.Rows.Add("", "", "05/00")
        grid_Otras.Rows.Add("", "", "05/00")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "05/00")
        grid_Otras.Rows.Add("", "", "05/00")
        grid_Otras.Rows.Add("", "", "05/00")
        ' Only two values are passed here, so this call gives the row's third cell no value.
        grid_Otras.Rows.Add("", "")
        grid_Otras.Rows.Add("", "", "02/00")
        grid_Otras.Rows.Add("", "", "05/00")
        ' In these rows the first cell carries a code string, where earlier rows put a label or
        ' left it empty.
        grid_Otras.Rows.Add("02/008", "", "")
        grid_Otras.Rows.Add("02/008", "", "05/00")
        grid_Otras.Rows.Add("02/008", "", "05/00")
        grid_Otras.Rows.Add("02/008", "", "04/00")
        grid_Otras.Rows.Add("02/008", "Impresion Auditoria", "")
        grid_Otras.Rows.Add("",
                            "menu POS,F1 Lista llamadas en espera,F2 Factura Simplificada, F3 Factura (F4 Factura Proforma",
                            "")
        ' These all-empty rows pad the grid out to its final count of rows.
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
        grid_Otras.Rows.Add("", "", "")
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the other loader, for gridCortePapel: clear the grid, then add
    ''' four rows, two with text and two blank.
    ''' </summary>
    Private Sub CargarGridCortePapel()
        gridCortePapel.Rows.Clear()
        ' This is the only row in this grid that sets all three cells to non-empty text.
        gridCortePapel.Rows.Add("02/008", "Impresion Auditoria", "05/0702")
        gridCortePapel.Rows.Add("", "Pulsar Letra proforma a imprimir, 1-Cerrar mesa, F5-Abrir pago por tarjeta",
                                "05/00")
        gridCortePapel.Rows.Add("", "", "")
        gridCortePapel.Rows.Add("", "", "")
    End Sub
End Class
