' Declares part of a Windows Forms form. Dispose releases the designer's component container
' before the base form cleans up. The child controls are fields declared WithEvents, so handlers
' marked with Handles on them are attached automatically. Private fields hold per-instance state:
' a resize helper, two form references, and ADO.NET data objects (a DataSet, a SqlDataAdapter, a
' SqlConnection and a SqlParameter).
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.StampaEtichette
Imports System.Data.OleDb
Imports ElriTor.Export
Imports ElriTor.Stampe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A140_Impostazioni
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, which is the case for an
        ' explicit Dispose call and not for finalization. The null check covers a form whose
        ' container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so that Form still frees its window handle and its own
        ' resources. Skipping it when components is Nothing would leave those resources alive.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, assigning a new control to one of them moves
    ''' every Handles-bound handler to that control. Setting the field to Nothing detaches those
    ''' handlers.
    ''' </summary>
    Friend WithEvents _txt_vbcodicecliente As System.Windows.Forms.TextBox
    Friend WithEvents _gb_funzioni As System.Windows.Forms.GroupBox
    Friend WithEvents _cmb_turno As System.Windows.Forms.ComboBox
    Friend WithEvents _cmb_documento As System.Windows.Forms.ComboBox
    Friend WithEvents _lbl_documento As System.Windows.Forms.Label
    Friend WithEvents _chk_log_assenti As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_sconto_esenti As System.Windows.Forms.CheckBox
    Friend WithEvents _lbl_turno As System.Windows.Forms.Label
    Friend WithEvents _chk_comande As System.Windows.Forms.CheckBox
    Friend WithEvents _gb_ordiniFast As System.Windows.Forms.GroupBox
    Friend WithEvents _dgv_ordini_fast As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _cmb_fornitore As System.Windows.Forms.ComboBox
    Friend WithEvents _bn_inserisci As System.Windows.Forms.Button
    Friend WithEvents _txt_ggStatistica As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _cmb_tiporiordino As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _txt_ggFabbisogno As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents _txt_castelletto As System.Windows.Forms.TextBox
    Friend WithEvents _chk_reintegro As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _txt_ggArrivo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents _txt_nomePulsante As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents _txt_immagine As System.Windows.Forms.TextBox
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents _cmb_documenti As System.Windows.Forms.ComboBox

#Region "Dichiarazioni"

    Private _CLSrescaleForm As GestioneRidimensionamentoForm

    ''' <summary>
    ''' This constant holds the class's own name as a literal string, so renaming the class does not
    ''' update it.
    ''' </summary>
    Private Const NOMEFORM As String = "A140_Impostazioni"
    Private Const MSGPREFX As String = "XXXX"

    'Variabili per Maschera
    Private _contenitoreMDI As Form
    Private _chiamante As Form

    'Database
    Private _ds As DataSet
    ''' <summary>
    ''' The adapter and the connection are instance fields, so each open form keeps its own pair
    ''' rather than sharing one across forms.
    ''' </summary>
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection

    'Variabili

    'Parametri
    Private _LINGUA_path As SqlParameter
    'Valori inseriti nella combo


#End Region

End Class
