Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports ConexionBD.BaseDatos
Imports ConexionBD.Negocio

Partial Class frm_DisTicketOnOff
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_DisTicketOnOff))
        Me.fr_cabecera = New System.Windows.Forms.Panel()
        Me.PanelTipoLetra = New System.Windows.Forms.Panel()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lblNumCaracteres = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.btnSalirFuente = New System.Windows.Forms.Button()
        Me.lblTipoLetra = New System.Windows.Forms.Label()
        Me.lblTamLetraCuerpo = New System.Windows.Forms.Label()
        Me.lblTamLetraTitulo = New System.Windows.Forms.Label()
        Me.btnGuardarTipoLetra = New System.Windows.Forms.Button()
        Me.SelectorTamCuerpo = New System.Windows.Forms.TrackBar()
        Me.SelectorTamTitulo = New System.Windows.Forms.TrackBar()
        Me.ListTipoFuente = New System.Windows.Forms.ListBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.lblNumDecimales = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.btnTipoTamLetra = New System.Windows.Forms.Button()
        Me.cmdPie = New System.Windows.Forms.Button()
        Me.cmdDetalles = New System.Windows.Forms.Button()
        Me.cmdDatosCliente = New System.Windows.Forms.Button()
        Me.cmdCabecera = New System.Windows.Forms.Button()
        Me.cmdPruebaConImagen = New System.Windows.Forms.Button()
        Me.ListaCabecera = New System.Windows.Forms.ListBox()
        Me.cmdImprimirPrueba = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.frImagen = New System.Windows.Forms.Panel()
        Me.lblPosImagen = New System.Windows.Forms.Label()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.txtLinea_8 = New System.Windows.Forms.TextBox()
        Me.txtLinea_7 = New System.Windows.Forms.TextBox()
        Me.txtLinea_6 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtLinea_5 = New System.Windows.Forms.TextBox()
        Me.txtCodBarras = New System.Windows.Forms.TextBox()
        Me.txtLinea_4 = New System.Windows.Forms.TextBox()
        Me.txtLinea_3 = New System.Windows.Forms.TextBox()
        Me.txtLinea_2 = New System.Windows.Forms.TextBox()
        Me.txtLinea_1 = New System.Windows.Forms.TextBox()
        Me.lbl_txtComentarioFinal = New System.Windows.Forms.TextBox()
        Me.lbl_txtGracias = New System.Windows.Forms.TextBox()
        Me.lbl_txtImpuestosIncluidos = New System.Windows.Forms.TextBox()
        Me.lbl_txtFormaPago = New System.Windows.Forms.TextBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lblSubtotal = New System.Windows.Forms.TextBox()
        Me.lblValSubTotal = New System.Windows.Forms.Label()
        Me.lblTotalLetras = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lbl_txtCuota = New System.Windows.Forms.TextBox()
        Me.lbl_txtBase = New System.Windows.Forms.TextBox()
        Me.lbl_txtNomImpuesto = New System.Windows.Forms.TextBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lbl_txtCambio = New System.Windows.Forms.TextBox()
        Me.lbl_txtEntrega = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lbl_txtTotalFinal = New System.Windows.Forms.TextBox()
        Me.lbl_txtTotal = New System.Windows.Forms.TextBox()
        Me.lbl_txtPUnit = New System.Windows.Forms.TextBox()
        Me.lbl_txtDescripcion = New System.Windows.Forms.TextBox()
        Me.lbl_txtUds = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lbl_txtPoblacion = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl_txtDireccion = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbl_txtTelefono = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lbl_txtDNI = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lbl_txtCliente = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lbl_txtEmpleado = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.lbl_txtNomTicket = New System.Windows.Forms.TextBox()
        Me.cmdGuardarDiseño = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.frDetalles = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.BtnOnOffVariasLineasDesc = New ImpresionVentas.btnOnOff()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.btnOnOffCodBarrasDesc = New ImpresionVentas.btnOnOff()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.btnOnOffPUnitario = New ImpresionVentas.btnOnOff()
        Me.btnSubTotal = New ImpresionVentas.btnOnOff()
        Me.btnOnOffTotalLetras = New ImpresionVentas.btnOnOff()
        Me.btnOnOffDesglose = New ImpresionVentas.btnOnOff()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtCuota = New System.Windows.Forms.TextBox()
        Me.txtBase = New System.Windows.Forms.TextBox()
        Me.txtNomImpuesto = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtCambio = New System.Windows.Forms.TextBox()
        Me.txtEntrega = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtTotalFinal = New System.Windows.Forms.TextBox()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtPUnit = New System.Windows.Forms.TextBox()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.txtUds = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.frPie = New System.Windows.Forms.Panel()
        Me.BtnOnOffCodQR = New ImpresionVentas.btnOnOff()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BtnOnOffProteccionDeDatos = New ImpresionVentas.btnOnOff()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.btnOnOffCodBarras = New ImpresionVentas.btnOnOff()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.lblCaracteres = New System.Windows.Forms.Label()
        Me.lblNumLineas = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtComentarioFinal = New System.Windows.Forms.TextBox()
        Me.txtGracias = New System.Windows.Forms.TextBox()
        Me.txtImpuestosIncluidos = New System.Windows.Forms.TextBox()
        Me.txtFormaPago = New System.Windows.Forms.TextBox()
        Me.frCabecera = New System.Windows.Forms.Panel()
        Me.btnOnOffEmail = New ImpresionVentas.btnOnOff()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnOnOffTelefono = New ImpresionVentas.btnOnOff()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnOnOffWeb = New ImpresionVentas.btnOnOff()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnOnOffCIF = New ImpresionVentas.btnOnOff()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEditar = New System.Windows.Forms.TextBox()
        Me.btnOnOffProvincia = New ImpresionVentas.btnOnOff()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnOnOffPoblacion = New ImpresionVentas.btnOnOff()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnOnOffDireccion = New ImpresionVentas.btnOnOff()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnOnOffNombre = New ImpresionVentas.btnOnOff()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnOnOffImagen = New ImpresionVentas.btnOnOff()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.frDatosCliente = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPoblacion = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtDireccion = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDNI = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtEmpleado = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtNomTicket = New System.Windows.Forms.TextBox()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.Bandera = New System.Windows.Forms.PictureBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.fr_cabecera.SuspendLayout()
        Me.PanelTipoLetra.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectorTamCuerpo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectorTamTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.frImagen.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.frDetalles.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.frPie.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frCabecera.SuspendLayout()
        Me.frDatosCliente.SuspendLayout()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fr_cabecera
        '
        Me.fr_cabecera.BackColor = System.Drawing.Color.Gainsboro
        Me.fr_cabecera.Controls.Add(Me.PanelTipoLetra)
        Me.fr_cabecera.Controls.Add(Me.btnTipoTamLetra)
        Me.fr_cabecera.Controls.Add(Me.cmdPie)
        Me.fr_cabecera.Controls.Add(Me.cmdDetalles)
        Me.fr_cabecera.Controls.Add(Me.cmdDatosCliente)
        Me.fr_cabecera.Controls.Add(Me.cmdCabecera)
        Me.fr_cabecera.Controls.Add(Me.cmdPruebaConImagen)
        Me.fr_cabecera.Controls.Add(Me.ListaCabecera)
        Me.fr_cabecera.Controls.Add(Me.cmdImprimirPrueba)
        Me.fr_cabecera.Controls.Add(Me.Panel6)
        Me.fr_cabecera.Controls.Add(Me.cmdGuardarDiseño)
        Me.fr_cabecera.Controls.Add(Me.Panel1)
        Me.fr_cabecera.Controls.Add(Me.cmd_Salir)
        Me.fr_cabecera.Controls.Add(Me.Bandera)
        Me.fr_cabecera.Controls.Add(Me.lblTitulo)
        Me.fr_cabecera.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fr_cabecera.Location = New System.Drawing.Point(0, 0)
        Me.fr_cabecera.Name = "fr_cabecera"
        Me.fr_cabecera.Size = New System.Drawing.Size(1008, 729)
        Me.fr_cabecera.TabIndex = 1
        '
        'PanelTipoLetra
        '
        Me.PanelTipoLetra.Controls.Add(Me.Label67)
        Me.PanelTipoLetra.Controls.Add(Me.Label40)
        Me.PanelTipoLetra.Controls.Add(Me.PictureBox3)
        Me.PanelTipoLetra.Controls.Add(Me.lblNumCaracteres)
        Me.PanelTipoLetra.Controls.Add(Me.PictureBox4)
        Me.PanelTipoLetra.Controls.Add(Me.btnSalirFuente)
        Me.PanelTipoLetra.Controls.Add(Me.lblTipoLetra)
        Me.PanelTipoLetra.Controls.Add(Me.lblTamLetraCuerpo)
        Me.PanelTipoLetra.Controls.Add(Me.lblTamLetraTitulo)
        Me.PanelTipoLetra.Controls.Add(Me.btnGuardarTipoLetra)
        Me.PanelTipoLetra.Controls.Add(Me.SelectorTamCuerpo)
        Me.PanelTipoLetra.Controls.Add(Me.SelectorTamTitulo)
        Me.PanelTipoLetra.Controls.Add(Me.ListTipoFuente)
        Me.PanelTipoLetra.Controls.Add(Me.Label66)
        Me.PanelTipoLetra.Controls.Add(Me.Label65)
        Me.PanelTipoLetra.Controls.Add(Me.lblNumDecimales)
        Me.PanelTipoLetra.Controls.Add(Me.PictureBox5)
        Me.PanelTipoLetra.Controls.Add(Me.Label64)
        Me.PanelTipoLetra.Controls.Add(Me.PictureBox6)
        Me.PanelTipoLetra.Controls.Add(Me.Label63)
        Me.PanelTipoLetra.Controls.Add(Me.PictureBox7)
        Me.PanelTipoLetra.Controls.Add(Me.Label41)
        Me.PanelTipoLetra.Controls.Add(Me.Label39)
        Me.PanelTipoLetra.Controls.Add(Me.Label43)
        Me.PanelTipoLetra.Location = New System.Drawing.Point(570, 6)
        Me.PanelTipoLetra.Name = "PanelTipoLetra"
        Me.PanelTipoLetra.Size = New System.Drawing.Size(428, 669)
        Me.PanelTipoLetra.TabIndex = 56
        Me.PanelTipoLetra.Visible = False
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(24, 254)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(344, 13)
        Me.Label67.TabIndex = 46
        Me.Label67.Text = "(SOLO PARTE DE LAS LETRAS CABE EN UNA LÍNEA; SI CABE ROBOTO CONDENSED, RESTO COMP" & _
    "LETO)"
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(308, 548)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(121, 13)
        Me.Label40.TabIndex = 35
        Me.Label40.Text = "caracteres por línea"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(291, 548)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 33
        Me.PictureBox3.TabStop = False
        '
        'lblNumCaracteres
        '
        Me.lblNumCaracteres.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumCaracteres.Location = New System.Drawing.Point(273, 548)
        Me.lblNumCaracteres.Name = "lblNumCaracteres"
        Me.lblNumCaracteres.Size = New System.Drawing.Size(16, 14)
        Me.lblNumCaracteres.TabIndex = 34
        Me.lblNumCaracteres.Text = "42"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(254, 548)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 32
        Me.PictureBox4.TabStop = False
        '
        'btnSalirFuente
        '
        Me.btnSalirFuente.BackColor = System.Drawing.Color.White
        Me.btnSalirFuente.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnSalirFuente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalirFuente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalirFuente.Image = CType(resources.GetObject("btnSalirFuente.Image"), System.Drawing.Image)
        Me.btnSalirFuente.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSalirFuente.Location = New System.Drawing.Point(287, 588)
        Me.btnSalirFuente.Name = "btnSalirFuente"
        Me.btnSalirFuente.Size = New System.Drawing.Size(126, 54)
        Me.btnSalirFuente.TabIndex = 45
        Me.btnSalirFuente.Text = "Cerrar"
        Me.btnSalirFuente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalirFuente.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalirFuente.UseVisualStyleBackColor = False
        '
        'lblTipoLetra
        '
        Me.lblTipoLetra.Font = New System.Drawing.Font("BatangChe", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoLetra.ForeColor = System.Drawing.Color.Maroon
        Me.lblTipoLetra.Location = New System.Drawing.Point(109, 48)
        Me.lblTipoLetra.Name = "lblTipoLetra"
        Me.lblTipoLetra.Size = New System.Drawing.Size(319, 40)
        Me.lblTipoLetra.TabIndex = 44
        Me.lblTipoLetra.Tag = "BLOQUEABLE"
        Me.lblTipoLetra.Text = "BatangChe"
        '
        'lblTamLetraCuerpo
        '
        Me.lblTamLetraCuerpo.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTamLetraCuerpo.ForeColor = System.Drawing.Color.Maroon
        Me.lblTamLetraCuerpo.Location = New System.Drawing.Point(274, 369)
        Me.lblTamLetraCuerpo.Name = "lblTamLetraCuerpo"
        Me.lblTamLetraCuerpo.Size = New System.Drawing.Size(79, 42)
        Me.lblTamLetraCuerpo.TabIndex = 43
        Me.lblTamLetraCuerpo.Tag = "BLOQUEABLE"
        Me.lblTamLetraCuerpo.Text = "100"
        '
        'lblTamLetraTitulo
        '
        Me.lblTamLetraTitulo.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTamLetraTitulo.ForeColor = System.Drawing.Color.Maroon
        Me.lblTamLetraTitulo.Location = New System.Drawing.Point(271, 282)
        Me.lblTamLetraTitulo.Name = "lblTamLetraTitulo"
        Me.lblTamLetraTitulo.Size = New System.Drawing.Size(79, 42)
        Me.lblTamLetraTitulo.TabIndex = 42
        Me.lblTamLetraTitulo.Tag = "BLOQUEABLE"
        Me.lblTamLetraTitulo.Text = "100"
        '
        'btnGuardarTipoLetra
        '
        Me.btnGuardarTipoLetra.BackColor = System.Drawing.Color.White
        Me.btnGuardarTipoLetra.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnGuardarTipoLetra.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardarTipoLetra.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardarTipoLetra.Image = CType(resources.GetObject("btnGuardarTipoLetra.Image"), System.Drawing.Image)
        Me.btnGuardarTipoLetra.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGuardarTipoLetra.Location = New System.Drawing.Point(24, 588)
        Me.btnGuardarTipoLetra.Name = "btnGuardarTipoLetra"
        Me.btnGuardarTipoLetra.Size = New System.Drawing.Size(261, 54)
        Me.btnGuardarTipoLetra.TabIndex = 38
        Me.btnGuardarTipoLetra.Text = "Guardar Tipo de Fuente"
        Me.btnGuardarTipoLetra.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGuardarTipoLetra.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnGuardarTipoLetra.UseVisualStyleBackColor = False
        '
        'SelectorTamCuerpo
        '
        Me.SelectorTamCuerpo.Location = New System.Drawing.Point(24, 428)
        Me.SelectorTamCuerpo.Maximum = 98
        Me.SelectorTamCuerpo.Minimum = 65
        Me.SelectorTamCuerpo.Name = "SelectorTamCuerpo"
        Me.SelectorTamCuerpo.Size = New System.Drawing.Size(357, 45)
        Me.SelectorTamCuerpo.TabIndex = 37
        Me.SelectorTamCuerpo.Value = 72
        '
        'SelectorTamTitulo
        '
        Me.SelectorTamTitulo.Location = New System.Drawing.Point(24, 332)
        Me.SelectorTamTitulo.Maximum = 160
        Me.SelectorTamTitulo.Minimum = 72
        Me.SelectorTamTitulo.Name = "SelectorTamTitulo"
        Me.SelectorTamTitulo.Size = New System.Drawing.Size(357, 45)
        Me.SelectorTamTitulo.TabIndex = 36
        Me.SelectorTamTitulo.Value = 72
        '
        'ListTipoFuente
        '
        Me.ListTipoFuente.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListTipoFuente.FormattingEnabled = True
        Me.ListTipoFuente.ItemHeight = 25
        Me.ListTipoFuente.Location = New System.Drawing.Point(24, 97)
        Me.ListTipoFuente.Name = "ListTipoFuente"
        Me.ListTipoFuente.Size = New System.Drawing.Size(357, 154)
        Me.ListTipoFuente.TabIndex = 35
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(24, 373)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(229, 14)
        Me.Label66.TabIndex = 34
        Me.Label66.Text = "AJUSTE TAMAÑO FUENTE DE CUERPO:"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(21, 294)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(219, 14)
        Me.Label65.TabIndex = 33
        Me.Label65.Text = "AJUSTE TAMAÑO FUENTE TITULO:"
        '
        'lblNumDecimales
        '
        Me.lblNumDecimales.AutoSize = True
        Me.lblNumDecimales.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumDecimales.Location = New System.Drawing.Point(273, 484)
        Me.lblNumDecimales.Name = "lblNumDecimales"
        Me.lblNumDecimales.Size = New System.Drawing.Size(16, 14)
        Me.lblNumDecimales.TabIndex = 41
        Me.lblNumDecimales.Text = "2_"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(269, 512)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(25, 20)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 37
        Me.PictureBox5.TabStop = False
        '
        'Label64
        '
        Me.Label64.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(24, 58)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(95, 29)
        Me.Label64.TabIndex = 32
        Me.Label64.Text = "AJUSTE LANDSCAPE Y PORTRAIT:"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(291, 484)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 40
        Me.PictureBox6.TabStop = False
        '
        'Label63
        '
        Me.Label63.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(39, 9)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(351, 24)
        Me.Label63.TabIndex = 31
        Me.Label63.Text = "CONFIGURACION DEL SISTEMA DE IMPRESION"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(254, 484)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 39
        Me.PictureBox7.TabStop = False
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(16, 516)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(237, 13)
        Me.Label41.TabIndex = 36
        Me.Label41.Text = "caracteres por línea (contando decimales)"
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(16, 548)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(233, 13)
        Me.Label39.TabIndex = 31
        Me.Label39.Text = "Caracteres máximos por línea:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(16, 485)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(219, 13)
        Me.Label43.TabIndex = 38
        Me.Label43.Text = "Número de decimales a mostrar: "
        '
        'btnTipoTamLetra
        '
        Me.btnTipoTamLetra.BackColor = System.Drawing.Color.White
        Me.btnTipoTamLetra.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnTipoTamLetra.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTipoTamLetra.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTipoTamLetra.Image = CType(resources.GetObject("btnTipoTamLetra.Image"), System.Drawing.Image)
        Me.btnTipoTamLetra.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTipoTamLetra.Location = New System.Drawing.Point(432, 232)
        Me.btnTipoTamLetra.Name = "btnTipoTamLetra"
        Me.btnTipoTamLetra.Size = New System.Drawing.Size(138, 50)
        Me.btnTipoTamLetra.TabIndex = 55
        Me.btnTipoTamLetra.Text = "Tipo Letra"
        Me.btnTipoTamLetra.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTipoTamLetra.UseVisualStyleBackColor = False
        '
        'cmdPie
        '
        Me.cmdPie.BackColor = System.Drawing.Color.White
        Me.cmdPie.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdPie.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPie.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPie.Image = CType(resources.GetObject("cmdPie.Image"), System.Drawing.Image)
        Me.cmdPie.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdPie.Location = New System.Drawing.Point(432, 181)
        Me.cmdPie.Name = "cmdPie"
        Me.cmdPie.Size = New System.Drawing.Size(138, 50)
        Me.cmdPie.TabIndex = 54
        Me.cmdPie.Text = "Pie"
        Me.cmdPie.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdPie.UseVisualStyleBackColor = False
        '
        'cmdDetalles
        '
        Me.cmdDetalles.BackColor = System.Drawing.Color.White
        Me.cmdDetalles.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdDetalles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDetalles.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDetalles.Image = CType(resources.GetObject("cmdDetalles.Image"), System.Drawing.Image)
        Me.cmdDetalles.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdDetalles.Location = New System.Drawing.Point(432, 130)
        Me.cmdDetalles.Name = "cmdDetalles"
        Me.cmdDetalles.Size = New System.Drawing.Size(138, 50)
        Me.cmdDetalles.TabIndex = 53
        Me.cmdDetalles.Text = "Detalles"
        Me.cmdDetalles.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdDetalles.UseVisualStyleBackColor = False
        '
        'cmdDatosCliente
        '
        Me.cmdDatosCliente.BackColor = System.Drawing.Color.White
        Me.cmdDatosCliente.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdDatosCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDatosCliente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDatosCliente.Image = CType(resources.GetObject("cmdDatosCliente.Image"), System.Drawing.Image)
        Me.cmdDatosCliente.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdDatosCliente.Location = New System.Drawing.Point(432, 79)
        Me.cmdDatosCliente.Name = "cmdDatosCliente"
        Me.cmdDatosCliente.Size = New System.Drawing.Size(138, 50)
        Me.cmdDatosCliente.TabIndex = 52
        Me.cmdDatosCliente.Text = "Datos Cliente"
        Me.cmdDatosCliente.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdDatosCliente.UseVisualStyleBackColor = False
        '
        'cmdCabecera
        '
        Me.cmdCabecera.BackColor = System.Drawing.Color.White
        Me.cmdCabecera.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCabecera.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCabecera.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCabecera.Image = CType(resources.GetObject("cmdCabecera.Image"), System.Drawing.Image)
        Me.cmdCabecera.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCabecera.Location = New System.Drawing.Point(432, 28)
        Me.cmdCabecera.Name = "cmdCabecera"
        Me.cmdCabecera.Size = New System.Drawing.Size(138, 50)
        Me.cmdCabecera.TabIndex = 51
        Me.cmdCabecera.Text = "Cabecera"
        Me.cmdCabecera.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCabecera.UseVisualStyleBackColor = False
        '
        'cmdPruebaConImagen
        '
        Me.cmdPruebaConImagen.BackColor = System.Drawing.Color.White
        Me.cmdPruebaConImagen.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdPruebaConImagen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPruebaConImagen.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPruebaConImagen.Image = CType(resources.GetObject("cmdPruebaConImagen.Image"), System.Drawing.Image)
        Me.cmdPruebaConImagen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdPruebaConImagen.Location = New System.Drawing.Point(432, 292)
        Me.cmdPruebaConImagen.Name = "cmdPruebaConImagen"
        Me.cmdPruebaConImagen.Size = New System.Drawing.Size(138, 153)
        Me.cmdPruebaConImagen.TabIndex = 47
        Me.cmdPruebaConImagen.Text = "Imprimir Prueba"
        Me.cmdPruebaConImagen.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdPruebaConImagen.UseVisualStyleBackColor = False
        '
        'ListaCabecera
        '
        Me.ListaCabecera.FormattingEnabled = True
        Me.ListaCabecera.Location = New System.Drawing.Point(452, 13)
        Me.ListaCabecera.Name = "ListaCabecera"
        Me.ListaCabecera.Size = New System.Drawing.Size(88, 30)
        Me.ListaCabecera.TabIndex = 44
        Me.ListaCabecera.Visible = False
        '
        'cmdImprimirPrueba
        '
        Me.cmdImprimirPrueba.BackColor = System.Drawing.Color.White
        Me.cmdImprimirPrueba.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdImprimirPrueba.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdImprimirPrueba.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdImprimirPrueba.Image = CType(resources.GetObject("cmdImprimirPrueba.Image"), System.Drawing.Image)
        Me.cmdImprimirPrueba.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdImprimirPrueba.Location = New System.Drawing.Point(432, 451)
        Me.cmdImprimirPrueba.Name = "cmdImprimirPrueba"
        Me.cmdImprimirPrueba.Size = New System.Drawing.Size(138, 153)
        Me.cmdImprimirPrueba.TabIndex = 43
        Me.cmdImprimirPrueba.Text = "Imprimir Prueba"
        Me.cmdImprimirPrueba.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdImprimirPrueba.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel6.Controls.Add(Me.frImagen)
        Me.Panel6.Controls.Add(Me.txtLinea_8)
        Me.Panel6.Controls.Add(Me.txtLinea_7)
        Me.Panel6.Controls.Add(Me.txtLinea_6)
        Me.Panel6.Controls.Add(Me.Label49)
        Me.Panel6.Controls.Add(Me.txtLinea_5)
        Me.Panel6.Controls.Add(Me.txtCodBarras)
        Me.Panel6.Controls.Add(Me.txtLinea_4)
        Me.Panel6.Controls.Add(Me.txtLinea_3)
        Me.Panel6.Controls.Add(Me.txtLinea_2)
        Me.Panel6.Controls.Add(Me.txtLinea_1)
        Me.Panel6.Controls.Add(Me.lbl_txtComentarioFinal)
        Me.Panel6.Controls.Add(Me.lbl_txtGracias)
        Me.Panel6.Controls.Add(Me.lbl_txtImpuestosIncluidos)
        Me.Panel6.Controls.Add(Me.lbl_txtFormaPago)
        Me.Panel6.Controls.Add(Me.Panel9)
        Me.Panel6.Controls.Add(Me.Panel8)
        Me.Panel6.Location = New System.Drawing.Point(576, 57)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(428, 669)
        Me.Panel6.TabIndex = 42
        Me.Panel6.Tag = "BLOQUEABLE"
        '
        'frImagen
        '
        Me.frImagen.BackColor = System.Drawing.Color.White
        Me.frImagen.Controls.Add(Me.lblPosImagen)
        Me.frImagen.Controls.Add(Me.PictureBox9)
        Me.frImagen.Controls.Add(Me.PictureBox8)
        Me.frImagen.Controls.Add(Me.Label42)
        Me.frImagen.Controls.Add(Me.VScrollBar1)
        Me.frImagen.Controls.Add(Me.HScrollBar1)
        Me.frImagen.Controls.Add(Me.picLogo)
        Me.frImagen.Location = New System.Drawing.Point(0, 0)
        Me.frImagen.Name = "frImagen"
        Me.frImagen.Size = New System.Drawing.Size(428, 105)
        Me.frImagen.TabIndex = 39
        '
        'lblPosImagen
        '
        Me.lblPosImagen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosImagen.Location = New System.Drawing.Point(386, 89)
        Me.lblPosImagen.Name = "lblPosImagen"
        Me.lblPosImagen.Size = New System.Drawing.Size(34, 14)
        Me.lblPosImagen.TabIndex = 46
        Me.lblPosImagen.Text = "CENTR."
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(367, 89)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 45
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(162, 89)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 42
        Me.PictureBox8.TabStop = False
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(177, 90)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(173, 13)
        Me.Label42.TabIndex = 41
        Me.Label42.Text = "PROFUNDIDAD DEL LOGO:"
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Location = New System.Drawing.Point(13, 7)
        Me.VScrollBar1.Maximum = 2500
        Me.VScrollBar1.Minimum = 1400
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(13, 80)
        Me.VScrollBar1.TabIndex = 40
        Me.VScrollBar1.Value = 1400
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Location = New System.Drawing.Point(45, 90)
        Me.HScrollBar1.Maximum = 5000
        Me.HScrollBar1.Minimum = 2500
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(103, 13)
        Me.HScrollBar1.TabIndex = 39
        Me.HScrollBar1.Value = 2500
        '
        'picLogo
        '
        Me.picLogo.Location = New System.Drawing.Point(162, 7)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(104, 62)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 38
        Me.picLogo.TabStop = False
        '
        'txtLinea_8
        '
        Me.txtLinea_8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLinea_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLinea_8.Location = New System.Drawing.Point(5, 212)
        Me.txtLinea_8.Name = "txtLinea_8"
        Me.txtLinea_8.Size = New System.Drawing.Size(417, 14)
        Me.txtLinea_8.TabIndex = 38
        '
        'txtLinea_7
        '
        Me.txtLinea_7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLinea_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLinea_7.Location = New System.Drawing.Point(5, 197)
        Me.txtLinea_7.Name = "txtLinea_7"
        Me.txtLinea_7.Size = New System.Drawing.Size(417, 14)
        Me.txtLinea_7.TabIndex = 37
        '
        'txtLinea_6
        '
        Me.txtLinea_6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLinea_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLinea_6.Location = New System.Drawing.Point(5, 182)
        Me.txtLinea_6.Name = "txtLinea_6"
        Me.txtLinea_6.Size = New System.Drawing.Size(417, 14)
        Me.txtLinea_6.TabIndex = 36
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.White
        Me.Label49.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(79, 603)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(270, 13)
        Me.Label49.TabIndex = 50
        Me.Label49.Tag = ""
        Me.Label49.Text = "< CODIGO PARA IMPRESION DE CODIGO DE BARRAS >"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtLinea_5
        '
        Me.txtLinea_5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLinea_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLinea_5.Location = New System.Drawing.Point(5, 167)
        Me.txtLinea_5.Name = "txtLinea_5"
        Me.txtLinea_5.Size = New System.Drawing.Size(417, 14)
        Me.txtLinea_5.TabIndex = 35
        '
        'txtCodBarras
        '
        Me.txtCodBarras.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCodBarras.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodBarras.Font = New System.Drawing.Font("Free 3 of 9", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodBarras.Location = New System.Drawing.Point(79, 618)
        Me.txtCodBarras.MaxLength = 12
        Me.txtCodBarras.Name = "txtCodBarras"
        Me.txtCodBarras.ReadOnly = True
        Me.txtCodBarras.Size = New System.Drawing.Size(271, 48)
        Me.txtCodBarras.TabIndex = 49
        Me.txtCodBarras.Tag = ""
        Me.txtCodBarras.Text = "*123456789012*"
        Me.txtCodBarras.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLinea_4
        '
        Me.txtLinea_4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLinea_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLinea_4.Location = New System.Drawing.Point(5, 152)
        Me.txtLinea_4.Name = "txtLinea_4"
        Me.txtLinea_4.Size = New System.Drawing.Size(417, 14)
        Me.txtLinea_4.TabIndex = 34
        '
        'txtLinea_3
        '
        Me.txtLinea_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLinea_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLinea_3.Location = New System.Drawing.Point(5, 137)
        Me.txtLinea_3.Name = "txtLinea_3"
        Me.txtLinea_3.Size = New System.Drawing.Size(417, 14)
        Me.txtLinea_3.TabIndex = 33
        '
        'txtLinea_2
        '
        Me.txtLinea_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLinea_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLinea_2.Location = New System.Drawing.Point(5, 122)
        Me.txtLinea_2.Name = "txtLinea_2"
        Me.txtLinea_2.Size = New System.Drawing.Size(417, 14)
        Me.txtLinea_2.TabIndex = 32
        '
        'txtLinea_1
        '
        Me.txtLinea_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLinea_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLinea_1.Location = New System.Drawing.Point(5, 107)
        Me.txtLinea_1.Name = "txtLinea_1"
        Me.txtLinea_1.Size = New System.Drawing.Size(417, 14)
        Me.txtLinea_1.TabIndex = 31
        '
        'lbl_txtComentarioFinal
        '
        Me.lbl_txtComentarioFinal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtComentarioFinal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtComentarioFinal.Location = New System.Drawing.Point(5, 569)
        Me.lbl_txtComentarioFinal.MaxLength = 255
        Me.lbl_txtComentarioFinal.Multiline = True
        Me.lbl_txtComentarioFinal.Name = "lbl_txtComentarioFinal"
        Me.lbl_txtComentarioFinal.Size = New System.Drawing.Size(417, 30)
        Me.lbl_txtComentarioFinal.TabIndex = 30
        Me.lbl_txtComentarioFinal.Text = "COMENTARIO FINAL EN ESTA ZONA"
        '
        'lbl_txtGracias
        '
        Me.lbl_txtGracias.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtGracias.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtGracias.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtGracias.Location = New System.Drawing.Point(107, 551)
        Me.lbl_txtGracias.MaxLength = 20
        Me.lbl_txtGracias.Name = "lbl_txtGracias"
        Me.lbl_txtGracias.Size = New System.Drawing.Size(214, 14)
        Me.lbl_txtGracias.TabIndex = 29
        Me.lbl_txtGracias.Tag = "BLOQUEABLE"
        Me.lbl_txtGracias.Text = "<GRACIAS POR SU VISITA>"
        Me.lbl_txtGracias.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_txtImpuestosIncluidos
        '
        Me.lbl_txtImpuestosIncluidos.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtImpuestosIncluidos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtImpuestosIncluidos.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtImpuestosIncluidos.Location = New System.Drawing.Point(107, 535)
        Me.lbl_txtImpuestosIncluidos.MaxLength = 20
        Me.lbl_txtImpuestosIncluidos.Name = "lbl_txtImpuestosIncluidos"
        Me.lbl_txtImpuestosIncluidos.Size = New System.Drawing.Size(214, 14)
        Me.lbl_txtImpuestosIncluidos.TabIndex = 28
        Me.lbl_txtImpuestosIncluidos.Tag = "BLOQUEABLE"
        Me.lbl_txtImpuestosIncluidos.Text = "<Impuestos incluidos>"
        Me.lbl_txtImpuestosIncluidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_txtFormaPago
        '
        Me.lbl_txtFormaPago.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtFormaPago.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtFormaPago.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtFormaPago.Location = New System.Drawing.Point(107, 520)
        Me.lbl_txtFormaPago.MaxLength = 20
        Me.lbl_txtFormaPago.Name = "lbl_txtFormaPago"
        Me.lbl_txtFormaPago.Size = New System.Drawing.Size(214, 14)
        Me.lbl_txtFormaPago.TabIndex = 27
        Me.lbl_txtFormaPago.Tag = "BLOQUEABLE"
        Me.lbl_txtFormaPago.Text = "<Forma de Pago: Efectivo>"
        Me.lbl_txtFormaPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.Controls.Add(Me.lblSubtotal)
        Me.Panel9.Controls.Add(Me.lblValSubTotal)
        Me.Panel9.Controls.Add(Me.lblTotalLetras)
        Me.Panel9.Controls.Add(Me.Panel10)
        Me.Panel9.Controls.Add(Me.lbl_txtCuota)
        Me.Panel9.Controls.Add(Me.lbl_txtBase)
        Me.Panel9.Controls.Add(Me.lbl_txtNomImpuesto)
        Me.Panel9.Controls.Add(Me.Panel11)
        Me.Panel9.Controls.Add(Me.Label51)
        Me.Panel9.Controls.Add(Me.Label52)
        Me.Panel9.Controls.Add(Me.Label53)
        Me.Panel9.Controls.Add(Me.lbl_txtCambio)
        Me.Panel9.Controls.Add(Me.lbl_txtEntrega)
        Me.Panel9.Controls.Add(Me.Label54)
        Me.Panel9.Controls.Add(Me.Label55)
        Me.Panel9.Controls.Add(Me.Label56)
        Me.Panel9.Controls.Add(Me.Label57)
        Me.Panel9.Controls.Add(Me.lbl_txtTotalFinal)
        Me.Panel9.Controls.Add(Me.lbl_txtTotal)
        Me.Panel9.Controls.Add(Me.lbl_txtPUnit)
        Me.Panel9.Controls.Add(Me.lbl_txtDescripcion)
        Me.Panel9.Controls.Add(Me.lbl_txtUds)
        Me.Panel9.Controls.Add(Me.Label58)
        Me.Panel9.Controls.Add(Me.Label59)
        Me.Panel9.Controls.Add(Me.Label60)
        Me.Panel9.Location = New System.Drawing.Point(5, 346)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(417, 172)
        Me.Panel9.TabIndex = 21
        Me.Panel9.Tag = "BLOQUEABLE"
        '
        'lblSubtotal
        '
        Me.lblSubtotal.BackColor = System.Drawing.Color.Gainsboro
        Me.lblSubtotal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblSubtotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubtotal.Location = New System.Drawing.Point(8, 50)
        Me.lblSubtotal.MaxLength = 12
        Me.lblSubtotal.Name = "lblSubtotal"
        Me.lblSubtotal.ReadOnly = True
        Me.lblSubtotal.Size = New System.Drawing.Size(71, 15)
        Me.lblSubtotal.TabIndex = 37
        Me.lblSubtotal.Tag = "BLOQUEABLE"
        Me.lblSubtotal.Text = "Subtotal"
        '
        'lblValSubTotal
        '
        Me.lblValSubTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValSubTotal.ForeColor = System.Drawing.Color.DimGray
        Me.lblValSubTotal.Location = New System.Drawing.Point(306, 50)
        Me.lblValSubTotal.Name = "lblValSubTotal"
        Me.lblValSubTotal.Size = New System.Drawing.Size(104, 14)
        Me.lblValSubTotal.TabIndex = 36
        Me.lblValSubTotal.Text = "0,00 EUR"
        Me.lblValSubTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalLetras
        '
        Me.lblTotalLetras.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalLetras.ForeColor = System.Drawing.Color.DimGray
        Me.lblTotalLetras.Location = New System.Drawing.Point(63, 113)
        Me.lblTotalLetras.Name = "lblTotalLetras"
        Me.lblTotalLetras.Size = New System.Drawing.Size(290, 14)
        Me.lblTotalLetras.TabIndex = 35
        Me.lblTotalLetras.Text = "TOTAL EN LETRAS"
        Me.lblTotalLetras.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Silver
        Me.Panel10.Location = New System.Drawing.Point(3, 168)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(407, 2)
        Me.Panel10.TabIndex = 34
        '
        'lbl_txtCuota
        '
        Me.lbl_txtCuota.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtCuota.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtCuota.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtCuota.Location = New System.Drawing.Point(355, 134)
        Me.lbl_txtCuota.MaxLength = 12
        Me.lbl_txtCuota.Name = "lbl_txtCuota"
        Me.lbl_txtCuota.ReadOnly = True
        Me.lbl_txtCuota.Size = New System.Drawing.Size(53, 15)
        Me.lbl_txtCuota.TabIndex = 30
        Me.lbl_txtCuota.Tag = "BLOQUEABLE"
        Me.lbl_txtCuota.Text = "0,00"
        Me.lbl_txtCuota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_txtBase
        '
        Me.lbl_txtBase.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtBase.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtBase.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtBase.Location = New System.Drawing.Point(101, 134)
        Me.lbl_txtBase.MaxLength = 12
        Me.lbl_txtBase.Name = "lbl_txtBase"
        Me.lbl_txtBase.ReadOnly = True
        Me.lbl_txtBase.Size = New System.Drawing.Size(70, 15)
        Me.lbl_txtBase.TabIndex = 29
        Me.lbl_txtBase.Tag = "BLOQUEABLE"
        Me.lbl_txtBase.Text = "0,00 "
        '
        'lbl_txtNomImpuesto
        '
        Me.lbl_txtNomImpuesto.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtNomImpuesto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtNomImpuesto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtNomImpuesto.Location = New System.Drawing.Point(7, 134)
        Me.lbl_txtNomImpuesto.MaxLength = 12
        Me.lbl_txtNomImpuesto.Name = "lbl_txtNomImpuesto"
        Me.lbl_txtNomImpuesto.ReadOnly = True
        Me.lbl_txtNomImpuesto.Size = New System.Drawing.Size(64, 15)
        Me.lbl_txtNomImpuesto.TabIndex = 28
        Me.lbl_txtNomImpuesto.Tag = "BLOQUEABLE"
        Me.lbl_txtNomImpuesto.Text = "NomIVA"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Silver
        Me.Panel11.Location = New System.Drawing.Point(3, 130)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(407, 2)
        Me.Panel11.TabIndex = 27
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.DimGray
        Me.Label51.Location = New System.Drawing.Point(323, 100)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(85, 14)
        Me.Label51.TabIndex = 20
        Me.Label51.Text = "0,00 EUR"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.DimGray
        Me.Label52.Location = New System.Drawing.Point(323, 84)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(85, 14)
        Me.Label52.TabIndex = 19
        Me.Label52.Text = "0,00 EUR"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label53
        '
        Me.Label53.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.DimGray
        Me.Label53.Location = New System.Drawing.Point(323, 68)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(85, 14)
        Me.Label53.TabIndex = 18
        Me.Label53.Text = "0,00 EUR"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_txtCambio
        '
        Me.lbl_txtCambio.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtCambio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtCambio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtCambio.Location = New System.Drawing.Point(263, 100)
        Me.lbl_txtCambio.MaxLength = 12
        Me.lbl_txtCambio.Name = "lbl_txtCambio"
        Me.lbl_txtCambio.ReadOnly = True
        Me.lbl_txtCambio.Size = New System.Drawing.Size(54, 15)
        Me.lbl_txtCambio.TabIndex = 17
        Me.lbl_txtCambio.Tag = "BLOQUEABLE"
        Me.lbl_txtCambio.Text = "0,00"
        '
        'lbl_txtEntrega
        '
        Me.lbl_txtEntrega.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtEntrega.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtEntrega.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtEntrega.Location = New System.Drawing.Point(263, 84)
        Me.lbl_txtEntrega.MaxLength = 12
        Me.lbl_txtEntrega.Name = "lbl_txtEntrega"
        Me.lbl_txtEntrega.ReadOnly = True
        Me.lbl_txtEntrega.Size = New System.Drawing.Size(54, 15)
        Me.lbl_txtEntrega.TabIndex = 16
        Me.lbl_txtEntrega.Tag = "BLOQUEABLE"
        Me.lbl_txtEntrega.Text = "0,00"
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DimGray
        Me.Label54.Location = New System.Drawing.Point(323, 21)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(85, 14)
        Me.Label54.TabIndex = 15
        Me.Label54.Text = "0,00 EUR"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label55
        '
        Me.Label55.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DimGray
        Me.Label55.Location = New System.Drawing.Point(250, 21)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(67, 14)
        Me.Label55.TabIndex = 14
        Me.Label55.Text = "0,00 EUR"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label56
        '
        Me.Label56.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DimGray
        Me.Label56.Location = New System.Drawing.Point(48, 21)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(203, 26)
        Me.Label56.TabIndex = 13
        Me.Label56.Text = "0,00 EUR"
        '
        'Label57
        '
        Me.Label57.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DimGray
        Me.Label57.Location = New System.Drawing.Point(7, 21)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(41, 14)
        Me.Label57.TabIndex = 12
        Me.Label57.Text = "0,00"
        '
        'lbl_txtTotalFinal
        '
        Me.lbl_txtTotalFinal.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtTotalFinal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtTotalFinal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtTotalFinal.Location = New System.Drawing.Point(263, 68)
        Me.lbl_txtTotalFinal.MaxLength = 12
        Me.lbl_txtTotalFinal.Name = "lbl_txtTotalFinal"
        Me.lbl_txtTotalFinal.ReadOnly = True
        Me.lbl_txtTotalFinal.Size = New System.Drawing.Size(54, 15)
        Me.lbl_txtTotalFinal.TabIndex = 9
        Me.lbl_txtTotalFinal.Tag = "BLOQUEABLE"
        Me.lbl_txtTotalFinal.Text = "0,00"
        '
        'lbl_txtTotal
        '
        Me.lbl_txtTotal.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtTotal.Location = New System.Drawing.Point(323, 4)
        Me.lbl_txtTotal.MaxLength = 12
        Me.lbl_txtTotal.Name = "lbl_txtTotal"
        Me.lbl_txtTotal.ReadOnly = True
        Me.lbl_txtTotal.Size = New System.Drawing.Size(85, 15)
        Me.lbl_txtTotal.TabIndex = 7
        Me.lbl_txtTotal.Tag = "BLOQUEABLE"
        Me.lbl_txtTotal.Text = "Total"
        Me.lbl_txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_txtPUnit
        '
        Me.lbl_txtPUnit.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtPUnit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtPUnit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtPUnit.Location = New System.Drawing.Point(264, 4)
        Me.lbl_txtPUnit.MaxLength = 12
        Me.lbl_txtPUnit.Name = "lbl_txtPUnit"
        Me.lbl_txtPUnit.ReadOnly = True
        Me.lbl_txtPUnit.Size = New System.Drawing.Size(53, 15)
        Me.lbl_txtPUnit.TabIndex = 5
        Me.lbl_txtPUnit.Tag = "BLOQUEABLE"
        Me.lbl_txtPUnit.Text = "P.Unit"
        '
        'lbl_txtDescripcion
        '
        Me.lbl_txtDescripcion.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtDescripcion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtDescripcion.Location = New System.Drawing.Point(48, 4)
        Me.lbl_txtDescripcion.MaxLength = 12
        Me.lbl_txtDescripcion.Name = "lbl_txtDescripcion"
        Me.lbl_txtDescripcion.ReadOnly = True
        Me.lbl_txtDescripcion.Size = New System.Drawing.Size(210, 15)
        Me.lbl_txtDescripcion.TabIndex = 3
        Me.lbl_txtDescripcion.Tag = "BLOQUEABLE"
        Me.lbl_txtDescripcion.Text = "Producto"
        '
        'lbl_txtUds
        '
        Me.lbl_txtUds.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtUds.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtUds.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtUds.Location = New System.Drawing.Point(7, 4)
        Me.lbl_txtUds.MaxLength = 12
        Me.lbl_txtUds.Name = "lbl_txtUds"
        Me.lbl_txtUds.ReadOnly = True
        Me.lbl_txtUds.Size = New System.Drawing.Size(35, 15)
        Me.lbl_txtUds.TabIndex = 0
        Me.lbl_txtUds.Tag = "BLOQUEABLE"
        Me.lbl_txtUds.Text = "Uds."
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.DimGray
        Me.Label58.Location = New System.Drawing.Point(335, 151)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(73, 14)
        Me.Label58.TabIndex = 33
        Me.Label58.Text = "1.234 EUR"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.DimGray
        Me.Label59.Location = New System.Drawing.Point(98, 151)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(73, 14)
        Me.Label59.TabIndex = 32
        Me.Label59.Text = "1.234 EUR"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label60
        '
        Me.Label60.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.DimGray
        Me.Label60.Location = New System.Drawing.Point(7, 151)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(64, 14)
        Me.Label60.TabIndex = 31
        Me.Label60.Text = "NomIVA"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.Controls.Add(Me.Label13)
        Me.Panel8.Controls.Add(Me.lbl_txtPoblacion)
        Me.Panel8.Controls.Add(Me.Label6)
        Me.Panel8.Controls.Add(Me.lbl_txtDireccion)
        Me.Panel8.Controls.Add(Me.Label7)
        Me.Panel8.Controls.Add(Me.lbl_txtTelefono)
        Me.Panel8.Controls.Add(Me.Label38)
        Me.Panel8.Controls.Add(Me.lbl_txtDNI)
        Me.Panel8.Controls.Add(Me.Label44)
        Me.Panel8.Controls.Add(Me.lbl_txtCliente)
        Me.Panel8.Controls.Add(Me.Label45)
        Me.Panel8.Controls.Add(Me.lbl_txtEmpleado)
        Me.Panel8.Controls.Add(Me.Label46)
        Me.Panel8.Controls.Add(Me.Label47)
        Me.Panel8.Controls.Add(Me.lbl_txtNomTicket)
        Me.Panel8.Location = New System.Drawing.Point(5, 229)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(417, 112)
        Me.Panel8.TabIndex = 20
        Me.Panel8.Tag = "BLOQUEABLE"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Location = New System.Drawing.Point(98, 93)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(147, 14)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "CP, Ciudad, Provincia"
        '
        'lbl_txtPoblacion
        '
        Me.lbl_txtPoblacion.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtPoblacion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtPoblacion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtPoblacion.Location = New System.Drawing.Point(7, 93)
        Me.lbl_txtPoblacion.MaxLength = 12
        Me.lbl_txtPoblacion.Name = "lbl_txtPoblacion"
        Me.lbl_txtPoblacion.ReadOnly = True
        Me.lbl_txtPoblacion.Size = New System.Drawing.Size(85, 15)
        Me.lbl_txtPoblacion.TabIndex = 13
        Me.lbl_txtPoblacion.Tag = "BLOQUEABLE"
        Me.lbl_txtPoblacion.Text = "Poblacion"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(98, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(243, 14)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "DIRECCION, NUMERO en dos lineas"
        '
        'lbl_txtDireccion
        '
        Me.lbl_txtDireccion.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtDireccion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtDireccion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtDireccion.Location = New System.Drawing.Point(7, 75)
        Me.lbl_txtDireccion.MaxLength = 12
        Me.lbl_txtDireccion.Name = "lbl_txtDireccion"
        Me.lbl_txtDireccion.ReadOnly = True
        Me.lbl_txtDireccion.Size = New System.Drawing.Size(85, 15)
        Me.lbl_txtDireccion.TabIndex = 11
        Me.lbl_txtDireccion.Tag = "BLOQUEABLE"
        Me.lbl_txtDireccion.Text = "Direccion"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(320, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 14)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "983456756"
        '
        'lbl_txtTelefono
        '
        Me.lbl_txtTelefono.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtTelefono.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtTelefono.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtTelefono.Location = New System.Drawing.Point(260, 57)
        Me.lbl_txtTelefono.MaxLength = 10
        Me.lbl_txtTelefono.Name = "lbl_txtTelefono"
        Me.lbl_txtTelefono.ReadOnly = True
        Me.lbl_txtTelefono.Size = New System.Drawing.Size(54, 15)
        Me.lbl_txtTelefono.TabIndex = 9
        Me.lbl_txtTelefono.Tag = "BLOQUEABLE"
        Me.lbl_txtTelefono.Text = "983456756"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DimGray
        Me.Label38.Location = New System.Drawing.Point(98, 57)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(87, 14)
        Me.Label38.TabIndex = 8
        Me.Label38.Text = "DNI/CIF/numero"
        '
        'lbl_txtDNI
        '
        Me.lbl_txtDNI.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtDNI.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtDNI.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtDNI.Location = New System.Drawing.Point(7, 57)
        Me.lbl_txtDNI.MaxLength = 10
        Me.lbl_txtDNI.Name = "lbl_txtDNI"
        Me.lbl_txtDNI.ReadOnly = True
        Me.lbl_txtDNI.Size = New System.Drawing.Size(85, 15)
        Me.lbl_txtDNI.TabIndex = 7
        Me.lbl_txtDNI.Tag = "BLOQUEABLE"
        Me.lbl_txtDNI.Text = "33445566A"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DimGray
        Me.Label44.Location = New System.Drawing.Point(98, 39)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(123, 14)
        Me.Label44.TabIndex = 6
        Me.Label44.Text = "En dos lineas tambien"
        '
        'lbl_txtCliente
        '
        Me.lbl_txtCliente.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtCliente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtCliente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtCliente.Location = New System.Drawing.Point(7, 39)
        Me.lbl_txtCliente.MaxLength = 12
        Me.lbl_txtCliente.Name = "lbl_txtCliente"
        Me.lbl_txtCliente.ReadOnly = True
        Me.lbl_txtCliente.Size = New System.Drawing.Size(85, 15)
        Me.lbl_txtCliente.TabIndex = 5
        Me.lbl_txtCliente.Tag = "BLOQUEABLE"
        Me.lbl_txtCliente.Text = "Nombre Cliente"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.DimGray
        Me.Label45.Location = New System.Drawing.Point(98, 21)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(90, 14)
        Me.Label45.TabIndex = 4
        Me.Label45.Text = "Cliente xxx:"
        '
        'lbl_txtEmpleado
        '
        Me.lbl_txtEmpleado.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtEmpleado.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtEmpleado.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtEmpleado.Location = New System.Drawing.Point(7, 21)
        Me.lbl_txtEmpleado.MaxLength = 12
        Me.lbl_txtEmpleado.Name = "lbl_txtEmpleado"
        Me.lbl_txtEmpleado.ReadOnly = True
        Me.lbl_txtEmpleado.Size = New System.Drawing.Size(85, 15)
        Me.lbl_txtEmpleado.TabIndex = 3
        Me.lbl_txtEmpleado.Tag = "BLOQUEABLE"
        Me.lbl_txtEmpleado.Text = "Empleado 01"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DimGray
        Me.Label46.Location = New System.Drawing.Point(257, 4)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(142, 14)
        Me.Label46.TabIndex = 2
        Me.Label46.Text = "Fecha y HH:MM:SS Emision"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DimGray
        Me.Label47.Location = New System.Drawing.Point(98, 4)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(55, 14)
        Me.Label47.TabIndex = 1
        Me.Label47.Text = "TICKET 8"
        '
        'lbl_txtNomTicket
        '
        Me.lbl_txtNomTicket.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_txtNomTicket.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbl_txtNomTicket.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_txtNomTicket.Location = New System.Drawing.Point(7, 4)
        Me.lbl_txtNomTicket.MaxLength = 12
        Me.lbl_txtNomTicket.Name = "lbl_txtNomTicket"
        Me.lbl_txtNomTicket.ReadOnly = True
        Me.lbl_txtNomTicket.Size = New System.Drawing.Size(85, 15)
        Me.lbl_txtNomTicket.TabIndex = 0
        Me.lbl_txtNomTicket.Tag = "BLOQUEABLE"
        Me.lbl_txtNomTicket.Text = "Ticket contado"
        '
        'cmdGuardarDiseño
        '
        Me.cmdGuardarDiseño.BackColor = System.Drawing.Color.White
        Me.cmdGuardarDiseño.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdGuardarDiseño.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGuardarDiseño.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGuardarDiseño.Image = CType(resources.GetObject("cmdGuardarDiseño.Image"), System.Drawing.Image)
        Me.cmdGuardarDiseño.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdGuardarDiseño.Location = New System.Drawing.Point(432, 614)
        Me.cmdGuardarDiseño.Name = "cmdGuardarDiseño"
        Me.cmdGuardarDiseño.Size = New System.Drawing.Size(138, 54)
        Me.cmdGuardarDiseño.TabIndex = 3
        Me.cmdGuardarDiseño.Text = "Guardar Diseño"
        Me.cmdGuardarDiseño.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdGuardarDiseño.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdGuardarDiseño.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.frDetalles)
        Me.Panel1.Controls.Add(Me.frPie)
        Me.Panel1.Controls.Add(Me.frCabecera)
        Me.Panel1.Controls.Add(Me.frDatosCliente)
        Me.Panel1.Location = New System.Drawing.Point(3, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(423, 694)
        Me.Panel1.TabIndex = 21
        '
        'frDetalles
        '
        Me.frDetalles.BackColor = System.Drawing.Color.White
        Me.frDetalles.Controls.Add(Me.Panel12)
        Me.frDetalles.Controls.Add(Me.Panel7)
        Me.frDetalles.Controls.Add(Me.txtCuota)
        Me.frDetalles.Controls.Add(Me.txtBase)
        Me.frDetalles.Controls.Add(Me.txtNomImpuesto)
        Me.frDetalles.Controls.Add(Me.Panel5)
        Me.frDetalles.Controls.Add(Me.Label28)
        Me.frDetalles.Controls.Add(Me.Label27)
        Me.frDetalles.Controls.Add(Me.Label26)
        Me.frDetalles.Controls.Add(Me.txtCambio)
        Me.frDetalles.Controls.Add(Me.txtEntrega)
        Me.frDetalles.Controls.Add(Me.Label25)
        Me.frDetalles.Controls.Add(Me.Label24)
        Me.frDetalles.Controls.Add(Me.Label23)
        Me.frDetalles.Controls.Add(Me.Label22)
        Me.frDetalles.Controls.Add(Me.txtTotalFinal)
        Me.frDetalles.Controls.Add(Me.txtTotal)
        Me.frDetalles.Controls.Add(Me.txtPUnit)
        Me.frDetalles.Controls.Add(Me.txtDescripcion)
        Me.frDetalles.Controls.Add(Me.txtUds)
        Me.frDetalles.Controls.Add(Me.Label34)
        Me.frDetalles.Controls.Add(Me.Label33)
        Me.frDetalles.Controls.Add(Me.Label32)
        Me.frDetalles.Location = New System.Drawing.Point(4, 160)
        Me.frDetalles.Name = "frDetalles"
        Me.frDetalles.Size = New System.Drawing.Size(417, 358)
        Me.frDetalles.TabIndex = 20
        Me.frDetalles.Tag = "BLOQUEABLE"
        Me.frDetalles.Visible = False
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.White
        Me.Panel12.Controls.Add(Me.BtnOnOffVariasLineasDesc)
        Me.Panel12.Controls.Add(Me.Label62)
        Me.Panel12.Controls.Add(Me.btnOnOffCodBarrasDesc)
        Me.Panel12.Controls.Add(Me.Label50)
        Me.Panel12.Controls.Add(Me.Label48)
        Me.Panel12.Controls.Add(Me.btnOnOffPUnitario)
        Me.Panel12.Controls.Add(Me.btnSubTotal)
        Me.Panel12.Controls.Add(Me.btnOnOffTotalLetras)
        Me.Panel12.Controls.Add(Me.btnOnOffDesglose)
        Me.Panel12.Controls.Add(Me.Label29)
        Me.Panel12.Controls.Add(Me.Label30)
        Me.Panel12.Controls.Add(Me.Label31)
        Me.Panel12.Controls.Add(Me.Label35)
        Me.Panel12.Location = New System.Drawing.Point(3, 151)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(407, 206)
        Me.Panel12.TabIndex = 48
        Me.Panel12.Tag = "BLOQUEABLE"
        '
        'BtnOnOffVariasLineasDesc
        '
        Me.BtnOnOffVariasLineasDesc.BackColor = System.Drawing.Color.Transparent
        Me.BtnOnOffVariasLineasDesc.Linea = -1
        Me.BtnOnOffVariasLineasDesc.Location = New System.Drawing.Point(283, 171)
        Me.BtnOnOffVariasLineasDesc.Name = "BtnOnOffVariasLineasDesc"
        Me.BtnOnOffVariasLineasDesc.Size = New System.Drawing.Size(84, 23)
        Me.BtnOnOffVariasLineasDesc.TabIndex = 38
        Me.BtnOnOffVariasLineasDesc.Tag = ""
        Me.BtnOnOffVariasLineasDesc.Valor = False
        '
        'Label62
        '
        Me.Label62.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label62.Location = New System.Drawing.Point(50, 170)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(228, 34)
        Me.Label62.TabIndex = 37
        Me.Label62.Tag = ""
        Me.Label62.Text = "Permitir varias lineas <Add> para la misma descripción"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOnOffCodBarrasDesc
        '
        Me.btnOnOffCodBarrasDesc.BackColor = System.Drawing.Color.Transparent
        Me.btnOnOffCodBarrasDesc.Linea = -1
        Me.btnOnOffCodBarrasDesc.Location = New System.Drawing.Point(283, 143)
        Me.btnOnOffCodBarrasDesc.Name = "btnOnOffCodBarrasDesc"
        Me.btnOnOffCodBarrasDesc.Size = New System.Drawing.Size(84, 23)
        Me.btnOnOffCodBarrasDesc.TabIndex = 36
        Me.btnOnOffCodBarrasDesc.Tag = ""
        Me.btnOnOffCodBarrasDesc.Valor = False
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label50.Location = New System.Drawing.Point(50, 139)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(228, 34)
        Me.Label50.TabIndex = 35
        Me.Label50.Tag = ""
        Me.Label50.Text = "Mostrar descripcion de cod barras"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(21, 6)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(366, 17)
        Me.Label48.TabIndex = 28
        Me.Label48.Tag = "BLOQUEABLE"
        Me.Label48.Text = "<ON/OFF PARA IMPRESION CODIGO DE BARRAS>"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnOnOffPUnitario
        '
        Me.btnOnOffPUnitario.BackColor = System.Drawing.Color.Transparent
        Me.btnOnOffPUnitario.Linea = -1
        Me.btnOnOffPUnitario.Location = New System.Drawing.Point(283, 31)
        Me.btnOnOffPUnitario.Name = "btnOnOffPUnitario"
        Me.btnOnOffPUnitario.Size = New System.Drawing.Size(83, 23)
        Me.btnOnOffPUnitario.TabIndex = 27
        Me.btnOnOffPUnitario.Tag = ""
        Me.btnOnOffPUnitario.Valor = False
        '
        'btnSubTotal
        '
        Me.btnSubTotal.BackColor = System.Drawing.Color.Transparent
        Me.btnSubTotal.Linea = -1
        Me.btnSubTotal.Location = New System.Drawing.Point(283, 115)
        Me.btnSubTotal.Name = "btnSubTotal"
        Me.btnSubTotal.Size = New System.Drawing.Size(84, 23)
        Me.btnSubTotal.TabIndex = 25
        Me.btnSubTotal.Tag = ""
        Me.btnSubTotal.Valor = False
        '
        'btnOnOffTotalLetras
        '
        Me.btnOnOffTotalLetras.BackColor = System.Drawing.Color.Transparent
        Me.btnOnOffTotalLetras.Linea = -1
        Me.btnOnOffTotalLetras.Location = New System.Drawing.Point(283, 87)
        Me.btnOnOffTotalLetras.Name = "btnOnOffTotalLetras"
        Me.btnOnOffTotalLetras.Size = New System.Drawing.Size(83, 23)
        Me.btnOnOffTotalLetras.TabIndex = 26
        Me.btnOnOffTotalLetras.Tag = ""
        Me.btnOnOffTotalLetras.Valor = False
        '
        'btnOnOffDesglose
        '
        Me.btnOnOffDesglose.BackColor = System.Drawing.Color.Transparent
        Me.btnOnOffDesglose.Linea = -1
        Me.btnOnOffDesglose.Location = New System.Drawing.Point(283, 59)
        Me.btnOnOffDesglose.Name = "btnOnOffDesglose"
        Me.btnOnOffDesglose.Size = New System.Drawing.Size(83, 23)
        Me.btnOnOffDesglose.TabIndex = 24
        Me.btnOnOffDesglose.Tag = ""
        Me.btnOnOffDesglose.Valor = False
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label29.Location = New System.Drawing.Point(50, 34)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(131, 19)
        Me.Label29.TabIndex = 21
        Me.Label29.Tag = ""
        Me.Label29.Text = "Mostrar P.Unitario"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label30.Location = New System.Drawing.Point(50, 63)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(131, 19)
        Me.Label30.TabIndex = 23
        Me.Label30.Tag = ""
        Me.Label30.Text = "Mostrar Desglose IVA"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label31.Location = New System.Drawing.Point(50, 88)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(131, 19)
        Me.Label31.TabIndex = 25
        Me.Label31.Tag = ""
        Me.Label31.Text = "Mostrar Total en Letras"
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label35.Location = New System.Drawing.Point(50, 119)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(131, 19)
        Me.Label35.TabIndex = 24
        Me.Label35.Tag = ""
        Me.Label35.Text = "Mostrar SUBTOTAL"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Silver
        Me.Panel7.Location = New System.Drawing.Point(3, 148)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(407, 2)
        Me.Panel7.TabIndex = 34
        '
        'txtCuota
        '
        Me.txtCuota.BackColor = System.Drawing.Color.Gainsboro
        Me.txtCuota.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCuota.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCuota.Location = New System.Drawing.Point(355, 114)
        Me.txtCuota.MaxLength = 12
        Me.txtCuota.Name = "txtCuota"
        Me.txtCuota.Size = New System.Drawing.Size(53, 15)
        Me.txtCuota.TabIndex = 30
        Me.txtCuota.Tag = "BLOQUEABLE"
        Me.txtCuota.Text = "0,00"
        Me.txtCuota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBase
        '
        Me.txtBase.BackColor = System.Drawing.Color.Gainsboro
        Me.txtBase.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBase.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBase.Location = New System.Drawing.Point(101, 114)
        Me.txtBase.MaxLength = 12
        Me.txtBase.Name = "txtBase"
        Me.txtBase.Size = New System.Drawing.Size(70, 15)
        Me.txtBase.TabIndex = 29
        Me.txtBase.Tag = "BLOQUEABLE"
        Me.txtBase.Text = "0,00 "
        Me.txtBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNomImpuesto
        '
        Me.txtNomImpuesto.BackColor = System.Drawing.Color.Gainsboro
        Me.txtNomImpuesto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNomImpuesto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomImpuesto.Location = New System.Drawing.Point(7, 114)
        Me.txtNomImpuesto.MaxLength = 12
        Me.txtNomImpuesto.Name = "txtNomImpuesto"
        Me.txtNomImpuesto.Size = New System.Drawing.Size(64, 15)
        Me.txtNomImpuesto.TabIndex = 28
        Me.txtNomImpuesto.Tag = "BLOQUEABLE"
        Me.txtNomImpuesto.Text = "NomIVA"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Silver
        Me.Panel5.Location = New System.Drawing.Point(3, 110)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(407, 2)
        Me.Panel5.TabIndex = 27
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(323, 79)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(85, 14)
        Me.Label28.TabIndex = 20
        Me.Label28.Text = "0,00 EUR"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DimGray
        Me.Label27.Location = New System.Drawing.Point(323, 60)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(85, 14)
        Me.Label27.TabIndex = 19
        Me.Label27.Text = "0,00 EUR"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(323, 41)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(85, 14)
        Me.Label26.TabIndex = 18
        Me.Label26.Text = "0,00 EUR"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCambio
        '
        Me.txtCambio.BackColor = System.Drawing.Color.Gainsboro
        Me.txtCambio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCambio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCambio.Location = New System.Drawing.Point(263, 79)
        Me.txtCambio.MaxLength = 12
        Me.txtCambio.Name = "txtCambio"
        Me.txtCambio.Size = New System.Drawing.Size(54, 15)
        Me.txtCambio.TabIndex = 17
        Me.txtCambio.Tag = "BLOQUEABLE"
        Me.txtCambio.Text = "0,00"
        '
        'txtEntrega
        '
        Me.txtEntrega.BackColor = System.Drawing.Color.Gainsboro
        Me.txtEntrega.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEntrega.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntrega.Location = New System.Drawing.Point(263, 60)
        Me.txtEntrega.MaxLength = 12
        Me.txtEntrega.Name = "txtEntrega"
        Me.txtEntrega.Size = New System.Drawing.Size(54, 15)
        Me.txtEntrega.TabIndex = 16
        Me.txtEntrega.Tag = "BLOQUEABLE"
        Me.txtEntrega.Text = "0,00"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(323, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(85, 14)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "0,00 EUR"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DimGray
        Me.Label24.Location = New System.Drawing.Point(250, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(67, 14)
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "0,00 EUR"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DimGray
        Me.Label23.Location = New System.Drawing.Point(48, 21)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(209, 14)
        Me.Label23.TabIndex = 13
        Me.Label23.Text = "0,00 EUR"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DimGray
        Me.Label22.Location = New System.Drawing.Point(7, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 14)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "0,00"
        '
        'txtTotalFinal
        '
        Me.txtTotalFinal.BackColor = System.Drawing.Color.Gainsboro
        Me.txtTotalFinal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalFinal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalFinal.Location = New System.Drawing.Point(263, 41)
        Me.txtTotalFinal.MaxLength = 12
        Me.txtTotalFinal.Name = "txtTotalFinal"
        Me.txtTotalFinal.Size = New System.Drawing.Size(54, 15)
        Me.txtTotalFinal.TabIndex = 9
        Me.txtTotalFinal.Tag = "BLOQUEABLE"
        Me.txtTotalFinal.Text = "0,00"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.Gainsboro
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(323, 4)
        Me.txtTotal.MaxLength = 12
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(85, 15)
        Me.txtTotal.TabIndex = 7
        Me.txtTotal.Tag = "BLOQUEABLE"
        Me.txtTotal.Text = "Total"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPUnit
        '
        Me.txtPUnit.BackColor = System.Drawing.Color.Gainsboro
        Me.txtPUnit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPUnit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPUnit.Location = New System.Drawing.Point(264, 4)
        Me.txtPUnit.MaxLength = 10
        Me.txtPUnit.Name = "txtPUnit"
        Me.txtPUnit.Size = New System.Drawing.Size(53, 15)
        Me.txtPUnit.TabIndex = 5
        Me.txtPUnit.Tag = "BLOQUEABLE"
        Me.txtPUnit.Text = "P.Unit"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.BackColor = System.Drawing.Color.Gainsboro
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDescripcion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion.Location = New System.Drawing.Point(48, 4)
        Me.txtDescripcion.MaxLength = 30
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(210, 15)
        Me.txtDescripcion.TabIndex = 3
        Me.txtDescripcion.Tag = "BLOQUEABLE"
        Me.txtDescripcion.Text = "Producto"
        '
        'txtUds
        '
        Me.txtUds.BackColor = System.Drawing.Color.Gainsboro
        Me.txtUds.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUds.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUds.Location = New System.Drawing.Point(7, 4)
        Me.txtUds.MaxLength = 4
        Me.txtUds.Name = "txtUds"
        Me.txtUds.Size = New System.Drawing.Size(35, 15)
        Me.txtUds.TabIndex = 0
        Me.txtUds.Tag = "BLOQUEABLE"
        Me.txtUds.Text = "Uds."
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DimGray
        Me.Label34.Location = New System.Drawing.Point(335, 131)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(73, 14)
        Me.Label34.TabIndex = 33
        Me.Label34.Text = "1.234 EUR"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DimGray
        Me.Label33.Location = New System.Drawing.Point(98, 131)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(73, 14)
        Me.Label33.TabIndex = 32
        Me.Label33.Text = "1.234 EUR"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DimGray
        Me.Label32.Location = New System.Drawing.Point(7, 131)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(64, 14)
        Me.Label32.TabIndex = 31
        Me.Label32.Text = "NomIVA"
        '
        'frPie
        '
        Me.frPie.BackColor = System.Drawing.Color.White
        Me.frPie.Controls.Add(Me.BtnOnOffCodQR)
        Me.frPie.Controls.Add(Me.Label69)
        Me.frPie.Controls.Add(Me.Button1)
        Me.frPie.Controls.Add(Me.BtnOnOffProteccionDeDatos)
        Me.frPie.Controls.Add(Me.Label68)
        Me.frPie.Controls.Add(Me.btnOnOffCodBarras)
        Me.frPie.Controls.Add(Me.Label61)
        Me.frPie.Controls.Add(Me.lblCaracteres)
        Me.frPie.Controls.Add(Me.lblNumLineas)
        Me.frPie.Controls.Add(Me.PictureBox2)
        Me.frPie.Controls.Add(Me.PictureBox1)
        Me.frPie.Controls.Add(Me.Label36)
        Me.frPie.Controls.Add(Me.txtComentarioFinal)
        Me.frPie.Controls.Add(Me.txtGracias)
        Me.frPie.Controls.Add(Me.txtImpuestosIncluidos)
        Me.frPie.Controls.Add(Me.txtFormaPago)
        Me.frPie.Location = New System.Drawing.Point(2, 426)
        Me.frPie.Name = "frPie"
        Me.frPie.Size = New System.Drawing.Size(418, 266)
        Me.frPie.TabIndex = 33
        Me.frPie.Tag = "BLOQUEABLE"
        Me.frPie.Visible = False
        '
        'BtnOnOffCodQR
        '
        Me.BtnOnOffCodQR.BackColor = System.Drawing.Color.Transparent
        Me.BtnOnOffCodQR.Linea = -1
        Me.BtnOnOffCodQR.Location = New System.Drawing.Point(224, 7)
        Me.BtnOnOffCodQR.Name = "BtnOnOffCodQR"
        Me.BtnOnOffCodQR.Size = New System.Drawing.Size(83, 23)
        Me.BtnOnOffCodQR.TabIndex = 47
        Me.BtnOnOffCodQR.Tag = "BLOQUEABLE"
        Me.BtnOnOffCodQR.Valor = False
        '
        'Label69
        '
        Me.Label69.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label69.Location = New System.Drawing.Point(117, 9)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(109, 19)
        Me.Label69.TabIndex = 46
        Me.Label69.Tag = ""
        Me.Label69.Text = "Incluir código QR"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(84, 234)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(251, 24)
        Me.Button1.TabIndex = 45
        Me.Button1.Text = "Importe del bono transporte restado"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = False
        '
        'BtnOnOffProteccionDeDatos
        '
        Me.BtnOnOffProteccionDeDatos.BackColor = System.Drawing.Color.Transparent
        Me.BtnOnOffProteccionDeDatos.Linea = -1
        Me.BtnOnOffProteccionDeDatos.Location = New System.Drawing.Point(285, 206)
        Me.BtnOnOffProteccionDeDatos.Name = "BtnOnOffProteccionDeDatos"
        Me.BtnOnOffProteccionDeDatos.Size = New System.Drawing.Size(85, 23)
        Me.BtnOnOffProteccionDeDatos.TabIndex = 44
        Me.BtnOnOffProteccionDeDatos.Tag = "BLOQUEABLE"
        Me.BtnOnOffProteccionDeDatos.Valor = False
        '
        'Label68
        '
        Me.Label68.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label68.Location = New System.Drawing.Point(52, 210)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(218, 19)
        Me.Label68.TabIndex = 43
        Me.Label68.Tag = ""
        Me.Label68.Text = "Incluir protección de datos"
        '
        'btnOnOffCodBarras
        '
        Me.btnOnOffCodBarras.BackColor = System.Drawing.Color.Transparent
        Me.btnOnOffCodBarras.Linea = -1
        Me.btnOnOffCodBarras.Location = New System.Drawing.Point(224, 35)
        Me.btnOnOffCodBarras.Name = "btnOnOffCodBarras"
        Me.btnOnOffCodBarras.Size = New System.Drawing.Size(84, 23)
        Me.btnOnOffCodBarras.TabIndex = 42
        Me.btnOnOffCodBarras.Tag = ""
        Me.btnOnOffCodBarras.Valor = False
        '
        'Label61
        '
        Me.Label61.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label61.Location = New System.Drawing.Point(117, 37)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(109, 19)
        Me.Label61.TabIndex = 41
        Me.Label61.Tag = ""
        Me.Label61.Text = "Incluir código de barras"
        '
        'lblCaracteres
        '
        Me.lblCaracteres.AutoSize = True
        Me.lblCaracteres.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaracteres.Location = New System.Drawing.Point(384, 185)
        Me.lblCaracteres.Name = "lblCaracteres"
        Me.lblCaracteres.Size = New System.Drawing.Size(28, 13)
        Me.lblCaracteres.TabIndex = 40
        Me.lblCaracteres.Text = "42"
        Me.lblCaracteres.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNumLineas
        '
        Me.lblNumLineas.AutoSize = True
        Me.lblNumLineas.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumLineas.Location = New System.Drawing.Point(234, 186)
        Me.lblNumLineas.Name = "lblNumLineas"
        Me.lblNumLineas.Size = New System.Drawing.Size(16, 14)
        Me.lblNumLineas.TabIndex = 39
        Me.lblNumLineas.Text = "42"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(256, 185)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 38
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(5, 186)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 37
        Me.PictureBox1.TabStop = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(21, 186)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(217, 13)
        Me.Label36.TabIndex = 36
        Me.Label36.Text = "caracteres máximos por línea: texto libre"
        '
        'txtComentarioFinal
        '
        Me.txtComentarioFinal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtComentarioFinal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtComentarioFinal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentarioFinal.Location = New System.Drawing.Point(3, 126)
        Me.txtComentarioFinal.MaxLength = 255
        Me.txtComentarioFinal.Multiline = True
        Me.txtComentarioFinal.Name = "txtComentarioFinal"
        Me.txtComentarioFinal.Size = New System.Drawing.Size(410, 57)
        Me.txtComentarioFinal.TabIndex = 35
        Me.txtComentarioFinal.Tag = "BLOQUEABLE"
        Me.txtComentarioFinal.Text = "COMENTARIO FINAL EN ESTA ZONA"
        '
        'txtGracias
        '
        Me.txtGracias.BackColor = System.Drawing.Color.Gainsboro
        Me.txtGracias.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtGracias.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGracias.Location = New System.Drawing.Point(116, 104)
        Me.txtGracias.MaxLength = 20
        Me.txtGracias.Name = "txtGracias"
        Me.txtGracias.Size = New System.Drawing.Size(188, 15)
        Me.txtGracias.TabIndex = 34
        Me.txtGracias.Tag = "BLOQUEABLE"
        Me.txtGracias.Text = "<GRACIAS POR SU VISITA>"
        Me.txtGracias.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtImpuestosIncluidos
        '
        Me.txtImpuestosIncluidos.BackColor = System.Drawing.Color.Gainsboro
        Me.txtImpuestosIncluidos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtImpuestosIncluidos.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImpuestosIncluidos.Location = New System.Drawing.Point(116, 82)
        Me.txtImpuestosIncluidos.MaxLength = 20
        Me.txtImpuestosIncluidos.Name = "txtImpuestosIncluidos"
        Me.txtImpuestosIncluidos.Size = New System.Drawing.Size(188, 15)
        Me.txtImpuestosIncluidos.TabIndex = 33
        Me.txtImpuestosIncluidos.Tag = "BLOQUEABLE"
        Me.txtImpuestosIncluidos.Text = "<Impuestos incluidos>"
        Me.txtImpuestosIncluidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFormaPago
        '
        Me.txtFormaPago.BackColor = System.Drawing.Color.Gainsboro
        Me.txtFormaPago.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFormaPago.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFormaPago.Location = New System.Drawing.Point(116, 60)
        Me.txtFormaPago.MaxLength = 20
        Me.txtFormaPago.Name = "txtFormaPago"
        Me.txtFormaPago.Size = New System.Drawing.Size(188, 15)
        Me.txtFormaPago.TabIndex = 32
        Me.txtFormaPago.Tag = "BLOQUEABLE"
        Me.txtFormaPago.Text = "<Forma de Pago: Efectivo>"
        Me.txtFormaPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frCabecera
        '
        Me.frCabecera.BackColor = System.Drawing.Color.White
        Me.frCabecera.Controls.Add(Me.btnOnOffEmail)
        Me.frCabecera.Controls.Add(Me.Label14)
        Me.frCabecera.Controls.Add(Me.btnOnOffTelefono)
        Me.frCabecera.Controls.Add(Me.Label8)
        Me.frCabecera.Controls.Add(Me.btnOnOffWeb)
        Me.frCabecera.Controls.Add(Me.Label9)
        Me.frCabecera.Controls.Add(Me.btnOnOffCIF)
        Me.frCabecera.Controls.Add(Me.Label37)
        Me.frCabecera.Controls.Add(Me.Label10)
        Me.frCabecera.Controls.Add(Me.txtEditar)
        Me.frCabecera.Controls.Add(Me.btnOnOffProvincia)
        Me.frCabecera.Controls.Add(Me.Label11)
        Me.frCabecera.Controls.Add(Me.btnOnOffPoblacion)
        Me.frCabecera.Controls.Add(Me.Label4)
        Me.frCabecera.Controls.Add(Me.btnOnOffDireccion)
        Me.frCabecera.Controls.Add(Me.Label5)
        Me.frCabecera.Controls.Add(Me.btnOnOffNombre)
        Me.frCabecera.Controls.Add(Me.Label3)
        Me.frCabecera.Controls.Add(Me.btnOnOffImagen)
        Me.frCabecera.Controls.Add(Me.Label2)
        Me.frCabecera.Controls.Add(Me.Label1)
        Me.frCabecera.Location = New System.Drawing.Point(3, 0)
        Me.frCabecera.Name = "frCabecera"
        Me.frCabecera.Size = New System.Drawing.Size(418, 272)
        Me.frCabecera.TabIndex = 32
        Me.frCabecera.Visible = False
        '
        'btnOnOffEmail
        '
        Me.btnOnOffEmail.BackColor = System.Drawing.Color.Transparent
        Me.btnOnOffEmail.Linea = -1
        Me.btnOnOffEmail.Location = New System.Drawing.Point(192, 211)
        Me.btnOnOffEmail.Name = "btnOnOffEmail"
        Me.btnOnOffEmail.Size = New System.Drawing.Size(198, 23)
        Me.btnOnOffEmail.TabIndex = 47
        Me.btnOnOffEmail.Tag = "BLOQUEABLE"
        Me.btnOnOffEmail.Valor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(51, 215)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 14)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "Email"
        '
        'btnOnOffTelefono
        '
        Me.btnOnOffTelefono.BackColor = System.Drawing.Color.Transparent
        Me.btnOnOffTelefono.Linea = -1
        Me.btnOnOffTelefono.Location = New System.Drawing.Point(192, 189)
        Me.btnOnOffTelefono.Name = "btnOnOffTelefono"
        Me.btnOnOffTelefono.Size = New System.Drawing.Size(198, 23)
        Me.btnOnOffTelefono.TabIndex = 45
        Me.btnOnOffTelefono.Tag = "BLOQUEABLE"
        Me.btnOnOffTelefono.Valor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(51, 193)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 14)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "Telefonos"
        '
        'btnOnOffWeb
        '
        Me.btnOnOffWeb.BackColor = System.Drawing.Color.Transparent
        Me.btnOnOffWeb.Linea = -1
        Me.btnOnOffWeb.Location = New System.Drawing.Point(192, 167)
        Me.btnOnOffWeb.Name = "btnOnOffWeb"
        Me.btnOnOffWeb.Size = New System.Drawing.Size(198, 23)
        Me.btnOnOffWeb.TabIndex = 43
        Me.btnOnOffWeb.Tag = "BLOQUEABLE"
        Me.btnOnOffWeb.Valor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(51, 171)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 14)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Web"
        '
        'btnOnOffCIF
        '
        Me.btnOnOffCIF.BackColor = System.Drawing.Color.Transparent
        Me.btnOnOffCIF.Linea = -1
        Me.btnOnOffCIF.Location = New System.Drawing.Point(192, 145)
        Me.btnOnOffCIF.Name = "btnOnOffCIF"
        Me.btnOnOffCIF.Size = New System.Drawing.Size(198, 23)
        Me.btnOnOffCIF.TabIndex = 41
        Me.btnOnOffCIF.Tag = "BLOQUEABLE"
        Me.btnOnOffCIF.Valor = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(61, 241)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(56, 28)
        Me.Label37.TabIndex = 49
        Me.Label37.Text = "<displays demás datos libres>"
        Me.Label37.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(51, 149)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 14)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Cif"
        '
        'txtEditar
        '
        Me.txtEditar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEditar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEditar.Location = New System.Drawing.Point(120, 246)
        Me.txtEditar.MaxLength = 255
        Me.txtEditar.Name = "txtEditar"
        Me.txtEditar.Size = New System.Drawing.Size(209, 21)
        Me.txtEditar.TabIndex = 48
        Me.txtEditar.Visible = False
        '
        'btnOnOffProvincia
        '
        Me.btnOnOffProvincia.BackColor = System.Drawing.Color.Transparent
        Me.btnOnOffProvincia.Linea = -1
        Me.btnOnOffProvincia.Location = New System.Drawing.Point(192, 123)
        Me.btnOnOffProvincia.Name = "btnOnOffProvincia"
        Me.btnOnOffProvincia.Size = New System.Drawing.Size(198, 23)
        Me.btnOnOffProvincia.TabIndex = 39
        Me.btnOnOffProvincia.Tag = "BLOQUEABLE"
        Me.btnOnOffProvincia.Valor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(51, 127)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 14)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = "Provincia"
        '
        'btnOnOffPoblacion
        '
        Me.btnOnOffPoblacion.BackColor = System.Drawing.Color.Transparent
        Me.btnOnOffPoblacion.Linea = -1
        Me.btnOnOffPoblacion.Location = New System.Drawing.Point(192, 101)
        Me.btnOnOffPoblacion.Name = "btnOnOffPoblacion"
        Me.btnOnOffPoblacion.Size = New System.Drawing.Size(198, 23)
        Me.btnOnOffPoblacion.TabIndex = 37
        Me.btnOnOffPoblacion.Tag = "BLOQUEABLE"
        Me.btnOnOffPoblacion.Valor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(51, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 14)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Poblacion:"
        '
        'btnOnOffDireccion
        '
        Me.btnOnOffDireccion.BackColor = System.Drawing.Color.Transparent
        Me.btnOnOffDireccion.Linea = -1
        Me.btnOnOffDireccion.Location = New System.Drawing.Point(192, 79)
        Me.btnOnOffDireccion.Name = "btnOnOffDireccion"
        Me.btnOnOffDireccion.Size = New System.Drawing.Size(198, 23)
        Me.btnOnOffDireccion.TabIndex = 35
        Me.btnOnOffDireccion.Tag = "BLOQUEABLE"
        Me.btnOnOffDireccion.Valor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(51, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 14)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Dirección"
        '
        'btnOnOffNombre
        '
        Me.btnOnOffNombre.BackColor = System.Drawing.Color.Transparent
        Me.btnOnOffNombre.Linea = -1
        Me.btnOnOffNombre.Location = New System.Drawing.Point(192, 57)
        Me.btnOnOffNombre.Name = "btnOnOffNombre"
        Me.btnOnOffNombre.Size = New System.Drawing.Size(198, 23)
        Me.btnOnOffNombre.TabIndex = 33
        Me.btnOnOffNombre.Tag = "BLOQUEABLE"
        Me.btnOnOffNombre.Valor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(51, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 14)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Nombre de la empresa"
        '
        'btnOnOffImagen
        '
        Me.btnOnOffImagen.BackColor = System.Drawing.Color.Transparent
        Me.btnOnOffImagen.Linea = -1
        Me.btnOnOffImagen.Location = New System.Drawing.Point(192, 35)
        Me.btnOnOffImagen.Name = "btnOnOffImagen"
        Me.btnOnOffImagen.Size = New System.Drawing.Size(88, 23)
        Me.btnOnOffImagen.TabIndex = 31
        Me.btnOnOffImagen.Tag = "BLOQUEABLE"
        Me.btnOnOffImagen.Valor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(351, 24)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "<ON/OFF PARA IMPRESION CABECERA>"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(51, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 14)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Imagen (Logo empresa):"
        '
        'frDatosCliente
        '
        Me.frDatosCliente.BackColor = System.Drawing.Color.White
        Me.frDatosCliente.Controls.Add(Me.Label12)
        Me.frDatosCliente.Controls.Add(Me.txtPoblacion)
        Me.frDatosCliente.Controls.Add(Me.Label21)
        Me.frDatosCliente.Controls.Add(Me.txtDireccion)
        Me.frDatosCliente.Controls.Add(Me.Label20)
        Me.frDatosCliente.Controls.Add(Me.txtTelefono)
        Me.frDatosCliente.Controls.Add(Me.Label17)
        Me.frDatosCliente.Controls.Add(Me.txtDNI)
        Me.frDatosCliente.Controls.Add(Me.Label19)
        Me.frDatosCliente.Controls.Add(Me.txtCliente)
        Me.frDatosCliente.Controls.Add(Me.Label18)
        Me.frDatosCliente.Controls.Add(Me.txtEmpleado)
        Me.frDatosCliente.Controls.Add(Me.Label16)
        Me.frDatosCliente.Controls.Add(Me.Label15)
        Me.frDatosCliente.Controls.Add(Me.txtNomTicket)
        Me.frDatosCliente.Location = New System.Drawing.Point(3, 274)
        Me.frDatosCliente.Name = "frDatosCliente"
        Me.frDatosCliente.Size = New System.Drawing.Size(417, 131)
        Me.frDatosCliente.TabIndex = 19
        Me.frDatosCliente.Tag = "BLOQUEABLE"
        Me.frDatosCliente.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(98, 110)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(147, 14)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "CP, Ciudad, Provincia"
        '
        'txtPoblacion
        '
        Me.txtPoblacion.BackColor = System.Drawing.Color.Gainsboro
        Me.txtPoblacion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPoblacion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPoblacion.Location = New System.Drawing.Point(7, 110)
        Me.txtPoblacion.MaxLength = 12
        Me.txtPoblacion.Name = "txtPoblacion"
        Me.txtPoblacion.Size = New System.Drawing.Size(85, 15)
        Me.txtPoblacion.TabIndex = 13
        Me.txtPoblacion.Tag = "BLOQUEABLE"
        Me.txtPoblacion.Text = "Poblacion"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DimGray
        Me.Label21.Location = New System.Drawing.Point(98, 89)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(243, 14)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "DIRECCION, NUMERO en dos lineas"
        '
        'txtDireccion
        '
        Me.txtDireccion.BackColor = System.Drawing.Color.Gainsboro
        Me.txtDireccion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDireccion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDireccion.Location = New System.Drawing.Point(7, 89)
        Me.txtDireccion.MaxLength = 12
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(85, 15)
        Me.txtDireccion.TabIndex = 11
        Me.txtDireccion.Tag = "BLOQUEABLE"
        Me.txtDireccion.Text = "Direccion"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DimGray
        Me.Label20.Location = New System.Drawing.Point(320, 68)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 14)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "983456756"
        '
        'txtTelefono
        '
        Me.txtTelefono.BackColor = System.Drawing.Color.Gainsboro
        Me.txtTelefono.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTelefono.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelefono.Location = New System.Drawing.Point(260, 68)
        Me.txtTelefono.MaxLength = 10
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(54, 15)
        Me.txtTelefono.TabIndex = 9
        Me.txtTelefono.Tag = "BLOQUEABLE"
        Me.txtTelefono.Text = "983456756"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DimGray
        Me.Label17.Location = New System.Drawing.Point(98, 68)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(87, 14)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "DNI/CIF/numero"
        '
        'txtDNI
        '
        Me.txtDNI.BackColor = System.Drawing.Color.Gainsboro
        Me.txtDNI.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDNI.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDNI.Location = New System.Drawing.Point(7, 68)
        Me.txtDNI.MaxLength = 10
        Me.txtDNI.Name = "txtDNI"
        Me.txtDNI.Size = New System.Drawing.Size(85, 15)
        Me.txtDNI.TabIndex = 7
        Me.txtDNI.Tag = "BLOQUEABLE"
        Me.txtDNI.Text = "33445566A"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DimGray
        Me.Label19.Location = New System.Drawing.Point(98, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(123, 14)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "En dos lineas tambien"
        '
        'txtCliente
        '
        Me.txtCliente.BackColor = System.Drawing.Color.Gainsboro
        Me.txtCliente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCliente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(7, 48)
        Me.txtCliente.MaxLength = 12
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(85, 15)
        Me.txtCliente.TabIndex = 5
        Me.txtCliente.Tag = "BLOQUEABLE"
        Me.txtCliente.Text = "Nombre Cliente"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DimGray
        Me.Label18.Location = New System.Drawing.Point(98, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(90, 14)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Cliente xxx:"
        '
        'txtEmpleado
        '
        Me.txtEmpleado.BackColor = System.Drawing.Color.Gainsboro
        Me.txtEmpleado.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEmpleado.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpleado.Location = New System.Drawing.Point(7, 27)
        Me.txtEmpleado.MaxLength = 12
        Me.txtEmpleado.Name = "txtEmpleado"
        Me.txtEmpleado.Size = New System.Drawing.Size(85, 15)
        Me.txtEmpleado.TabIndex = 3
        Me.txtEmpleado.Tag = "BLOQUEABLE"
        Me.txtEmpleado.Text = "Empleado 01"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DimGray
        Me.Label16.Location = New System.Drawing.Point(257, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(142, 14)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Fecha y HH:MM:SS Emision"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DimGray
        Me.Label15.Location = New System.Drawing.Point(98, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 14)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "TICKET 8"
        '
        'txtNomTicket
        '
        Me.txtNomTicket.BackColor = System.Drawing.Color.Gainsboro
        Me.txtNomTicket.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNomTicket.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomTicket.Location = New System.Drawing.Point(7, 7)
        Me.txtNomTicket.MaxLength = 12
        Me.txtNomTicket.Name = "txtNomTicket"
        Me.txtNomTicket.Size = New System.Drawing.Size(85, 15)
        Me.txtNomTicket.TabIndex = 0
        Me.txtNomTicket.Tag = "BLOQUEABLE"
        Me.txtNomTicket.Text = "Ticket contado"
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.White
        Me.cmd_Salir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmd_Salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Salir.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Salir.Image = CType(resources.GetObject("cmd_Salir.Image"), System.Drawing.Image)
        Me.cmd_Salir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd_Salir.Location = New System.Drawing.Point(432, 676)
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.Size = New System.Drawing.Size(138, 47)
        Me.cmd_Salir.TabIndex = 0
        Me.cmd_Salir.Text = "Cerrar"
        Me.cmd_Salir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_Salir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'Bandera
        '
        Me.Bandera.Image = CType(resources.GetObject("Bandera.Image"), System.Drawing.Image)
        Me.Bandera.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Bandera.Location = New System.Drawing.Point(986, 3)
        Me.Bandera.Name = "Bandera"
        Me.Bandera.Size = New System.Drawing.Size(23, 18)
        Me.Bandera.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Bandera.TabIndex = 10
        Me.Bandera.TabStop = False
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.Black
        Me.lblTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitulo.Location = New System.Drawing.Point(23, -2)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(423, 29)
        Me.lblTitulo.TabIndex = 7
        Me.lblTitulo.Text = "Galmevan"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frm_DisTicketOnOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.fr_cabecera)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_DisTicketOnOff"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Galmevan"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.fr_cabecera.ResumeLayout(False)
        Me.PanelTipoLetra.ResumeLayout(False)
        Me.PanelTipoLetra.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectorTamCuerpo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectorTamTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.frImagen.ResumeLayout(False)
        Me.frImagen.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.frDetalles.ResumeLayout(False)
        Me.frDetalles.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.frPie.ResumeLayout(False)
        Me.frPie.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frCabecera.ResumeLayout(False)
        Me.frCabecera.PerformLayout()
        Me.frDatosCliente.ResumeLayout(False)
        Me.frDatosCliente.PerformLayout()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
