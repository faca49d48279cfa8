Partial Public Class frmTicketRegalo

    ''' <summary>
    ''' Hidden-string decoder of this form. The encoded table is not part of this project: every
    ''' code gives an empty string.
    ''' </summary>
    Private Class A
        Shared Function DecrytaPalabra(codigo As Integer) As String
            Return ""
        End Function
    End Class
End Class
