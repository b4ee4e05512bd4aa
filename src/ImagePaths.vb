''' <summary>
''' GDI+ opens and writes image files itself, past the runtime's path mapping, so a path the
''' program builds with "\" gets the system's own separators before it reaches GDI+.
''' </summary>
Friend Module ImagePaths
    Friend Function osPath(ByVal path As String) As String
        Return path.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function
End Module
