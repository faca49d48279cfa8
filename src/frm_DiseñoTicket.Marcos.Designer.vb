Partial Class frm_DiseñoTicket
    Inherits System.Windows.Forms.Form

    Friend WithEvents frHijo As Panel
    Friend WithEvents lblTitulo As Label
    Friend WithEvents Bandera As PictureBox
    Friend WithEvents fr_botones As Panel
    Friend WithEvents cmdAyuda As Button
    Friend WithEvents cmd_Salir As Button
    Friend WithEvents fr_cabecera As Panel
    Friend WithEvents frDiseñoPie As Panel
    Friend WithEvents ct_datos_20 As TextBox
    Friend WithEvents ct_datos_19 As TextBox
    Friend WithEvents ct_datos_17 As TextBox
    Friend WithEvents ct_datos_16 As TextBox
    Friend WithEvents ct_datos_15 As TextBox
    Friend WithEvents ct_datos_14 As TextBox
    Friend WithEvents ct_datos_13 As TextBox
    Friend WithEvents ct_datos_12 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ct_datos_11 As TextBox
    Friend WithEvents ct_datos_10 As TextBox
    Friend WithEvents ct_datos_9 As TextBox
    Friend WithEvents ct_datos_8 As TextBox
    Friend WithEvents frDiseñoFiscales As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents ct_datos_7 As TextBox
    Friend WithEvents ct_datos_6 As TextBox
    Friend WithEvents ct_datos_5 As TextBox
    Friend WithEvents frDiseñoCabecera As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents ct_datos_4 As TextBox
    Friend WithEvents ct_datos_3 As TextBox
    Friend WithEvents ct_datos_2 As TextBox
    Friend WithEvents ct_datos_1 As TextBox
    Friend WithEvents ct_datos_0 As TextBox
    Friend WithEvents frDatosPie As Panel
    Friend WithEvents lbl_datos_16 As TextBox
    Friend WithEvents lbl_datos_15 As TextBox
    Friend WithEvents lbl_datos_14 As TextBox
    Friend WithEvents lbl_datos_13 As TextBox
    Friend WithEvents lbl_datos_12 As TextBox
    Friend WithEvents lbl_datos_11 As TextBox
    Friend WithEvents lbl_datos_10 As TextBox
    Friend WithEvents frDatosFiscales As Panel
    Friend WithEvents lbl_datos_9 As TextBox
    Friend WithEvents lbl_datos_8 As TextBox
End Class
