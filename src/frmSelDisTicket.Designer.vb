<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelDisTicket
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelDisTicket))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.frNuevo = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnModo3 = New System.Windows.Forms.Button()
        Me.btnModo2 = New System.Windows.Forms.Button()
        Me.btnModo1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.frAntiguo = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.cmdAntiguo = New System.Windows.Forms.Button()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.frNuevo.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.frAntiguo.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.lblTitulo)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 80)
        Me.Panel1.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitulo.Location = New System.Drawing.Point(329, 24)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(350, 29)
        Me.lblTitulo.TabIndex = 8
        Me.lblTitulo.Text = "Label1"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Panel2.Controls.Add(Me.frNuevo)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.frAntiguo)
        Me.Panel2.Controls.Add(Me.cmdAntiguo)
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 82)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1024, 560)
        Me.Panel2.TabIndex = 1
        '
        'frNuevo
        '
        Me.frNuevo.Controls.Add(Me.Button1)
        Me.frNuevo.Controls.Add(Me.Button2)
        Me.frNuevo.Location = New System.Drawing.Point(678, 437)
        Me.frNuevo.Name = "frNuevo"
        Me.frNuevo.Size = New System.Drawing.Size(179, 81)
        Me.frNuevo.TabIndex = 15
        Me.frNuevo.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(3, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(170, 25)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Configurar"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(3, 44)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(170, 25)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "On / Off"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.btnModo3)
        Me.Panel3.Controls.Add(Me.btnModo2)
        Me.Panel3.Controls.Add(Me.btnModo1)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.cmdNuevo)
        Me.Panel3.Location = New System.Drawing.Point(109, 81)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(748, 392)
        Me.Panel3.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(21, 296)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(711, 50)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Modo en que se actualiza el diseño del ticket."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(190, 233)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 16)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Impresión asíncrona."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(190, 202)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(186, 16)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Impresión ordenada y síncrona"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(190, 171)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 16)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Impresión lineal."
        '
        'btnModo3
        '
        Me.btnModo3.BackColor = System.Drawing.Color.White
        Me.btnModo3.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnModo3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModo3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnModo3.Location = New System.Drawing.Point(400, 229)
        Me.btnModo3.Name = "btnModo3"
        Me.btnModo3.Size = New System.Drawing.Size(170, 25)
        Me.btnModo3.TabIndex = 20
        Me.btnModo3.Tag = "3"
        Me.btnModo3.Text = "On / Off"
        Me.btnModo3.UseVisualStyleBackColor = False
        '
        'btnModo2
        '
        Me.btnModo2.BackColor = System.Drawing.Color.White
        Me.btnModo2.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnModo2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModo2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnModo2.Location = New System.Drawing.Point(400, 167)
        Me.btnModo2.Name = "btnModo2"
        Me.btnModo2.Size = New System.Drawing.Size(170, 25)
        Me.btnModo2.TabIndex = 18
        Me.btnModo2.Tag = "2"
        Me.btnModo2.Text = "On / Off"
        Me.btnModo2.UseVisualStyleBackColor = False
        '
        'btnModo1
        '
        Me.btnModo1.BackColor = System.Drawing.Color.White
        Me.btnModo1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnModo1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModo1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnModo1.Location = New System.Drawing.Point(400, 198)
        Me.btnModo1.Name = "btnModo1"
        Me.btnModo1.Size = New System.Drawing.Size(170, 25)
        Me.btnModo1.TabIndex = 19
        Me.btnModo1.Tag = "1"
        Me.btnModo1.Text = "On / Off"
        Me.btnModo1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(19, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(713, 29)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Modo de impresión"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdNuevo
        '
        Me.cmdNuevo.BackColor = System.Drawing.Color.White
        Me.cmdNuevo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNuevo.Image = CType(resources.GetObject("cmdNuevo.Image"), System.Drawing.Image)
        Me.cmdNuevo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdNuevo.Location = New System.Drawing.Point(190, 59)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(380, 80)
        Me.cmdNuevo.TabIndex = 3
        Me.cmdNuevo.Text = "Label1"
        Me.cmdNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdNuevo.UseVisualStyleBackColor = False
        '
        'frAntiguo
        '
        Me.frAntiguo.Controls.Add(Me.Button3)
        Me.frAntiguo.Controls.Add(Me.Button4)
        Me.frAntiguo.Location = New System.Drawing.Point(406, 437)
        Me.frAntiguo.Name = "frAntiguo"
        Me.frAntiguo.Size = New System.Drawing.Size(179, 81)
        Me.frAntiguo.TabIndex = 14
        Me.frAntiguo.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button3.Location = New System.Drawing.Point(3, 13)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(170, 25)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = "Configurar"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button4.Location = New System.Drawing.Point(3, 44)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(170, 25)
        Me.Button4.TabIndex = 11
        Me.Button4.Text = "On / Off"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'cmdAntiguo
        '
        Me.cmdAntiguo.BackColor = System.Drawing.Color.White
        Me.cmdAntiguo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAntiguo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAntiguo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAntiguo.Image = CType(resources.GetObject("cmdAntiguo.Image"), System.Drawing.Image)
        Me.cmdAntiguo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAntiguo.Location = New System.Drawing.Point(25, 437)
        Me.cmdAntiguo.Name = "cmdAntiguo"
        Me.cmdAntiguo.Size = New System.Drawing.Size(380, 81)
        Me.cmdAntiguo.TabIndex = 2
        Me.cmdAntiguo.Text = "Impresión de Tickets"
        Me.cmdAntiguo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAntiguo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAntiguo.UseVisualStyleBackColor = False
        Me.cmdAntiguo.Visible = False
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.White
        Me.cmd_Salir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmd_Salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Salir.Image = CType(resources.GetObject("cmd_Salir.Image"), System.Drawing.Image)
        Me.cmd_Salir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd_Salir.Location = New System.Drawing.Point(824, 11)
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.Size = New System.Drawing.Size(172, 56)
        Me.cmd_Salir.TabIndex = 1
        Me.cmd_Salir.Text = "Salir"
        Me.cmd_Salir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_Salir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gray
        Me.Panel4.Controls.Add(Me.cmd_Salir)
        Me.Panel4.Location = New System.Drawing.Point(0, 647)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1024, 125)
        Me.Panel4.TabIndex = 16
        '
        'frmSelDisTicket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSelDisTicket"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Label1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.frNuevo.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.frAntiguo.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents cmdAntiguo As System.Windows.Forms.Button
    Friend WithEvents frNuevo As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents frAntiguo As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnModo3 As System.Windows.Forms.Button
    Friend WithEvents btnModo2 As System.Windows.Forms.Button
    Friend WithEvents btnModo1 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
End Class
