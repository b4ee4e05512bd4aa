' Offers to make the page shown in the current browser the homepage. On load it sets the UI
' culture, fills the control texts from resources, and shows the page address. OK stays disabled
' until a radio button is picked. OK then writes either the page URL or "about:blank" into an XML
' settings file and copies the same value to the main form's homepage box. The file is the system
' settings file when the current user is "sys", otherwise that user's own load file. Ticking the
' group checkbox instead hands the page to a group dialog and closes this form.
Imports System.Xml
Public Class frmHomePage
    ''' <summary>
    ''' Built under the per-user application data folder, and used only when the current user is
    ''' "sys".
    ''' </summary>
    Public settingsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\" & "settings" & ".xml"
    Public pathUser As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users"
    ''' <summary>
    ''' Shared by both branches of the OK handler, each of which reloads it from disk before
    ''' editing, so nothing carries over between clicks.
    ''' </summary>
    Dim settings As New XmlDocument
    ''' <summary>
    ''' A field initializer, so it holds the browser that was current when this form was
    ''' constructed, not when OK is clicked.
    ''' </summary>
    Dim wB As Gecko.GeckoWebBrowser = My.Settings.CurrentGecko
    Private Sub translation()
        ' The resource keys are the English texts themselves, looked up for the UI culture set in
        ' Load.
        Dim manager As New Resources.ResourceManager("Bellanex.HomePage", GetType(frmHomePage).Assembly)
        lbl1M.Text = manager.GetString("Do you want to change the homepage to this site?")
        rb1.Text = manager.GetString("Use this website as homepage")
        rb2.Text = manager.GetString("Do not change the homepage")
        rb3.Text = manager.GetString("Use 'about:blank' as homepage")
        cbAddToGroup.Text = manager.GetString("Add this page to My Groups")
        btnCancel.Text = manager.GetString("Cancel")
        btnOK.Text = manager.GetString("OK")
        Me.Text = manager.GetString("Change Homepage")
    End Sub
    Private Sub frmHomePage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmHomePage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must run before translation() so the resource lookups pick the chosen culture.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture) ' sets the specified culture 
        Call translation()

        ' A 75-character URL shows its first 60 characters plus "...", 63 in all, while one of 60
        ' characters or fewer is shown whole.
        If wB.Url.ToString.Length > 60 Then
            lblSite.Text = wB.Url.ToString.Substring(0, 60) & "..."
        Else
            lblSite.Text = wB.Url.ToString
        End If

        ' Re-enabled by any of the three radio handlers, so OK cannot act before a choice exists.
        btnOK.Enabled = False

    End Sub
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged
        btnOK.Enabled = True

    End Sub
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb2.CheckedChanged
        btnOK.Enabled = True


    End Sub
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb3.CheckedChanged
        btnOK.Enabled = True
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim XMLName As String = String.Empty
        Dim root As Xml.XmlElement = settings.DocumentElement
        ' The name "sys" selects the system settings file, and any other user name selects a
        ' per-user file.
        If My.Settings.CurrentUser = "sys" Then

            If rb2.Checked Then
                Me.Close()
                Exit Sub
            ElseIf rb1.Checked Then
                ' If the file is absent nothing is saved and the main form is left unchanged, yet
                ' the dialog still closes below.
                If System.IO.File.Exists(settingsXml) Then
                    settings.Load(settingsXml)
                    Dim _site As String = wB.Url.ToString
                    ' The homepage is found only by position: the first attribute of the root's
                    ' sixth child node.
                    settings.DocumentElement.ChildNodes(5).Attributes(0).InnerText = wB.Url.ToString

                    settings.Save(settingsXml)
                    ' Keeps the main form's homepage field in step with what was just saved.
                    frmMain.tsNavigatorHomePage.Text = wB.Url.ToString
                End If

            ElseIf rb3.Checked Then
                If System.IO.File.Exists(settingsXml) Then
                    settings.Load(settingsXml)
                    settings.DocumentElement.ChildNodes(5).Attributes(0).InnerText = "about:blank"
                    settings.Save(settingsXml)
                    frmMain.tsNavigatorHomePage.Text = "about:blank"
                End If

            End If
            Me.Close()
        Else


            If rb2.Checked Then
                Me.Close()
                Exit Sub
            ElseIf rb1.Checked Then
                ' The per-user file name is the user name followed directly by "Load.xml", so user
                ' "guest" gives "guestLoad.xml".
                If System.IO.File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Load.xml") Then
                    settings.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                    Dim _site As String = wB.Url.ToString
                    settings.DocumentElement.ChildNodes(5).Attributes(0).InnerText = wB.Url.ToString
                    settings.Save(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                    frmMain.tsNavigatorHomePage.Text = wB.Url.ToString
                End If
            ElseIf rb3.Checked Then
                If System.IO.File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Load.xml") Then
                    settings.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                    settings.DocumentElement.ChildNodes(5).Attributes(0).InnerText = "about:blank"
                    settings.Save(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                    frmMain.tsNavigatorHomePage.Text = "about:blank"
                End If
            End If
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub cbAddToGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAddToGroup.CheckedChanged
        ' Unticking does nothing, while ticking shows the modal group dialog and then closes this
        ' form without applying any radio choice.
        If cbAddToGroup.Checked = True Then
            Dim addGroup As New frmAddSitesGroup
            addGroup.url = wB.Url.ToString
            addGroup.nameSite = wB.Url.Host
            addGroup.ShowDialog(Me)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every way this form closes: Escape, Cancel, OK, and after the group dialog.
    ''' </summary>
    Private Sub frmHomePage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not (Me Is Nothing) Then
            Me.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub
End Class
