Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to My Project\Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ImpresionVentas.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property MsgEspera() As String
            Get
                Return ResourceManager.GetString("MsgEspera", Culture)
            End Get
        End Property

        Friend ReadOnly Property NombreProgramaSplashScreen() As String
            Get
                Return ResourceManager.GetString("NombreProgramaSplashScreen", Culture)
            End Get
        End Property
    End Module
End Namespace
