Namespace Global.quameVik.CoreFoundation

    Public Module ImageExtension

        ''' <summary>
        ''' The image as a window icon; Nothing gives Nothing.
        ''' </summary>
        <Extension()>
        Public Function ToIcon(ByVal img As Image) As Icon
            If img Is Nothing Then Return Nothing
            Using bmp As New Bitmap(img, 32, 32)
                Return Icon.FromHandle(bmp.GetHicon())
            End Using
        End Function

        ''' <summary>
        ''' A new intWidth x intHeight copy of the image, bicubic when blnHighQuality.
        ''' </summary>
        <Extension()>
        Public Function Resize(ByVal img As Image, ByVal intWidth As Integer, ByVal intHeight As Integer, ByVal blnHighQuality As Boolean) As Image
            Dim bmp As New Bitmap(Math.Max(1, intWidth), Math.Max(1, intHeight))
            Using g As Graphics = Graphics.FromImage(bmp)
                g.InterpolationMode = If(blnHighQuality, InterpolationMode.HighQualityBicubic, InterpolationMode.Bilinear)
                g.DrawImage(img, 0, 0, bmp.Width, bmp.Height)
            End Using
            Return bmp
        End Function

        ''' <summary>
        ''' A blurred copy: the image shrunk by intRadius and smoothly scaled back to its size.
        ''' </summary>
        <Extension()>
        Public Function GaussianBlur(ByVal img As Image, ByVal intRadius As Integer) As Image
            If intRadius <= 1 Then Return img.Resize(img.Width, img.Height, True)
            Using small As Image = img.Resize(img.Width \ intRadius, img.Height \ intRadius, True)
                Return small.Resize(img.Width, img.Height, True)
            End Using
        End Function

    End Module

End Namespace
