Imports System.IO
Imports System.Reflection
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports ElriTor

''' <summary>
''' What Retail's Main sets up after its licence check before a form of A110-A187 opens: the run
''' folder 006_Retail/src/bin/Debug (so ..\..\Configs is found), AppParameters, the globals from the
''' shipped Impostazioni.xml, operator ADMIN. A WinForms timer records and answers the message boxes.
''' </summary>
Friend Module Banco
    Friend ReadOnly Messaggi As New List(Of String)
    ''' <summary>What the user does in the next modal dialogs (other than messages), in turn.</summary>
    Friend ReadOnly Dialoghi As New Queue(Of Action(Of Form))
    Private _pronto As Boolean
    Private _timer As Timer

    Friend Sub Prepara()
        Messaggi.Clear()
        Dialoghi.Clear()
        ' the main window's timer of an earlier test (Sala) would cancel this test's dialogs, and
        ' DocumentiTests' would close its report viewers
        Sala.Ferma()
        DocumentiTests.FermaAnteprime()
        If _timer IsNot Nothing Then _timer.Dispose()
        _timer = New Timer With {.Interval = 50}
        AddHandler _timer.Tick, AddressOf Rispondi
        _timer.Start()
        If _pronto Then Return
        Dim dir As New DirectoryInfo(Path.GetDirectoryName(GetType(Banco).Assembly.Location))
        While Not Directory.Exists(Path.Combine(dir.FullName, "006_Retail"))
            dir = dir.Parent
        End While
        Dim run As String = Path.Combine(dir.FullName, "006_Retail", "src", "bin", "Debug")
        Directory.CreateDirectory(run)
        Environment.CurrentDirectory = run
        AppParameters.Initialize()
        Libreria_Impostazioni._VG_startupPath = run & "\"
        Libreria_Impostazioni._VG_mainRoot = Path.Combine(dir.FullName, "006_Retail", "src") & "\"
        Libreria_Impostazioni.InizializzaVariabiliGlobali(Libreria_Impostazioni._VG_mainRoot & "Configs\Impostazioni.xml")
        Libreria_Impostazioni._VG_UTENTE_codice = "OPE0000000000001"
        _pronto = True
    End Sub

    Private Sub Rispondi(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso f.Modal AndAlso TypeOf f Is VisoreMessaggi Then
                Messaggi.Add(Campo(Of Label)(f, "_lblMessaggio").Text)
                f.DialogResult = DialogResult.OK
            ElseIf f.Visible AndAlso f.Modal AndAlso Dialoghi.Count > 0 Then
                Dialoghi.Dequeue()(f)
            End If
        Next
    End Sub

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

    Friend Sub Imposta(ByVal o As Object, ByVal nome As String, ByVal valore As Object)
        o.GetType().GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(o, valore)
    End Sub

    Friend Function Esegui(ByVal o As Object, ByVal metodo As String, ParamArray argomenti() As Object) As Object
        Return o.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(o, argomenti)
    End Function

    ''' <summary>A click on one of the form's controls, as the user gives it.</summary>
    Friend Sub Clic(ByVal finestra As Form, ByVal controllo As String)
        GetType(Control).GetMethod("InvokeOnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(finestra, {Campo(Of Control)(finestra, controllo), EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Friend Iterator Function Tutti(ByVal c As Control) As IEnumerable(Of Control)
        For Each x As Control In c.Controls
            Yield x
            For Each y In Tutti(x)
                Yield y
            Next
        Next
    End Function

    ''' <summary>Rows the test needs, written straight into the database the forms use.</summary>
    Friend Sub Sql(ByVal testo As String, ParamArray valori() As Object)
        Using cn As New SqlConnection(GestioneDB.getStringConnection())
            cn.Open()
            Using cmd As New SqlCommand(testo, cn)
                For i As Integer = 0 To valori.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, valori(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Reads rows back from the database the forms use.</summary>
    Friend Function Tabella(ByVal testo As String, ParamArray valori() As Object) As DataTable
        Using cn As New SqlConnection(GestioneDB.getStringConnection())
            Using cmd As New SqlCommand(testo, cn)
                For i As Integer = 0 To valori.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, valori(i))
                Next
                Dim t As New DataTable
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(t)
                End Using
                Return t
            End Using
        End Using
    End Function
End Module
