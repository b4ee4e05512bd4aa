Imports System.Drawing.Printing

''' <summary>
''' The side text editor's box: a RichTextBox that can lay its text out on printed pages.
''' </summary>
Public Class RichTextBoxPrint
    Inherits RichTextBox

    ''' <summary>
    ''' Draws the characters from charFrom (up to charTo) that fit in the page's margins and
    ''' returns the index of the first character that did not fit.
    ''' </summary>
    Public Function Print(charFrom As Integer, charTo As Integer, e As PrintPageEventArgs) As Integer
        If charFrom >= charTo Then Return charTo
        Dim text As String = Me.Text.Substring(charFrom, charTo - charFrom)
        Dim area As New RectangleF(e.MarginBounds.Left, e.MarginBounds.Top, e.MarginBounds.Width, e.MarginBounds.Height)
        Dim fitted As Integer, lines As Integer
        Using format As New StringFormat(StringFormat.GenericTypographic)
            format.Trimming = StringTrimming.Word
            format.FormatFlags = StringFormatFlags.LineLimit
            e.Graphics.MeasureString(text, Me.Font, area.Size, format, fitted, lines)
            If fitted <= 0 Then fitted = 1
            Using brush As New SolidBrush(Me.ForeColor)
                e.Graphics.DrawString(text.Substring(0, fitted), Me.Font, brush, area, format)
            End Using
        End Using
        Return charFrom + fitted
    End Function

End Class
