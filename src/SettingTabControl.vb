' Draws a settings-style tab control with its tabs on the left, painting everything itself instead
' of leaving it to the system. The constructor fixes every tab to one size, and CreateHandle moves
' the tabs to the left edge. OnPaint renders the whole control into an off-screen bitmap and then
' copies it to the screen in one step. The selected tab gets a gradient whose top color comes from
' getNumberColor, using the index stored in My.Settings.numberColor.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text


Class SettingTabControl
    Inherits TabControl

    Public Sub New()
        MyBase.New()
        ' UserPaint hands all painting to OnPaint, and the double-buffer flags reduce flicker when
        ' the control is resized.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or
          ControlStyles.DoubleBuffer, True)
        DoubleBuffered = True
        SizeMode = TabSizeMode.Fixed
        ' With left-aligned tabs, the code treats ItemSize.Height (136) as the width of the tab
        ' strip and Width (44) as the height of each tab.
        ItemSize = New Size(44, 136)
    End Sub

    Protected Overrides Sub CreateHandle()
        MyBase.CreateHandle()
        ' Alignment is set only after the base handle exists, so the left layout is applied to the
        ' live control.
        Alignment = TabAlignment.Left
    End Sub
    ''' <summary>
    ''' Maps the indexes 0 to 3 to four pastel colors. Any other value matches no case and returns
    ''' the default Color value.
    ''' </summary>
    Function getNumberColor(i As Integer) As Color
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
    End Function
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        Dim doubleBuffer As New Bitmap(Width, Height)

        Dim g As Graphics = Graphics.FromImage(doubleBuffer)
        ' If no tab is selected, SelectedTab is Nothing, and the empty Catch skips this step
        ' instead of failing the paint.
        Try
            SelectedTab.BackColor = Color.White
        Catch
        End Try
        g.Clear(Color.White)
        Using stripBrush As New SolidBrush(Color.FromArgb(224, 224, 224)), stripPen As New Pen(Color.FromArgb(170, 187, 204))
            ' The grey strip is four pixels wider than the tabs. Its border is drawn at x =
            ' ItemSize.Height + 3, which is 139 with the default size.
            g.FillRectangle(stripBrush, New Rectangle(0, 0, ItemSize.Height + 4, Height))
            g.DrawLine(stripPen, New Point(ItemSize.Height + 3, 0), New Point(ItemSize.Height + 3, 999))
        End Using
        For i = 0 To TabCount - 1

            If i = SelectedIndex Then
                ' Grows the tab rectangle two pixels up and to the left. For example, a 136x44 tab
                ' at (2,2) becomes (0,0,139,43).
                Dim r As New Rectangle(New Point(GetTabRect(i).Location.X - 2, GetTabRect(i).Location.Y - 2), New Size(GetTabRect(i).Width + 3, GetTabRect(i).Height - 1))
                Dim gradient As New ColorBlend()
                gradient.Colors = {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
                ' At 90 degrees the gradient runs from top to bottom. The settings color fades to
                ' white over the top 20 percent, which is about 8 pixels of a 43-pixel tab.
                gradient.Positions = {0.0F, 0.2F, 1.0F}
                Using linearBrush As New LinearGradientBrush(r, Color.Black, Color.Black, 90.0F)
                    linearBrush.InterpolationColors = gradient
                    g.FillRectangle(linearBrush, r)
                End Using


                Using borderPen As New Pen(Color.FromArgb(170, 187, 204))
                    g.DrawRectangle(borderPen, r)
                End Using

                g.SmoothingMode = SmoothingMode.HighQuality
                ' These two points give a white segment that crosses the strip's border at x =
                ' ItemSize.Height + 3, beside the selected tab.
                Dim pointarray() As Point = {New Point(ItemSize.Height - 3, GetTabRect(i).Location.Y + 20), New Point(ItemSize.Height + 4, GetTabRect(i).Location.Y + 14)}
                g.FillPolygon(Brushes.White, pointarray)
                Using polygonPen As New Pen(Color.White)
                    g.DrawPolygon(polygonPen, pointarray)
                End Using


                Dim boldFont As New Font(Font.FontFamily, Font.Size, FontStyle.Bold)
                Dim centerFormat As New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center}
                If ImageList IsNot Nothing Then
                    Try
                        ' An invalid ImageIndex, such as -1, makes the lookup throw, and the Catch
                        ' falls back to drawing the text alone.
                        If ImageList.Images.Item(TabPages(i).ImageIndex) IsNot Nothing Then
                            g.DrawImage(ImageList.Images.Item(TabPages(i).ImageIndex), New Point(r.Location.X + 8, r.Location.Y + 8))
                            ' The six leading spaces push the centered text right so it clears the
                            ' icon drawn 8 pixels in.
                            g.DrawString("      " & TabPages(i).Text, boldFont, Brushes.DimGray, r, centerFormat)

                        Else
                            g.DrawString(TabPages(i).Text, boldFont, Brushes.DimGray, r, centerFormat)
                        End If
                    Catch ex As Exception
                        g.DrawString(TabPages(i).Text, boldFont, Brushes.DimGray, r, centerFormat)
                    End Try
                Else
                    g.DrawString(TabPages(i).Text, boldFont, Brushes.DimGray, r, centerFormat)
                End If
                boldFont.Dispose()
                centerFormat.Dispose()

                Using cornerPen As New Pen(Color.FromArgb(50, 150, 250))
                    ' Draws single-pixel blue marks at the top-left and bottom-left corners of the
                    ' selected tab.
                    g.DrawLine(cornerPen, New Point(r.Location.X - 1, r.Location.Y - 1), New Point(r.Location.X, r.Location.Y)) 'left-top
                    g.DrawLine(cornerPen, New Point(r.Location.X - 1, r.Bottom - 1), New Point(r.Location.X, r.Bottom)) 'left-bottom
                End Using

            Else


                ' Unselected tabs are 2 pixels taller than the selected one (+1 instead of -1), so
                ' neighboring tabs overlap its border. Their icons sit at y + 6 instead of y + 8.
                Dim r As New Rectangle(New Point(GetTabRect(i).Location.X - 2, GetTabRect(i).Location.Y - 2), New Size(GetTabRect(i).Width + 3, GetTabRect(i).Height + 1))
                Using tabBrush As New SolidBrush(Color.White), tabPen As New Pen(Color.FromArgb(170, 187, 204))
                    g.FillRectangle(tabBrush, r)
                    g.DrawLine(tabPen, New Point(r.Right, r.Top), New Point(r.Right, r.Bottom))
                End Using
                If ImageList IsNot Nothing Then
                    Try
                        If ImageList.Images.Item(TabPages(i).ImageIndex) IsNot Nothing Then
                            g.DrawImage(ImageList.Images.Item(TabPages(i).ImageIndex), New Point(r.Location.X + 8, r.Location.Y + 6))
                            g.DrawString("      " & TabPages(i).Text, Font, Brushes.Black, r, New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center})

                        Else
                            g.DrawString(TabPages(i).Text, Font, Brushes.DimGray, r, New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center})
                        End If
                    Catch ex As Exception
                        g.DrawString(TabPages(i).Text, Font, Brushes.DimGray, r, New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center})
                    End Try

                Else
                    g.DrawString(TabPages(i).Text, Font, Brushes.DimGray, r, New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center})
                End If
            End If
        Next
        ' The finished bitmap is copied to the screen in one draw. The bitmap and its Graphics are
        ' then disposed because a new pair is made on every paint.
        e.Graphics.DrawImage(doubleBuffer, 0, 0)

        g.Dispose()
        doubleBuffer.Dispose()
    End Sub


End Class
