''' <summary>
''' Writes fixed text templates into text files in fixed folders, one ScriviFile call per output
''' line, to build a form-layout XML file, lines of VB source that apply that layout, and
''' text-binding and dictionary lines. The XML writers must be called in order:
''' ScriviIntestazioneXML opens the parametri and controlli elements, ScriviXMLperControllo adds one
''' controllo element per call, and ScriviCodaXML closes both. The RIDISEGNA writers follow the same
''' pattern: the header emits Me.SuspendLayout() and the tail emits the matching Me.ResumeLayout().
''' SvuotaFileBuffer passes an empty string to RiscriviFile for the control-list file and the
''' dictionary file.
''' </summary>
Public Module TMP

#Region "XML controlli"
    ''' <summary>
    ''' Every argument is concatenated as given, with no XML escaping, so values must already be
    ''' valid XML text; a title holding "&amp;" or "&lt;" would be written unchanged. This header
    ''' takes H before W, while ScriviXMLperControllo takes W before H.
    ''' </summary>
    Sub ScriviIntestazioneXML(ByVal nomeForm As String, ByVal res As String, ByVal X As String, ByVal Y As String, ByVal title As String, ByVal H As String, ByVal W As String)
        Dim nomePath As String = "C:\"
        Dim nomeFile As String = "XML.txt"
        Dim daScrivere As String = ""
        daScrivere = "<?xml version=""1.0""?>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "<parametri>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        ' res goes into the resizable attribute exactly as passed, for example "true" or "false";
        ' nothing checks it.
        daScrivere = "  <visuali nome=""" & nomeForm & """ resizable=""" & res & """>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "    <location x=""" & X & """ y=""" & Y & """ />"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "    <title>" & title & "</title>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "    <height>" & H & "</height>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "    <width>" & W & "</width>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "  </visuali>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        ' The controlli element is left open so that the following ScriviXMLperControllo calls
        ' nest inside it; only ScriviCodaXML closes it.
        daScrivere = "  <controlli>"
        ScriviFile(nomePath, nomeFile, daScrivere)
    End Sub

    ''' <summary>
    ''' Writes one controllo element, always marked valid="true", in the order x, y, width, height;
    ''' it is meant to be called once per control between the header and the tail.
    ''' </summary>
    Sub ScriviXMLperControllo(ByVal nomeControllo As String, ByVal X As String, ByVal Y As String, ByVal W As String, ByVal H As String, ByVal tooltipControllo As String, ByVal immagineControllo As String, ByVal testoControllo As String)
        Dim nomePath As String = "C:\"
        Dim nomeFile As String = "XML.txt"
        Dim daScrivere As String = ""
        daScrivere = "    <controllo nome=""" & nomeControllo & """ valid=""true"">"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <x>" & X & "</x>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <y>" & Y & "</y>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <width>" & W & "</width>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <height>" & H & "</height>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        ' Only the tooltip is lowercased, so "Salva" is written as "salva". A Nothing tooltip
        ' makes ToLower throw a NullReferenceException before this line is written.
        daScrivere = "      <tooltip>" & tooltipControllo.ToLower() & "</tooltip>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <image>" & immagineControllo & "</image>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <text>" & testoControllo & "</text>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "    </controllo>"
        ScriviFile(nomePath, nomeFile, daScrivere)
    End Sub

    ''' <summary>
    ''' Must be the last XML call: it closes controlli and parametri, and between them it writes two
    ''' pannello templates with empty attributes, each holding three blank controllo placeholders.
    ''' </summary>
    Sub ScriviCodaXML()
        Dim nomePath As String = "C:\"
        Dim nomeFile As String = "XML.txt"
        Dim daScrivere As String = ""
        daScrivere = "    <!-- eccetera -->"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "  </controlli>"
        ScriviFile(nomePath, nomeFile, daScrivere)

        ' These placeholder controllo entries have no valid attribute and list height before
        ' width, unlike the entries written by ScriviXMLperControllo.
        daScrivere = "  <pannello nome="""" x="""" y="""" height="""" width="""">"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "    <!-- controlli sul pannello -->"
        ScriviFile(nomePath, nomeFile, daScrivere)

        daScrivere = "    <controllo nome="""">"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <x></x>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <y></y>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <height></height>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <width></width>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <tooltip></tooltip>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <image></image>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <text></text>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "    </controllo>"
        ScriviFile(nomePath, nomeFile, daScrivere)

        daScrivere = "    <controllo nome="""">"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <x></x>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <y></y>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <height></height>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <width></width>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <tooltip></tooltip>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <image></image>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <text></text>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "    </controllo>"
        ScriviFile(nomePath, nomeFile, daScrivere)

        daScrivere = "    <controllo nome="""">"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <x></x>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <y></y>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <height></height>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <width></width>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <tooltip></tooltip>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <image></image>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <text></text>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "    </controllo>"
        ScriviFile(nomePath, nomeFile, daScrivere)

        daScrivere = "    <!-- eccetera -->"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "  </pannello>"
        ScriviFile(nomePath, nomeFile, daScrivere)

        daScrivere = "  <pannello nome="""" x="""" y="""" height="""" width="""">"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "    <!-- controlli sul pannello -->"
        ScriviFile(nomePath, nomeFile, daScrivere)

        daScrivere = "    <controllo nome="""">"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <x></x>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <y></y>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <height></height>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <width></width>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <tooltip></tooltip>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <image></image>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <text></text>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "    </controllo>"
        ScriviFile(nomePath, nomeFile, daScrivere)

        daScrivere = "    <controllo nome="""">"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <x></x>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <y></y>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <height></height>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <width></width>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <tooltip></tooltip>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <image></image>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <text></text>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "    </controllo>"
        ScriviFile(nomePath, nomeFile, daScrivere)

        daScrivere = "    <controllo nome="""">"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <x></x>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <y></y>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <height></height>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <width></width>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <tooltip></tooltip>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <image></image>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "      <text></text>"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "    </controllo>"
        ScriviFile(nomePath, nomeFile, daScrivere)

        daScrivere = "    <!-- eccetera -->"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "  </pannello>"
        ScriviFile(nomePath, nomeFile, daScrivere)

        daScrivere = "  <!-- eccetera per altri pannelli-->"
        ScriviFile(nomePath, nomeFile, daScrivere)
        ' Closes the root element opened in ScriviIntestazioneXML; the output is well-formed only
        ' if the header was written first in the same file.
        daScrivere = "</parametri>"
        ScriviFile(nomePath, nomeFile, daScrivere)
    End Sub
#End Region

#Region "Codice di riscrittura Ridisegna"
    ''' <summary>
    ''' Writes VB statements as text, not executable code. The doubled quotes inside the literals
    ''' become single quotes in the output, and the form name is the literal placeholder
    ''' NOMEDELLAFORM, written unchanged because no argument replaces it.
    ''' </summary>
    Sub ScriviIntestazioneRidisegna()
        Dim nomePath As String = "C:\"
        Dim nomeFile As String = "RIDISEGNA.txt"
        Dim daScrivere As String = ""

        daScrivere = "            'imposta le dimensioni e la posizione della finestra"
        ScriviFile(nomePath, nomeFile, daScrivere)
        ' The generated statement reads width, then height, from the visuali node, parses each
        ' with Double.Parse, and scales it with adattaPerRisoluzione before building the Size.
        daScrivere = "            Me.Size = New Size(adattaPerRisoluzione(Double.Parse(Me._handFileXml.GetValue(""//parametri/visuali[@nome='NOMEDELLAFORM']/width/text()"")), _schermo.Schermo), adattaPerRisoluzione(Double.Parse(Me._handFileXml.GetValue(""//parametri/visuali[@nome='NOMEDELLAFORM']/height/text()"")), _schermo.Schermo))"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "            Me.Location = New Point(adattaPerRisoluzione(Double.Parse(Me._handFileXml.GetValue(""//parametri/visuali[@nome='NOMEDELLAFORM']/location/@x"")), _schermo.Schermo), adattaPerRisoluzione(Double.Parse(Me._handFileXml.GetValue(""//parametri/visuali[@nome='NOMEDELLAFORM']/location/@y"")), _schermo.Schermo))"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = ""
        ScriviFile(nomePath, nomeFile, daScrivere)
        ' The generated SuspendLayout must be matched by the ResumeLayout that ScriviCodaRIDISEGNA
        ' emits, so the two calls belong to the same run.
        daScrivere = "            Me.SuspendLayout()"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = ""
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "            'disegna i controlli sulla superficie del form"
        ScriviFile(nomePath, nomeFile, daScrivere)
    End Sub

    Sub ScriviRIDISEGNAperControllo(ByVal nC As String)
        Dim nomePath As String = "C:\"
        Dim nomeFile As String = "RIDISEGNA.txt"
        Dim daScrivere As String = ""
        daScrivere = "            Me.ConfiguraControllo(" & nC & ", """ & nC & """, Me._handFileXml.GetValue(""//parametri/controlli/controllo[@nome='"" & """ & nC & """ & ""']/image/text()""))"
        ScriviFile(nomePath, nomeFile, daScrivere)
    End Sub

    ''' <summary>
    ''' The generated line starts with a dot, which in VB only compiles inside a With block. nC =
    ''' "Me" gives ".text = _DG(MSGPREFX &amp; "")", and any other name, such as "lblX", gives
    ''' ".lblX.text = _DG(MSGPREFX &amp; "")", with an empty key.
    ''' </summary>
    Sub ScriviCTRLTEXTperControllo(ByVal nC As String)
        Dim nomePath As String = "C:\Users\Operatore\Desktop\"
        Dim nomeFile As String = "ELENCO CONTROLLI.txt"
        Dim daScrivere As String = ""
        If nC = "Me" Then
            daScrivere = ".text = _DG(MSGPREFX & """")"
        Else
            daScrivere = "." & nC & ".text = _DG(MSGPREFX & """")"
        End If
        ScriviFile(nomePath, nomeFile, daScrivere)
    End Sub

    ''' <summary>
    ''' Covers only the control-list and ADDDIC files, the two written by ScriviCTRLTEXTperControllo
    ''' and SCRIVIChiaveDizionario; the XML and RIDISEGNA files are not passed to RiscriviFile here.
    ''' </summary>
    Sub SvuotaFileBuffer()
        Dim nomePath As String = "C:\Users\Operatore\Desktop\"
        Dim nomeFile As String = "ELENCO CONTROLLI.txt"
        RiscriviFile(nomePath, nomeFile, "")
        nomePath = "C:\Users\Operatore\Desktop\"
        nomeFile = "ADDDIC.txt"
        RiscriviFile(nomePath, nomeFile, "")
    End Sub

    ''' <summary>
    ''' Same as the one-argument overload, except that the key is placed inside the quotes. For nC =
    ''' "lblTot" and chiave = "TOT" the output is ".lblTot.text = _DG(MSGPREFX &amp; "TOT")".
    ''' </summary>
    Sub ScriviCTRLTEXTperControllo(ByVal nC As String, ByVal chiave As String)
        Dim nomePath As String = "C:\Users\Operatore\Desktop\"
        Dim nomeFile As String = "ELENCO CONTROLLI.txt"
        Dim daScrivere As String = ""
        If nC = "Me" Then
            daScrivere = ".text = _DG(MSGPREFX & """ & chiave & """)"
        Else
            daScrivere = "." & nC & ".text = _DG(MSGPREFX & """ & chiave & """)"
        End If
        ScriviFile(nomePath, nomeFile, daScrivere)
    End Sub

    ''' <summary>
    ''' Builds a four-line DIZIONARIO block with vbCrLf and writes it in a single ScriviFile call.
    ''' Key and value are not escaped, and no root element is written around the blocks.
    ''' </summary>
    Sub SCRIVIChiaveDizionario(ByVal chiave As String, ByVal valore As String)
        Dim nomePath As String = "C:\Users\Operatore\Desktop\"
        Dim nomeFile As String = "ADDDIC.txt"
        Dim daScrivere As String = "  <DIZIONARIO>" & vbCrLf & "    <Chiave>" & chiave & "</Chiave>" & vbCrLf & "    <Valore>" & valore & "</Valore>" & vbCrLf & "  </DIZIONARIO>"
        ScriviFile(nomePath, nomeFile, daScrivere)
    End Sub

    ''' <summary>
    ''' Writes a blank line, the ResumeLayout statement and another blank line, closing the layout
    ''' section that ScriviIntestazioneRidisegna opened.
    ''' </summary>
    Sub ScriviCodaRIDISEGNA()
        Dim nomePath As String = "C:\"
        Dim nomeFile As String = "RIDISEGNA.txt"
        Dim daScrivere As String = ""
        daScrivere = ""
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = "            Me.ResumeLayout()"
        ScriviFile(nomePath, nomeFile, daScrivere)
        daScrivere = ""
        ScriviFile(nomePath, nomeFile, daScrivere)
    End Sub
#End Region

End Module
