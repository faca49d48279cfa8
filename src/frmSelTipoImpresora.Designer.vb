<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelTipoImpresora
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnPowerPacks = New System.Windows.Forms.Button()
        Me.btnOtros = New System.Windows.Forms.Button()
        Me.btnImpresionGeerica = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnPowerPacks)
        Me.Panel1.Controls.Add(Me.btnOtros)
        Me.Panel1.Controls.Add(Me.btnImpresionGeerica)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(628, 298)
        Me.Panel1.TabIndex = 2
        '
        'btnPowerPacks
        '
        Me.btnPowerPacks.BackColor = System.Drawing.Color.NavajoWhite
        Me.btnPowerPacks.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPowerPacks.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnPowerPacks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPowerPacks.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPowerPacks.ForeColor = System.Drawing.Color.Black
        Me.btnPowerPacks.Location = New System.Drawing.Point(34, 243)
        Me.btnPowerPacks.Name = "btnPowerPacks"
        Me.btnPowerPacks.Size = New System.Drawing.Size(536, 43)
        Me.btnPowerPacks.TabIndex = 376
        Me.btnPowerPacks.Text = "Impresión para Cateros"
        Me.btnPowerPacks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPowerPacks.UseVisualStyleBackColor = False
        Me.btnPowerPacks.Visible = False
        '
        'btnOtros
        '
        Me.btnOtros.BackColor = System.Drawing.Color.NavajoWhite
        Me.btnOtros.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOtros.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnOtros.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOtros.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOtros.ForeColor = System.Drawing.Color.Black
        Me.btnOtros.Location = New System.Drawing.Point(34, 185)
        Me.btnOtros.Name = "btnOtros"
        Me.btnOtros.Size = New System.Drawing.Size(536, 43)
        Me.btnOtros.TabIndex = 375
        Me.btnOtros.Text = "Impresión para Carrete Otros"
        Me.btnOtros.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOtros.UseVisualStyleBackColor = False
        '
        'btnImpresionGeerica
        '
        Me.btnImpresionGeerica.BackColor = System.Drawing.Color.NavajoWhite
        Me.btnImpresionGeerica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImpresionGeerica.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnImpresionGeerica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImpresionGeerica.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImpresionGeerica.ForeColor = System.Drawing.Color.Black
        Me.btnImpresionGeerica.Location = New System.Drawing.Point(34, 124)
        Me.btnImpresionGeerica.Name = "btnImpresionGeerica"
        Me.btnImpresionGeerica.Size = New System.Drawing.Size(536, 43)
        Me.btnImpresionGeerica.TabIndex = 374
        Me.btnImpresionGeerica.Text = "Impresión Genérica"
        Me.btnImpresionGeerica.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnImpresionGeerica.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(621, 46)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Elija tipo de impresión"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSelTipoImpresora
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(628, 298)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSelTipoImpresora"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnPowerPacks As Button
    Friend WithEvents btnOtros As Button
    Friend WithEvents btnImpresionGeerica As Button
    Friend WithEvents Label1 As Label
End Class
