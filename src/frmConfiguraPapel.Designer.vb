<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmConfiguraPapel
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguraPapel))
        Me.comboPaperSize = New System.Windows.Forms.ComboBox()
        Me.comboPaperSource = New System.Windows.Forms.ComboBox()
        Me.comboPrintResolution = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'comboPaperSize
        '
        Me.comboPaperSize.FormattingEnabled = True
        Me.comboPaperSize.Location = New System.Drawing.Point(43, 48)
        Me.comboPaperSize.Name = "comboPaperSize"
        Me.comboPaperSize.Size = New System.Drawing.Size(157, 21)
        Me.comboPaperSize.TabIndex = 0
        '
        'comboPaperSource
        '
        Me.comboPaperSource.FormattingEnabled = True
        Me.comboPaperSource.Location = New System.Drawing.Point(42, 100)
        Me.comboPaperSource.Name = "comboPaperSource"
        Me.comboPaperSource.Size = New System.Drawing.Size(157, 21)
        Me.comboPaperSource.TabIndex = 1
        '
        'comboPrintResolution
        '
        Me.comboPrintResolution.FormattingEnabled = True
        Me.comboPrintResolution.Location = New System.Drawing.Point(43, 159)
        Me.comboPrintResolution.Name = "comboPrintResolution"
        Me.comboPrintResolution.Size = New System.Drawing.Size(157, 21)
        Me.comboPrintResolution.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(42, 213)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(175, 36)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(39, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Tamaño Pa"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Origen pape"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(40, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Resoluciondi"
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(266, 76)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(90, 80)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 39
        Me.picLogo.TabStop = False
        '
        'frmConfiguraPapel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 261)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.comboPrintResolution)
        Me.Controls.Add(Me.comboPaperSource)
        Me.Controls.Add(Me.comboPaperSize)
        Me.Name = "frmConfiguraPapel"
        Me.Text = "frmConfiguraPapel"
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents comboPaperSize As ComboBox
    Friend WithEvents comboPaperSource As ComboBox
    Friend WithEvents comboPrintResolution As ComboBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents picLogo As PictureBox
End Class
