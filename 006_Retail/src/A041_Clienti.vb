' Declares part of a Windows Forms customer form. It holds WithEvents controls for fidelity
' amounts, load and unload buttons, a numeric keypad text box, and a category combo with a grid.
' It also holds fields for an SQL connection, adapter and dataset, customer, bank and agency data,
' and fidelity arrays. Of all these members, only Dispose has code here.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Print
Imports ElriTor.ConfigSection
Imports ElriTor.Printing
Imports ElriTor.Values
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports LibreriaRegistratori.Registratori

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    'Richiesto da Progettazione Windows Form.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any Handles clause in this class attach to the control's events, and
    ''' lets other code in the assembly reach the control.
    ''' </summary>
    Friend WithEvents _lblEuroFidelity As System.Windows.Forms.Label
    Friend WithEvents _lblUnitaMisuraFidelity As System.Windows.Forms.Label
    Friend WithEvents _lblFidoMassimoFidelity As System.Windows.Forms.Label
    Friend WithEvents _lblResiduoRossaFidelity As System.Windows.Forms.Label
    Friend WithEvents _grbMovimenti As System.Windows.Forms.GroupBox
    Friend WithEvents _txtRicaricaFidelity As System.Windows.Forms.TextBox
    Friend WithEvents _bnScarica As System.Windows.Forms.Button
    Friend WithEvents _bnCarica As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _ctrlTastierinoFidelity As ElriTor.TastierinoNumericoTextBox
    Friend WithEvents _btnAzzeraFidelity As System.Windows.Forms.Button
    Friend WithEvents _btnKeyboard As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _dgv_categorieEscluse As System.Windows.Forms.DataGridView
    Friend WithEvents _cmb_categorie As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer container is released only on an explicit Dispose, not during finalization,
        ' when managed objects may already be gone.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call always runs, so the form's own resources are released even when components
        ' was never created.
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm


#Region " Dichiarazione Costanti"

    Private Const NOMEFORM As String = "A041_Clienti"
    Private Const MSGPREFX As String = "0015"      ' Prefisso nei messaggi

#End Region

#Region " Dichiarazione Variabili"

    Private _contenitoreMDI As Form
    Private _chiamante As Form
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection
    Private _iCount As Integer
    Private _iCountFidelity As Integer
    Private _codCliente As String
    Private _artCliente As Cliente

    Private _codBanca As String
    Private _codAgenzia As String

    ''' <summary>
    ''' At class level Dim means Private, so these two fields have the same access as the ones
    ''' around them.
    ''' </summary>
    Dim _banca As Banca
    Dim _agenzia As Agenzia

    ''' <summary>
    ''' These arrays have no size, so they stay Nothing until assigned, and reading Length or an
    ''' index before that throws.
    ''' </summary>
    Private _codiciTipologieFidelity() As String
    Private _codiciUnitaFidelity() As String
    Private _matriceFidelity() As Fidelity
    Private _matriceFidelityToRemove() As String

#End Region

End Class
