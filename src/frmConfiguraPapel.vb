' Lets the user pick paper size, source and resolution for the printer named in impresora, then
' prints a test page with those settings. Load builds one PrintDocument for that printer and fills
' three combo boxes from its settings. Button1 copies the selections into the document's default
' page settings, prints through ImprimePrueba, disposes the document and sends a raw line feed.
' impresora must be set before the form loads, because Load reads it only once. CortarTicket is
' separate: it turns a pipe-separated list of numbers into raw characters for a printer.
Imports System.Drawing.Printing

Public Class frmConfiguraPapel
    Public impresora As String = ""
    Dim PrinterDocument1 As PrintDocument
    Dim im As Image

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.PrinterDocument1 = New PrintDocument
        Me.PrinterDocument1.PrinterSettings.PrinterName = impresora
        ' StandardPrintController prints without the status dialog that PrintDocument shows by
        ' default.
        Me.PrinterDocument1.PrintController = New StandardPrintController

        Me.comboPaperSize.DisplayMember = "PaperName"
        Dim item As PaperSize
        For i As Integer = 0 To Me.PrinterDocument1.PrinterSettings.PaperSizes.Count - 1
            item = Me.PrinterDocument1.PrinterSettings.PaperSizes(i)
            Me.comboPaperSize.Items.Add(item)
        Next

        ' PaperSize takes hundredths of an inch, so this is 70 mm (2.76 inches) wide and 2 inches tall.
        Dim item2 As Printing.PaperSize = New Printing.PaperSize("70 mm", 276, 200)
        ' The custom size is not in PaperSizes, so it exists only in this combo.
        Me.comboPaperSize.Items.Add(item2)

        'Fill PaperSource combobox
        Me.comboPaperSource.DisplayMember = "SourceName"
        Dim item1 As PaperSource
        For i As Integer = 0 To Me.PrinterDocument1.PrinterSettings.PaperSources.Count - 1
            item1 = Me.PrinterDocument1.PrinterSettings.PaperSources(i)
            Me.comboPaperSource.Items.Add(item1)
        Next

        'Fill PrintResolution combobox
        For i As Integer = 0 To Me.PrinterDocument1.PrinterSettings.PrinterResolutions.Count - 1
            Dim item3 As PrinterResolution = Me.PrinterDocument1.PrinterSettings.PrinterResolutions(i)
            Me.comboPrintResolution.Items.Add(item3)
        Next


        Me.im = picLogo.Image
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'Set the PaperSize
        If Me.comboPaperSize.SelectedIndex <> -1 Then
            ' SelectedItem is used here rather than the index, because this combo holds one more
            ' entry than PaperSizes. The source and resolution combos match their collections one
            ' to one, so their indexes line up.
            Me.PrinterDocument1.DefaultPageSettings.PaperSize = CType(Me.comboPaperSize.SelectedItem, PaperSize)
        End If

        'Set the PaperSource
        If Me.comboPaperSource.SelectedIndex <> -1 Then
            Me.PrinterDocument1.DefaultPageSettings.PaperSource = Me.PrinterDocument1.PrinterSettings.PaperSources.Item(Me.comboPaperSource.SelectedIndex)
        End If

        If Me.comboPrintResolution.SelectedIndex <> -1 Then
            Me.PrinterDocument1.DefaultPageSettings.PrinterResolution = Me.PrinterDocument1.PrinterSettings.PrinterResolutions.Item(Me.comboPrintResolution.SelectedIndex)
        End If


        AddHandler Me.PrinterDocument1.PrintPage, AddressOf ImprimePrueba
        Me.PrinterDocument1.Print()
        Me.PrinterDocument1.Dispose()

        RawPrinterHelper.SendStringToPrinter(impresora, vbLf)
    End Sub
    Private Sub ImprimePrueba(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' Centers the logo across the printable width: with a width of 276 and a logo 176 wide, x
        ' = 138 - 88 = 50.
        Dim new_x As Single = (e.PageSettings.PrintableArea.Width / 2) - (im.Width / 2)
        e.Graphics.DrawImage(im, new_x, 0)

        Dim fuente As System.Drawing.Font = New Font("Arial", 9, FontStyle.Regular)
        Dim altolg As Single = 0
        Try
            If IsNothing(im) = False Then
                ' The text starts 30 units above the logo's bottom edge, so a logo 100 high gives
                ' y = 70. With no logo, the text prints at the top.
                altolg = im.Height - 30
            End If
        Catch ex As Exception

        End Try
        e.Graphics.DrawString("Hola", fuente, Brushes.Black, 0, altolg)
    End Sub

    Public Sub CortarTicket(impresora As String, secuencia As String, puerto As String)
        Dim dat1 As String = ""
        Dim dat2 As String = ""
        Dim dat3 As String = ""
        Dim dat4 As String = ""
        Dim dat5 As String = ""
        ' Only the first five fields are read and any extras are ignored.
        If UBound(Split(secuencia, "|")) >= 0 Then
            dat1 = Split(secuencia, "|")(0)
        End If
        If UBound(Split(secuencia, "|")) >= 1 Then
            dat2 = Split(secuencia, "|")(1)
        End If
        If UBound(Split(secuencia, "|")) >= 2 Then
            dat3 = Split(secuencia, "|")(2)
        End If
        If UBound(Split(secuencia, "|")) >= 3 Then
            dat4 = Split(secuencia, "|")(3)
        End If
        If UBound(Split(secuencia, "|")) >= 4 Then
            dat5 = Split(secuencia, "|")(4)
        End If

        ' Missing or empty fields give Val = 0, so the sequence always has five characters; "7|9"
        ' sends Chr(7), Chr(9) and three Chr(0).
        Dim seq As String = Chr(CInt(Val(dat1))) & Chr(CInt(Val(dat2))) &
                            Chr(CInt(Val(dat3))) & Chr(CInt(Val(dat4))) & Chr(CInt(Val(dat5)))

        ' Sends to the impresora parameter, not to the form's field of the same name.
        RawPrinterHelper.SendStringToPrinter(impresora, seq)
    End Sub
End Class
