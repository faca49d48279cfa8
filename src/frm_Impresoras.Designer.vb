<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Impresoras
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Impresoras))
        Me.fr_cabecera = New System.Windows.Forms.Panel()
        Me.Bandera = New System.Windows.Forms.PictureBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.fr_botones = New System.Windows.Forms.Panel()
        Me.fm_boton = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdAyuda = New System.Windows.Forms.Button()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdYoutube = New System.Windows.Forms.Button()
        Me.frHijo = New System.Windows.Forms.Panel()
        Me.fr_AltaImpresora = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblTitAlta = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cbTipoLetra = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.frTipo = New System.Windows.Forms.Panel()
        Me.cmdMatricial = New System.Windows.Forms.Button()
        Me.cmdTermica = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.frModelo = New System.Windows.Forms.Panel()
        Me.cmdOtros = New System.Windows.Forms.Button()
        Me.cmdSamsung = New System.Windows.Forms.Button()
        Me.cmdEpson = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtImpresora = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lb_Impresoras = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTit = New System.Windows.Forms.Label()
        Me.frSeleccion = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdEtiquetas = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdListados = New System.Windows.Forms.Button()
        Me.cmdTickets = New System.Windows.Forms.Button()
        Me.fr_cabecera.SuspendLayout()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fr_botones.SuspendLayout()
        Me.fm_boton.SuspendLayout()
        Me.frHijo.SuspendLayout()
        Me.fr_AltaImpresora.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.frTipo.SuspendLayout()
        Me.frModelo.SuspendLayout()
        Me.frSeleccion.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fr_cabecera
        '
        Me.fr_cabecera.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.fr_cabecera.Controls.Add(Me.Bandera)
        Me.fr_cabecera.Controls.Add(Me.lblTitulo)
        Me.fr_cabecera.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_cabecera.Location = New System.Drawing.Point(0, 0)
        Me.fr_cabecera.Name = "fr_cabecera"
        Me.fr_cabecera.Size = New System.Drawing.Size(1024, 109)
        Me.fr_cabecera.TabIndex = 1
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
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Calibri", 24.0!)
        Me.lblTitulo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitulo.Location = New System.Drawing.Point(27, 35)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(199, 38)
        Me.lblTitulo.TabIndex = 7
        Me.lblTitulo.Text = "Impresoras"
        '
        'fr_botones
        '
        Me.fr_botones.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.fr_botones.Controls.Add(Me.fm_boton)
        Me.fr_botones.Controls.Add(Me.cmdAyuda)
        Me.fr_botones.Controls.Add(Me.cmd_Salir)
        Me.fr_botones.Controls.Add(Me.cmdEliminar)
        Me.fr_botones.Controls.Add(Me.cmdYoutube)
        Me.fr_botones.Location = New System.Drawing.Point(0, 661)
        Me.fr_botones.Name = "fr_botones"
        Me.fr_botones.Size = New System.Drawing.Size(1024, 120)
        Me.fr_botones.TabIndex = 14
        '
        'fm_boton
        '
        Me.fm_boton.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.fm_boton.Controls.Add(Me.cmdCancelar)
        Me.fm_boton.Controls.Add(Me.cmdAceptar)
        Me.fm_boton.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fm_boton.Location = New System.Drawing.Point(98, 3)
        Me.fm_boton.Name = "fm_boton"
        Me.fm_boton.Size = New System.Drawing.Size(1019, 75)
        Me.fm_boton.TabIndex = 15
        Me.fm_boton.Visible = False
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.Color.White
        Me.cmdCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelar.Image = CType(resources.GetObject("cmdCancelar.Image"), System.Drawing.Image)
        Me.cmdCancelar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancelar.Location = New System.Drawing.Point(651, 3)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(208, 56)
        Me.cmdCancelar.TabIndex = 9
        Me.cmdCancelar.Text = "Cerrar ventana"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.White
        Me.cmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
        Me.cmdAceptar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptar.Location = New System.Drawing.Point(442, 3)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(208, 56)
        Me.cmdAceptar.TabIndex = 8
        Me.cmdAceptar.Text = "Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'cmdAyuda
        '
        Me.cmdAyuda.BackColor = System.Drawing.Color.White
        Me.cmdAyuda.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAyuda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAyuda.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAyuda.Image = CType(resources.GetObject("cmdAyuda.Image"), System.Drawing.Image)
        Me.cmdAyuda.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAyuda.Location = New System.Drawing.Point(92, 12)
        Me.cmdAyuda.Name = "cmdAyuda"
        Me.cmdAyuda.Size = New System.Drawing.Size(185, 56)
        Me.cmdAyuda.TabIndex = 1
        Me.cmdAyuda.Text = "Borrar variable"
        Me.cmdAyuda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAyuda.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAyuda.UseVisualStyleBackColor = False
        Me.cmdAyuda.Visible = False
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.White
        Me.cmd_Salir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmd_Salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Salir.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Salir.Image = CType(resources.GetObject("cmd_Salir.Image"), System.Drawing.Image)
        Me.cmd_Salir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd_Salir.Location = New System.Drawing.Point(784, 12)
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.Size = New System.Drawing.Size(185, 56)
        Me.cmd_Salir.TabIndex = 0
        Me.cmd_Salir.Text = "Salir"
        Me.cmd_Salir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_Salir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'cmdEliminar
        '
        Me.cmdEliminar.BackColor = System.Drawing.Color.White
        Me.cmdEliminar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEliminar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEliminar.Image = CType(resources.GetObject("cmdEliminar.Image"), System.Drawing.Image)
        Me.cmdEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEliminar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdEliminar.Location = New System.Drawing.Point(598, 12)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(185, 56)
        Me.cmdEliminar.TabIndex = 10
        Me.cmdEliminar.Text = "Eliminar"
        Me.cmdEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdEliminar.UseVisualStyleBackColor = False
        Me.cmdEliminar.Visible = False
        '
        'cmdYoutube
        '
        Me.cmdYoutube.BackColor = System.Drawing.Color.White
        Me.cmdYoutube.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdYoutube.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdYoutube.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdYoutube.ForeColor = System.Drawing.Color.Black
        Me.cmdYoutube.Image = CType(resources.GetObject("cmdYoutube.Image"), System.Drawing.Image)
        Me.cmdYoutube.Location = New System.Drawing.Point(13, 12)
        Me.cmdYoutube.Name = "cmdYoutube"
        Me.cmdYoutube.Size = New System.Drawing.Size(79, 56)
        Me.cmdYoutube.TabIndex = 145
        Me.cmdYoutube.UseVisualStyleBackColor = False
        Me.cmdYoutube.Visible = False
        '
        'frHijo
        '
        Me.frHijo.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.frHijo.Controls.Add(Me.fr_AltaImpresora)
        Me.frHijo.Controls.Add(Me.frSeleccion)
        Me.frHijo.Location = New System.Drawing.Point(0, 110)
        Me.frHijo.Name = "frHijo"
        Me.frHijo.Size = New System.Drawing.Size(1024, 550)
        Me.frHijo.TabIndex = 13
        '
        'fr_AltaImpresora
        '
        Me.fr_AltaImpresora.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.fr_AltaImpresora.Controls.Add(Me.Label2)
        Me.fr_AltaImpresora.Controls.Add(Me.lblTitAlta)
        Me.fr_AltaImpresora.Controls.Add(Me.Label8)
        Me.fr_AltaImpresora.Controls.Add(Me.Panel4)
        Me.fr_AltaImpresora.Controls.Add(Me.frTipo)
        Me.fr_AltaImpresora.Controls.Add(Me.frModelo)
        Me.fr_AltaImpresora.Controls.Add(Me.txtImpresora)
        Me.fr_AltaImpresora.Controls.Add(Me.Label4)
        Me.fr_AltaImpresora.Controls.Add(Me.lb_Impresoras)
        Me.fr_AltaImpresora.Controls.Add(Me.Label3)
        Me.fr_AltaImpresora.Controls.Add(Me.lblTit)
        Me.fr_AltaImpresora.Location = New System.Drawing.Point(841, 22)
        Me.fr_AltaImpresora.Name = "fr_AltaImpresora"
        Me.fr_AltaImpresora.Size = New System.Drawing.Size(969, 478)
        Me.fr_AltaImpresora.TabIndex = 3
        Me.fr_AltaImpresora.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 355)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(934, 44)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Parámetros 3. Para enviar el ticket Aerolínea, debe tener un fichero *.repx, con " &
    "el mismo nombre que la impresora, pero con el nombre del terminal, y que contenga" &
    " el tipo de impresora"
        Me.Label2.Visible = False
        '
        'lblTitAlta
        '
        Me.lblTitAlta.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitAlta.ForeColor = System.Drawing.Color.Black
        Me.lblTitAlta.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitAlta.Location = New System.Drawing.Point(38, 37)
        Me.lblTitAlta.Name = "lblTitAlta"
        Me.lblTitAlta.Size = New System.Drawing.Size(897, 29)
        Me.lblTitAlta.TabIndex = 17
        Me.lblTitAlta.Text = "Parámetros impresoras"
        Me.lblTitAlta.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 421)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(934, 44)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Parámetros 2. Seleccionar el tipo de username_PV.txt"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel4.Controls.Add(Me.cbTipoLetra)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Location = New System.Drawing.Point(612, 259)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(323, 71)
        Me.Panel4.TabIndex = 15
        Me.Panel4.Visible = False
        '
        'cbTipoLetra
        '
        Me.cbTipoLetra.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbTipoLetra.FormattingEnabled = True
        Me.cbTipoLetra.Location = New System.Drawing.Point(12, 36)
        Me.cbTipoLetra.Name = "cbTipoLetra"
        Me.cbTipoLetra.Size = New System.Drawing.Size(301, 21)
        Me.cbTipoLetra.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 18)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Tipo de letra:"
        '
        'frTipo
        '
        Me.frTipo.BackColor = System.Drawing.Color.Gainsboro
        Me.frTipo.Controls.Add(Me.cmdMatricial)
        Me.frTipo.Controls.Add(Me.cmdTermica)
        Me.frTipo.Controls.Add(Me.Label6)
        Me.frTipo.Location = New System.Drawing.Point(612, 191)
        Me.frTipo.Name = "frTipo"
        Me.frTipo.Size = New System.Drawing.Size(323, 62)
        Me.frTipo.TabIndex = 14
        Me.frTipo.Visible = False
        '
        'cmdMatricial
        '
        Me.cmdMatricial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMatricial.Location = New System.Drawing.Point(161, 33)
        Me.cmdMatricial.Name = "cmdMatricial"
        Me.cmdMatricial.Size = New System.Drawing.Size(161, 24)
        Me.cmdMatricial.TabIndex = 16
        Me.cmdMatricial.Text = "Matricial (Tk. completo)"
        Me.cmdMatricial.UseVisualStyleBackColor = True
        '
        'cmdTermica
        '
        Me.cmdTermica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTermica.Location = New System.Drawing.Point(1, 33)
        Me.cmdTermica.Name = "cmdTermica"
        Me.cmdTermica.Size = New System.Drawing.Size(161, 24)
        Me.cmdTermica.TabIndex = 15
        Me.cmdTermica.Text = "Térmica (Sólo recibo)"
        Me.cmdTermica.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(254, 18)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Tipo de impresora (Seleccione una):"
        '
        'frModelo
        '
        Me.frModelo.BackColor = System.Drawing.Color.Gainsboro
        Me.frModelo.Controls.Add(Me.cmdOtros)
        Me.frModelo.Controls.Add(Me.cmdSamsung)
        Me.frModelo.Controls.Add(Me.cmdEpson)
        Me.frModelo.Controls.Add(Me.Label5)
        Me.frModelo.Location = New System.Drawing.Point(612, 123)
        Me.frModelo.Name = "frModelo"
        Me.frModelo.Size = New System.Drawing.Size(323, 62)
        Me.frModelo.TabIndex = 13
        Me.frModelo.Visible = False
        '
        'cmdOtros
        '
        Me.cmdOtros.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOtros.Location = New System.Drawing.Point(214, 33)
        Me.cmdOtros.Name = "cmdOtros"
        Me.cmdOtros.Size = New System.Drawing.Size(108, 24)
        Me.cmdOtros.TabIndex = 15
        Me.cmdOtros.Text = "Otras"
        Me.cmdOtros.UseVisualStyleBackColor = True
        '
        'cmdSamsung
        '
        Me.cmdSamsung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSamsung.Location = New System.Drawing.Point(107, 33)
        Me.cmdSamsung.Name = "cmdSamsung"
        Me.cmdSamsung.Size = New System.Drawing.Size(108, 24)
        Me.cmdSamsung.TabIndex = 14
        Me.cmdSamsung.Text = "SAMSUNG"
        Me.cmdSamsung.UseVisualStyleBackColor = True
        '
        'cmdEpson
        '
        Me.cmdEpson.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEpson.Location = New System.Drawing.Point(1, 33)
        Me.cmdEpson.Name = "cmdEpson"
        Me.cmdEpson.Size = New System.Drawing.Size(108, 24)
        Me.cmdEpson.TabIndex = 13
        Me.cmdEpson.Text = "EPSON"
        Me.cmdEpson.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(310, 18)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Marca de la impresora (Seleccione una):"
        '
        'txtImpresora
        '
        Me.txtImpresora.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtImpresora.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImpresora.Location = New System.Drawing.Point(612, 97)
        Me.txtImpresora.Name = "txtImpresora"
        Me.txtImpresora.ReadOnly = True
        Me.txtImpresora.Size = New System.Drawing.Size(323, 20)
        Me.txtImpresora.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(609, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(181, 18)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Nombre impresora"
        '
        'lb_Impresoras
        '
        Me.lb_Impresoras.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lb_Impresoras.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Impresoras.FormattingEnabled = True
        Me.lb_Impresoras.ItemHeight = 18
        Me.lb_Impresoras.Location = New System.Drawing.Point(16, 97)
        Me.lb_Impresoras.Name = "lb_Impresoras"
        Me.lb_Impresoras.Size = New System.Drawing.Size(559, 234)
        Me.lb_Impresoras.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(562, 18)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Seleccione el nombre de la impresora (listado de impresoras instaladas en el equi" &
    "po):"
        '
        'lblTit
        '
        Me.lblTit.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblTit.ForeColor = System.Drawing.Color.Black
        Me.lblTit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTit.Location = New System.Drawing.Point(38, 8)
        Me.lblTit.Name = "lblTit"
        Me.lblTit.Size = New System.Drawing.Size(897, 29)
        Me.lblTit.TabIndex = 8
        Me.lblTit.Text = "Parámetros impresoras"
        Me.lblTit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frSeleccion
        '
        Me.frSeleccion.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.frSeleccion.Controls.Add(Me.Panel1)
        Me.frSeleccion.Location = New System.Drawing.Point(174, 57)
        Me.frSeleccion.Name = "frSeleccion"
        Me.frSeleccion.Size = New System.Drawing.Size(682, 430)
        Me.frSeleccion.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmdEtiquetas)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmdListados)
        Me.Panel1.Controls.Add(Me.cmdTickets)
        Me.Panel1.Location = New System.Drawing.Point(59, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(564, 345)
        Me.Panel1.TabIndex = 26
        '
        'cmdEtiquetas
        '
        Me.cmdEtiquetas.BackColor = System.Drawing.Color.White
        Me.cmdEtiquetas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEtiquetas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEtiquetas.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.cmdEtiquetas.Image = CType(resources.GetObject("cmdEtiquetas.Image"), System.Drawing.Image)
        Me.cmdEtiquetas.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdEtiquetas.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdEtiquetas.Location = New System.Drawing.Point(459, 279)
        Me.cmdEtiquetas.Name = "cmdEtiquetas"
        Me.cmdEtiquetas.Size = New System.Drawing.Size(307, 69)
        Me.cmdEtiquetas.TabIndex = 25
        Me.cmdEtiquetas.Text = "Impresora de etiquetas"
        Me.cmdEtiquetas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEtiquetas.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.cmdEtiquetas.UseVisualStyleBackColor = False
        Me.cmdEtiquetas.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(12, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(534, 29)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Selección impresora"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdListados
        '
        Me.cmdListados.BackColor = System.Drawing.Color.White
        Me.cmdListados.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdListados.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdListados.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.cmdListados.Image = CType(resources.GetObject("cmdListados.Image"), System.Drawing.Image)
        Me.cmdListados.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdListados.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdListados.Location = New System.Drawing.Point(130, 125)
        Me.cmdListados.Name = "cmdListados"
        Me.cmdListados.Size = New System.Drawing.Size(307, 69)
        Me.cmdListados.TabIndex = 24
        Me.cmdListados.Text = "Impresora de listados"
        Me.cmdListados.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdListados.UseVisualStyleBackColor = False
        '
        'cmdTickets
        '
        Me.cmdTickets.BackColor = System.Drawing.Color.White
        Me.cmdTickets.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdTickets.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTickets.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.cmdTickets.Image = CType(resources.GetObject("cmdTickets.Image"), System.Drawing.Image)
        Me.cmdTickets.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdTickets.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTickets.Location = New System.Drawing.Point(130, 200)
        Me.cmdTickets.Name = "cmdTickets"
        Me.cmdTickets.Size = New System.Drawing.Size(307, 69)
        Me.cmdTickets.TabIndex = 23
        Me.cmdTickets.Text = "Impresora de tickets"
        Me.cmdTickets.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdTickets.UseVisualStyleBackColor = False
        '
        'frm_Impresoras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 741)
        Me.Controls.Add(Me.fr_botones)
        Me.Controls.Add(Me.frHijo)
        Me.Controls.Add(Me.fr_cabecera)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frm_Impresoras"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Impresoras"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.fr_cabecera.ResumeLayout(False)
        Me.fr_cabecera.PerformLayout()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fr_botones.ResumeLayout(False)
        Me.fm_boton.ResumeLayout(False)
        Me.frHijo.ResumeLayout(False)
        Me.fr_AltaImpresora.ResumeLayout(False)
        Me.fr_AltaImpresora.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.frTipo.ResumeLayout(False)
        Me.frTipo.PerformLayout()
        Me.frModelo.ResumeLayout(False)
        Me.frModelo.PerformLayout()
        Me.frSeleccion.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fr_cabecera As Panel
    Friend WithEvents Bandera As PictureBox
    Friend WithEvents lblTitulo As Label
    Friend WithEvents fr_botones As Panel
    Friend WithEvents fm_boton As Panel
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents cmdAceptar As Button
    Friend WithEvents cmdAyuda As Button
    Friend WithEvents cmd_Salir As Button
    Friend WithEvents cmdEliminar As Button
    Friend WithEvents frHijo As Panel
    Friend WithEvents fr_AltaImpresora As Panel
    Friend WithEvents lblTitAlta As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents cbTipoLetra As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents frTipo As Panel
    Friend WithEvents cmdMatricial As Button
    Friend WithEvents cmdTermica As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents frModelo As Panel
    Friend WithEvents cmdOtros As Button
    Friend WithEvents cmdSamsung As Button
    Friend WithEvents cmdEpson As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents txtImpresora As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents lb_Impresoras As ListBox
    Friend WithEvents Label3 As Label
    Friend WithEvents lblTit As Label
    Friend WithEvents frSeleccion As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmdEtiquetas As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdListados As Button
    Friend WithEvents cmdTickets As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents cmdYoutube As Button
End Class
