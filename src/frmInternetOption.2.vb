Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Partial Public Class frmInternetOption

    Inherits System.Windows.Forms.Form

End Class
