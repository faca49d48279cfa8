' Declares the state of a designer-generated Windows Forms form whose class is split across
' partial files: helper objects, scratch strings and numbers, two colours, a font name and a font,
' plus the controls it shows. The controls include numbered text boxes, panels, buttons, a timer,
' a print document and check boxes. A Shared field keeps a reference of the form's own type that
' every instance sees.
Imports Utilidades
Imports System.Drawing.Printing
Imports System.Drawing.Text


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_DiseñoTicket
    Inherits System.Windows.Forms.Form

    Private objColorear As Redimensionar.Colorear
    Private objRedimensionar As Redimensionar.Redimensionar
    Private objUtilidades As Utilidades.Utilidades1
    ''' <summary>
    ''' These scratch fields have no initialisers, so each String starts as Nothing and each Double
    ''' as 0 until code assigns them.
    ''' </summary>
    Private cadenaAux1 As String
    Private cadenaAux2 As String
    Private valorAux1 As Double
    Private valorAux2 As Double
    Private cadenaAux3 As String
    Private cadenaAux4 As String
    Private cadenaAux5 As String
    ''' <summary>
    ''' Color is a structure, so both fields hold Color.Empty, not Nothing, until assigned.
    ''' </summary>
    Private colorNormal As System.Drawing.Color
    Private colorResalto As System.Drawing.Color
    Private nombreFuente As String
    ''' <summary>
    ''' Being Shared, this single slot is common to every instance of the form and stays Nothing
    ''' until something assigns it.
    ''' </summary>
    Private Shared instancia As frm_DiseñoTicket
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind through Handles clauses, and assigning another control to one
    ''' of these fields moves those handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents lbl_datos_7 As System.Windows.Forms.TextBox
    Friend WithEvents frDatosCabecera As System.Windows.Forms.Panel
    Friend WithEvents lbl_datos_6 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_datos_5 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_datos_4 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_datos_3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_datos_2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_datos_1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_datos_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdAceptarCaracteres As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdImpCaracteres As System.Windows.Forms.Button
    Friend WithEvents cmdGuardarDiseño As System.Windows.Forms.Button
    Friend WithEvents cmdPredefinido As System.Windows.Forms.Button
    Friend WithEvents cmdMenos As System.Windows.Forms.Button
    Friend WithEvents cmdMas As System.Windows.Forms.Button
    Friend WithEvents lblNumLineas As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdPrueba As System.Windows.Forms.Button
    Friend WithEvents lbl_datos_20 As System.Windows.Forms.TextBox
    Friend WithEvents frGrabado As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can touch the controls
    ''' directly.
    ''' </summary>
    Friend WithEvents tmrResalto As System.Windows.Forms.Timer
    Friend WithEvents txtCaracteres As System.Windows.Forms.TextBox
    ''' <summary>
    ''' After Print is called, PrintDocument raises PrintPage once per page, and the handler sets
    ''' HasMorePages to request another page.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents chkCodBarras As System.Windows.Forms.CheckBox
    Friend WithEvents frAvisoImpresora As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents fr_SeparacionH2 As System.Windows.Forms.Panel
    Friend WithEvents fr_SeparacionV2 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbl_datos_21 As System.Windows.Forms.TextBox
    Friend WithEvents ct_datos_18 As System.Windows.Forms.TextBox
    Friend WithEvents cmdYoutube As System.Windows.Forms.Button
    Friend WithEvents chkMostrarPUnit As System.Windows.Forms.CheckBox

    Private indice As Integer
    Private cadenaAux6 As String
    ''' <summary>
    ''' Without WithEvents, no Handles clause can bind to events raised through this reference.
    ''' </summary>
    Private cajaActual As TextBox
    Private cadenaAux7 As String
    Private objConexion As ConexionBD.ConexionBD
    Private impresion As Imprimir
    ''' <summary>
    ''' Declares two separate String fields, each with its own As clause.
    ''' </summary>
    Private cadenaAux8 As String, cadenaAux9 As String
    ''' <summary>
    ''' Starts as False until assigned.
    ''' </summary>
    Private activo As Boolean
    ''' <summary>
    ''' Font wraps a GDI+ resource and implements IDisposable.
    ''' </summary>
    Private fuente As Font

End Class
