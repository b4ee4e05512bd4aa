''' <summary>
''' Declares a public class whose body adds no fields, methods or state.
''' </summary>
Public Class frmPrint

End Class
