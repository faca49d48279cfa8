Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to My Project\RecursoLang.resx: texts, image paths and the header
    ''' query of the workshop delivery note.
    ''' </summary>
    Friend Class RecursoLang

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ImpresionVentas.RecursoLang", GetType(RecursoLang).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo

        Friend Shared ReadOnly Property CIFNIF() As String
            Get
                Return ResourceManager.GetString("CIFNIF", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property ConexionImagenes() As String
            Get
                Return ResourceManager.GetString("ConexionImagenes", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Fecha() As String
            Get
                Return ResourceManager.GetString("Fecha", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property FechaAlbaranAnyo() As String
            Get
                Return ResourceManager.GetString("FechaAlbaranAnyo", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property FechaAlbaranTexto() As String
            Get
                Return ResourceManager.GetString("FechaAlbaranTexto", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Horario() As String
            Get
                Return ResourceManager.GetString("Horario", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImprimirComoRealizado() As String
            Get
                Return ResourceManager.GetString("ImprimirComoRealizado", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImprimirComoRevision() As String
            Get
                Return ResourceManager.GetString("ImprimirComoRevision", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property IVABase2() As String
            Get
                Return ResourceManager.GetString("IVABase2", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property LIBROCODIGO() As String
            Get
                Return ResourceManager.GetString("LIBROCODIGO", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property LibroTitulo5() As String
            Get
                Return ResourceManager.GetString("LibroTitulo5", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property LibroTitulo6() As String
            Get
                Return ResourceManager.GetString("LibroTitulo6", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOPDTalleres() As String
            Get
                Return ResourceManager.GetString("LOPDTalleres", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOPDTalleres2() As String
            Get
                Return ResourceManager.GetString("LOPDTalleres2", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOPDTextoTalleres() As String
            Get
                Return ResourceManager.GetString("LOPDTextoTalleres", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOPDTextoTalleres2() As String
            Get
                Return ResourceManager.GetString("LOPDTextoTalleres2", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Mano() As String
            Get
                Return ResourceManager.GetString("Mano", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Matricula() As String
            Get
                Return ResourceManager.GetString("Matricula", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property MatriculaLang() As String
            Get
                Return ResourceManager.GetString("MatriculaLang", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property ModeloIVAIncluido() As String
            Get
                Return ResourceManager.GetString("ModeloIVAIncluido", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property ModeloRecargoEquivalencia() As String
            Get
                Return ResourceManager.GetString("ModeloRecargoEquivalencia", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Neumaticos() As String
            Get
                Return ResourceManager.GetString("Neumaticos", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoEmbajada() As String
            Get
                Return ResourceManager.GetString("NoEmbajada", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property NombreTaller() As String
            Get
                Return ResourceManager.GetString("NombreTaller", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operacion() As String
            Get
                Return ResourceManager.GetString("Operacion", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operario() As String
            Get
                Return ResourceManager.GetString("Operario", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property OptimizacionTaller() As String
            Get
                Return ResourceManager.GetString("OptimizacionTaller", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property PieAlbaranTaller() As String
            Get
                Return ResourceManager.GetString("PieAlbaranTaller", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property PintarTituloEmbajadas() As String
            Get
                Return ResourceManager.GetString("PintarTituloEmbajadas", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Piezas() As String
            Get
                Return ResourceManager.GetString("Piezas", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Pintura() As String
            Get
                Return ResourceManager.GetString("Pintura", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property REEquivalencia() As String
            Get
                Return ResourceManager.GetString("REEquivalencia", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property SiEmbajada() As String
            Get
                Return ResourceManager.GetString("SiEmbajada", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Taller() As String
            Get
                Return ResourceManager.GetString("Taller", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TEXTOASEGURADORAEMBAJADA() As String
            Get
                Return ResourceManager.GetString("TEXTOASEGURADORAEMBAJADA", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TextoCompra() As String
            Get
                Return ResourceManager.GetString("TextoCompra", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TEXTODNI() As String
            Get
                Return ResourceManager.GetString("TEXTODNI", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TextoImponibleTaller() As String
            Get
                Return ResourceManager.GetString("TextoImponibleTaller", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TextoLOPD() As String
            Get
                Return ResourceManager.GetString("TextoLOPD", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TextoLOPD1() As String
            Get
                Return ResourceManager.GetString("TextoLOPD1", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TextoLOPD2() As String
            Get
                Return ResourceManager.GetString("TextoLOPD2", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TextoMarcaNoDisponible() As String
            Get
                Return ResourceManager.GetString("TextoMarcaNoDisponible", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TextoModeloNoDisponible() As String
            Get
                Return ResourceManager.GetString("TextoModeloNoDisponible", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TextoVehiculoVenta() As String
            Get
                Return ResourceManager.GetString("TextoVehiculoVenta", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tipo() As String
            Get
                Return ResourceManager.GetString("Tipo", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Total1() As String
            Get
                Return ResourceManager.GetString("Total1", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Total2() As String
            Get
                Return ResourceManager.GetString("Total2", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Total3() As String
            Get
                Return ResourceManager.GetString("Total3", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Total4() As String
            Get
                Return ResourceManager.GetString("Total4", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Total5() As String
            Get
                Return ResourceManager.GetString("Total5", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Total7() As String
            Get
                Return ResourceManager.GetString("Total7", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Turismo() As String
            Get
                Return ResourceManager.GetString("Turismo", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property VentaNumero() As String
            Get
                Return ResourceManager.GetString("VentaNumero", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property VentaViaDescuento() As String
            Get
                Return ResourceManager.GetString("VentaViaDescuento", Culture)
            End Get
        End Property
    End Class
End Namespace
