''' <summary>
''' Stand-in for three members of Visual Basic's run-time (Microsoft.VisualBasic.FileSystem), compiled into the
''' library so that its calls reach these first. Mono's run-time writes a file opened for Output in UTF-8 whatever
''' the locale, so Chr(250) reaches the drawer's port as two bytes; Windows' writes it in the ANSI code page
''' (Encoding.Default), one byte. These write in Encoding.Default, which the start and test commands make
''' single-byte (LANG=es_ES.ISO-8859-1). Only what the library calls: Output/Append, one text per line.
''' </summary>
Module ArchivosTexto
    Private ReadOnly abiertos As New Dictionary(Of Integer, IO.StreamWriter)

    Sub FileOpen(FileNumber As Integer, FileName As String, Mode As OpenMode)
        abiertos(FileNumber) = New IO.StreamWriter(FileName, Mode = OpenMode.Append, Text.Encoding.Default)
    End Sub

    Sub PrintLine(FileNumber As Integer, ParamArray Output() As Object)
        abiertos(FileNumber).Write(String.Concat(Output) & vbCrLf)
    End Sub

    Sub FileClose(ParamArray FileNumbers() As Integer)
        For Each numero In FileNumbers
            abiertos(numero).Close()
            abiertos.Remove(numero)
        Next
    End Sub
End Module
