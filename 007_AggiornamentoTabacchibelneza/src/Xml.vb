Imports System
Imports System.Xml

Public Class Xml

#Region "GLOBAL"
    Private _percorsoFile As String

    Private _xmlDoc As XmlDocument

#End Region

#Region "Publics"

    ''' <summary>
    ''' Must run before GetValue or SetValue. The path is stored only after Load succeeds.
    ''' </summary>
    Public Sub HandlerXml(ByVal percorsoFile As String)
        Try

            ''Carica il file xml specificato
            _xmlDoc = New XmlDocument
            ' With no resolver, Load does not fetch external DTDs or entities the file refers to.
            _xmlDoc.XmlResolver = Nothing
            _xmlDoc.Load(percorsoFile)

            ''Salva il percorso per poi modificare il file
            _percorsoFile = percorsoFile

        Catch ex As Exception
            ''Lancio l'eccezzione a chi chiama questo metodo
            Throw ex
        End Try
    End Sub

    Public Function GetValue(ByVal queryXPath As String) As String
        Dim returnValue As String = ""
        Try

            ' With no document loaded the result stays empty. A query matching no node throws
            ' instead.
            If Not IsNothing(_xmlDoc) Then
                ''cerca il nodo attraverso Xpath restituendo il primo nodo che risponde
                ''alla ricerca
                Dim nodo As XmlNode = _xmlDoc.SelectSingleNode(queryXPath)

                ''recupera e restituisce il valore del nodo trovato
                returnValue = nodo.InnerText.Trim()

            End If

        Catch ex As Exception
            ''Lancio l'eccezzione a chi chiama questo metodo
            Throw ex
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Each call writes the whole document back to the loaded file.
    ''' </summary>
    Public Sub SetValue(ByVal queryXPath As String, ByVal nuovoValore As String)
        Try

            If Not IsNothing(_xmlDoc) Then
                ''cerca il nodo attraverso Xpath
                Dim nodo As XmlNode = _xmlDoc.SelectSingleNode(queryXPath)

                ''Modifico il valore del nodo trovato
                nodo.InnerText = nuovoValore

            End If

            ''Salvo le modifice al file
            _xmlDoc.Save(_percorsoFile)

        Catch ex As Exception
            ''Lancio l'eccezzione a chi chiama questo metodo
            Throw ex
        End Try
    End Sub

#End Region
End Class
