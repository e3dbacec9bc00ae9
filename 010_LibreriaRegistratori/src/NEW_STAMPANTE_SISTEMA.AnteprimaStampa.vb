Imports System.Drawing

Partial Class NEW_STAMPANTE_SISTEMA

    Partial Public Class GestioneGrafica

        ''' <summary>
        ''' Draws the queued rows on one page, top to bottom, in page units. Each text row is drawn
        ''' in its own font, alignment and brush, inside its sheet width; a row added with
        ''' disattivaAvanzamento keeps the line, so the next row (an amount aligned Far) shares it.
        ''' A row with a cursor position starts there, a row with a rectangle is drawn in it. Rows
        ''' in the sheet colour (the white "ç" rows) are drawn in reverse on a black band. With
        ''' anteprima the page is first filled with the sheet colour.
        ''' </summary>
        Private Sub ANTEPRIMA_STAMPA(ByVal pagina As Integer, ByVal sender As Object, ByVal g As Graphics, ByVal anteprima As Boolean)
            Dim y As Single = 0
            Try
                If anteprima Then g.Clear(_sfondoFoglio)
                If IsNothing(_matGraphicsObj) Then Return
                For Each oggetto As oggettoGrafico In _matGraphicsObj
                    If Not oggetto.attivo Then Continue For
                    Dim fontRiga As Font = If(IsNothing(oggetto.fontTesto), _defaultFont, oggetto.fontTesto)
                    Dim altezza As Single = fontRiga.GetHeight(g)
                    Select Case oggetto.tipoOggetto
                        Case TipiOggetto.TESTO
                            Dim x As Single = 0
                            If oggetto.impostaCursore Then
                                x = oggetto.posizioneCursore.X
                                y = oggetto.posizioneCursore.Y
                            End If
                            Dim area As New RectangleF(x, y, CSng(oggetto.larghezzaFoglio) - x, altezza)
                            If oggetto.rettangoloTesto.Width > 0 AndAlso oggetto.rettangoloTesto.Height > 0 Then
                                area = oggetto.rettangoloTesto
                            End If
                            Dim pennello As Brush = If(IsNothing(oggetto.pennelloTesto), _defaultColore, oggetto.pennelloTesto)
                            If TypeOf pennello Is SolidBrush AndAlso DirectCast(pennello, SolidBrush).Color.ToArgb() = _sfondoFoglio.ToArgb() Then
                                g.FillRectangle(Brushes.Black, area)
                            End If
                            Using formato As New StringFormat(StringFormatFlags.NoWrap)
                                formato.Alignment = oggetto.allineamentoTesto
                                formato.Trimming = StringTrimming.None
                                g.DrawString(oggetto.stringaTesto, fontRiga, pennello, area, formato)
                            End Using
                            If Not oggetto.disattivaAvanzamento Then y += altezza
                        Case TipiOggetto.LINEA_SEPARATRICE
                            Dim penna As Pen = If(IsNothing(oggetto.pennaGrafica), _defaultColoreGrafica, oggetto.pennaGrafica)
                            g.DrawLine(penna, 0, y + altezza / 2, CSng(oggetto.larghezzaFoglio), y + altezza / 2)
                            y += altezza
                    End Select
                Next
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

    End Class

End Class
