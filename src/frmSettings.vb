Imports System.Diagnostics, System.Threading
Imports System.Xml
Imports System.IO
Imports System.Reflection

''' <summary>
''' Lets the user set the HTTP/SSL proxy that the Gecko browser engine uses and keeps those values
''' in My.Settings. The constructor and the Load handler each run translation, to label the controls
''' from the "Bellanex.Settings" resources, and then proxyLoad, to refill the fields or tick
''' cb1Proxy when no proxy is stored. The Save button either calls proxy() to write the Gecko
''' preferences and settings or switches Gecko to a direct connection, then saves My.Settings.
''' getNumber and getBackGround read or write one attribute of an XML file through the shared
''' settings document, so each call replaces whatever that document last held.
''' </summary>
Public Class frmSettings
    Dim settings As New XmlDocument
    Dim setXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\settings.xml"
    Dim userSetXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users\" + My.Settings.CurrentUser + "Load.xml"


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        translation()
        proxyLoad()

    End Sub

    Sub translation()

        ' Each control's English text doubles as its resource key.
        Dim name1 = New System.Resources.ResourceManager("Bellanex.Settings", GetType(frmSettings).Assembly)
        Me.lblDes.Text = name1.GetString("Set a new connection through proxy server")
        Me.gbServer.Text = name1.GetString("Proxy Server")
        Me.lblPort.Text = name1.GetString("Port")
        Me.cbLocalAddress.Text = name1.GetString("Use server for local addresses")
        Me.gbCredentials.Text = name1.GetString("Proxy Credentials")
        Me.lblDomain.Text = name1.GetString(":Domain")
        Me.lblUser.Text = name1.GetString(":User")
        Me.lblPass.Text = name1.GetString(":Password")
        Me.cb1Proxy.Text = name1.GetString("Load IE settings")
        Me.btnClose.Text = name1.GetString("Save")

    End Sub


    Private Sub proxy()
        Try

            ' In Gecko preferences, type 1 selects the manually entered proxy that the lines below
            ' fill in.
            Gecko.GeckoPreferences.Default("network.proxy.type") = 1
            Gecko.GeckoPreferences.Default("network.proxy.login") = txtDomain.Text & "\" & txtUser.Text
            Gecko.GeckoPreferences.Default("network.proxy.password") = txtPassword.Text
            Gecko.GeckoPreferences.Default("network.proxy.http") = txtProxyServer.Text
            Gecko.GeckoPreferences.Default("network.proxy.http_port") = CInt(txtProxyPort.Text)
            ' The SSL proxy reuses the same host and port as HTTP.
            Gecko.GeckoPreferences.Default("network.proxy.ssl") = txtProxyServer.Text
            Gecko.GeckoPreferences.Default("network.proxy.ssl_port") = CInt(txtProxyPort.Text)

            My.Settings.ProxyUser = txtDomain.Text & "\" & txtUser.Text
            My.Settings.ProxyPass = txtPassword.Text
            My.Settings.ProxyServerString = txtProxyServer.Text
            My.Settings.ProxyPortInt = CInt(txtProxyPort.Text)
            ' ProxyEnabled becomes True only when every line above succeeds.
            My.Settings.ProxyEnabled = True

        Catch ex As Exception

            MessageBox.Show(ex.Message, ex.Source)

        End Try
    End Sub

    Public Sub proxyLoad()
        If My.Settings.ProxyEnabled Then

            Dim strUser As Integer

            txtProxyServer.Text = My.Settings.ProxyServerString
            txtProxyPort.Text = My.Settings.ProxyPortInt
            ' For "CORP\jo", IndexOf gives 4, so the domain is "CORP" and the user is "jo".
            strUser = My.Settings.ProxyUser.IndexOf("\")
            txtDomain.Text = My.Settings.ProxyUser.Substring(0, strUser)
            txtUser.Text = My.Settings.ProxyUser.Remove(0, strUser + 1)
            txtPassword.Text = My.Settings.ProxyPass
        Else

            ' Ticking the box raises cb1Proxy_CheckedChanged, which disables both group boxes.
            cb1Proxy.Checked = True
        End If
    End Sub

    Private Function fixAddress(ByVal address As String) As String
        If address.ToLower.StartsWith("http://") Then
            address = address.Remove(0, 7)
        ElseIf address.ToLower.StartsWith("https://") Then
            address = address.Remove(0, 8)
        End If

        If address.ToLower.StartsWith("www") Then
            address = address
        Else
            address = "www." & address
        End If

        If address.ToLower.EndsWith("/") Then
            Dim endLenth As Integer = address.Length
            address = address.Remove(endLenth - 1, 1)

            Return address
        Else
            Return address
        End If
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' An unticked box means the program's own proxy is applied from the fields, which are then
        ' emptied.
        If cb1Proxy.Checked = False Then
            proxy()

            txtUser.Text = String.Empty
            txtPassword.Text = String.Empty
            txtDomain.Text = String.Empty
            txtPassword.Text = String.Empty
            txtProxyPort.Text = String.Empty
            txtProxyServer.Text = String.Empty
        Else
            ' No proxy of the program's own: a direct connection, as at a start with the proxy off.
            Gecko.GeckoPreferences.Default("network.proxy.type") = 0
            My.Settings.ProxyEnabled = False
        End If
        ' Persists whichever branch ran, including a failed proxy() call.
        My.Settings.Save()
    End Sub

    Private Sub cb1Proxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb1Proxy.CheckedChanged
        If cb1Proxy.Checked Then
            gbServer.Enabled = False
            gbCredentials.Enabled = False
        Else
            gbServer.Enabled = True
            gbCredentials.Enabled = True

        End If
    End Sub

    Private Sub getNumber(ByVal xmlFile As String, ByVal imgNumber As Integer)
        If System.IO.File.Exists(xmlFile) Then
            settings.Load(xmlFile)

            ' Item(3) is the root's fourth child node, and Attributes(0) is that node's first
            ' attribute.
            settings.DocumentElement.ChildNodes.Item(3).Attributes(0).Value = imgNumber
            settings.Save(xmlFile)
        End If
    End Sub
    Private Function getBackGround(ByVal xmlFile As String) As Integer
        If System.IO.File.Exists(xmlFile) Then

            settings.Load(xmlFile)

            Return Integer.Parse(settings.DocumentElement.ChildNodes.Item(3).Attributes(0).Value)
        Else

            ' A missing file yields 0 rather than an error.
            Return 0
        End If

    End Function

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Repeats the constructor's steps, so the fields reflect the saved settings each time the
        ' form loads.
        translation()
        proxyLoad()
    End Sub
End Class
