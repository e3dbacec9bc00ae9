Imports System.Windows.Forms

Public Class GestioneRidimensionamentoForm

    Event RidimensionamentoEffettuato()

    ''' <summary>
    ''' One entry per control, plus extra entries for grid and list columns, row header width and
    ''' tab padding. Those extra entries use only W.
    ''' </summary>
    Private _matrixProperties() As _SG_bufferProprietaCTRL = Nothing

    Private _formToResize As System.Windows.Forms.Control = Nothing

    Private _ISMDIchildren As Boolean = False

    Private Structure _SG_bufferProprietaCTRL
        Dim ID As String
        Dim X As Decimal
        Dim Y As Decimal
        Dim W As Decimal
        Dim H As Decimal
        Dim FNT As System.Drawing.Font
        Dim OffsetX As Decimal
        Dim OffsetY As Decimal
    End Structure

    Private _risProgettoX As Decimal = 1024			'COMODITA'
    Private _risProgettoY As Decimal = 768			'COMODITA'
    Private _titoloHeight As Decimal = 0
    Private _bordoWidth As Decimal = 0
    Private _bordoHeight As Decimal = 0
    Private _antisbordo As Boolean = False
    Private _offsetFonts As Decimal = 0

    Public ReadOnly Property RISOLUZIONEPROGETTOX() As Decimal
        Get
            Return _risProgettoX
        End Get
    End Property

    Public ReadOnly Property RISOLUZIONEPROGETTOY() As Decimal
        Get
            Return _risProgettoY
        End Get
    End Property

    Public Property ALTEZZATITOLO() As Decimal
        Get
            Return _titoloHeight
        End Get
        Set(ByVal value As Decimal)
            _titoloHeight = value
        End Set
    End Property

    Public Property LARGHEZZABORDO() As Decimal
        Get
            Return _bordoWidth
        End Get
        Set(ByVal value As Decimal)
            _bordoWidth = value
        End Set
    End Property

    Public Property ALTEZZABORDO() As Decimal
        Get
            Return _bordoHeight
        End Get
        Set(ByVal value As Decimal)
            _bordoHeight = value
        End Set
    End Property

    Public Property ANTISBORDO() As Boolean
        Get
            Return _antisbordo
        End Get
        Set(ByVal value As Boolean)
            _antisbordo = value
        End Set
    End Property

    Public Property ADJUSTFONTS() As Decimal
        Get
            Return _offsetFonts
        End Get
        Set(ByVal value As Decimal)
            _offsetFonts = value
        End Set
    End Property

    Public Sub New(ByRef CTRL As System.Windows.Forms.Control, ByVal risProgettoX As Decimal, ByVal risProgettoY As Decimal, ByVal titoloHeight As Decimal, ByVal bordoWidth As Decimal, ByVal bordoHeight As Decimal, ByVal offsetFonts As Decimal, ByVal antisbordoAttivo As Boolean, ByVal CTRLWidth As Decimal, ByVal CTRLHeight As Decimal)
        Try
            'SALVO IL FORM DA RIDIMENSIONARE E DA CERCARE NELLA MATRICE UNA VOLTA TROVATO IMPOSTO LE NUOVE DIMENSIONI AI COMPONENTI IN RELAZIONE A QUELLE SALVATE
            'METTENDO NELLE DIMENSIONI X E Y DELLE FORM LE RISOLUZIONI DEL PROGETTO IN MODO DA LAVORARE SUGLI OFFSET
            'CHE RIMANGONO INALTERATI IN PROGRESSIONE CHE LA RISOLUZIONE RIMANGA ALTA O POSSA ABBASSARSI

            _formToResize = CTRL
            _risProgettoX = risProgettoX
            _risProgettoY = risProgettoY
            ALTEZZATITOLO = titoloHeight
            LARGHEZZABORDO = bordoWidth
            ALTEZZABORDO = bordoHeight
            ANTISBORDO = antisbordoAttivo
            ADJUSTFONTS = offsetFonts

            _ISMDIchildren = False
            ' Only a control whose immediate base type is Form is checked for an MDI parent.
            If _formToResize.GetType.BaseType.FullName = "System.Windows.Forms.Form" Then
                If Not IsNothing(CType(_formToResize, Form).MdiParent) Then
                    _ISMDIchildren = True
                End If
            End If

            'RICERCO I CONTROLLI CONTENUTI NELLA FORM E LI MEMORIZZO NELLA MATRICE DELLE PROPRIETA' SECONDO LA REGOLA DI PATH FORMNAME\CONTENITORE_1\CONTENITORE_2\CONTROLLO_1 ECC...
            Dim s As String = ""
            ' The whole tree is saved before any scaling, so the stored values are the design
            ' ones.
            SalvaProprietaControlli(_formToResize, _matrixProperties, s, CTRLWidth, CTRLHeight)

            'SE IL DISEGNO E' DIVERSO DAL DESIGN FAI LO SCALE
            If System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width <> RISOLUZIONEPROGETTOX _
            Or System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height <> RISOLUZIONEPROGETTOY _
            Or ADJUSTFONTS <> 0 _
            Or ANTISBORDO = True Then
                SCALAFORM()
            End If

            'AGGIUNGO L'EVENTO DI CAMBIAMENTO DI RISOLUZIONE
            AddHandler Global.Microsoft.Win32.SystemEvents.DisplaySettingsChanged, AddressOf SCALAFORM
            'AGGIUNGO L'EVENTO DI RESIZE DELLA PARENT FORM
            ' kept, because a closing MDI child no longer has its top-level form under Mono
            _topLevelResize = _formToResize.TopLevelControl
            AddHandler _topLevelResize.Resize, AddressOf SCALAFORM

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub SalvaProprietaControlli(ByRef CTRL As System.Windows.Forms.Control, ByRef matriceProprieta() As _SG_bufferProprietaCTRL, ByRef strLIV As String, Optional ByVal CTRLWidth As Decimal = -1, Optional ByVal CTRLHeight As Decimal = -1)
        Try
            ' strLIV is passed ByRef and extended here. It is put back at the end so that siblings
            ' visited after this control get the same prefix.
            Dim _strLIV As String = strLIV

            'QUESTA REGOLA E' PER SALE DENTRO I CONTENITIRI QUANDO SI VA NEL RICORSIVO
            If strLIV = "" Then
                ' The key scheme must stay in step with ReimpostaControlliContenuti. The root is
                ' stored as MAIN\Form and a child as MAIN\Form\Child, which equals "MAIN\" plus
                ' the names appended there level by level.
                strLIV = strLIV & "MAIN\"
            Else
                strLIV = strLIV & CTRL.Parent.Name & "\"
            End If

            ' Static in an instance method keeps one counter per instance across all recursive
            ' calls. Unnamed controls get a distinct name, so their path key stays unique and can
            ' be found again when rescaling.
            Static ID As Integer = 1

            If CTRL.Name = "" Then
                CTRL.Name = "_CtrlID_" & ID.ToString
                ID += 1
            End If

            'AGGIUNGO L'ELEMENTO NELLA MATRICE CON CHIAVE (ID) PATH-CONTROL-NAME
            aggiungiElementoMatriceProprieta(matriceProprieta)

            With matriceProprieta(UBound(matriceProprieta))
                .ID = String.Concat(strLIV, CTRL.Name)

                'POSIZIONE E DIMENSIONI DEL CONTENITORE
                .X = CTRL.Left
                .Y = CTRL.Top
                ' -1 means "use the control's current size"; only the root call passes the sizes
                ' given to the constructor.
                .W = IIf(CTRLWidth <> -1, CTRLWidth, CTRL.Width)
                .H = IIf(CTRLHeight <> -1, CTRLHeight, CTRL.Height)

                'FONT DEL CONTENITORE
                .FNT = CTRL.Font
            End With

            'CASI PARTICOLARI DA GESTIRE LE COLONNE
            Select Case CTRL.GetType.Name
                Case "ListView"
                    ' Column keys use "." and suffixed keys use "._CtrlID_.", unlike the "\"
                    ' between controls. ListView columns are keyed by index, DataGrid columns by
                    ' MappingName and DataGridView columns by Name, and the rescale lookups use
                    ' the same keys.
                    For Each Column As System.Windows.Forms.ColumnHeader In (CType(CTRL, System.Windows.Forms.ListView).Columns)
                        aggiungiElementoMatriceProprieta(matriceProprieta)
                        With matriceProprieta(UBound(matriceProprieta))
                            .ID = String.Concat(strLIV, CTRL.Name, ".", Column.Index.ToString)
                            .X = 0
                            .Y = 0
                            .W = Column.Width
                            .H = 0
                            .FNT = Nothing
                        End With
                    Next
                Case "DataGrid", "DataGridPlus"
                    'AGGIUNGO LA DIMENISONE DELL'HEADER DI RIGA DEI DATAGRID IN MODO SPECIFICO
                    aggiungiElementoMatriceProprieta(matriceProprieta)
                    With matriceProprieta(UBound(matriceProprieta))
                        .ID = String.Concat(strLIV, CTRL.Name, "._CtrlID_.RHW")
                        .X = 0
                        .Y = 0
                        .W = CType(CTRL, System.Windows.Forms.DataGrid).RowHeaderWidth
                        .H = 0
                        .FNT = Nothing
                    End With
                    ' Only the first table style is read, here and when rescaling; a DataGrid
                    ' without table styles keeps its own column widths.
                    If CType(CTRL, System.Windows.Forms.DataGrid).TableStyles.Count > 0 Then
                        For Each Column As System.Windows.Forms.DataGridColumnStyle In (CType(CTRL, System.Windows.Forms.DataGrid).TableStyles(0).GridColumnStyles)
                            aggiungiElementoMatriceProprieta(matriceProprieta)
                            With matriceProprieta(UBound(matriceProprieta))
                                .ID = String.Concat(strLIV, CTRL.Name, ".", Column.MappingName)
                                .X = 0
                                .Y = 0
                                .W = Column.Width
                                .H = 0
                                .FNT = Nothing
                            End With
                        Next
                    End If
                Case "DataGridView", "DataGridViewPlus"
                    For Each Column As System.Windows.Forms.DataGridViewColumn In (CType(CTRL, System.Windows.Forms.DataGridView).Columns)
                        aggiungiElementoMatriceProprieta(matriceProprieta)
                        With matriceProprieta(UBound(matriceProprieta))
                            .ID = String.Concat(strLIV, CTRL.Name, ".", Column.Name)
                            .X = 0
                            .Y = 0
                            .W = Column.Width
                            .H = 0
                            .FNT = Nothing
                        End With
                    Next
                Case "TabControl"
                    'AGGIUNGO IL PADDING DEL TABCONTROL
                    aggiungiElementoMatriceProprieta(matriceProprieta)
                    With matriceProprieta(UBound(matriceProprieta))
                        .ID = String.Concat(strLIV, CTRL.Name, "._CtrlID_.PDX")
                        .X = 0
                        .Y = 0
                        .W = CType(CTRL, System.Windows.Forms.TabControl).Padding.X
                        .H = 0
                        .FNT = Nothing
                    End With
                    'GESTISCO IN MODO PARTICOLARE IL CASO DEL TAB CONTROL
                    For Each c As System.Windows.Forms.Control In CTRL.Controls
                        SalvaProprietaControlli(c, matriceProprieta, strLIV)
                    Next
                Case "PanelTouch"
                    'TOCCATO
                Case Else
                    For Each c As System.Windows.Forms.Control In CTRL.Controls()
                        SalvaProprietaControlli(c, matriceProprieta, strLIV)
                    Next
            End Select

            strLIV = _strLIV

        Catch ex As Exception
            Throw ex
        End Try
        Exit Sub
    End Sub

    Private Sub SCALAFORM(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            SCALAFORM()
        Catch ex As Exception
            ' This is an event handler, so errors are shown rather than thrown back into the event
            ' source.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Public Sub SCALAFORM()
        Try
            'RICAVO LE DIMENSIONI DEL NUOVO SCHERMO
            Dim schemaW As Decimal = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
            Dim schemaH As Decimal = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
            'RICAVO IL FATTORE PER CUI POSSO MOLTIPLICARE L'ALTEZZA E LA LARGHEZZA DEI COMPONETNI E LE POSIZIONI CONTENUTI NELLA FORM
            Dim reX As Decimal = schemaW / RISOLUZIONEPROGETTOX
            Dim reY As Decimal = schemaH / RISOLUZIONEPROGETTOY

            Dim objForm As _SG_bufferProprietaCTRL = ritornaElementoByNome(_matrixProperties, "MAIN\" & _formToResize.Name)

            _formToResize.SuspendLayout()
            Try

            'PRIMA DI TUTTO IMPOSTO LE DIMENSIONI DELLA FORM
            Dim X As Decimal = reX * objForm.X
            Dim Y As Decimal = reY * objForm.Y
            Dim XX As Decimal = reX * (objForm.X + objForm.W)
            Dim YY As Decimal = reY * (objForm.Y + objForm.H)
            ' Width is the scaled right edge minus the scaled left edge. The Decimal result is
            ' rounded when assigned to the Integer properties.
            Dim W As Decimal = XX - X
            Dim H As Decimal = YY - Y

            With _formToResize
                .Left = X
                .Top = Y
                .Width = W
                .Height = H
            End With

            ' Child coordinates are scaled as if measured from the screen corner: the form's
            ' design position plus the border and title bar. Example: form at 0,0 with border 4
            ' and title 30, a child at 10,10 and reX 1.25 gives X = 1.25 * 14 = 17.5, before the
            ' form's client origin is subtracted.
            Dim OffsetMDIX As Decimal = objForm.X + LARGHEZZABORDO
            Dim OffsetMDIY As Decimal = objForm.Y + ALTEZZABORDO + ALTEZZATITOLO

            'SE LA FORM E' UNO DEI FIGLI DI UNA MAINFORM (MDI) INSERISCO L'OFFSET DEL MDI CORRENTE
            If _ISMDIchildren Then
                ' For an MDI child, the top-level form's AutoScrollOffset is added to the design
                ' offset.
                OffsetMDIX += CType(_formToResize.TopLevelControl, System.Windows.Forms.Form).AutoScrollOffset.X
                OffsetMDIY += CType(_formToResize.TopLevelControl, System.Windows.Forms.Form).AutoScrollOffset.Y
            End If

            Dim le As String = "MAIN\"
            'DOPO AVER REIMPOSTATO LE DIMENSIONI DELLA FORM REIMPOSTO QUELLE DEI CONTROLLI CONTENUTI
            ReimpostaControlliContenuti(reX, reY, OffsetMDIX, OffsetMDIY, _formToResize, le)

            Finally
                _formToResize.ResumeLayout()
            End Try

            ' Raised only after a pass that completed without an exception.
            RaiseEvent RidimensionamentoEffettuato()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub ReimpostaControlliContenuti(ByVal RTX As Decimal, ByVal RTY As Decimal, ByVal OFX As Decimal, ByVal OFY As Decimal, ByRef CTRL As System.Windows.Forms.Control, ByRef strLIV As String)
        Try
            'ROUTINE DI RICORSIONE PER RIDIMENSIONARE I CONTROLLI INSERITI IN I PANEL O TABPAGE CONTROL 
            '   PER LA PARTE DI PATH NON PASSO LA COPIA DELLA VARIABLIE IN MODO COOSI DA POTERLA STEPPARE
            Dim _strLIV As String = strLIV
            Dim _CTRL As System.Windows.Forms.Control

            'ACCEDO AI CONTROLLI CONTENUTI NEL MAIN CONTAINER O IN UN CONTAINER DEL TABCONTROLL
            strLIV = String.Concat(strLIV, CTRL.Name, "\")
            For Each _CTRL In CTRL.Controls
                Dim _IDCTRL As String = _CTRL.GetType.Name

                ' The MDI client area is never resized.
                If _IDCTRL <> "MdiClient" Then
                    'VADO A PRENDERE IN LISTA LE DIMENSIONI ORIGINALI DEL CONTROLLO DALLA MATRICE DELLE DIMENSIONI
                    Dim objCtrl As _SG_bufferProprietaCTRL = ritornaElementoByNome(_matrixProperties, String.Concat(strLIV, _CTRL.Name))

                    ' Positions are always rebuilt from the values stored at construction, never
                    ' from the current bounds, so repeated resize or display events give the same
                    ' result instead of drifting. The control's design offset inside its container
                    ' is added before scaling, so the result is in screen terms.
                    Dim X As Decimal = RTX * (objCtrl.X + OFX)
                    Dim Y As Decimal = RTY * (objCtrl.Y + OFY)
                    Dim XX As Decimal = RTX * (objCtrl.X + objCtrl.W + OFX)
                    Dim YY As Decimal = RTY * (objCtrl.Y + objCtrl.H + OFY)

                    Dim W As Decimal = XX - X
                    Dim H As Decimal = YY - Y

                    'SI OTTIENE IL PUNTO DI CONTROL RISPETTO AI BORDI DELLO SCHERMO
                    With CTRL
                        ' This converts back to coordinates relative to the container by
                        ' subtracting the container's screen origin. It must run after the
                        ' container itself has been placed, which is why parents are set before
                        ' their children.
                        Dim P As System.Drawing.Point = .PointToScreen(New System.Drawing.Point(0, 0))
                        X = X - P.X
                        Y = Y - P.Y

                        'ANTISBORDO
                        If ANTISBORDO Then
                            If X < 0 Then
                                W += X
                                X = 0
                            End If
                            If Y < 0 Then
                                H += Y
                                Y = 0
                            End If
                        End If
                    End With

                    With _CTRL
                        .Left = X
                        .Top = Y
                        .Width = W
                        .Height = H
                        'REIMPOSTO L'EVENTUALE FONT CAMBIANDO SOLO LA DIMENSIONE
                        If Not IsNothing(objCtrl.FNT) AndAlso objCtrl.FNT.Height > 0 Then
                            ' Fonts follow the vertical ratio plus ADJUSTFONTS, applied to the
                            ' stored design size so they do not compound. Example: reY 1.3333 and
                            ' ADJUSTFONTS -0.1 give a 9pt font about 11.1pt. The 0.01 floor keeps
                            ' the size positive, which the Font constructor requires.
                            Dim F As Decimal = RTY + ADJUSTFONTS
                            If CType(F, Double) < 0.01 Then
                                F = 0.01D
                            End If
                            .Font = New System.Drawing.Font(.Font.FontFamily, CType(F, Single) * objCtrl.FNT.Size, .Font.Style)
                        End If

                        Select Case (_IDCTRL)
                            Case "ListView"
                                'AGGIUSTO LE COLONNE DELLE LISTVIEW
                                For Each Column As System.Windows.Forms.ColumnHeader In (CType(_CTRL, System.Windows.Forms.ListView).Columns)
                                    Dim C As _SG_bufferProprietaCTRL = ritornaElementoByNome(_matrixProperties, String.Concat(strLIV, _CTRL.Name, ".", Column.Index.ToString))
                                    Column.Width = RTX * C.W
                                Next
                            Case "DataGrid", "DataGridPlus"
                                'AGGIUSTO LE COLONNE DEI DATAGRID

                                'REIMPOSTO LA DIMENSIONE DELL'HEADER DI RIGA DEI DATAGRID IN MODO SPECIFICO
                                Dim objRHW As _SG_bufferProprietaCTRL = ritornaElementoByNome(_matrixProperties, String.Concat(strLIV, _CTRL.Name, "._CtrlID_.RHW"))

                                ' The data source is kept in dsRCV and reassigned right after the
                                ' row header width changes, so the grid stays bound to the same
                                ' data.
                                Dim dsRCV As Object = (CType(_CTRL, System.Windows.Forms.DataGrid).DataSource)
                                CType(_CTRL, System.Windows.Forms.DataGrid).DataSource = Nothing
                                CType(_CTRL, System.Windows.Forms.DataGrid).RowHeaderWidth = RTX * objRHW.W
                                CType(_CTRL, System.Windows.Forms.DataGrid).DataSource = dsRCV

                                If CType(_CTRL, System.Windows.Forms.DataGrid).TableStyles.Count > 0 Then
                                    For Each Column As System.Windows.Forms.DataGridColumnStyle In (CType(_CTRL, System.Windows.Forms.DataGrid).TableStyles(0).GridColumnStyles)
                                        Dim objCol As _SG_bufferProprietaCTRL = ritornaElementoByNome(_matrixProperties, String.Concat(strLIV, _CTRL.Name, ".", Column.MappingName))
                                        Column.Width = RTX * objCol.W
                                    Next
                                End If
                            Case "DataGridView", "DataGridViewPlus"
                                'GESTIONE COLONNE CON PARAMETRO NAME
                                For Each Column As System.Windows.Forms.DataGridViewColumn In (CType(_CTRL, System.Windows.Forms.DataGridView).Columns)
                                    Dim objCol As _SG_bufferProprietaCTRL = ritornaElementoByNome(_matrixProperties, String.Concat(strLIV, _CTRL.Name, ".", Column.Name))
                                    Column.Width = RTX * objCol.W
                                Next
                            Case "MdiClient"
                                'CASO PARTICOLARE NON FAREI NULLA
                            Case "TabControl"
                                'GESTISCO IN MODO PARTICOLARE IL CASO DEL TAB CONTROL
                                Dim objPadX As _SG_bufferProprietaCTRL = ritornaElementoByNome(_matrixProperties, String.Concat(strLIV, _CTRL.Name, "._CtrlID_.PDX"))
                                CType(_CTRL, System.Windows.Forms.TabControl).Padding = New System.Drawing.Point(RTX * objPadX.W, CType(_CTRL, System.Windows.Forms.TabControl).Padding.Y)
                                If .Controls.Count > 0 Then
                                    ' The offset passed down accumulates the container's design
                                    ' position, so nested controls are still scaled from the
                                    ' screen corner.
                                    ReimpostaControlliContenuti(RTX, RTY, objCtrl.X + OFX, objCtrl.Y + OFY, _CTRL, strLIV)
                                End If

                            ' These controls keep their own layout, so their children are not
                            ' visited. When saving, only PanelTouch is skipped.
                            Case "PanelTouch" 'IMPORTANTE
                            Case "MapTouch" 'IMPORTANTE
                            Case "MapComponentPanel" 'IMPORTANTE
                            Case Else
                                'GESTIONE DEFAULT DI QUALSIASI CONTROLLO CHE NON PREVEDA L'ALTERAZIONE DELLA PROPRIA DIMENSIONE
                                If .Controls.Count > 0 Then
                                    ReimpostaControlliContenuti(RTX, RTY, objCtrl.X + OFX, objCtrl.Y + OFY, _CTRL, strLIV)
                                End If
                        End Select
                    End With
                End If
            Next
            strLIV = _strLIV

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Grows the array by exactly one slot, or creates it when it is Nothing. Callers fill the new
    ''' slot through UBound.
    ''' </summary>
    Private Sub aggiungiElementoMatriceProprieta(ByRef matriceOggetti() As _SG_bufferProprietaCTRL)
        'RIDIMENSIONA TUTTA LA MATRICE
        Try
            Dim count As Integer = 0
            If Not IsNothing(matriceOggetti) Then
                count = UBound(matriceOggetti) + 1
            End If
            'MODIFICO LA DIMENSIONE DELLA MATRICE
            ReDim Preserve matriceOggetti(count)
        Catch ex As Exception
            Throw ex
        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' Linear search; the first match wins. An unknown key returns a default entry with zero
    ''' position and size and no font, so a column added after construction is given width 0.
    ''' </summary>
    Private Function ritornaElementoByNome(ByRef matriceOggetti() As _SG_bufferProprietaCTRL, ByVal nome As String) As _SG_bufferProprietaCTRL
        Dim retObj As New _SG_bufferProprietaCTRL
        Dim item As Integer = -1
        Try
            If Not IsNothing(matriceOggetti) Then
                For i As Integer = 0 To UBound(matriceOggetti)
                    If matriceOggetti(i).ID = nome Then
                        item = i
                        Exit For
                    End If
                Next
            End If
            If item > -1 Then
                retObj = matriceOggetti(item)
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return retObj
    End Function

    Private Function ritornaIndiceElementoByNome(ByRef matriceOggetti() As _SG_bufferProprietaCTRL, ByVal nome As String) As Integer
        Dim item As Integer = -1
        Try
            If Not IsNothing(matriceOggetti) Then
                For i As Integer = 0 To UBound(matriceOggetti)
                    If matriceOggetti(i).ID = nome Then
                        item = i
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return item
    End Function

    Private _topLevelResize As System.Windows.Forms.Control

    ''' <summary>
    ''' Both handlers must be removed before the references are cleared, because removal reads
    ''' _topLevelResize, the form the Resize handler was added to.
    ''' </summary>
    Public Sub Dispose()
        Try
            RemoveHandler Global.Microsoft.Win32.SystemEvents.DisplaySettingsChanged, AddressOf SCALAFORM
            RemoveHandler _topLevelResize.Resize, AddressOf SCALAFORM

            _matrixProperties = Nothing
            _formToResize = Nothing
            MyBase.Finalize()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
