Imports System.IO
Imports System.Reflection
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports ElriTor

''' <summary>
''' What Retail sets up after its licence check before A010_Principale shows the beach console: the
''' run folder (006_Retail/src/bin/Debug, so ..\..\Configs is found), AppParameters from
''' Impostazioni.xml and the dictionary. A WinForms timer answers message boxes and hands other modal dialogs on.
''' </summary>
Friend Module Banco
    Friend ReadOnly Messaggi As New List(Of String)
    ''' <summary>
    ''' One-shot handler for the next visible modal form that is not a message box. Rispondi clears
    ''' it before calling it, so each assignment runs at most once.
    ''' </summary>
    Friend Dialogo As Action(Of Form)
    ''' <summary>
    ''' Set once the run folder, parameters and dictionary are loaded, so that setup happens once
    ''' per process while the timer and the message list are reset for every test.
    ''' </summary>
    Private _pronto As Boolean
    Private _timer As Timer

    ''' <summary>
    ''' The timer is rebuilt before the early return so that every test gets a fresh one, even after
    ''' the one-time setup has already run.
    ''' </summary>
    Friend Sub Prepara()
        Messaggi.Clear()
        Dialogo = Nothing
        ' The timer ticks on the thread that made it, the one whose dialogs it answers.
        If _timer IsNot Nothing Then _timer.Dispose()
        _timer = New Timer With {.Interval = 50}
        AddHandler _timer.Tick, AddressOf Rispondi
        _timer.Start()
        If _pronto Then Return
        ' Climbs from the test assembly's folder through its parents until one of them holds a
        ' 006_Retail folder.
        Dim dir As New DirectoryInfo(Path.GetDirectoryName(GetType(Banco).Assembly.Location))
        While Not Directory.Exists(Path.Combine(dir.FullName, "006_Retail"))
            dir = dir.Parent
        End While
        Dim run As String = Path.Combine(dir.FullName, "006_Retail", "src", "bin", "Debug")
        ' The folder may not exist on a fresh checkout. It must exist and be the current directory
        ' before AppParameters.Initialize, which resolves its settings relative to it.
        Directory.CreateDirectory(run)
        Environment.CurrentDirectory = run
        AppParameters.Initialize()
        ' The language file path has to be set before CaricoDizionarioLocalizzazione loads the
        ' dictionary from it.
        Libreria_Impostazioni._VG_linguaRoot = Path.Combine(dir.FullName, "006_Retail", "src", "LINGUE", "ITALIANO.xml")
        Libreria_Impostazioni.CaricoDizionarioLocalizzazione()
        ' The trailing backslash is needed because callers append file names directly to this
        ' root.
        Libreria_Impostazioni._VG_errRoot = Path.Combine(Path.GetTempPath(), "consoleixnedor-tests") & "\"
        _pronto = True
    End Sub

    Private Sub Rispondi(ByVal sender As Object, ByVal e As EventArgs)
        ' Takes a snapshot with ToList, because answering a dialog closes it and would change
        ' OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf f Is VisoreMessaggi AndAlso f.Visible Then
                Messaggi.Add(String.Join(" | ", Testi(f)))
                ' Setting DialogResult on a shown modal form ends its modal loop, so every message
                ' box is answered with OK after its texts are recorded.
                f.DialogResult = DialogResult.OK
            ElseIf f.Modal AndAlso f.Visible AndAlso Dialogo IsNot Nothing Then
                ' The handler is cleared before it is called, so the next 50 ms tick cannot call
                ' it again while the same dialog is still visible.
                Dim d = Dialogo
                Dialogo = Nothing
                d(f)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks the child controls depth first, yielding each non-empty Text before the texts of that
    ''' control's own children. The form's own caption is not included.
    ''' </summary>
    Private Iterator Function Testi(ByVal c As Control) As IEnumerable(Of String)
        For Each x As Control In c.Controls
            If x.Text <> "" Then Yield x.Text
            For Each t In Testi(x)
                Yield t
            Next
        Next
    End Function

    Friend Function Ospita(ByVal controllo As Control) As Form
        ' Pumps messages once after Show, so that handles exist and load-time code has run before
        ' the test reads the control's state.
        Dim f As New Form With {.Width = 1024, .Height = 768}
        f.Controls.Add(controllo)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Tries the runtime type first, then each base type, because GetField and GetProperty on a
    ''' derived type do not return private members declared in its bases. Fields win over
    ''' properties, names match case-insensitively, and if nothing matches it throws
    ''' MissingFieldException with the runtime type name.
    ''' </summary>
    Friend Function Campo(Of T)(ByVal o As Object, ByVal nome As String) As T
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

    Friend Sub Invoca(ByVal o As Object, ByVal metodo As String, ParamArray argomenti() As Object)
        ' GetMethod is called without argument types, so the name must be unique among the type's
        ' methods, and only the runtime type is searched.
        o.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(o, argomenti)
    End Sub

    ''' <summary>Runs parameterised SQL (@p0, @p1, ...) on the beach database.</summary>
    Friend Function Sql(ByVal testo As String, ParamArray valori() As Object) As DataTable
        Using cn As New SqlConnection(GestioneDB.getStringConnection(Values.Applicativo.Ixnedor))
            cn.Open()
            Using cmd As New SqlCommand(testo, cn)
                For i = 0 To valori.Length - 1
                    ' Parameters are named by position, so the third value binds to @p2. A Nothing
                    ' value is sent as DBNull, so it is stored as SQL NULL.
                    cmd.Parameters.AddWithValue("@p" & i, If(valori(i), DBNull.Value))
                Next
                Dim t As New DataTable
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(t)
                End Using
                Return t
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Umbrella 25 occupied by Rossi from today for three days, cabin 3 booked by Bianchi for
    ''' tomorrow and today, both on the map with a passage; a pair of sun loungers of which
    ''' another booking holds both from 10:00 to 11:00 today.
    ''' </summary>
    Friend Sub Spiaggia()
        ' Link tables are emptied before the tables whose codes they refer to.
        For Each t In {"OMBRELLONI_CLIENTI", "CABINE_CLIENTI", "SITI_CLIENTI", "IMPEGNI", "OMBRELLONI", "CABINE", "SITI",
                       "CLIENTI", "MAPPE", "ACCESSORI", "ACCESSORI_CLIENTI"}
            Sql("DELETE FROM " & t)
        Next
        Dim oggi = Date.Today
        Sql("INSERT INTO OMBRELLONI (CODICE, NUMERO) VALUES (@p0, @p1)", "OMB025", 25)
        Sql("INSERT INTO CABINE (CODICE, NUMERO) VALUES (@p0, @p1)", "CAB003", 3)
        Sql("INSERT INTO CLIENTI (CODICE, RAGSOC) VALUES (@p0, @p1)", "CL1", "Rossi Mario")
        Sql("INSERT INTO CLIENTI (CODICE, RAGSOC) VALUES (@p0, @p1)", "CL2", "Bianchi Anna")
        ' IMP1 (Rossi) runs from today to three days on; IMP2 (Bianchi) ends two days on. The last
        ' value of each row is a different STATO.
        Sql("INSERT INTO IMPEGNI (CODICE, CODCLIENTE, DATAINIZIO, DATAFINE, STATO) VALUES (@p0, @p1, @p2, @p3, @p4)", "IMP1", "CL1", oggi, oggi.AddDays(3), 1)
        Sql("INSERT INTO IMPEGNI (CODICE, CODCLIENTE, DATAINIZIO, DATAFINE, STATO) VALUES (@p0, @p1, @p2, @p3, @p4)", "IMP2", "CL2", oggi, oggi.AddDays(2), 0)
        Sql("INSERT INTO OMBRELLONI_CLIENTI (CODIMPEGNO, CODOMBRELLONE) VALUES (@p0, @p1)", "IMP1", "OMB025")
        Sql("INSERT INTO CABINE_CLIENTI (CODIMPEGNO, CODCABINA) VALUES (@p0, @p1)", "IMP2", "CAB003")
        ' Three cells in map row 1, at columns 1 to 3. The tests read them as cells (0,0), (1,0)
        ' and (2,0), and the fourth cell stays empty.
        Sql("INSERT INTO MAPPE (COLONNA, RIGA, CODICEOGGETTO) VALUES (@p0, @p1, @p2)", 1, 1, 1025)
        Sql("INSERT INTO MAPPE (COLONNA, RIGA, CODICEOGGETTO) VALUES (@p0, @p1, @p2)", 2, 1, 2003)
        Sql("INSERT INTO MAPPE (COLONNA, RIGA, CODICEOGGETTO) VALUES (@p0, @p1, @p2)", 3, 1, -1)
        Sql("INSERT INTO ACCESSORI (CODICE, DENOMINAZIONE, QUANTITA) VALUES (@p0, @p1, @p2)", "ACC1", "Lettino", 2)
        ' Both loungers (quantity 2 of 2) are held from 10:00 to 11:00 today, which fills
        ' half-hour slots 20 and 21 for any other booking.
        Sql("INSERT INTO ACCESSORI_CLIENTI (CODIMPEGNO, CODACCESSORIO, QUANTITA, DATAINIZIO, DATAFINE) VALUES (@p0, @p1, @p2, @p3, @p4)",
            "IMP2", "ACC1", 2, oggi.AddHours(10), oggi.AddHours(11))
    End Sub
End Module
