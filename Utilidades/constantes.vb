''' <summary>
''' Folders of the installation, relative to the program's folder.
''' </summary>
Public Class constantes
    Public Const CARPETA_ARCHIVOS_ADJUNTOS As String = "\ArchivosAdjuntos\"
End Class
