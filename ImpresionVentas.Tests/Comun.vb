<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The connection the host program opens, and what the tests need to set up rows and find the
''' viewer that a launcher shows.
''' </summary>
Module Comun
    Private _bd As ConexionBD.ConexionBD

    Function Bd() As ConexionBD.ConexionBD
        If _bd Is Nothing Then _bd = ConexionBD.ConexionBD.AbrirConexion()
        Return _bd
    End Function

    Sub Sql(ParamArray sentencias As String())
        For Each s In sentencias
            Bd().GrabacionBD(s)
        Next
    End Sub

    ''' <summary>Takes the report viewer form that a launcher left open, and closes it.</summary>
    Function TomarGrafico() As frmGrafico
        Dim f As frmGrafico = Application.OpenForms.OfType(Of frmGrafico)().Last()
        f.Close()
        Return f
    End Function
End Module

Module Dialogos
    ''' <summary>
    ''' Once a form of type T opens (a modal dialog), runs accion on it; the timer ticks inside the
    ''' dialog's own message loop.
    ''' </summary>
    Sub AlAbrir(Of T As Form)(accion As Action(Of T))
        Dim reloj As New Timer With {.Interval = 200}
        AddHandler reloj.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                   If f IsNot Nothing Then
                                       reloj.Stop()
                                       accion(f)
                                   End If
                               End Sub
        reloj.Start()
    End Sub

    ''' <summary>Accepts the next message box that opens.</summary>
    Sub AceptarMensaje()
        Dim reloj As New Timer With {.Interval = 200}
        AddHandler reloj.Tick, Sub()
                                   Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name.Contains("MessageBox"))
                                   If f IsNot Nothing Then
                                       reloj.Stop()
                                       f.Close()
                                   End If
                               End Sub
        reloj.Start()
    End Sub

    Function Control(Of T As Windows.Forms.Control)(f As Form, nombre As String) As T
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

    Sub Invocar(f As Object, metodo As String, ParamArray argumentos As Object())
        f.GetType().GetMethod(metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, argumentos)
    End Sub

    Sub Pulsar(f As Form, boton As String)
        CType(f.Controls.Find(boton, True)(0), Button).PerformClick()
    End Sub
End Module
