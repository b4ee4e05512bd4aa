Imports System.Reflection
Imports System.Xml
Imports Xunit

' Settings, search engines, themes, security lists, update check, about and feedback, tried from
' the main window as a user would.
Public Class SettingsTests
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>A control, menu item or field of a form, Private ones included.</summary>
    Private Shared Function Member(Of T)(o As Object, name As String) As T
        Dim p As PropertyInfo = o.GetType().GetProperty(name, Flags)
        If p IsNot Nothing Then Return CType(p.GetValue(o), T)
        Return CType(o.GetType().GetField(name, Flags).GetValue(o), T)
    End Function

    ''' <summary>Clicks the text of a page element as the mouse does (the engine raises DomClick).</summary>
    Private Shared Sub ClickText(b As Gecko.GeckoWebBrowser, text As String)
        Dim view As RichTextBox = DirectCast(b.Controls(0), RichTextBox)
        Dim at As Point = view.GetPositionFromCharIndex(view.Text.IndexOf(text) + 1)
        at.Offset(1, 2)
        For Each name As String In {"OnMouseDown", "OnMouseUp"}
            GetType(Control).GetMethod(name, Flags).Invoke(view, {New MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0)})
        Next
    End Sub

    ''' <summary>A control of the settings page (or any container) by name.</summary>
    Private Shared Function Ctl(Of T As Control)(parent As Control, name As String) As T
        Return DirectCast(parent.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Opens the settings from the start page; returns the tab page that shows them.</summary>
    Private Shared Function OpenSettings(main As Bellanex.frmMain, Optional element As String = "Show settings") As TabPage
        ClickText(main.getCurrentBrowser(), element)
        Dim page As TabPage = main.tcCenter200.SelectedTab
        Assert.StartsWith("bellanex:", page.Text)
        Return page
    End Function

    ''' <summary>The settings file's node value (sharedFile settings.xml, or a user's Load.xml).</summary>
    Private Shared Function Node(index As Integer, Optional file As String = Nothing) As String
        Dim d As New XmlDocument()
        d.Load(If(file, Data.Sys("settings.xml")))
        Return d.DocumentElement.ChildNodes(index).Attributes(0).Value
    End Function

    Private Shared ReadOnly Property StartPage As String
        Get
            Return "file://" & Path.Combine(Environment.CurrentDirectory, "custom/home.html")
        End Get
    End Property

    <Fact>
    Public Sub SettingsChoicesAreSavedAndReadBackAtTheNextStart()
        Const home As String = "http://127.0.0.1:9/home"
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim page = OpenSettings(main)
                   Ctl(Of CheckBox)(page, "cbBellanexHP").Checked = False
                   Ctl(Of TextBox)(page, "txtUrlHome").Text = home
                   Ctl(Of Button)(page, "btnCurrentUrl").PerformClick()
                   Ctl(Of RadioButton)(page, "rbS2").Checked = True
                   Ctl(Of CheckBox)(page, "cbTabAlignment").Checked = True
                   Ctl(Of CheckBox)(page, "cbMultiTab").Checked = True
                   Ctl(Of CheckBox)(page, "cbDualMode").Checked = True
                   Ctl(Of CheckBox)(page, "cbScroll").Checked = True
                   Ctl(Of CheckBox)(page, "cbPopUp").Checked = False
                   Ctl(Of CheckBox)(page, "cbReadMode").Checked = True
                   Ctl(Of CheckBox)(page, "cbDeleteHistory").Checked = True
                   Ctl(Of NumericUpDown)(page, "nud1").Value = 20
                   Ctl(Of RadioButton)(page, "rb2").Checked = True
                   Assert.Equal({"True", "True", home, "Bing", "20", "False"}, {Node(4), Node(13), Node(5), Node(6), Node(8), Node(12)})
                   main.Dispose()
               End Sub)
        Bellanex.My.MySettings.Default.Reload()
        Ui.Run(Sub()
                   Dim main = Program.Start(keepData:=True)
                   Assert.Equal(home, main.tsNavigatorHomePage.Text)
                   Assert.Equal("http://www.bing.com/search?q=", main.tsNavigatorSearchButton.ToolTipText)
                   Assert.Equal(TabAlignment.Bottom, main.tcCenter200.Alignment)
                   Assert.True(main.tcCenter200.Multiline)
                   Assert.False(main.scAllBrowser.Panel2Collapsed)
                   Program.Go(main.getCurrentBrowser(), StartPage)
                   Dim page = OpenSettings(main)
                   Assert.Equal("Bing", Node(6))
                   Assert.True(Ctl(Of RadioButton)(page, "rbS2").Checked)
                   Assert.Equal(home, Ctl(Of TextBox)(page, "txtUrlHome").Text)
                   For Each name As String In {"cbTabAlignment", "cbMultiTab", "cbDualMode", "cbScroll", "cbReadMode", "cbDeleteHistory"}
                       Assert.True(Ctl(Of CheckBox)(page, name).Checked, name)
                   Next
                   Assert.False(Ctl(Of CheckBox)(page, "cbPopUp").Checked)
                   Assert.Equal(20D, Ctl(Of NumericUpDown)(page, "nud1").Value)
                   Assert.True(Ctl(Of RadioButton)(page, "rb2").Checked)
                   main.Dispose()
               End Sub)
    End Sub
    <Fact>
    Public Sub ALoggedInUsersChoicesGoToItsOwnFileAndAreReadBack()
        Dim userFile, sharedFile As String
        Using web As New TestServer()
            web.Add("home.html", "text/html", "<html><head><title>Ann's home</title></head><body>home</body></html>")
            Ui.Run(Sub()
                       Program.Start().Dispose()
                       userFile = Path.Combine(Data.Folder, "Users", "annLoad.xml")
                       File.Copy(Data.Sys("settings.xml"), userFile)
                       Bellanex.My.MySettings.Default.CurrentUser = "ann"
                       Dim main = Program.Start(keepData:=True)
                       sharedFile = File.ReadAllText(Data.Sys("settings.xml"))
                       Dim page = OpenSettings(main)
                       Ctl(Of Button)(page, "btnBlankUrl").PerformClick()
                       Assert.Equal("about:blank", Node(5, userFile))
                       Ctl(Of TextBox)(page, "txtUrlHome").Text = web.Url("home.html")
                       Ctl(Of Button)(page, "btnCurrentUrl").PerformClick()
                       Ctl(Of CheckBox)(page, "cbScroll").Checked = Not Ctl(Of CheckBox)(page, "cbScroll").Checked
                       Ctl(Of RadioButton)(page, "rbS2").Checked = True
                       Assert.Equal({web.Url("home.html"), "Bing", "False"}, {Node(5, userFile), Node(6, userFile), Node(14, userFile)})
                       Assert.Equal(sharedFile, File.ReadAllText(Data.Sys("settings.xml")))
                       main.Dispose()
                   End Sub)
            Bellanex.My.MySettings.Default.Reload()
            Ui.Run(Sub()
                       Dim main = Program.Start(keepData:=True)
                       Assert.Equal(web.Url("home.html"), main.getCurrentBrowser().Url.ToString())
                       Assert.Equal(web.Url("home.html"), main.tsNavigatorHomePage.Text)
                       Assert.Equal(sharedFile, File.ReadAllText(Data.Sys("settings.xml")))
                       main.Dispose()
                   End Sub)
        End Using
    End Sub
End Class
