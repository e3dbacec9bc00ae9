' Designer-generated half of a Windows Forms user control: it releases the designer's component
' container when disposed, and declares the child controls, constants, connection, state flags,
' row indexes and public events shared by the class's members. Because these are fields, their
' values persist across calls for the control's lifetime.
Imports ElriTor.keyDataBaseDefinition
Imports ElriTor.ExportExcel
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OrdiniRicezione
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit Dispose call (disposing True) and only when
        ' a container exists; during finalization managed objects are left untouched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the control's own resources are released after the
        ' components.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events.
    ''' </summary>
    Friend WithEvents _lbl_n_conf As System.Windows.Forms.Label
    Friend WithEvents _txt_tot_conf As System.Windows.Forms.TextBox
    Friend WithEvents _bn_controllo_semplificato As System.Windows.Forms.Button

    Const MSGPREFX As String = "0808"
    Const NESSUN_ERRORE As Integer = 0

    Const LISTAARTICOLI As String = "LISTA_ARTICOLI"
    Const NOMETABELLACLIENTIBYPREFIX As String = "CLIENTI_BY_PREFIX"
    Const NOMETABELLAARTFORNBYPREFIX As String = "ART_FORN_BY_PREFIX"
    Const NOMETABELLADENARTBYPREFIX As String = "DEN_ART_BY_PREFIX"

    ''' <summary>
    ''' Nothing until assigned elsewhere; this part neither opens nor closes it.
    ''' </summary>
    Private _conn As SqlConnection

    Private _TablesAlreadyAdded As Boolean
    Private _TablesAlreadyAddedGridUltimiArticoli As Boolean
    Private _TablesAlreadyAddedGridListaArticoli As Boolean

    Private _isProvByListaArticoli As Boolean
    Private _isProvByOrdineAutomatico As Boolean

    Private _codeVoceCliente As String

    Private _rowCurrListaArticoli As Integer

    Private _rowUltArtIns As Integer
    Private _rowOrdini As Integer
    Private _codArticle As String

    Private _countRigheArticoliEliminati As Object
    Private _iCount As Integer
    Private _selectedIndexOnTabControl As Short

    Private _isFornitoreInterno As Boolean
    Private FLAG_VERIFICA_ARTICOLO As Boolean


    Public Event onClickBnStampa As onClickBnStampaEventHandler
    Public Event onClickBnU88DataFax As onClickBnU88DataFaxEventHandler
    Public Event onClickBnReportTabacchi As onClickBnReportTabacchiEventHandler
    Public Event openFormEasyControl As openFormEasyControlEventHandler

End Class
