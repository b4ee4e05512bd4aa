''' <summary>
''' GDI+ opens and writes image files itself, past the runtime's path mapping, so a path the
''' program builds with "\" gets the system's own separators before it reaches GDI+.
''' </summary>
Friend Module ImagePaths
    Friend Function osPath(ByVal path As String) As String
        Return path.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' The encoder that the extension of a saved picture's name asks for (.png, .jpg or .jpeg,
    ''' .bmp); any other name keeps the given format.
    ''' </summary>
    Friend Function imageFormatOf(ByVal fileName As String, ByVal otherwise As Imaging.ImageFormat) As Imaging.ImageFormat
        Select Case IO.Path.GetExtension(fileName).Trim().ToLowerInvariant()
            Case ".png"
                Return Imaging.ImageFormat.Png
            Case ".jpg", ".jpeg"
                Return Imaging.ImageFormat.Jpeg
            Case ".bmp"
                Return Imaging.ImageFormat.Bmp
        End Select
        Return otherwise
    End Function

    ''' <summary>
    ''' The picture a request answers, in its own format. The response is read out and closed: left
    ''' open, it keeps one of the host's few connections and a later picture waits for one.
    ''' </summary>
    Friend Function readPicture(ByVal request As Net.WebRequest) As Image
        Dim data As New IO.MemoryStream
        Using response As Net.WebResponse = request.GetResponse
            response.GetResponseStream.CopyTo(data)
        End Using
        data.Position = 0
        Return Image.FromStream(data)
    End Function
End Module
