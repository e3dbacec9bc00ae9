Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor

''' <summary>
''' The till's jobs as CassaTests rings them: behind the licence gate (what Main sets up after the
''' check), the main window open with its embedded A012, two articles, the cash payment and a
''' fiscal printer of the station that writes its receipts to a folder. Modal windows are handed
''' to Dialogo (when set) or confirmed with OK; ElriTor's messages are recorded.
''' </summary>
Public MustInherit Class Banco
    Implements IDisposable

    Protected ReadOnly Messaggi As New List(Of String)
    Protected Principale As A010_Principale
    Protected Cassa As A012_Scontrino
    Protected ReadOnly Stampante As String
    ''' <summary>What the operator does in a modal window (Nothing: confirm it with OK); run once,
    ''' from the window's own message loop.</summary>
    Protected Dialogo As Func(Of Form, Action)
    Private ReadOnly _gestite As New HashSet(Of Form)
    Private ReadOnly _timer As New Timer With {.Interval = 50}

    Protected Sub New()
        Dim dir As New DirectoryInfo(Path.GetDirectoryName(GetType(Banco).Assembly.Location))
        While Not Directory.Exists(Path.Combine(dir.FullName, "006_Retail"))
            dir = dir.Parent
        End While
        Dim run As String = Path.Combine(dir.FullName, "006_Retail", "src", "bin", "Debug")
        Environment.CurrentDirectory = run
        AppParameters.Initialize()
        _VG_startupPath = run & "\"
        _VG_mainRoot = Directory.GetParent(_VG_startupPath).Parent.FullName & "\"
        _VG_mainRoot = Directory.GetParent(_VG_mainRoot).Parent.FullName & "\"
        InizializzaVariabiliGlobali(_VG_mainRoot & "Configs\Impostazioni.xml")
        _VG_UTENTE_permessi = GETEMPTY_tipologiaOperatore()
        If Not ACCESSOUTENTE_LOGIN("ADMIN", "1234") Then Throw New InvalidOperationException("login")
        Pulisci()
        Esegui("DELETE FROM ARTICOLI WHERE CODICE LIKE 'TILLT%'")
        Esegui("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE, PREZZOVENDITA, ALIQUOTAIVA) VALUES " &
               "('TILLT01', 'ACQUA', '8001234500001', 2.5, 22), ('TILLT02', 'GIORNALE', '8001234500002', 1.2, 0)")
        Stampante = Path.Combine(Path.GetTempPath(), "banco-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(Stampante)
        Esegui("DELETE FROM REGISTRATORI_POSTAZIONE WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)
        Esegui("INSERT INTO REGISTRATORI_POSTAZIONE (CODPOSTAZIONE, NOMEPORTA, DESCRIZIONE, FLUSSO, PERCORSO, REGDEFAULT) VALUES (@p, 'COM1', 'OLIVETTI PRT 100F', 'HARDWARE', @s, 3)",
               "@p", AppParameters.Postazione, "@s", Stampante)
        AddHandler _timer.Tick, AddressOf Chiudi
        _timer.Start()
        Principale = New A010_Principale()
        Principale.Show()
        Application.DoEvents()
        Cassa = Campo(Of A012_Scontrino)(Principale, "A012_Scontrino1")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
        Principale.Dispose()
        Pulisci()
        Esegui("DELETE FROM REGISTRATORI_POSTAZIONE WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)
        If Directory.Exists(Stampante) Then Directory.Delete(Stampante, True)
    End Sub

    ''' <summary>No open bill of the station is left to the next test (lines, customer, vouchers).</summary>
    Private Shared Sub Pulisci()
        For Each t In {"CONTISCONTRINO", "CONTISCONTRINO_CLIENTI", "CONTISCONTRINO_BUONI"}
            Esegui("DELETE FROM " & t & " WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)
        Next
    End Sub

    Private Sub Chiudi(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso f.Modal Then
                If TypeOf f Is VisoreMessaggi Then
                    Messaggi.Add(Campo(Of Label)(f, "_lblMessaggio").Text)
                    f.DialogResult = DialogResult.OK
                ElseIf Dialogo IsNot Nothing AndAlso Dialogo(f) IsNot Nothing Then
                    If _gestite.Add(f) Then f.BeginInvoke(Dialogo(f))
                Else
                    Messaggi.Add(f.Name)
                    f.DialogResult = DialogResult.OK
                End If
            End If
        Next
    End Sub

    Friend Shared Function Campo(Of T)(ByVal o As Object, ByVal nome As String) As T
        Dim ty As Type = o.GetType()
        While ty IsNot Nothing
            Dim fi = ty.GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If fi IsNot Nothing Then Return CType(fi.GetValue(o), T)
            Dim pi = ty.GetProperty(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If pi IsNot Nothing Then Return CType(pi.GetValue(o), T)
            ty = ty.BaseType
        End While
        Throw New MissingFieldException(o.GetType().Name, nome)
    End Function

    ''' <summary>Runs a method of a control (a handler, OnClick ...) as the window would.</summary>
    Protected Shared Sub Chiama(ByVal o As Object, ByVal metodo As String, ByVal ParamArray args() As Object)
        Dim ty As Type = o.GetType()
        While ty IsNot Nothing
            Dim mi = ty.GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If mi IsNot Nothing Then
                mi.Invoke(o, args)
                Application.DoEvents()
                Return
            End If
            ty = ty.BaseType
        End While
        Throw New MissingMethodException(o.GetType().Name, metodo)
    End Sub

    ''' <summary>A click on a button of the main window (a long press for a timed one).</summary>
    Protected Sub Premi(ByVal nome As String, Optional ByVal lungo As Boolean = False)
        Dim c As Control = Campo(Of Control)(Principale, nome)
        If lungo Then Chiama(c, "Temporizzatore_Tick", c, EventArgs.Empty) Else Chiama(c, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>A click on a button of the till.</summary>
    Protected Sub Tocca(ByVal nome As String)
        Chiama(Campo(Of Control)(Cassa, nome), "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Text typed into the till's code box and Enter, as the scanner sends it.</summary>
    Protected Sub Digita(ByVal testo As String)
        Dim t As TextBox = Campo(Of TextBox)(Cassa, "_txtCodArticolo")
        t.Text = testo
        Chiama(t, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
    End Sub

    Protected ReadOnly Property Righe As DataTable
        Get
            Return Campo(Of DataTable)(Cassa, "_tbScontrino")
        End Get
    End Property

    ''' <summary>The receipt last closed: its code, total and the printer's journal.</summary>
    Protected Function UltimoScontrino() As String
        Return CStr(Esegui("SELECT CODICE FROM SCONTRINI ORDER BY DATA DESC, CODICE DESC LIMIT 1"))
    End Function

    Protected Function Ricevuta() As String
        Dim f = Directory.GetFiles(Stampante, "Scontrino_*.txt")
        Return If(f.Length = 0, "", File.ReadAllText(f.Last()))
    End Function

    ''' <summary>Every job of the station's printer in this test, in order (receipt, then slips).</summary>
    Protected Function Stampe() As String
        Return String.Join("|", Directory.GetFiles(Stampante, "Scontrino_*.txt").OrderBy(Function(f) f.Length).ThenBy(Function(f) f).Select(AddressOf File.ReadAllText))
    End Function

    Protected Shared Function Esegui(ByVal sql As String, ByVal ParamArray valori() As Object) As Object
        Using cn As New SqlConnection(GestioneDB.getStringConnection(Values.Applicativo.Retail)), cmd As New SqlCommand(sql, cn)
            For i = 0 To valori.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(valori(i)), valori(i + 1))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Class
