Imports ElriTor

Partial Public Class Planning
    Inherits System.Windows.Forms.UserControl

#Region "Private"


#End Region

#Region "Sub"


#End Region

#Region "Metodi"

    ''' <summary>
    ''' Applies the planner layout from the XML held in _handFileXml. The steps run in this order:
    ''' the four day-state pictures, the month labels and scroll buttons, the four panels' position
    ''' and size, _lbl01 to _lbl31, then the 31 day cells of each panel. The first exception stops
    ''' every later step, so anything after the failing line keeps what it had before the call. On
    ''' success errCode keeps the value the caller passed in, because only the handler writes it.
    ''' </summary>
    Private Sub RidisegnaForm(ByRef errCode As Int16, ByVal resolution As ElriTor.Values.Risoluzione)
        ' A single Try covers every step, so one bad entry leaves the planner partly configured
        ' instead of skipping only that entry. A missing image file or a non-numeric panel
        ' attribute is enough.
        Try
            'carico le pictureBox e la Panel
            Dim percorso As String = ""

            ' The four state pictures are stored in fields and are not assigned to any control in
            ' this method.
            percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pictureGenerica']/imagePictureLibera/text()")
            ' VB string comparison treats Nothing as equal to "". A node that returns Nothing and
            ' a node that returns empty text therefore both take the Else branch.
            If percorso <> "" Then
                ' Image.FromFile throws if the file is missing or is not a valid image, and that
                ' aborts the rest of the redraw. It also keeps the file open for as long as the
                ' Image object lives. The final path depends on _schermo.Schermo as well as on the
                ' XML entry.
                _immaginePictureLibera = Image.FromFile(OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
            Else
                ' Assigning Nothing replaces a picture loaded by an earlier redraw. Removing the
                ' entry from the XML therefore takes effect on the next redraw.
                _immaginePictureLibera = Nothing
            End If
            ' The occupied, booked and leaving pictures follow the same rule as the free one: an
            ' empty entry means no picture for that state, and a non-empty one must name a
            ' loadable file.
            percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pictureGenerica']/imagePictureOccupata/text()")
            ' If GetValue returns text made only of spaces, it is not equal to "" under this
            ' comparison, so it takes the Image.FromFile branch and is built into a path like any
            ' other entry.
            If percorso <> "" Then
                ' MakePathForImage receives _schermo.Schermo here just as it did for the free
                ' picture, so the same path rule applies to all four state pictures.
                _immaginePictureOccupata = Image.FromFile(OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
            Else
                ' The occupied field is cleared here even when the free picture above was loaded,
                ' so each state is set on its own and one state may have a picture while another
                ' has none.
                _immaginePictureOccupata = Nothing
            End If
            ' Worked order: if the booked file is missing, the free and occupied fields already
            ' hold their new values, while the booked and leaving fields keep what they held
            ' before the call.
            percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pictureGenerica']/imagePicturePrenotata/text()")
            ' Only the raw XML text is tested here; whether the path built from it points at a
            ' real image is found out only when Image.FromFile throws.
            If percorso <> "" Then
                _immaginePicturePrenotata = Image.FromFile(OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
            Else
                _immaginePicturePrenotata = Nothing
            End If
            ' The leaving picture is the last of the four reads, and no control is touched before
            ' it, so every later step depends on all four picture entries being loadable or empty.
            percorso = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pictureGenerica']/imagePictureUscente/text()")
            ' The entry is tested before any path is built, so an empty entry never reaches
            ' MakePathForImage at all.
            If percorso <> "" Then
                ' Once this load succeeds, none of the four picture paths can stop the redraw any
                ' more; later failures come from control entries or panel attributes.
                _immaginePictureUscente = Image.FromFile(OLD_FUNCTION.MakePathForImage(percorso, _schermo.Schermo))
            Else
                ' On reaching the month labels, each of the four state fields holds either an
                ' Image loaded in this call or Nothing, matching the current XML.
                _immaginePictureUscente = Nothing
            End If

            ' The name string must equal both the @nome in the XPath and the field it is passed
            ' with. A mismatch would configure one control with another control's entry. The image
            ' text is passed exactly as read, so unlike the state pictures above, an empty entry
            ' is not filtered out here.
            ConfiguraControllo(_lblMese01, "_lblMese01", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblMese01']/image/text()"))
            ' The month labels go in order 01 to 04, and each call runs its own query against the
            ' document; no result from an earlier line is reused.
            ConfiguraControllo(_lblMese02, "_lblMese02", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblMese02']/image/text()"))
            ' The label name appears three times on each line: field, string and XPath filter.
            ' Copying a line to add a label means changing all three together.
            ConfiguraControllo(_lblMese03, "_lblMese03", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblMese03']/image/text()"))
            ' _lblMese04 is the last month label and runs before the scroll buttons, so a throw
            ' from this call leaves _bnUp and _bnDown as they were.
            ConfiguraControllo(_lblMese04, "_lblMese04", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblMese04']/image/text()"))
            ' _bnUp uses the same three-argument form as the labels, so its entry is read from
            ' //parametri/controlli beside theirs and not from any pannello node.
            ConfiguraControllo(_bnUp, "_bnUp", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnUp']/image/text()"))
            ' The panel geometry that follows reads only the pannello attributes and
            ' _schermo.Schermo, so nothing configured in the calls above feeds into it.
            ConfiguraControllo(_bnDown, "_bnDown", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnDown']/image/text()"))

            ' Each value is read as text, parsed, scaled for the current screen by
            ' adattaPerRisoluzione, then converted with CInt. Double.Parse uses the machine's
            ' current culture, so the decimal separator in the XML must match the regional
            ' settings. An empty or non-numeric value throws and ends the redraw here, before
            ' _lbl01 or any day cell is configured. CInt rounds half to even: 12.5 becomes 12,
            ' 13.5 becomes 14 and 12.6 becomes 13.
            _panel01.Location = New System.Drawing.Point(CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel01']/@x")), _schermo.Schermo)), CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel01']/@y")), _schermo.Schermo)))
            ' Width and height go through the same parse, scale and CInt steps as x and y. CInt
            ' throws OverflowException if a scaled value falls outside the Int32 range, and no
            ' other range check is made here.
            _panel01.Size = New System.Drawing.Size(CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel01']/@width")), _schermo.Schermo)), CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel01']/@height")), _schermo.Schermo)))
            ' The geometry XPath starts with //pannello, so it matches a pannello element anywhere
            ' in the file. The day cells below are looked up only under //parametri/pannello.
            _panel02.Location = New System.Drawing.Point(CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel02']/@x")), _schermo.Schermo)), CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel02']/@y")), _schermo.Schermo)))
            ' Size is assigned after Location as a separate statement, so an unparsable _panel02
            ' width leaves the panel at its new position but with its previous size.
            _panel02.Size = New System.Drawing.Size(CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel02']/@width")), _schermo.Schermo)), CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel02']/@height")), _schermo.Schermo)))
            ' The attribute names are lower-case x, y, width and height, and XPath matching is
            ' case-sensitive, so an attribute written as Width or X is not found by these queries.
            _panel03.Location = New System.Drawing.Point(CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel03']/@x")), _schermo.Schermo)), CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel03']/@y")), _schermo.Schermo)))
            ' Size takes width first and height second, matching the order of the two attribute
            ' reads; swapping them would transpose the panel's dimensions.
            _panel03.Size = New System.Drawing.Size(CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel03']/@width")), _schermo.Schermo)), CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel03']/@height")), _schermo.Schermo)))
            ' Worked example: if adattaPerRisoluzione returns 0.5 for x, CInt gives 0, while 1.5
            ' gives 2, so half-pixel values go to the even neighbour rather than always up.
            _panel04.Location = New System.Drawing.Point(CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel04']/@x")), _schermo.Schermo)), CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel04']/@y")), _schermo.Schermo)))
            ' This is the last of eight geometry assignments; reaching the next line means all
            ' sixteen attribute reads for the four panels parsed and scaled without an exception.
            _panel04.Size = New System.Drawing.Size(CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel04']/@width")), _schermo.Schermo)), CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panel04']/@height")), _schermo.Schermo)))

            ' There is one controllo entry per label, _lbl01 to _lbl31, under
            ' //parametri/controlli. Adding or removing a label means changing both this list and
            ' the XML.
            ConfiguraControllo(_lbl01, "_lbl01", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl01']/image/text()"))
            ' The @nome text must match the string exactly, zero padding included: an XML entry
            ' named _lbl2 would not be selected by the filter '_lbl02'.
            ConfiguraControllo(_lbl02, "_lbl02", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl02']/image/text()"))
            ConfiguraControllo(_lbl03, "_lbl03", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl03']/image/text()"))
            ConfiguraControllo(_lbl04, "_lbl04", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl04']/image/text()"))
            ' The label calls do not depend on one another; their order matters only in deciding
            ' which labels are left unconfigured when one of the calls throws.
            ConfiguraControllo(_lbl05, "_lbl05", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl05']/image/text()"))
            ConfiguraControllo(_lbl06, "_lbl06", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl06']/image/text()"))
            ConfiguraControllo(_lbl07, "_lbl07", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl07']/image/text()"))
            ' Each name sits inside single quotes in the XPath, so a control name containing an
            ' apostrophe would end the literal early; none of the names here contains one.
            ConfiguraControllo(_lbl08, "_lbl08", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl08']/image/text()"))
            ConfiguraControllo(_lbl09, "_lbl09", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl09']/image/text()"))
            ConfiguraControllo(_lbl10, "_lbl10", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl10']/image/text()"))
            ConfiguraControllo(_lbl11, "_lbl11", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl11']/image/text()"))
            ConfiguraControllo(_lbl12, "_lbl12", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl12']/image/text()"))
            ConfiguraControllo(_lbl13, "_lbl13", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl13']/image/text()"))
            ' Each label call reads only its own entry, so changing the XML for _lbl14 alters no
            ' other label configured by this method.
            ConfiguraControllo(_lbl14, "_lbl14", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl14']/image/text()"))
            ConfiguraControllo(_lbl15, "_lbl15", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl15']/image/text()"))
            ' Worked example: if the call for _lbl16 throws, _lbl01 to _lbl15 already have their
            ' new settings, _lbl16 to _lbl31 keep their old ones, and none of the 124 day cells is
            ' configured.
            ConfiguraControllo(_lbl16, "_lbl16", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl16']/image/text()"))
            ConfiguraControllo(_lbl17, "_lbl17", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl17']/image/text()"))
            ConfiguraControllo(_lbl18, "_lbl18", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl18']/image/text()"))
            ConfiguraControllo(_lbl19, "_lbl19", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl19']/image/text()"))
            ' The number of labels is fixed at 31 by these lines, one per field; no value in the
            ' XML changes how many label calls run.
            ConfiguraControllo(_lbl20, "_lbl20", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl20']/image/text()"))
            ConfiguraControllo(_lbl21, "_lbl21", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl21']/image/text()"))
            ConfiguraControllo(_lbl22, "_lbl22", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl22']/image/text()"))
            ConfiguraControllo(_lbl23, "_lbl23", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl23']/image/text()"))
            ConfiguraControllo(_lbl24, "_lbl24", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl24']/image/text()"))
            ' _lbl29 to _lbl31 are configured on every redraw just like the rest; nothing in this
            ' method looks at which month is shown or how many days it has.
            ConfiguraControllo(_lbl25, "_lbl25", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl25']/image/text()"))
            ConfiguraControllo(_lbl26, "_lbl26", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl26']/image/text()"))
            ConfiguraControllo(_lbl27, "_lbl27", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl27']/image/text()"))
            ' Each line pairs one field with one name; putting the same name string on two lines
            ' would give two labels the same entry, because their queries would be identical.
            ConfiguraControllo(_lbl28, "_lbl28", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl28']/image/text()"))
            ConfiguraControllo(_lbl29, "_lbl29", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl29']/image/text()"))
            ConfiguraControllo(_lbl30, "_lbl30", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl30']/image/text()"))
            ' After the last label the redraw moves to the day cells, whose entries come from a
            ' different subtree of the XML: the pannello nodes.
            ConfiguraControllo(_lbl31, "_lbl31", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl31']/image/text()"))

            ' Day cells use the overload that also takes the panel name, and their entries sit
            ' under that panel's node rather than under //parametri/controlli. The panel string,
            ' the panel name in the XPath and the Mxx part of the field name must agree: every
            ' _pcbM01Gnn belongs to _panel01. All 31 cells are configured for each panel
            ' regardless of how many days the month has.
            ConfiguraControllo(_pcbM01G01, "_panel01", "_pcbM01G01", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G01']/image/text()"))
            ' The single slash between pannello and controllo requires the cell entry to be a
            ' direct child of the pannello element; an entry nested one level deeper is not
            ' matched.
            ConfiguraControllo(_pcbM01G02, "_panel01", "_pcbM01G02", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G02']/image/text()"))
            ConfiguraControllo(_pcbM01G03, "_panel01", "_pcbM01G03", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G03']/image/text()"))
            ConfiguraControllo(_pcbM01G04, "_panel01", "_pcbM01G04", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G04']/image/text()"))
            ' The panel string is the only extra argument; which XML node supplies the image text
            ' is decided by the XPath written on the same line, not by that string.
            ConfiguraControllo(_pcbM01G05, "_panel01", "_pcbM01G05", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G05']/image/text()"))
            ConfiguraControllo(_pcbM01G06, "_panel01", "_pcbM01G06", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G06']/image/text()"))
            ConfiguraControllo(_pcbM01G07, "_panel01", "_pcbM01G07", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G07']/image/text()"))
            ' With 31 cells per panel and four panels, this part of the method makes 124 calls,
            ' each running its own XPath query.
            ConfiguraControllo(_pcbM01G08, "_panel01", "_pcbM01G08", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G08']/image/text()"))
            ConfiguraControllo(_pcbM01G09, "_panel01", "_pcbM01G09", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G09']/image/text()"))
            ConfiguraControllo(_pcbM01G10, "_panel01", "_pcbM01G10", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G10']/image/text()"))
            ' Each cell name is written out literally rather than built by a loop or index, so a
            ' text search for _pcbM01G10 finds every place this method uses it.
            ConfiguraControllo(_pcbM01G11, "_panel01", "_pcbM01G11", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G11']/image/text()"))
            ConfiguraControllo(_pcbM01G12, "_panel01", "_pcbM01G12", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G12']/image/text()"))
            ConfiguraControllo(_pcbM01G13, "_panel01", "_pcbM01G13", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G13']/image/text()"))
            ConfiguraControllo(_pcbM01G14, "_panel01", "_pcbM01G14", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G14']/image/text()"))
            ' Worked count: if this call throws, the cells after it, G16 to G31 of this panel (16)
            ' and the 93 cells of panels 02 to 04, are not reached: 109 cells in all.
            ConfiguraControllo(_pcbM01G15, "_panel01", "_pcbM01G15", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G15']/image/text()"))
            ConfiguraControllo(_pcbM01G16, "_panel01", "_pcbM01G16", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G16']/image/text()"))
            ConfiguraControllo(_pcbM01G17, "_panel01", "_pcbM01G17", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G17']/image/text()"))
            ConfiguraControllo(_pcbM01G18, "_panel01", "_pcbM01G18", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G18']/image/text()"))
            ConfiguraControllo(_pcbM01G19, "_panel01", "_pcbM01G19", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G19']/image/text()"))
            ConfiguraControllo(_pcbM01G20, "_panel01", "_pcbM01G20", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G20']/image/text()"))
            ' A cell is matched by both the pannello @nome and the controllo @nome, so an entry
            ' called _pcbM01G21 under another panel's node is not picked up here.
            ConfiguraControllo(_pcbM01G21, "_panel01", "_pcbM01G21", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G21']/image/text()"))
            ConfiguraControllo(_pcbM01G22, "_panel01", "_pcbM01G22", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G22']/image/text()"))
            ConfiguraControllo(_pcbM01G23, "_panel01", "_pcbM01G23", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G23']/image/text()"))
            ConfiguraControllo(_pcbM01G24, "_panel01", "_pcbM01G24", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G24']/image/text()"))
            ConfiguraControllo(_pcbM01G25, "_panel01", "_pcbM01G25", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G25']/image/text()"))
            ' The cell calls run in day order G01 to G31 within each panel and panel 01 to 04
            ' overall; the order matters only for which cells stay unconfigured after a throw.
            ConfiguraControllo(_pcbM01G26, "_panel01", "_pcbM01G26", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G26']/image/text()"))
            ConfiguraControllo(_pcbM01G27, "_panel01", "_pcbM01G27", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G27']/image/text()"))
            ConfiguraControllo(_pcbM01G28, "_panel01", "_pcbM01G28", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G28']/image/text()"))
            ConfiguraControllo(_pcbM01G29, "_panel01", "_pcbM01G29", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G29']/image/text()"))
            ConfiguraControllo(_pcbM01G30, "_panel01", "_pcbM01G30", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G30']/image/text()"))
            ' This method passes no position or size to any cell; the only XML value it reads for
            ' each cell is the image text.
            ConfiguraControllo(_pcbM01G31, "_panel01", "_pcbM01G31", _handFileXml.GetValue("//parametri/pannello[@nome='_panel01']/controllo[@nome='_pcbM01G31']/image/text()"))

            ' The second panel follows the same rule: each _pcbM02Gnn entry is read under
            ' _panel02's node.
            ConfiguraControllo(_pcbM02G01, "_panel02", "_pcbM02G01", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G01']/image/text()"))
            ' The panel string and the pannello @nome filter are two separate literals; changing
            ' one without the other hands ConfiguraControllo a panel name that differs from the
            ' node the image text came from.
            ConfiguraControllo(_pcbM02G02, "_panel02", "_pcbM02G02", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G02']/image/text()"))
            ConfiguraControllo(_pcbM02G03, "_panel02", "_pcbM02G03", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G03']/image/text()"))
            ConfiguraControllo(_pcbM02G04, "_panel02", "_pcbM02G04", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G04']/image/text()"))
            ConfiguraControllo(_pcbM02G05, "_panel02", "_pcbM02G05", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G05']/image/text()"))
            ' The second panel's cells are reached only after all 31 calls for the first panel
            ' returned without an exception.
            ConfiguraControllo(_pcbM02G06, "_panel02", "_pcbM02G06", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G06']/image/text()"))
            ConfiguraControllo(_pcbM02G07, "_panel02", "_pcbM02G07", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G07']/image/text()"))
            ConfiguraControllo(_pcbM02G08, "_panel02", "_pcbM02G08", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G08']/image/text()"))
            ConfiguraControllo(_pcbM02G09, "_panel02", "_pcbM02G09", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G09']/image/text()"))
            ConfiguraControllo(_pcbM02G10, "_panel02", "_pcbM02G10", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G10']/image/text()"))
            ConfiguraControllo(_pcbM02G11, "_panel02", "_pcbM02G11", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G11']/image/text()"))
            ConfiguraControllo(_pcbM02G12, "_panel02", "_pcbM02G12", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G12']/image/text()"))
            ConfiguraControllo(_pcbM02G13, "_panel02", "_pcbM02G13", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G13']/image/text()"))
            ConfiguraControllo(_pcbM02G14, "_panel02", "_pcbM02G14", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G14']/image/text()"))
            ConfiguraControllo(_pcbM02G15, "_panel02", "_pcbM02G15", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G15']/image/text()"))
            ' The leading // before parametri lets the parametri element sit at any depth, while
            ' pannello, controllo and image must follow it as direct children in that order.
            ConfiguraControllo(_pcbM02G16, "_panel02", "_pcbM02G16", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G16']/image/text()"))
            ConfiguraControllo(_pcbM02G17, "_panel02", "_pcbM02G17", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G17']/image/text()"))
            ConfiguraControllo(_pcbM02G18, "_panel02", "_pcbM02G18", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G18']/image/text()"))
            ConfiguraControllo(_pcbM02G19, "_panel02", "_pcbM02G19", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G19']/image/text()"))
            ConfiguraControllo(_pcbM02G20, "_panel02", "_pcbM02G20", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G20']/image/text()"))
            ' The second panel's geometry was set before any cell call, so when these calls run
            ' _panel02 already has its new location and size.
            ConfiguraControllo(_pcbM02G21, "_panel02", "_pcbM02G21", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G21']/image/text()"))
            ConfiguraControllo(_pcbM02G22, "_panel02", "_pcbM02G22", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G22']/image/text()"))
            ConfiguraControllo(_pcbM02G23, "_panel02", "_pcbM02G23", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G23']/image/text()"))
            ConfiguraControllo(_pcbM02G24, "_panel02", "_pcbM02G24", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G24']/image/text()"))
            ConfiguraControllo(_pcbM02G25, "_panel02", "_pcbM02G25", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G25']/image/text()"))
            ConfiguraControllo(_pcbM02G26, "_panel02", "_pcbM02G26", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G26']/image/text()"))
            ' The panel string stays "_panel02" for the whole block; between lines only the field,
            ' the cell string and the cell name in the XPath change.
            ConfiguraControllo(_pcbM02G27, "_panel02", "_pcbM02G27", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G27']/image/text()"))
            ConfiguraControllo(_pcbM02G28, "_panel02", "_pcbM02G28", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G28']/image/text()"))
            ConfiguraControllo(_pcbM02G29, "_panel02", "_pcbM02G29", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G29']/image/text()"))
            ConfiguraControllo(_pcbM02G30, "_panel02", "_pcbM02G30", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G30']/image/text()"))
            ' Last cell of the second panel; panels 03 and 04 follow with the same four-argument
            ' pattern and the same order of days.
            ConfiguraControllo(_pcbM02G31, "_panel02", "_pcbM02G31", _handFileXml.GetValue("//parametri/pannello[@nome='_panel02']/controllo[@nome='_pcbM02G31']/image/text()"))

            ' Each _pcbM03Gnn call passes "_panel03" and reads under that pannello node, so a
            ' third-panel cell entry placed under _panel02 in the XML is not seen.
            ConfiguraControllo(_pcbM03G01, "_panel03", "_pcbM03G01", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G01']/image/text()"))
            ConfiguraControllo(_pcbM03G02, "_panel03", "_pcbM03G02", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G02']/image/text()"))
            ConfiguraControllo(_pcbM03G03, "_panel03", "_pcbM03G03", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G03']/image/text()"))
            ConfiguraControllo(_pcbM03G04, "_panel03", "_pcbM03G04", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G04']/image/text()"))
            ' A third-panel cell is found only when its pannello @nome is exactly '_panel03', with
            ' the leading underscore and the two-digit number.
            ConfiguraControllo(_pcbM03G05, "_panel03", "_pcbM03G05", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G05']/image/text()"))
            ConfiguraControllo(_pcbM03G06, "_panel03", "_pcbM03G06", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G06']/image/text()"))
            ConfiguraControllo(_pcbM03G07, "_panel03", "_pcbM03G07", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G07']/image/text()"))
            ' M03 and the day number appear in the field, the cell string and the XPath cell name;
            ' a typo in any one of them pairs this field with another cell's entry or name.
            ConfiguraControllo(_pcbM03G08, "_panel03", "_pcbM03G08", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G08']/image/text()"))
            ConfiguraControllo(_pcbM03G09, "_panel03", "_pcbM03G09", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G09']/image/text()"))
            ConfiguraControllo(_pcbM03G10, "_panel03", "_pcbM03G10", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G10']/image/text()"))
            ConfiguraControllo(_pcbM03G11, "_panel03", "_pcbM03G11", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G11']/image/text()"))
            ConfiguraControllo(_pcbM03G12, "_panel03", "_pcbM03G12", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G12']/image/text()"))
            ConfiguraControllo(_pcbM03G13, "_panel03", "_pcbM03G13", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G13']/image/text()"))
            ConfiguraControllo(_pcbM03G14, "_panel03", "_pcbM03G14", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G14']/image/text()"))
            ConfiguraControllo(_pcbM03G15, "_panel03", "_pcbM03G15", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G15']/image/text()"))
            ' Every day number after G here has two digits, so day 9 is G09 and an XML entry named
            ' _pcbM03G9 would not match the filter.
            ConfiguraControllo(_pcbM03G16, "_panel03", "_pcbM03G16", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G16']/image/text()"))
            ConfiguraControllo(_pcbM03G17, "_panel03", "_pcbM03G17", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G17']/image/text()"))
            ConfiguraControllo(_pcbM03G18, "_panel03", "_pcbM03G18", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G18']/image/text()"))
            ConfiguraControllo(_pcbM03G19, "_panel03", "_pcbM03G19", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G19']/image/text()"))
            ConfiguraControllo(_pcbM03G20, "_panel03", "_pcbM03G20", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G20']/image/text()"))
            ConfiguraControllo(_pcbM03G21, "_panel03", "_pcbM03G21", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G21']/image/text()"))
            ConfiguraControllo(_pcbM03G22, "_panel03", "_pcbM03G22", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G22']/image/text()"))
            ' Worked count: if this call for G23 throws, G01 to G22 of panel 03 are already
            ' configured, and G24 to G31 plus all 31 cells of panel 04, 39 cells, are not reached.
            ConfiguraControllo(_pcbM03G23, "_panel03", "_pcbM03G23", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G23']/image/text()"))
            ConfiguraControllo(_pcbM03G24, "_panel03", "_pcbM03G24", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G24']/image/text()"))
            ConfiguraControllo(_pcbM03G25, "_panel03", "_pcbM03G25", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G25']/image/text()"))
            ConfiguraControllo(_pcbM03G26, "_panel03", "_pcbM03G26", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G26']/image/text()"))
            ' A cell entry placed under //parametri/controlli instead of under its pannello node
            ' is not found by these queries, even with the right @nome.
            ConfiguraControllo(_pcbM03G27, "_panel03", "_pcbM03G27", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G27']/image/text()"))
            ConfiguraControllo(_pcbM03G28, "_panel03", "_pcbM03G28", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G28']/image/text()"))
            ConfiguraControllo(_pcbM03G29, "_panel03", "_pcbM03G29", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G29']/image/text()"))
            ConfiguraControllo(_pcbM03G30, "_panel03", "_pcbM03G30", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G30']/image/text()"))
            ' The third panel ends here; from this point only the fourth panel's cells remain
            ' before the Try completes.
            ConfiguraControllo(_pcbM03G31, "_panel03", "_pcbM03G31", _handFileXml.GetValue("//parametri/pannello[@nome='_panel03']/controllo[@nome='_pcbM03G31']/image/text()"))

            ' The fourth panel's cells are the last step, so a throw anywhere earlier in the
            ' method leaves all 31 of them as they were before the call.
            ConfiguraControllo(_pcbM04G01, "_panel04", "_pcbM04G01", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G01']/image/text()"))
            ConfiguraControllo(_pcbM04G02, "_panel04", "_pcbM04G02", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G02']/image/text()"))
            ConfiguraControllo(_pcbM04G03, "_panel04", "_pcbM04G03", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G03']/image/text()"))
            ConfiguraControllo(_pcbM04G04, "_panel04", "_pcbM04G04", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G04']/image/text()"))
            ConfiguraControllo(_pcbM04G05, "_panel04", "_pcbM04G05", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G05']/image/text()"))
            ConfiguraControllo(_pcbM04G06, "_panel04", "_pcbM04G06", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G06']/image/text()"))
            ConfiguraControllo(_pcbM04G07, "_panel04", "_pcbM04G07", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G07']/image/text()"))
            ' If the _panel04 pannello element sits outside any parametri element, the geometry
            ' above still reads it, but no M04 cell query here matches a node.
            ConfiguraControllo(_pcbM04G08, "_panel04", "_pcbM04G08", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G08']/image/text()"))
            ConfiguraControllo(_pcbM04G09, "_panel04", "_pcbM04G09", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G09']/image/text()"))
            ConfiguraControllo(_pcbM04G10, "_panel04", "_pcbM04G10", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G10']/image/text()"))
            ConfiguraControllo(_pcbM04G11, "_panel04", "_pcbM04G11", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G11']/image/text()"))
            ' Each line repeats the full XPath, so a change to the XML layout, such as renaming
            ' the image element, has to be made on every cell line.
            ConfiguraControllo(_pcbM04G12, "_panel04", "_pcbM04G12", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G12']/image/text()"))
            ConfiguraControllo(_pcbM04G13, "_panel04", "_pcbM04G13", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G13']/image/text()"))
            ConfiguraControllo(_pcbM04G14, "_panel04", "_pcbM04G14", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G14']/image/text()"))
            ConfiguraControllo(_pcbM04G15, "_panel04", "_pcbM04G15", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G15']/image/text()"))
            ' On the path where every call succeeds the method runs 181 GetValue queries: 4
            ' pictures, 6 controls, 16 panel attributes, 31 labels and 124 cells.
            ConfiguraControllo(_pcbM04G16, "_panel04", "_pcbM04G16", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G16']/image/text()"))
            ConfiguraControllo(_pcbM04G17, "_panel04", "_pcbM04G17", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G17']/image/text()"))
            ConfiguraControllo(_pcbM04G18, "_panel04", "_pcbM04G18", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G18']/image/text()"))
            ConfiguraControllo(_pcbM04G19, "_panel04", "_pcbM04G19", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G19']/image/text()"))
            ' A throw at _pcbM04G20 leaves G01 to G19 of this panel configured and G21 to G31, 11
            ' cells, not reached; the other three panels are already done.
            ConfiguraControllo(_pcbM04G20, "_panel04", "_pcbM04G20", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G20']/image/text()"))
            ConfiguraControllo(_pcbM04G21, "_panel04", "_pcbM04G21", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G21']/image/text()"))
            ConfiguraControllo(_pcbM04G22, "_panel04", "_pcbM04G22", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G22']/image/text()"))
            ConfiguraControllo(_pcbM04G23, "_panel04", "_pcbM04G23", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G23']/image/text()"))
            ConfiguraControllo(_pcbM04G24, "_panel04", "_pcbM04G24", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G24']/image/text()"))
            ConfiguraControllo(_pcbM04G25, "_panel04", "_pcbM04G25", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G25']/image/text()"))
            ConfiguraControllo(_pcbM04G26, "_panel04", "_pcbM04G26", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G26']/image/text()"))
            ConfiguraControllo(_pcbM04G27, "_panel04", "_pcbM04G27", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G27']/image/text()"))
            ConfiguraControllo(_pcbM04G28, "_panel04", "_pcbM04G28", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G28']/image/text()"))
            ConfiguraControllo(_pcbM04G29, "_panel04", "_pcbM04G29", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G29']/image/text()"))
            ConfiguraControllo(_pcbM04G30, "_panel04", "_pcbM04G30", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G30']/image/text()"))
            ' This is the last statement in the Try; if it throws, every other cell of all four
            ' panels has already been configured and only this cell's call did not complete.
            ConfiguraControllo(_pcbM04G31, "_panel04", "_pcbM04G31", _handFileXml.GetValue("//parametri/pannello[@nome='_panel04']/controllo[@nome='_pcbM04G31']/image/text()"))

        Catch Err As Exception
            ' The exception is logged with the settings-wide error root and mode and is not
            ' rethrown. The caller learns of the failure only through errCode.
            GestioneErrori.TraceErr(Err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            ' -1 is the only value this method ever writes to errCode.
            errCode = -1
        End Try
    End Sub

#End Region

End Class
