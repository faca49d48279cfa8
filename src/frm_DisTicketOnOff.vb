' Declares the state of a partial, designer-generated Windows Forms class: helpers for the
' database connection, utilities, resizing and colouring, print and layout settings, and several
' controls. Nothing here assigns a value, so each field holds its type default (Nothing, 0, False
' or an empty Color) until other code in the class sets it.
Imports System.Data.OleDb
Imports Redimensionar
Imports System.Drawing.Image

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_DisTicketOnOff
    Inherits System.Windows.Forms.Form

    '----------- TICKETS EN MODO FACTURA ---------------
    '---------------------------------------------------

    '---------------------------------------------------
    '-------------- DEFINICION DE  VARIABLES ------------

    Dim ClsCnn As ConexionBD.ConexionBD
    ''' <summary>
    ''' Class-level Dim fields are Private, so only code inside this class, including its other
    ''' partial declarations, can reach them.
    ''' </summary>
    Dim Clases As Utilidades.Utilidades1
    Dim cnn As OleDbConnection
    Dim ClsRedim As Redimensionar.Redimensionar
    Dim ClsColor As Redimensionar.Colorear

    Dim txtImagenLogotipo As String
    Dim imagenTicket As String

    Dim varAnchoPrevision As Double
    Dim varAltoPrevision As Double
    Dim nomFrCabecera As String
    Dim nomFrDatosCliente As String
    Dim nomFrDetalles As String

    Dim colorLineas As Color
    Dim colorDosLineas As Color
    Dim nomTicket As String

    ''' <summary>
    ''' Shared, so the type holds a single reference rather than one per form instance.
    ''' </summary>
    Private Shared _instance As frm_DisTicketOnOff

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets this class attach handlers to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BtnOnOffProteccionDeDatos As ImpresionVentas.btnOnOff
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents BtnOnOffCodQR As ImpresionVentas.btnOnOff
    Friend WithEvents Label69 As System.Windows.Forms.Label

    Dim ps_geografico As Boolean
    Dim LineaInicial As Integer
    Dim ps_fiscalidad As Boolean
    Dim nomFrPie As String
    Dim nomFrImagen As String
    Dim tipoLetra As String
    Dim tamLetraTitulo As String
    Dim tamLetraCuerpo As String
    Dim rutaImagenLogo As String
    Dim nomImpresora As String
    Dim nomTablaImpresion As String
    Dim cstBoolOpcionesTicket As Boolean
    Dim cstFormPrincipal As Boolean
    Dim nomImpresionActual As String
    Dim ganttPath As String
    Dim imagePath As String
    Dim listado As String
    Dim codigoCliente As String
    Dim nCopy As Integer
    Dim objImpr As Imprimir

    Dim codTipoImpresion As String
    Dim nombreImpresion As String

    Dim cstpicLogoWidth As Single
    Dim cstpicLogoHeight As Single

End Class
