' Shows an error dialog: on load it applies the saved UI culture, localizes its captions, starts a
' marquee progress bar and displays the error text kept in settings. The user can restart the
' program or exit the application. A helper saves the title and URL of each browser tab to an XML
' file, replacing any list saved earlier. When closed while not shown modally, the form disposes
' itself.
Imports System.IO

Public Class frmExceptionMsg
    ''' <summary>
    ''' Save on this path throws if the Data\Sys folder under the user's application data does not
    ''' exist.
    ''' </summary>
    Public recoveryTabXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\rTabs.xml"

    Private Sub translation()
        ' The keys are the English captions; a missing key makes GetString return Nothing, leaving
        ' the control's text empty.
        Dim _resxX As New System.Resources.ResourceManager("Bellanex.ExceptionMsg", GetType(frmExceptionMsg).Assembly)
        Me.Text = _resxX.GetString("Error message")
        lbl1.Text = _resxX.GetString("Program has stopped responding")
        btnRestart.Text = _resxX.GetString("Restart the program")
        btnClose.Text = _resxX.GetString("Close safely")
        lblErrorMsg.Text = _resxX.GetString("If the error persists, please report it at info@pampabrowser.com.ar")
    End Sub

    Private Sub frmExceptionMsg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must run before translation(), because GetString resolves against the current thread's
        ' UI culture.
        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
        pb1.Style = ProgressBarStyle.Marquee
        pb1.MarqueeAnimationSpeed = 70
        txtError.Text = My.Settings.ErrorEvent_Log
    End Sub

    Private Sub recoveryTab(tc As TabControl)
        Dim xmlDoc As New Xml.XmlDocument
        Dim searchListNode As Xml.XmlElement = xmlDoc.CreateElement("ListOfTabs")

        Dim searchNode As Xml.XmlElement = xmlDoc.CreateElement("item")

        If Not File.Exists(recoveryTabXml) Then
            xmlDoc.AppendChild(searchListNode)
            ' Each tab's first control must be a GeckoWebBrowser; otherwise the cast throws, and a
            ' tab without a loaded Url fails on Url.ToString.
            For Each itab As TabPage In tc.TabPages
                searchNode = xmlDoc.CreateElement("item")
                searchNode.SetAttribute("name", CType(itab.Controls(0), Gecko.GeckoWebBrowser).DocumentTitle)
                searchNode.SetAttribute("url", CType(itab.Controls(0), Gecko.GeckoWebBrowser).Url.ToString)
                searchListNode.AppendChild(searchNode)
            Next
        Else
            xmlDoc.Load(recoveryTabXml)
            ' Clears all old items but keeps the loaded root element, so the saved file holds only
            ' the current tabs.
            Do While xmlDoc.DocumentElement.HasChildNodes
                xmlDoc.DocumentElement.RemoveChild(xmlDoc.DocumentElement.FirstChild)
            Loop
            For Each itab As TabPage In tc.TabPages
                searchNode = xmlDoc.CreateElement("item")
                searchNode.SetAttribute("name", CType(itab.Controls(0), Gecko.GeckoWebBrowser).DocumentTitle)
                searchNode.SetAttribute("url", CType(itab.Controls(0), Gecko.GeckoWebBrowser).Url.ToString)
                xmlDoc.DocumentElement.AppendChild(searchNode)
            Next
        End If

        xmlDoc.Save(recoveryTabXml)
    End Sub

    ''' <summary>
    ''' Wired to btnRestart despite its name. It starts a new bellanex.exe from the current directory
    ''' (a plain path: Mono starts no "file://" address), then kills this process, so no closing
    ''' events or cleanup run afterwards.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnRestart.Click
        System.Diagnostics.Process.Start(IO.Path.Combine(Environment.CurrentDirectory, "bellanex.exe"))
        System.Diagnostics.Process.GetCurrentProcess().Kill()
    End Sub

    Private Sub btnClose_Click_1(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Exit raises FormClosing on every open form, including this one, before the message loop
        ' ends.
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub frmExceptionMsg_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Mono's modal loop waits for ever on a dialog disposed while it closes.
        If Me IsNot Nothing AndAlso Not Modal Then
            MyBase.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub
End Class
