' Builds the row data for a confidential-contract listing and offers small lookups that turn codes
' into display text. CrearListadoContratoConfidencial reads the main organization's record, fills
' a single DatosListados row and stores the list in listaResultado. The shared bd connection and
' the cached organization fields are set on the class, so a later call sees values loaded by an
' earlier one. The remaining functions each run one query, read only the first row and return an
' empty string when nothing matches.
Imports System.IO
Imports ConexionBD


Partial Public Class GenerarListado
    Dim bd As ConexionBD.ConexionBD
    Dim _razSocialOrganizacion As String
    Dim _dirOrganizacion As String
    Dim _nifOrganizacion As String
    Dim _logo As String

    ''' <summary>
    ''' When non-empty, it is copied into Memo1 of the generated row.
    ''' </summary>
    Dim _memo1 As String = ""

    Public Sub CrearListadoContratoConfidencial()
        Dim lista As List(Of DatosListados)
        lista = New List(Of DatosListados)
        Dim rutaLogo As String
        rutaLogo = Application.StartupPath & "\Logos\LogoTaller.jpg"
        ' _logo is checked here before the query below reloads it, so this branch uses the value
        ' stored by any earlier call.
        If Not IsDBNull(_logo) OrElse _logo.Length > 0 Then
            If System.IO.File.Exists(Application.StartupPath & "/Logos/" & _logo) Then
                rutaLogo = Application.StartupPath & "/Logos/" & _logo
            End If
        End If
        Dim filtro As String

        ' The query always filters by company. The client filter is added only when bd.idCliente >
        ' -1, and the store filter only inside that branch. For example, idCliente=3 and tienda=-1
        ' add just " AND cod_Cliente = 3".
        filtro = "SELECT Nombre_comercial, direccion, CP, Localidad, Nif, logo, pais, provincia FROM OrganizacionPrincipal WHERE Cod_emp = " & codCliente
        If bd.idCliente > -1 Then
            filtro &= " AND cod_Cliente = " & bd.idCliente
            If bd.tienda > -1 Then
                filtro &= " and cod_Tienda = " & bd.tienda
            End If
        End If
        Dim dt As DataTableReader
        dt = bd.ConsultaBD_DataTableReader(filtro)
        ' Only the first matching row is used. With no row, the list stays empty and
        ' listaResultado becomes an empty list.
        If dt.Read Then
            _razSocialOrganizacion = IIf(IsDBNull(dt("Nombre_comercial")), "", dt("Nombre_comercial"))
            _dirOrganizacion = IIf(IsDBNull(dt("direccion")), "", dt("direccion"))
            _nifOrganizacion = IIf(IsDBNull(dt("Nif")), "", dt("Nif"))
            _logo = IIf(IsDBNull(dt("logo")), "", dt("logo"))
            Dim registro As New DatosListados()

            registro.Texto1 = IIf(IsDBNull(dt("Nombre_comercial")), "", dt("Nombre_comercial"))
            registro.Texto9 = IIf(IsDBNull(dt("direccion")), "", dt("direccion"))
            registro.Texto10 = IIf(IsDBNull(dt("CP")), "", dt("CP"))
            registro.Texto11 = IIf(IsDBNull(dt("Localidad")), "", dt("Localidad"))
            registro.Texto12 = IIf(IsDBNull(dt("Nif")), "", dt("Nif"))
            registro.Texto13 = IIf(IsDBNull(dt("pais")), "", dt("pais"))
            registro.Texto14 = IIf(IsDBNull(dt("provincia")), "", dt("provincia"))
            ' Texto15 repeats the NIF, and Texto33–35 repeat the name, address and NIF through the
            ' cached fields.
            registro.Texto15 = IIf(IsDBNull(dt("Nif")), "", dt("Nif"))
            registro.Texto35 = _razSocialOrganizacion
            registro.Texto34 = _dirOrganizacion
            registro.Texto33 = _nifOrganizacion
            registro.Texto2 = Date.Now.ToString("dd/MM/yyyy")
            ' When _memo1 is empty, Memo1 is left at its default.
            If _memo1.Length > 0 Then
                registro.Memo1 = _memo1
            End If
            lista.Add(registro)
        End If
        dt.Close()

        listaResultado = lista
    End Sub

    ''' <summary>
    ''' Matches only rows with activo=-1. For nombre "Ana" and apellido1 "Ruiz", the result is "Ana
    ''' R.". With no surname, only the name is returned.
    ''' </summary>
    Public Function ObtenerNomEmpleados(bd As ConexionBD.ConexionBD, codEmp As Integer) As String
        Dim resultado As String = ""
        Dim sql As String
        sql = "Select * from Empleados WHERE cod_Empleados=" & codEmp & " AND activo=-1"


        Dim dt As DataTableReader
        dt = bd.ConsultaBD_DataTableReader(sql)
        If dt.Read Then
            Dim nombre As String = IIf(IsDBNull(dt("nombre")), "", dt("nombre"))
            Dim apellido As String = IIf(IsDBNull(dt("apellido1")), "", dt("apellido1"))
            resultado = nombre
            If apellido.Length > 0 Then
                resultado &= " " & apellido.Substring(0, 1) & "."
            End If
        End If
        dt.Close()
        Return resultado

    End Function

    ''' <summary>
    ''' Uses the class-level bd. "Talleres" switches the table, but both branches read the
    ''' Descripcion_seccion column.
    ''' </summary>
    Function obtenerNombreSeccion(cod As Long, tipoItem As String)
        Dim resultado As String = ""
        Dim sql As String
        sql = "Select * from Seccion where id_Seccion=" & cod
        If tipoItem = "Talleres" Then
            sql = "Select * from Talleres where cod_taller=" & cod
        End If
        Dim dt As DataTableReader
        dt = bd.ConsultaBD_DataTableReader(sql)
        If dt.Read Then
            resultado = IIf(IsDBNull(dt("Descripcion_seccion")), "", dt("Descripcion_seccion"))
        End If
        dt.Close()
        Return resultado

    End Function

    ''' <summary>
    ''' Takes the first row of v_Taller with no filter.
    ''' </summary>
    Public Function ObtenerRegTaller(bd As ConexionBD.ConexionBD) As String
        Dim resultado As String = ""
        Dim sql As String
        sql = "Select Nombre from v_Taller "
        Dim dt As DataTableReader
        dt = bd.ConsultaBD_DataTableReader(sql)
        If dt.Read Then
            resultado = IIf(IsDBNull(dt("Nombre")), "", dt("Nombre"))
        End If
        dt.Close()
        Return resultado
    End Function

End Class
