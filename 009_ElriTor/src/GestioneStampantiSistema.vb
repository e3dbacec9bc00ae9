Imports System.Drawing.Printing
Imports System.Xml


Public Class SostitutoHandlerXml
    ''' <summary>
    ''' Percorso del file xml
    ''' </summary>
    Dim _pathFile As String

    ''' <summary>
    ''' Documento
    ''' </summary>
    Dim _xmlDoc As System.Xml.XmlDocument

    Public Sub New(ByVal docXmlPath As String)
        Try
            'Carico il documento xml
            _xmlDoc = New System.Xml.XmlDocument
            _xmlDoc.Load(docXmlPath)
            ' The path is stored only after the file has loaded without error.
            _pathFile = docXmlPath
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Restituisce il valore del nodo
    ''' specificato dal path xml specificato
    ''' </summary>
    ''' <param name="queryXPath">percorso che individua il nodo</param>
    ''' <returns>Valore del nodo</returns>
    Public Function GetValue(ByVal queryXPath As String) As String
        Dim valore As String = ""
        Dim n As System.Xml.XmlNode
        Try
            If Not IsNothing(_xmlDoc) Then
                'Leggo la lista dei nodi che contengono i dati da leggere
                Dim nl As XmlNodeList = _xmlDoc.SelectNodes(queryXPath)
                ' Only the first matching node is read. If no node matches, the empty default is
                ' returned.
                For Each n In nl
                    valore = n.InnerText
                    Exit For
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return valore
    End Function

    ''' <summary>
    ''' Imposta il valore specificato nel nodo xml
    ''' identificato da queryXPath 
    ''' </summary>
    ''' <param name="queryXPath">Percorso che identifica il nodo nel documento</param>
    ''' <param name="nuovoValore">Nuovo Valore da inserire nel nodo</param>
    Public Sub SetValue(ByVal queryXPath As String, ByVal nuovoValore As String)
        Try
            If Not IsNothing(_xmlDoc) Then
                'Cerco il nodo e imposto il valore
                Dim nodo As XmlNode
                ' If the path matches no node, the result is Nothing and the next line raises an
                ' exception before anything is saved. An empty element has no text node: its text
                ' is then set on the element itself.
                nodo = _xmlDoc.SelectSingleNode(queryXPath)
                If nodo Is Nothing AndAlso queryXPath.EndsWith("/text()") Then nodo = _xmlDoc.SelectSingleNode(queryXPath.Substring(0, queryXPath.Length - 7))
                nodo.InnerText = nuovoValore
            End If
            ' The whole document is written back to the file on every call, so each change is
            ' stored at once.
            _xmlDoc.Save(_pathFile)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class

Public Class GestioneStampantiSistema
    Implements IDisposable
    ''' <summary>
    ''' Oggetto per la stampa
    ''' </summary>
    Dim WithEvents _docToPrint As PrintDocument

    ''' <summary>
    ''' Carattere da utilizzare per la stampa
    ''' </summary>
    Dim _fontStampa As System.Drawing.Font

    ''' <summary>
    ''' Stringhe da stampare
    ''' </summary>
    Dim _matriceStringhe() As String

    ''' <summary>
    ''' Costruttore
    ''' </summary>
    ''' <param name="nomeStampanteSistema">Nome della stampante di sistema</param>
    ''' <param name="fontDiStampaName">Font di stampa</param>
    ''' <param name="fontDiStampaSize">Dimensioni del carattere</param>
    ''' <param name="fontDiStampaStile">Stile del carattere</param>
    ''' <param name="matriceStringhe">Array di stringhe da stampare</param>
    Public Sub New(ByVal nomeStampanteSistema As String, ByVal fontDiStampaName As String, ByVal fontDiStampaSize As Single, ByVal fontDiStampaStile As FontStyle, ByVal matriceStringhe As String())
        Try
            _docToPrint = New PrintDocument
            'Imposto il nome della stampante di sistema
            _docToPrint.PrinterSettings.PrinterName = nomeStampanteSistema
            _fontStampa = New Font(fontDiStampaName, fontDiStampaSize, fontDiStampaStile)
            _matriceStringhe = matriceStringhe
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Procedura di stampa del documento
    ''' </summary>
    Public Sub Stampa()
        Try
            _docToPrint.Print()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' All lines are drawn on a single page. HasMorePages is never set, so the print job ends after
    ''' this call.
    ''' </summary>
    Private Sub ElaboraStampaDocumento(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _docToPrint.PrintPage
        Try
            Dim posiz As New Point(0, 0)
            Dim numeroDiStringa As Integer = 0

            ' An empty array gives UBound -1, so nothing is drawn. A Nothing array raises an
            ' exception here.
            For ctrStringa As Integer = 0 To (UBound(_matriceStringhe))
                e.Graphics.DrawString(_matriceStringhe(ctrStringa), _fontStampa, Brushes.Black, posiz)
                numeroDiStringa = numeroDiStringa + 1
                ' The next line sits one font height below the previous one. With a height of 15,
                ' the third line starts at Y = 30.
                posiz.Y = _fontStampa.Height * numeroDiStringa
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Rilascia il carattere e il documento di stampa
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If _fontStampa IsNot Nothing Then _fontStampa.Dispose()
        If _docToPrint IsNot Nothing Then _docToPrint.Dispose()
    End Sub

End Class
