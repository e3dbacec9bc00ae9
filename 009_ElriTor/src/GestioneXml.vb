' Reads or replaces the text of a single node, chosen by an XPath query, in an XML file that is
' loaded in full on each call.
Imports System.Xml

Public Module GestioneXml

    Public Function GetValoreXML(ByVal percorsoFile As String, ByVal queryXPath As String) As String
        GetValoreXML = ""
        Dim docXml As System.Xml.XmlDocument
        Try

            docXml = New XmlDocument
            ' With no resolver, external DTDs and entities referenced by the file are not fetched.
            docXml.XmlResolver = Nothing
            docXml.Load(percorsoFile)

            If Not IsNothing(docXml) Then
                ' Only the first matching node is used; the query must match one, otherwise the
                ' call throws.
                Dim nodo As XmlNode = docXml.SelectSingleNode(queryXPath)
                GetValoreXML = nodo.InnerText
                nodo = Nothing
            End If

            docXml = Nothing

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Public Sub SetValoreXML(ByVal percorsoFile As String, ByVal queryXPath As String, ByVal nuovoValore As String)
        Dim docXml As System.Xml.XmlDocument
        Try
            docXml = New XmlDocument
            docXml.XmlResolver = Nothing
            docXml.Load(percorsoFile)
            If (Not IsNothing(docXml)) Then
                Dim nodo As XmlNode = docXml.SelectSingleNode(queryXPath)
                nodo.InnerText = nuovoValore
                nodo = Nothing
            End If

            ' The whole document is written back to the same path, replacing the file.
            docXml.Save(percorsoFile)

            docXml = Nothing

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

End Module
