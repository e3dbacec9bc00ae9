Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Web
Imports System.Web.HttpUtility
Imports System.Web.Mail
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Retail.EstrazioneNegozi
Imports Retail.XMLFatture
Imports Retail.XMLData
Partial Public Class A010_Principale

    Inherits System.Windows.Forms.Form





End Class
