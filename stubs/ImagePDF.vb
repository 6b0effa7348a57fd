' STAND-IN for ImagePDF, an HTML renderer that is not rebuilt: returns a blank bitmap of the
' asked size.
Imports System.Drawing

Namespace Global.ImagePDF
    Public Class WebsiteThumbnailImageGenerator
        Public Shared Function GetWebSiteThumbnail(ByVal url As String, ByVal browserHeight As Integer, ByVal browserWidth As Integer,
                                                   ByVal thumbnailHeight As Integer, ByVal thumbnailWidth As Integer) As Bitmap
            Dim bmp As New Bitmap(thumbnailWidth, thumbnailHeight)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
            End Using
            Return bmp
        End Function
    End Class
End Namespace
