Partial Class frm_ConfCajetin
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label48 As Label
    Friend WithEvents TextBox44 As TextBox
    Friend WithEvents Label49 As Label
    Friend WithEvents TextBox45 As TextBox
    Friend WithEvents Label50 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Button4 As Button
    Friend WithEvents TextBox16 As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents TextBox17 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents TextBox19 As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents TextBox20 As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Button5 As Button
    Friend WithEvents TextBox21 As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents TextBox22 As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents TextBox23 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents TextBox24 As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents TextBox25 As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Button6 As Button
    Friend WithEvents TextBox26 As TextBox
    Friend WithEvents TextBox27 As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents TextBox28 As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button3 As Button
End Class
