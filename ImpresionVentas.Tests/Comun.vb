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
