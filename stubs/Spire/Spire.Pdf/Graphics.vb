' Stand-in for Spire.Pdf, written from this program's calls only (not the real product).
' Images and the drawing surface of a page; the drawing happens when the document is saved.

Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Namespace Spire.Pdf.Graphics

    Public Class PdfImage
        Friend ReadOnly Bytes As Byte()
        Friend ReadOnly IsJpeg As Boolean

        ''' <summary>Width and height in pixels.</summary>
        Public ReadOnly Property Width As Integer
        Public ReadOnly Property Height As Integer

        Private Sub New(bytes As Byte(), isJpeg As Boolean, width As Integer, height As Integer)
            Me.Bytes = bytes
            Me.IsJpeg = isJpeg
            Me.Width = width
            Me.Height = height
        End Sub

        ''' <summary>Keeps JPEG images as JPEG, stores every other image as PNG.</summary>
        Public Shared Function FromImage(image As Image) As PdfImage
            Dim isJpeg = image.RawFormat.Equals(ImageFormat.Jpeg)
            Using stream As New MemoryStream()
                image.Save(stream, If(isJpeg, ImageFormat.Jpeg, ImageFormat.Png))
                Return New PdfImage(stream.ToArray(), isJpeg, image.Width, image.Height)
            End Using
        End Function
    End Class

    Public Class PdfCanvas
        Friend ReadOnly Drawings As New List(Of Tuple(Of PdfImage, RectangleF))

        Friend Sub New()
        End Sub

        ''' <summary>Draws the image into the rectangle (points, origin top left).</summary>
        Public Sub DrawImage(image As PdfImage, rectangle As RectangleF)
            Drawings.Add(Tuple.Create(image, rectangle))
        End Sub
    End Class

End Namespace
