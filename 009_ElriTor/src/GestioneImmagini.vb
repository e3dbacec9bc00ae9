' Loads an image from a file path, and returns Nothing for an empty path, for a missing file or
' when the load throws.
Option Strict On
Option Explicit On


Imports System.IO
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging

Public Module GestioneImmagini

    Public Function GetImmagine(ByVal pathImmagine As String) As System.Drawing.Image
        Dim ritorno As System.Drawing.Image = Nothing

        Try

            ' And evaluates both sides, but File.Exists is false for an empty string anyway, so
            ' the empty check changes nothing.
            If pathImmagine <> "" And File.Exists(pathImmagine) = True Then
                ritorno = System.Drawing.Image.FromFile(pathImmagine)
            End If

        Catch ex As Exception
            'non faccio nulla
        End Try

        Return ritorno
    End Function


End Module
