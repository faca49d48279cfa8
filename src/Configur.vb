''' <summary>
''' The computer's devices under the name the cash drawer uses: My.Computer.
''' </summary>
Friend Class Configur
    Friend Shared ReadOnly Property Configuracion As Microsoft.VisualBasic.Devices.Computer
        Get
            Return My.Computer
        End Get
    End Property
End Class
