Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports eBioServerLibrary.Data.Common

Namespace Utilities
    Partial Public Class CommonFunctions

        ''' <summary>
        ''' Result is Source scaled so that its larger side is at most MaxSize pixels (aspect kept);
        ''' an image already small enough is copied as it is. On an error Result is Nothing and
        ''' err.Message says why.
        ''' </summary>
        Public Shared Sub ResizeImage(Source As Image, ByRef Result As Image, MaxSize As Integer, ByRef err As ErrorObj)
            Try
                Dim scale As Double = Math.Min(1.0, MaxSize / CDbl(Math.Max(Source.Width, Source.Height)))
                Dim width As Integer = Math.Max(1, CInt(Math.Round(Source.Width * scale)))
                Dim height As Integer = Math.Max(1, CInt(Math.Round(Source.Height * scale)))
                Dim resized As New Bitmap(width, height)
                Using g As Graphics = Graphics.FromImage(resized)
                    g.InterpolationMode = InterpolationMode.HighQualityBicubic
                    g.DrawImage(Source, 0, 0, width, height)
                End Using
                Result = resized
            Catch ex As Exception
                Result = Nothing
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
