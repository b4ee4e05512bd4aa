' Paints two panels of this window with vertical gradients tinted by a colour picked from the
' numberColor application setting, and closes the window from a button. The top panel starts with
' the tint and fades to white. The bottom panel mirrors it and fades back into the tint, so the
' content between them sits on white.
Imports Bellanex.Db.DataAccess.modLoader
Imports Bellanex.Db.DataAccess
Imports System.Data.SqlClient
Imports System.Xml.XPath
Imports Bellanex.Functions
Imports Bellanex.Db.Shared.modConnection
Imports Bellanex.Db.Shared


Public Class frmTurboWindow

    Public totalTime As String
    Public totalSize As String

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub pnT_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pnT.Paint
        Dim area As Rectangle = pnT.ClientRectangle
        Dim cb As New Drawing2D.ColorBlend
        Dim myPath As New Drawing2D.GraphicsPath

        'color, posicion
        cb.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}

        ' Positions must match the colours one for one, start at 0 and end at 1. On a 100-pixel
        ' panel the tint is at y=0 and white is reached by y=20.
        cb.Positions = New Single() {0.0, 0.2F, 1.0F}

        ' At 90 degrees the gradient runs top to bottom. The two Gainsboro endpoints are
        ' overridden once InterpolationColors is assigned.
        Dim lg = New Drawing2D.LinearGradientBrush(area, _
                                    Color.Gainsboro, _
                                    Color.Gainsboro, 90.0F)

        lg.InterpolationColors = cb
        e.Graphics.FillRectangle(lg, area)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        lg.Dispose()
        myPath.Dispose()

    End Sub

    ''' <summary>
    ''' Setting values 0 to 3 give pastel tints. Any other value gives an empty Color.
    ''' </summary>
    Private Function getNumberColor(i As Integer) As Color
        Select Case i
            Case 0
                Return Color.FromArgb(224, 224, 224)
            Case 1
                Return Color.FromArgb(255, 224, 192)
            Case 2
                Return Color.FromArgb(192, 255, 192)
            Case 3
                Return Color.FromArgb(192, 224, 255)
        End Select
        Return Nothing
    End Function

    Private Sub pnB_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pnB.Paint
        Dim area As Rectangle = pnB.ClientRectangle
        Dim cb As New Drawing2D.ColorBlend
        Dim myPath As New Drawing2D.GraphicsPath

        'color, posicion
        cb.Colors = New Color() {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
        ' On a 100-pixel panel this stays white down to y=80, then blends into the tint at the
        ' bottom edge.
        cb.Positions = New Single() {0.0, 0.8F, 1.0F}

        Dim lg = New Drawing2D.LinearGradientBrush(area, _
                                   Color.Gainsboro, _
                                    Color.Gainsboro, 90.0F)

        lg.InterpolationColors = cb
        e.Graphics.FillRectangle(lg, area)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        lg.Dispose()
        myPath.Dispose()

    End Sub


End Class
