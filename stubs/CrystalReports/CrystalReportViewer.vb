' Stand-in for the report viewer control (CrystalDecisions.Windows.Forms.CrystalReportViewer) that
' Retail's ReportViewer and NuovaReportViewer place on their forms. It shows the ReportSource
' (a ReportDocument of this stand-in) as the same text lines the PDF export lists, read when painted.

Imports System.Drawing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits Control

        Private _reportSource As Object
        Private _borderStyle As BorderStyle = BorderStyle.None

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
            Font = New Font(FontFamily.GenericMonospace, 8.0F)
        End Sub

        Public Property ActiveViewIndex As Integer = -1
        Public Property DisplayGroupTree As Boolean
        Public Property SelectionFormula As String = ""
        Public Property ViewTimeSelectionFormula As String = ""

        Public Property BorderStyle As BorderStyle
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As BorderStyle)
                _borderStyle = value
                Invalidate()
            End Set
        End Property

        Public Property ReportSource As Object
            Get
                Return _reportSource
            End Get
            Set(ByVal value As Object)
                _reportSource = value
                ActiveViewIndex = If(value Is Nothing, -1, 0)
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _borderStyle <> BorderStyle.None Then ControlPaint.DrawBorder(e.Graphics, ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
            ' Only a ReportDocument is painted here, as plain text lines. A report file path,
            ' which the real viewer also accepts as ReportSource, leaves the control blank.
            ' SelectionFormula, ViewTimeSelectionFormula and DisplayGroupTree are kept but never
            ' used.
            Dim documento As ReportDocument = TryCast(_reportSource, ReportDocument)
            If documento Is Nothing OrElse documento.FileName Is Nothing Then Return
            Dim y As Single = 4
            Using pennello As New SolidBrush(ForeColor)
                For Each riga As String In documento.RenderLines()
                    If y > Height Then Exit For
                    e.Graphics.DrawString(riga, Font, pennello, 4, y)
                    y += Font.GetHeight(e.Graphics)
                Next
            End Using
        End Sub

    End Class

End Namespace
