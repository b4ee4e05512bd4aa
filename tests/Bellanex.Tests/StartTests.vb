<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its Main does, then checks that it opens with two tabs and that the
''' current browser shows the local start page.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheStartPageInOneTab()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Assert.Equal(2, main.tcCenter200.TabCount)
                   Dim page = main.getCurrentBrowser()
                   Assert.StartsWith("file://", page.Url.ToString())
                   ' Backslashes become slashes, so the ending matches whichever path separator
                   ' the file URL uses.
                   Assert.EndsWith("custom/home.html", page.Url.ToString().Replace("\", "/"))
                   Assert.NotNull(page.Document.GetElementById("fav47"))
                   main.Dispose()
               End Sub)
    End Sub
End Class
