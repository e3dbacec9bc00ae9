Imports System.Xml

Public Class Xml
    ''''Gestisce un oggetto XML permettendo la lettura e l'aggiornamento di qualsiasi tag
    ''''del documento
    Private _percorsoFile As String
    ''' <summary>
    ''' Holds the document loaded by HandlerXml. GetValue and SetValue work on this copy in memory.
    ''' </summary>
    Private _xmlDoc As XmlDocument

    ''' <summary>
    ''' Inizializza l'oggetto caricando il documento XML specificato
    ''' </summary>
    ''' <param name="percorsoFile">Il percorso del documento</param>
    Public Sub HandlerXml(ByVal percorsoFile As String)
        Try
            _xmlDoc = New XmlDocument
            _xmlDoc.Load(percorsoFile)
            ' The path is stored only after a successful load. SetValue saves to it.
            _percorsoFile = percorsoFile
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Restituisce il valore del tag XML specificato
    ''' </summary>
    '''<param name="queryXPath">Query che rappresenta il path al tag</param>
    ''' <example>
    ''' HandlerXml("C:\XMLDoc.xml")
    ''' GetValue("root/nodo1/nodo2")
    ''' </example>
    Public Function GetValue(ByVal queryXPath As String) As String
        Dim str As String = ""
        Try
            ' With no document loaded, an empty string is returned.
            If Not IsNothing(_xmlDoc) Then
                Dim nodo As XmlNode
                nodo = _xmlDoc.SelectSingleNode(queryXPath)
                ' A query matching no node throws here. The result is the node's text with
                ' surrounding spaces trimmed.
                str = nodo.InnerText.Trim
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return str
    End Function

    ''' <summary>
    ''' Aggiorna il tag XML specificato ed effettua il salvataggio del documento XML
    ''' </summary>
    Public Sub SetValue(ByVal queryXPath As String, ByVal nuovoValore As String)
        Try
            If Not IsNothing(_xmlDoc) Then
                Dim nodo As XmlNode
                nodo = _xmlDoc.SelectSingleNode(queryXPath)
                nodo.InnerText = nuovoValore
                ' Saving rewrites the whole document at the path given to HandlerXml.
                _xmlDoc.Save(_percorsoFile)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
