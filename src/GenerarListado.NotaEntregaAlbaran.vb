' Builds the row data for a printed listing of one sale, identified by NumeroVentaImprimir, and
' places it in the class fields listaResultado and listaSubInforme. A first query reads the sale's
' line rows, making one DatosListados per line and summing the totals. A single header row then
' copies those totals, company settings, address data and print settings into every line row. A
' second line-level query fills the sub-report rows, and a last pass fills the label texts. The
' passes must run in this order: the sums must be finished before the header pass, and the label
' pass only fills some fields that the header pass left empty.
Imports System.Data.SqlClient
Imports ConexionBD.ComunBD
Imports Utilidades.Cadenas
Imports System.Drawing.Imaging
Imports Microsoft.Reporting.WinForms
Imports System.Security.Cryptography
Imports System.IO
Imports Utilidades
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Util
Imports Configuracion.MiConfiguracion
Imports FacturacionElectronicaPV

Partial Public Class GenerarListado

    ''' <summary>
    ''' Takes no arguments and returns nothing. It reads class state (NumeroVentaImprimir,
    ''' IvaIncluido, the company and text settings, Conexion with its idCliente and tienda filters)
    ''' and writes listaResultado, listaSubInforme and possibly TieneIRPF.
    ''' </summary>
    Public Sub CrearListadoNotaEntregaAlbaran()

        Dim TituloListado As String = TituloInforme
        Dim TieneArticulo As Boolean = False
        Dim TieneServicioContrato As Boolean = False
        Dim ArrListado As New List(Of DatosListados)
        Dim TextoNif As String = ""
        Dim importeIRPF As Double = 0
        Dim SumaBaseImponible As Double = 0
        Dim SumaIVA As Double = 0
        Dim SumaTotalVenta As Double = 0
        Dim fechaTicketFactura As DateTime = Date.Now

        Dim textoCliente As String = ""
        Dim clienteContado As String = ""

        ' This is the default text for the carrier field. The header row can replace it, and it is
        ' copied into Texto16 and Texto26 of every line row.
        Dim TransportistaAlbaran As String = Principal.MenuPrincipal2.TraducirTexto(121369)
        Dim usarDatosEnvioListado As Boolean = False
        ' Read once here. When no fiscal account data is found, this flag chooses which set of
        ' header columns fills Texto10, Texto12 to Texto15 and Texto40 to Texto42.
        usarDatosEnvioListado = UsarDatosEnvio()

        Dim TituloReporte As String = Principal.MenuPrincipal2.TraducirTexto(94408)

        ' The report title changes only when the upper-cased TextoAdicional1 equals this
        ' translated text. Any other value keeps the default title from the previous line.
        If UCase(TextoAdicional1) = Principal.MenuPrincipal2.TraducirTexto(56656) Then
            TituloReporte = Principal.MenuPrincipal2.TraducirTexto(56671)

        End If

        ' This must be set before the line loop, because both the per-line Numerico6 and the later
        ' header-pass adjustment of the sums depend on it.
        IvaIncluido = ComprobarIvaIncluido(Principal.MenuPrincipal2.TraducirTexto(44151), NumeroVentaImprimir)

        Dim sqlStr As String = Principal.MenuPrincipal2.TraducirTexto(118297) & NumeroVentaImprimir

        ' A negative idCliente adds no filter. The tienda filter is appended only inside the
        ' client branch, so a shop filter is never used on its own.
        If Conexion.idCliente > -1 Then
            sqlStr += Principal.MenuPrincipal2.TraducirTexto(113828) & Conexion.idCliente
            If Conexion.tienda > -1 Then
                sqlStr += Principal.MenuPrincipal2.TraducirTexto(113893) & Conexion.tienda

            End If

        End If

        ' Each row returned here is one line of the sale and becomes one DatosListados, in reader
        ' order. An empty result leaves ArrListado empty.
        Dim myReaderVenta As DataTableReader = Conexion.ConsultaBD_DataTableReader(sqlStr)
        While myReaderVenta.Read
            Dim ListadoDatos As New DatosListados

            ListadoDatos.Numerico1 = NumeroVentaImprimir

            ListadoDatos.Texto18 = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(95244))
            ListadoDatos.Texto19 = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(36770))

            ' Both flags latch: once a line sets one, later lines are no longer checked. When
            ' idCliente is 1 they later choose the logo and title, and TieneArticulo wins if both
            ' are set.
            If Not TieneArticulo Then
                If myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(36770)).ToString.Contains(Principal.MenuPrincipal2.TraducirTexto(97633)) Then
                    TieneArticulo = True
                End If

            End If

            If Not TieneServicioContrato Then
                ' A function of the Strings module, named by a translated text, is called
                ' late-bound on the same column. Its string result is then searched for a second
                ' translated text.
                If CompilerServices.NewLateBinding.LateGet(Nothing, GetType(Strings), Principal.MenuPrincipal2.TraducirTexto(88446), New Object() {myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(36770))}, Nothing, Nothing, Nothing).ToString.Contains(Principal.MenuPrincipal2.TraducirTexto(107418)) Then
                    TieneServicioContrato = True
                End If

            End If

            ListadoDatos.Numerico2 = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(10207))
            ListadoDatos.Numerico3 = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(97640))
            ListadoDatos.Numerico4 = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(10937))
            ListadoDatos.Numerico5 = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(97669))
            ListadoDatos.Numerico6 = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(10237))

            ' When prices exclude tax, Numerico6 becomes the sum of two columns; otherwise it
            ' keeps the single column read just above.
            If Not IvaIncluido Then
                ListadoDatos.Numerico6 = (myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(10237)) + myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(11795)))

            End If

            ' Running sums over all lines. For two lines whose two summed columns are (100, 21)
            ' and (50, 10.5), the base ends at 150, SumaIVA at 31.5 and SumaTotalVenta at 181.5.
            SumaBaseImponible += myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(10237))
            SumaTotalVenta += ((myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(10237)) + myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(10937))))
            SumaIVA += myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(10937))
            ArrListado.Add(ListadoDatos)

        End While

        ' The reader variable is reused for the header query and then for the sub-report query.
        myReaderVenta.Close()

        ' The logo path is chosen in three steps: this default first, then the custom logo if its
        ' file exists, then the idCliente 1 branch, which overrides both.
        Dim rutaLogoPath As String = System.Windows.Forms.Application.StartupPath & Principal.MenuPrincipal2.TraducirTexto(102531)

        If Not IsDBNull(LogoPersonalizado) OrElse LogoPersonalizado.Length > 0 Then
            ' Only the existence of the file on disk decides the change. A missing custom logo
            ' silently keeps the default path.
            If File.Exists(System.Windows.Forms.Application.StartupPath & Principal.MenuPrincipal2.TraducirTexto(34055) & LogoPersonalizado) Then

                rutaLogoPath = System.Windows.Forms.Application.StartupPath & Principal.MenuPrincipal2.TraducirTexto(34055) & LogoPersonalizado
            End If

        End If

        ' For client 1 the logo always comes from this branch. The title changes only for the
        ' article or contract-service cases; otherwise it stays TituloInforme.
        If Conexion.idCliente = 1 Then
            If TieneArticulo Then
                rutaLogoPath = System.Windows.Forms.Application.StartupPath & Principal.MenuPrincipal2.TraducirTexto(107444)
                TituloListado = Principal.MenuPrincipal2.TraducirTexto(107489)

            ElseIf TieneServicioContrato Then
                rutaLogoPath = System.Windows.Forms.Application.StartupPath & Principal.MenuPrincipal2.TraducirTexto(107508)
                TituloListado = Principal.MenuPrincipal2.TraducirTexto(107565)

            Else
                rutaLogoPath = System.Windows.Forms.Application.StartupPath & Principal.MenuPrincipal2.TraducirTexto(107584)
            End If
        End If

        ' This text is inserted into the header query only when a fiscal account is active and
        ' idCliente is 1. Otherwise it is empty, and the query is just the two outer parts joined
        ' with the sale number.
        Dim textoPedirTienda As String = ""
        If ActivarCuentaFiscal Then
            If Conexion.idCliente = 1 Then
                textoPedirTienda = Principal.MenuPrincipal2.TraducirTexto(113952)
            End If
        End If

        sqlStr = Principal.MenuPrincipal2.TraducirTexto(121400) & textoPedirTienda & Principal.MenuPrincipal2.TraducirTexto(115967) & NumeroVentaImprimir

        ' Each id is inserted twice, each time after a different translated text, so the header
        ' query is filtered at two points for the client and at two more for the shop.
        If Conexion.idCliente > -1 Then
            sqlStr &= Principal.MenuPrincipal2.TraducirTexto(116269) & Conexion.idCliente & Principal.MenuPrincipal2.TraducirTexto(89168) & Conexion.idCliente

            If Conexion.tienda > -1 Then
                sqlStr &= Principal.MenuPrincipal2.TraducirTexto(116336) & Conexion.tienda & Principal.MenuPrincipal2.TraducirTexto(89251) & Conexion.tienda

            End If
        End If

        myReaderVenta = Conexion.ConsultaBD_DataTableReader(sqlStr)

        ' Only the first header row is used. If there is none, the line rows keep only their
        ' per-line data, and the label pass later supplies defaults for Texto31 and Texto40 to
        ' Texto42.
        If myReaderVenta.Read Then
            If ActivarCuentaFiscal Then
                If Conexion.idCliente = 1 Then

                    ' Only the values 1 and 2 change the carrier text. A null or any other value
                    ' keeps the default from the top of the method.
                    If Not IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(3224))) Then

                        If myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(3224)) = 1 Then
                            TransportistaAlbaran = Principal.MenuPrincipal2.TraducirTexto(116397)

                        ElseIf myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(3224)) = 2 Then
                            TransportistaAlbaran = Principal.MenuPrincipal2.TraducirTexto(108134)

                        End If

                    End If

                End If

            End If
            ' The two checks run in sequence, so when both columns are non-zero the second one
            ' overwrites TextoNif and importeIRPF. For example, with 15 and then 7, importeIRPF
            ' ends as 7.
            If Not IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(56721))) Then
                If myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(56721)) <> 0 Then
                    TextoNif = Principal.MenuPrincipal2.TraducirTexto(99314)
                    importeIRPF = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(56721))

                End If

            End If

            If Not IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(56760))) Then
                If myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(56760)) <> 0 Then
                    TextoNif = Principal.MenuPrincipal2.TraducirTexto(99323)
                    importeIRPF = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(56760))

                End If

            End If

            ' With tax included, the amount in this column is subtracted from both sums. Only the
            ' base is rounded, to NumeroDecimales places away from zero: a base of 10.125 with 2
            ' decimals becomes 10.13. SumaTotalVenta is not rounded.
            If IvaIncluido Then
                SumaTotalVenta -= myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(11795))

                Dim ProbandoRedondeo = Math.Round(SumaBaseImponible - myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(11795)), NumeroDecimales, MidpointRounding.AwayFromZero)

                SumaBaseImponible = ProbandoRedondeo

            End If

            ' Every line row receives the same header values and totals, so the report can read
            ' them from any row.
            For Each Regitro As DatosListados In ArrListado

                ' IIf evaluates both translation calls before it chooses one. This value is set
                ' whenever a header row exists, so the label pass never replaces it in that case.
                Regitro.Texto31 = IIf(IvaIncluido, Principal.MenuPrincipal2.TraducirTexto(24949), Principal.MenuPrincipal2.TraducirTexto(26716))

                Regitro.Numerico30 = NumeroDecimales

                Regitro.Numerico7 = SumaTotalVenta
                Regitro.Numerico8 = SumaIVA
                Regitro.Numerico9 = SumaBaseImponible

                ' Numerico11 comes from the header row. After this loop, the first line row's copy
                ' is the value read into servicioContratoNumConBaseImpCero.
                Regitro.Numerico10 = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(11795))
                Regitro.Numerico11 = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(36812))

                Regitro.Texto21 = TextoNif
                Regitro.Numerico20 = importeIRPF

                Regitro.Fecha1 = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(45473))

                Regitro.Texto20 = TextoPieListado

                'datos si hay cuenta fiscal

                Dim texto1 As String = ""
                Dim texto2 As String = ""
                Dim texto3 As String = ""
                Dim texto4 As String = ""
                Dim texto5 As String = ""
                Dim texto6 As String = ""
                Dim texto7 As String = ""
                Dim texto8 As String = ""
                Dim tieneCuentaFiscal As Boolean = False

                ' This query sits inside the loop, so it is issued once per line row with the same
                ' sale number. Only the first row it returns is used.
                If ActivarCuentaFiscal Then
                    Dim sqlcCuentaFiscal As String = Principal.MenuPrincipal2.TraducirTexto(109915) & NumeroVentaImprimir & Principal.MenuPrincipal2.TraducirTexto(120575)

                    Dim myReaderCuentaFiscal As DataTableReader = Conexion.ConsultaBD_DataTableReader(sqlcCuentaFiscal)
                    ' A null column becomes an empty string. Finding a row at all sets
                    ' tieneCuentaFiscal, even if every column is null.
                    If myReaderCuentaFiscal.Read Then
                        texto1 = IIf(IsDBNull(myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(9733))), "", myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(9733)))
                        texto2 = IIf(IsDBNull(myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(110326))), "", myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(110326)))
                        texto3 = IIf(IsDBNull(myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(110355))), "", myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(110355)))
                        texto4 = IIf(IsDBNull(myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(110384))), "", myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(110384)))
                        texto5 = IIf(IsDBNull(myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(24728))), "", myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(24728)))
                        texto6 = IIf(IsDBNull(myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(24742))), "", myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(24742)))
                        texto7 = IIf(IsDBNull(myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(110413))), "", myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(110413)))
                        texto8 = IIf(IsDBNull(myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(99407))), "", myReaderCuentaFiscal(Principal.MenuPrincipal2.TraducirTexto(99407)))
                        tieneCuentaFiscal = True

                    End If

                    myReaderCuentaFiscal.Close()

                End If

                ' The mapping does not follow the variable numbering; for example texto5 goes to
                ' Texto9 and texto2 to Texto10. In this branch Texto40 to Texto42 stay unset, so
                ' the label pass fills them later.
                If tieneCuentaFiscal Then

                    Regitro.Texto8 = texto1
                    Regitro.Texto9 = texto5
                    Regitro.Texto10 = texto2
                    Regitro.Texto11 = texto6
                    Regitro.Texto12 = texto8
                    Regitro.Texto13 = texto7
                    Regitro.Texto14 = texto3
                    Regitro.Texto15 = texto4
                Else

                    ' Without fiscal account data, these three fields come from the header row,
                    ' and null becomes an empty string.
                    Regitro.Texto8 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(9733))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(9733)))
                    Regitro.Texto9 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(24728))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(24728)))


                    Regitro.Texto11 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(24742))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(24742)))

                    ' The shipping columns are used when UsarDatosEnvio returned True. Each null
                    ' gives an empty string, so Texto40 to Texto42 are never Nothing after this
                    ' branch.
                    If usarDatosEnvioListado Then
                        Regitro.Texto10 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(108023))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(108023)))
                        Regitro.Texto12 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(108050))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(108050)))
                        Regitro.Texto13 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(108067))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(108067)))
                        Regitro.Texto14 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(108080))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(108080)))
                        Regitro.Texto15 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(108107))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(108107)))

                        Regitro.Texto40 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121127))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121154)))
                        Regitro.Texto41 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121181))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121181)))
                        Regitro.Texto42 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121198))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121198)))

                        Dim razonSocialEnvio As String = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121219))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121219)))
                        Dim nombreEnvio As String = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121244))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121244)))

                        ' A non-empty shipping company name or contact name overrides Texto8 or
                        ' Texto11 set above. An empty one keeps the earlier value.
                        If razonSocialEnvio.Length > 0 Then
                            Regitro.Texto8 = razonSocialEnvio

                        End If

                        If nombreEnvio.Length > 0 Then
                            Regitro.Texto11 = nombreEnvio

                        End If


                    Else
                        Regitro.Texto10 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99378))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99378)))
                        Regitro.Texto12 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99407))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99407)))
                        Regitro.Texto13 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99426))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99426)))
                        Regitro.Texto14 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99441))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99441)))
                        Regitro.Texto15 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99470))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99470)))

                        Regitro.Texto40 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121269))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121298)))
                        Regitro.Texto41 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121327))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121327)))
                        Regitro.Texto42 = IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121346))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(121346)))


                    End If

                End If

                Regitro.Texto16 = TransportistaAlbaran
                Regitro.Texto26 = TransportistaAlbaran

                If ActivarCuentaFiscal Then
                    If Conexion.idCliente = 1 Then
                        Regitro.Texto26 = ""

                    End If
                End If

                ' Each empty company setting is replaced by a translated default text, except the
                ' province, which stays empty.
                Regitro.Texto1 = IIf(TituloListado.Length = 0, Principal.MenuPrincipal2.TraducirTexto(99734), TituloListado)
                Regitro.Texto2 = IIf(TextoNIF_CIF_VAT.Length = 0, Principal.MenuPrincipal2.TraducirTexto(99775), TextoNIF_CIF_VAT)
                Regitro.Texto7 = IIf(NIF_CIF_VAT_Empresa.Length = 0, Principal.MenuPrincipal2.TraducirTexto(105126), NIF_CIF_VAT_Empresa)
                Regitro.Texto3 = IIf(Direccion_Empresa.Length = 0, Principal.MenuPrincipal2.TraducirTexto(110428), Direccion_Empresa)
                Regitro.Texto6 = IIf(Poblacion_Empresa.Length = 0, Principal.MenuPrincipal2.TraducirTexto(99822), Poblacion_Empresa)
                Regitro.Texto4 = IIf(Provincia_Empresa.Length = 0, "", Provincia_Empresa)
                Regitro.Texto5 = IIf(TelefonoVentas_Empresa.Length = 0, Principal.MenuPrincipal2.TraducirTexto(99857), TelefonoVentas_Empresa)
                Regitro.Texto34 = TextoMarcaAgua
                Regitro.Texto35 = rutaLogoPath
                Regitro.Texto36 = TituloReporte

                ' When ActivarYearListados is off, Texto17 is empty; otherwise it holds the year
                ' of the same date column used for Fecha1.
                Regitro.Texto17 = IIf(ActivarYearListados, Microsoft.VisualBasic.DateAndTime.Year(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(45473))), "")
                Regitro.Texto22 = TextoCondiciones
                Regitro.Texto28 = TextoLegal
                Regitro.Texto25 = IIf(TextoAdicional1.Length = 0, "", TextoAdicional1)
                Regitro.Texto26 = IIf(TextoAdicional2.Length = 0, "", TextoAdicional2)
                Regitro.Texto27 = IIf(TextoAdicional3.Length = 0, "", TextoAdicional3)
                ' Both copy counts come from global settings and are repeated on every row, like
                ' the other header values.
                Regitro.Numerico29 = NumeroCopiasImprimirGlobal
                Regitro.Numerico28 = NumeroCopiasImprimirAlternativaGlobal

                ' The value -1 in this column is the only case that sets textoCliente. A null or
                ' any other value leaves it unchanged.
                If Not IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99892))) Then
                    If myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99892)) = -1 Then
                        textoCliente = Principal.MenuPrincipal2.TraducirTexto(99917)
                    End If
                End If

                ' The text is rebuilt from scratch on each row, so only the last row's value
                ' remains. When the last column is null, the date column is used in its place.
                clienteContado = Principal.MenuPrincipal2.TraducirTexto(99932) & IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99941))), "", myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99941)))
                clienteContado &= IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99974))), "", Principal.MenuPrincipal2.TraducirTexto(100007) & myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(99974)))
                clienteContado &= IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(100012))), "", Principal.MenuPrincipal2.TraducirTexto(100007) & myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(100012)))
                clienteContado &= Principal.MenuPrincipal2.TraducirTexto(100045)
                clienteContado = clienteContado & IIf(IsDBNull(myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(100096))), myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(45473)), myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(100096)))

            Next

        End If

        ' The sub-report query text depends on IvaIncluido. It then gets the same client and shop
        ' filter as the line query, plus a final fixed suffix.
        Dim ArrSubInformeListado As New List(Of DatosListados)

        If Not IvaIncluido Then
            sqlStr = Principal.MenuPrincipal2.TraducirTexto(116414) & NumeroVentaImprimir

        Else

            sqlStr = Principal.MenuPrincipal2.TraducirTexto(116754) & NumeroVentaImprimir

        End If

        If Conexion.idCliente > -1 Then
            sqlStr &= Principal.MenuPrincipal2.TraducirTexto(113828) & Conexion.idCliente
            If Conexion.tienda > -1 Then
                sqlStr &= Principal.MenuPrincipal2.TraducirTexto(113893) & Conexion.tienda
            End If
        End If

        sqlStr &= Principal.MenuPrincipal2.TraducirTexto(100708)

        myReaderVenta = Conexion.ConsultaBD_DataTableReader(sqlStr)
        ' Each row becomes one sub-report row with four numeric values, the watermark text and the
        ' decimal count used by the main rows.
        While myReaderVenta.Read
            Dim ListadoDatos As New DatosListados

            ListadoDatos.Numerico1 = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(100755))
            ListadoDatos.Numerico2 = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(11969))
            ListadoDatos.Numerico3 = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(100770))
            ListadoDatos.Numerico4 = myReaderVenta(Principal.MenuPrincipal2.TraducirTexto(100787))
            ListadoDatos.Texto34 = TextoMarcaAgua
            ListadoDatos.Numerico30 = NumeroDecimales
            ArrSubInformeListado.Add(ListadoDatos)
        End While

        VerificarCambiosEsquemaTablas()

        Dim tieneServiciosConbaseImponible0 As Boolean = False
        ' ArrListado(0) is read only when the sale has at least one line. With no lines the value
        ' is 0.
        Dim servicioContratoNumConBaseImpCero = If(ArrListado.Count > 0, ArrListado(0).Numerico11, 0)
        Dim mostrarServiciosContrato As Boolean = False

        ' listaObservaciones is emptied only when a fiscal account is active, idCliente is 1 and
        ' the carrier text was set by the header value 2.
        If ActivarCuentaFiscal AndAlso Conexion.idCliente = 1 Then
            If TransportistaAlbaran = Principal.MenuPrincipal2.TraducirTexto(108134) Then
                listaObservaciones.Clear()
            End If
        End If

        ' This runs after the header pass. Fields that are assigned directly are always
        ' overwritten, while Texto31 and Texto40 to Texto42 get this default only if the header
        ' pass left them Nothing.
        For Each Rg As DatosListados In ArrListado
            Rg.Texto48 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(109365))
            Rg.Texto51 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(109378))
            Rg.Texto29 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(11134))
            If Rg.Texto31 Is Nothing Then Rg.Texto31 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(109401))
            Rg.Texto52 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(109416))
            Rg.Texto53 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(11198))
            Rg.Texto45 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(46929))
            Rg.Texto44 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(109427))
            Rg.Texto47 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(102461))
            Rg.Texto46 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(109450))
            Rg.Texto37 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(31509))
            Rg.Texto38 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(31304))
            Rg.Texto39 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(102442))
            ' These three stay Nothing only when no header row was found or fiscal account data
            ' was used, because the shipping and normal branches always assign a string.
            If Rg.Texto40 Is Nothing Then Rg.Texto40 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(109477))
            Rg.Texto43 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(109484))
            If Rg.Texto41 Is Nothing Then Rg.Texto41 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(31185))
            If Rg.Texto42 Is Nothing Then Rg.Texto42 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(106726))

            Rg.Texto50 = traducirTexto(Conexion, Principal.MenuPrincipal2.TraducirTexto(110720))


        Next

        ' The two lists are handed on through class fields rather than returned. The rows keep the
        ' values set above.
        listaResultado = ArrListado
        listaSubInforme = ArrSubInformeListado

        ' TieneIRPF is only ever set to True here and never reset, so a True left by an earlier
        ' call stays True even when this sale has no withholding amount.
        If importeIRPF <> 0 Then
            TieneIRPF = True

        End If

    End Sub


End Class
