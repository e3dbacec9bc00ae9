' Holds the designer-side part of a Windows Forms dialog: it releases designer components when the
' form is disposed, and it declares the form's controls, fixed name strings and settings fields
' used by the rest of the class.
Imports System.Net.Sockets

Imports LibreriaRegistratori.clsRegistratori

Imports ElriTor.ClsPrinterRetail
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestoreDispositivi
Imports ElriTor.GestoreFileXML

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A080_DispositiviStampa
	Inherits System.Windows.Forms.Form

	'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' Components are released only on an explicit dispose when the container exists; when the
		' finalizer runs (disposing is False), managed objects are left untouched.
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		' The base call runs in both cases, so the form's own resources are always freed.
		MyBase.Dispose(disposing)
	End Sub

	'Richiesto da Progettazione Windows Form
	Private components As System.ComponentModel.IContainer

	Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader30 As System.Windows.Forms.ColumnHeader
	Friend WithEvents _btnRimuoviTutteCategorieComandeRisto As System.Windows.Forms.Button
	Friend WithEvents _btnAggiungiATutteCategorieLibereComandeRisto As System.Windows.Forms.Button
	Friend WithEvents _chkUsaPerRapporti As System.Windows.Forms.CheckBox
	Friend WithEvents _lblIndirizzoIP As System.Windows.Forms.Label
	Friend WithEvents _lblPhotoEuro As System.Windows.Forms.Label
	Friend WithEvents _lblPhotoEuroBack As System.Windows.Forms.Label
	Friend WithEvents _cmbPortaPhotoEuro As System.Windows.Forms.ComboBox
	Friend WithEvents _cmbPortaAzzurra As System.Windows.Forms.ComboBox
	Friend WithEvents _lblAzzurraBack As System.Windows.Forms.Label
	Friend WithEvents _pcbAzzurra As System.Windows.Forms.PictureBox

#Region "Costanti"
	Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm
	Private Const NOMEFORM As String = "A080_DispositiviStampa"
	Private Const MSGPREFX As String = "0050"
	Private _contenitoreMDI As Form
	Private _chiamante As Form


	Const _nomeFileConf As String = "Impostazioni.xml"


	Private _codicePostazione As String

#End Region

	Private Imp As _SG_impostazioniOperatorePostazione
	''' <summary>
	''' Declared without bounds, so it is Nothing until assigned, and code reading it must allow for
	''' that.
	''' </summary>
	Private _matriceCategoriaGruppoComanda() As CategoriaGruppoComanda

End Class
