''' <summary>
''' Settings of the installation: the company number that names its sales tables, and the country.
''' </summary>
Public Module Configuracion
    Public NumEmpresa As String = "1"
    Public CodigoPais As String = "ES"
    Public UsarPoliglota As String = "False"
    Public PaisPoliglota As String = "ES"
End Module
