Imports System.Reflection
Imports Xunit

' The main window's jobs, each tried from the program's start as a user would.
Public Class MainWindowTests

    ''' <summary>A control or menu item the form keeps in a Private WithEvents field.</summary>
    Private Shared Function Part(Of T)(owner As Object, name As String) As T
        Return CType(owner.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(owner), T)
    End Function

    Private Shared Function Browser(tc As TabControl, i As Integer) As Gecko.GeckoWebBrowser
        Return CType(tc.TabPages(i).Controls(0), Gecko.GeckoWebBrowser)
    End Function

    Private Shared Function Tab(tc As TabControl, i As Integer) As Bellanex.frmBrowser
        Return CType(tc.TabPages(i).Tag, Bellanex.frmBrowser)
    End Function

    ''' <summary>Moves the pointer over a point of the strip and presses the left button there.</summary>
    Private Shared Sub ClickStrip(tc As Bellanex.TabControlButton, p As Point)
        Cursor.Position = tc.PointToScreen(p)
        tc.GetType().GetMethod("OnMouseMove", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tc, {New MouseEventArgs(MouseButtons.None, 0, p.X, p.Y, 0)})
        Dim m As Message = Message.Create(tc.Handle, &H201, New IntPtr(1), New IntPtr((p.Y << 16) Or p.X))
        tc.GetType().GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tc, {m})
    End Sub

    Private Shared Function GlyphOf(tc As TabControl, i As Integer) As Point
        Dim r As Rectangle = tc.GetTabRect(i)
        Return New Point(r.Right - tc.Font.Height \ 2, r.Top + r.Height \ 2)
    End Function

    <Fact>
    Public Sub NewTabFromThePlusTabsAndTheMenu()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim tc = main.tcCenter200
                   ClickStrip(tc, tc.GetTabRect(tc.TabCount - 1).Location + New Size(5, 5))
                   Assert.Equal(3, tc.TabCount)
                   Assert.Equal(1, tc.SelectedIndex)
                   Assert.True(WaitFor(Function() Program.Loaded(Browser(tc, 1))))
                   Assert.NotNull(Browser(tc, 1).Document.GetElementById("fav47"))

                   Part(Of ToolStripItem)(main, "closeTabToolStripMenuItem1").PerformClick()
                   Assert.Equal(4, tc.TabCount)

                   main.NuevaVentanaAbajoToolStripMenuItem.PerformClick()
                   Dim side = main.tcSide200
                   Assert.Equal(2, side.TabCount)
                   ClickStrip(side, side.GetTabRect(side.TabCount - 1).Location + New Size(5, 5))
                   Assert.Equal(3, side.TabCount)
                   Assert.True(WaitFor(Function() Program.Loaded(Browser(side, 1))))
               End Sub)
    End Sub

    <Fact>
    Public Sub CloseTabFromTheGlyphAndTheMenus()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim tc = main.tcCenter200
                   Using server As New TestServer()
                       server.Add("a", "text/html", "<html><title>Page A</title><body>a</body></html>")
                       server.Add("b", "text/html", "<html><title>Page B</title><body>b</body></html>")
                       Program.Go(main.getCurrentBrowser(), server.Url("a"))
                       main.addNewTabUrl(server.Url("b"))
                       main.addNewTab()
                       Assert.True(WaitFor(Function() Program.Loaded(Browser(tc, 1)) AndAlso Program.Loaded(Browser(tc, 2))))
                       ' The glyph of the middle tab: B goes, the start page slides in and is shown.
                       ClickStrip(tc, GlyphOf(tc, 1))
                       Assert.Equal(3, tc.TabCount)
                       Assert.Equal(1, tc.SelectedIndex)
                       Assert.NotNull(main.getCurrentBrowser().Document.GetElementById("fav47"))
                       ' The menu closes the selected last page: its left neighbour A is shown with its address.
                       Part(Of ToolStripItem)(main, "CerrarPestañaToolStripMenuItem").PerformClick()
                       Assert.Equal(2, tc.TabCount)
                       Assert.Equal(0, tc.SelectedIndex)
                       Application.DoEvents()
                       Assert.Equal(server.Url("a"), Tab(tc, 0).txtUrl.Text)
                   End Using
                   ' Side pane: closing its only tab collapses it.
                   main.NuevaVentanaAbajoToolStripMenuItem.PerformClick()
                   main.CerrarPestañaToolStripMenuItem1.PerformClick()
                   Assert.Equal(1, main.tcSide200.TabCount)
                   Assert.True(main.scSecondaryBrowser.Panel2Collapsed)
               End Sub)
    End Sub

End Class
