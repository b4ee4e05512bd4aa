Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.XPath
Imports System
Imports System.Diagnostics
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Resources
Imports System.Globalization
Imports System.Text.UTF8Encoding
Imports System.Threading.Thread

Public Class frmDeleteHistory

    ''' <summary>
    ''' The XML stores that the delete actions edit all sit together under the user's application
    ''' data folder in Data\Sys; per-user settings files sit in the Data\Users folder named by
    ''' pathUser instead.
    ''' </summary>
    Public favXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\favorits.xml"
    Public linksXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\links.xml"
    Public settingsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\settings.xml"
    Public historyXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\history.xml"
    Public historyXmlDL As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\DLhistory.xml"
    ''' <summary>
    ''' Per-user settings files are named by appending "Load.xml" to the user name inside this
    ''' folder, so a user "guest" maps to pathUser\guestLoad.xml.
    ''' </summary>
    Friend pathUser As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Users"

    ''' <summary>
    ''' The folder whose files bw_DoWork clears through delFolder, taken from the local
    ''' (non-roaming) application data folder.
    ''' </summary>
    Private ProfileDirectory As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\deoFx"

    Dim historyTree As TreeView = frmMain.treeHistory

    ''' <summary>
    ''' One XmlDocument is shared by every delete branch; each Load replaces its contents, so a
    ''' branch must finish its edits and Save before the next branch loads another file.
    ''' </summary>
    Private loadXml As New XmlDocument
    ''' <summary>
    ''' The cipher and hash objects are shared by Encrypt and Decrypt, which reset the key and mode
    ''' on every call before using them.
    ''' </summary>
    Private DES As New TripleDESCryptoServiceProvider
    Private MD5 As New MD5CryptoServiceProvider

    <DllImport("user32.dll")> _
    Public Shared Function SendMessage(ByVal hWnd As System.IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function
    <DllImport("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function
    Private Const WM_NCLBUTTONDOWN As Integer = &HA1
    Private Const HTCAPTION As Integer = 2


    Private Sub MoveForm()
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    ''' <summary>
    ''' The input is read as ASCII and MD5 gives a 16-byte digest, which TripleDES accepts as a
    ''' two-part key; characters outside ASCII are turned into '?' before hashing.
    ''' </summary>
    Public Function MD5Hash(ByVal value As String) As Byte()
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' UTF-8 text is encrypted with a key derived from Keys and returned as Base64, the form stored
    ''' in the UserName attributes that the delete branches compare.
    ''' </summary>
    Public Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String

        ' Setting the key on every call lets callers pass different keys through the one shared
        ' provider.
        DES.Key = MD5Hash(Keys)
        ' ECB encrypts each 8-byte block on its own, so the same plaintext and key always give the
        ' same Base64 text.
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(StringImput)
        ' With the default PKCS7 padding, a 5-byte input pads to one 8-byte block and comes out as
        ' 12 Base64 characters; an 8-byte input gains a full padding block and comes out as 16
        ' bytes, or 24 characters.
        Return System.Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))

    End Function

    ''' <summary>
    ''' This reverses Encrypt only when the same Keys string is used; a wrong key or input that is
    ''' not Base64 makes the decode or the final transform throw.
    ''' </summary>
    Public Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String

        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = System.Convert.FromBase64String(EncryptedString)
        Return Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))

    End Function


    ''' <summary>
    ''' Both helpers pass the same fixed key, so names written through eUserNameXml can be read back
    ''' by dUserNameXml.
    ''' </summary>
    Private Function eUserNameXml(ByVal userName As String) As String
        Return Encrypt(userName, "outp9073")
    End Function

    Private Function dUserNameXml(ByVal userName As String) As String
        Return Decrypt(userName, "outp9073")
    End Function

    ''' <summary>
    ''' translation fills these with localized dialog strings; the confirmation in btnDelete_Click
    ''' is built from t1, t2 and t3.
    ''' </summary>
    Dim t1, t2, t3, t4, t5 As String

    Private Sub translation()
        ' The English UI texts are used as resource keys, and the lookup uses the thread's current
        ' UI culture, which the Load handler sets first.
        Dim rm As New ResourceManager("Bellanex.DeleteHistory", GetType(frmDeleteHistory).Assembly)
        Me.Text = rm.GetString("Delete history")
        cbTmp.Text = rm.GetString("Temporary files")
        cbHistory.Text = rm.GetString("History")
        cbDownload.Text = rm.GetString("Download history")
        cbPass.Text = rm.GetString("Passwords")
        cbFormData.Text = rm.GetString("Form data")
        gb1.Text = rm.GetString("Delete fully history")
        cbFav.Text = rm.GetString("Preserve Bookmarks")
        btnDelete.Text = rm.GetString("Apply")
        cbDefault.Text = rm.GetString("Default Settings")
        lbld.Text = rm.GetString("Applying this action can help the stability of the browser")
        t1 = rm.GetString("This action will be applied over the current user profile")
        t2 = rm.GetString("Do you want to continue?")
        t3 = rm.GetString("Delete profile from system")
        t4 = rm.GetString("Delete also browser profile? This may restart the program")
        t5 = rm.GetString("Delete Profile")
    End Sub

    ''' <summary>
    ''' Each checked box runs its own step, in the order shown, after one confirmation; XML stores
    ''' are changed only for entries whose decrypted UserName equals the current user, so other
    ''' users' records stay.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        ' Answering No skips every step, but the form still closes below.
        If MessageBox.Show(t1 + vbNewLine + t2, t3, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The File.Exists guard means a missing store is skipped rather than created, and the
            ' store must have a root element for DocumentElement to be used.
            If cbHistory.Checked = True AndAlso IO.File.Exists(historyXml) Then
                If IO.File.Exists(historyXml) Then
                    loadXml.Load(historyXml)
                End If
                ' ToList takes a snapshot of the children, so RemoveChild inside the loop does not
                ' change the collection being walked and no sibling is skipped.
                For Each el As XmlElement In loadXml.DocumentElement.ChildNodes().Cast(Of XmlElement)().ToList()
                    ' Stored names are encrypted, so each one is decrypted before the comparison;
                    ' the comparison is exact and case-sensitive.
                    If dUserNameXml(el.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                        loadXml.DocumentElement.RemoveChild(el)
                    End If
                Next
                loadXml.Save(historyXml)
                ' The program's own XML history is rewritten first, then the main form's
                ' deleteHistoryGecko runs.
                frmMain.deleteHistoryGecko()
            End If
            ' The temporary-files option clears the current user's entries from the links store
            ' and then starts the Windows history clean-up.
            If cbTmp.Checked = True AndAlso IO.File.Exists(linksXml) Then
                If IO.File.Exists(linksXml) Then
                    loadXml.Load(linksXml)
                End If
                For Each el As XmlElement In loadXml.DocumentElement.ChildNodes().Cast(Of XmlElement)().ToList()
                    If dUserNameXml(el.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                        loadXml.DocumentElement.RemoveChild(el)
                    End If
                Next
                loadXml.Save(linksXml)
                'RunDll32.exe InetCpl.cpl,ClearMyTracksByProcess 16 to delete history from form data
                'RunDll32.exe InetCpl.cpl,ClearMyTracksByProcess 8 to delete history
                'RunDll32.exe InetCpl.cpl,ClearMyTracksByProcess 32 to delete passwords
                If Environment.OSVersion.Platform = PlatformID.Win32NT Then Process.Start("rundll32.exe", "InetCpl.cpl,ClearMyTracksByProcess 8")
            End If
            ' The download history store is filtered in the same way as the browsing history
            ' store.
            If cbDownload.Checked = True AndAlso IO.File.Exists(historyXmlDL) Then
                If IO.File.Exists(historyXmlDL) Then
                    loadXml.Load(historyXmlDL)
                End If
                For Each el As XmlElement In loadXml.DocumentElement.ChildNodes().Cast(Of XmlElement)().ToList()
                    If dUserNameXml(el.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                        loadXml.DocumentElement.RemoveChild(el)
                    End If
                Next
                loadXml.Save(historyXmlDL)
            End If
            ' The form-data and password steps only start rundll32 on NT-based Windows and do not
            ' wait for it to finish.
            If cbFormData.Checked = True Then
                If Environment.OSVersion.Platform = PlatformID.Win32NT Then Process.Start("rundll32.exe", "InetCpl.cpl,ClearMyTracksByProcess 16")
            End If
            If cbPass.Checked = True Then
                If Environment.OSVersion.Platform = PlatformID.Win32NT Then Process.Start("rundll32.exe", "InetCpl.cpl,ClearMyTracksByProcess 32")
            End If
            ' Bookmarks are deleted only when "Preserve Bookmarks" is unchecked; bookmarks are
            ' held one level down, inside the root's child elements, and folders are walked rather
            ' than removed.
            If cbFav.Checked = False AndAlso IO.File.Exists(favXml) Then
                If IO.File.Exists(favXml) Then
                    loadXml.Load(favXml)
                End If
                ' The outer loop walks the live list, which is fine because only grandchildren are
                ' removed; the inner loops take a snapshot because they remove from the list they
                ' walk.
                For Each el As XmlElement In loadXml.DocumentElement.ChildNodes()
                    If el.GetAttribute("folderName").Equals("") Then
                        ' An element with an empty folderName groups unfiled bookmarks; its
                        ' entries are filtered by user just like the entries of a named folder.
                        For Each ell As XmlElement In el.ChildNodes().Cast(Of XmlElement)().ToList()
                            If dUserNameXml(ell.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                                el.RemoveChild(ell)
                            End If
                        Next
                    ElseIf el.GetAttribute("folderName").Equals(String.Empty) Then
                    Else
                        For Each ell As XmlElement In el.ChildNodes().Cast(Of XmlElement)().ToList()
                            If dUserNameXml(ell.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                                el.RemoveChild(ell)
                            End If
                        Next
                    End If
                Next
                loadXml.Save(favXml)
            End If
            ' Cookie removal is done entirely by the main form's deleteCookies.
            If cbCookies.Checked = True Then
                frmMain.deleteCookies()
            End If
            ' Resetting to defaults works differently for the shared "sys" user and for named
            ' users.
            If cbDefault.Checked = True Then
                ' For "sys", the shared settings.xml is removed and rebuilt; the delete must come
                ' first because createNewDef writes nothing while the file exists.
                If My.Settings.CurrentUser.Equals("sys") Then
                    If File.Exists(settingsXml) Then
                        File.Delete(settingsXml)
                    End If
                    ' The rebuilt file has the default values and an rTabs entry.
                    createNewDef()
                Else
                    ' For other users, only that user's Load.xml is replaced, and
                    ' setVisibilityUser writes the fresh copy whether or not the old one existed.
                    If File.Exists(pathUser + "\" + My.Settings.CurrentUser + "Load.xml") Then
                        File.Delete(pathUser + "\" + My.Settings.CurrentUser + "Load.xml")
                    End If
                    setVisibilityUser()
                End If
            End If
        End If
        ' Closing here runs whichever answer was chosen, and it fires FormClosing.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The files directly in fd are deleted, and while fd still has files, so are the files one
    ''' level down in each subfolder; the folders themselves and any deeper levels are left in
    ''' place.
    ''' </summary>
    Private Sub delFolder(ByVal fd As DirectoryInfo)
        ' When fd has no files of its own, this loop body never runs, so its subfolders are not
        ' visited.
        For Each fs As FileInfo In fd.GetFiles()
            fs.Delete()

            ' The subfolder pass runs once for each top-level file; after the first pass GetFiles
            ' returns nothing more to delete.
            For Each fsd As DirectoryInfo In fd.GetDirectories
                For Each fss As FileInfo In fsd.GetFiles()
                    fss.Delete()
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes a fresh per-user settings file with the defaults; unlike createNewDef it has a
    ''' searchBar entry instead of rTabs, and it overwrites any existing file.
    ''' </summary>
    Private Sub setVisibilityUser()
        ' The same naming rule as in btnDelete_Click, so the file deleted there is the one
        ' rewritten here.
        Dim dir As String = pathUser + "\" + My.Settings.CurrentUser + "Load.xml"
        Dim xmlReaderSet As New XmlDocument
        Dim doc As XmlElement = xmlReaderSet.CreateElement("settings")
        xmlReaderSet.AppendChild(doc)
        Dim element As XmlElement = xmlReaderSet.CreateElement("menuBar")
        element.SetAttribute("visible", "False")
        doc.AppendChild(element)

        element = xmlReaderSet.CreateElement("statusBar")
        element.SetAttribute("visible", "False")
        doc.AppendChild(element)

        element = xmlReaderSet.CreateElement("linkBar")
        element.SetAttribute("visible", "False")
        doc.AppendChild(element)

        element = xmlReaderSet.CreateElement("backgrounImage")
        element.SetAttribute("colorNumber", "0")
        doc.AppendChild(element)

        element = xmlReaderSet.CreateElement("deleteHistory")
        element.SetAttribute("checked", "False")
        doc.AppendChild(element)

        element = xmlReaderSet.CreateElement("homepage")
        element.SetAttribute("url", "https://www.google.com/")
        doc.AppendChild(element)

        element = xmlReaderSet.CreateElement("defaultEngine")
        element.SetAttribute("engine", "Google")
        doc.AppendChild(element)

        element = xmlReaderSet.CreateElement("allOrCurrent")
        element.SetAttribute("allorcurrent", "True")
        doc.AppendChild(element)

        element = xmlReaderSet.CreateElement("dropDown")
        element.SetAttribute("dropdown", "10")
        doc.AppendChild(element)

        element = xmlReaderSet.CreateElement("folderfilesDL")
        element.SetAttribute("folderDL", "")
        doc.AppendChild(element)

        element = xmlReaderSet.CreateElement("groupStartUp")
        element.SetAttribute("groupName", "")
        doc.AppendChild(element)

        element = xmlReaderSet.CreateElement("searchBar")
        element.SetAttribute("visible", "False")
        doc.AppendChild(element)

        element = xmlReaderSet.CreateElement("popupAlert")
        element.SetAttribute("visible", "True")
        doc.AppendChild(element)

        element = xmlReaderSet.CreateElement("scrollEffect")
        element.SetAttribute("show", "True")
        doc.AppendChild(element)

        element = xmlReaderSet.CreateElement("startHomePage")
        element.SetAttribute("bellanex", "True")
        doc.AppendChild(element)

        ' Save creates or overwrites the file, and it throws if the Users folder does not exist.
        xmlReaderSet.Save(dir)
    End Sub

    ''' <summary>
    ''' Builds the default shared settings document; the outer check makes it a no-op whenever
    ''' settings.xml already exists.
    ''' </summary>
    Private Sub createNewDef()
        ' Callers that want a reset must delete the file first, as btnDelete_Click does.
        If Not File.Exists(settingsXml) Then
            Dim xmlReaderSet As New XmlDocument
            Dim doc As XmlElement = xmlReaderSet.CreateElement("settings")
            xmlReaderSet.AppendChild(doc)
            Dim element As XmlElement = xmlReaderSet.CreateElement("menuBar")
            element.SetAttribute("visible", "False")
            doc.AppendChild(element)

            element = xmlReaderSet.CreateElement("statusBar")
            element.SetAttribute("visible", "False")
            doc.AppendChild(element)

            element = xmlReaderSet.CreateElement("linkBar")
            element.SetAttribute("visible", "False")
            doc.AppendChild(element)

            element = xmlReaderSet.CreateElement("backgrounImage")
            element.SetAttribute("colorNumber", "0")
            doc.AppendChild(element)

            element = xmlReaderSet.CreateElement("deleteHistory")
            element.SetAttribute("checked", "False")
            doc.AppendChild(element)

            element = xmlReaderSet.CreateElement("homepage")
            element.SetAttribute("url", "https://www.google.com/")
            doc.AppendChild(element)

            element = xmlReaderSet.CreateElement("defaultEngine")
            element.SetAttribute("engine", "Google")
            doc.AppendChild(element)

            element = xmlReaderSet.CreateElement("allOrCurrent")
            element.SetAttribute("allorcurrent", "True")
            doc.AppendChild(element)

            element = xmlReaderSet.CreateElement("dropDown")
            element.SetAttribute("dropdown", "10")
            doc.AppendChild(element)

            element = xmlReaderSet.CreateElement("folderfilesDL")
            element.SetAttribute("folderDL", "")
            doc.AppendChild(element)

            element = xmlReaderSet.CreateElement("groupStartUp")
            element.SetAttribute("groupName", "")
            doc.AppendChild(element)

            element = xmlReaderSet.CreateElement("rTabs")
            element.SetAttribute("visible", "False")
            doc.AppendChild(element)

            element = xmlReaderSet.CreateElement("popupAlert")
            element.SetAttribute("visible", "True")
            doc.AppendChild(element)

            element = xmlReaderSet.CreateElement("scrollEffect")
            element.SetAttribute("show", "True")
            doc.AppendChild(element)

            element = xmlReaderSet.CreateElement("startHomePage")
            element.SetAttribute("bellanex", "True")
            doc.AppendChild(element)

            xmlReaderSet.Save(settingsXml)
        End If
    End Sub

    ''' <summary>
    ''' Cancel closes the form without running any step.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape closes the form only when the form itself receives the key event.
    ''' </summary>
    Private Sub frmDeleteHistory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The culture must be set before translation runs, or the resource lookups use the previous UI
    ''' culture.
    ''' </summary>
    Private Sub frmDeleteHistory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' My.Settings.CurrentCulture must hold a valid culture name, or the CultureInfo
        ' constructor throws.
        CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.CurrentCulture)
        translation()
        paintButtons()
    End Sub

    ''' <summary>
    ''' This runs on the BackgroundWorker's thread, so it touches only the file system and no
    ''' controls.
    ''' </summary>
    Private Sub bw_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        Dim di As New DirectoryInfo(ProfileDirectory)
        delFolder(di)
    End Sub

    ''' <summary>
    ''' Every tick starts the worker, which runs bw_DoWork on a background thread.
    ''' </summary>
    Private Sub tm_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tm.Tick
        bw.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Disposes the form during closing and then hands it to MyGCCollect.collectMe.
    ''' </summary>
    Private Sub frmDeleteHistory_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me IsNot Nothing Then
            MyBase.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub

    ''' <summary>
    ''' The header panel is painted with a vertical gradient: the theme colour at the top, fading to
    ''' white by 20% of the height, then white to the bottom.
    ''' </summary>
    Private Sub pnT_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnT.Paint
        Dim theRectangle As Rectangle = e.ClipRectangle
        Dim myBlend As New ColorBlend()
        Dim myPath As New GraphicsPath()
        ' The three colours pair one to one with the three positions below, so both arrays must
        ' keep the same length.
        myBlend.Colors = {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
        ' Positions must start at 0 and end at 1 for InterpolationColors to accept the blend.
        myBlend.Positions = {0.0F, 0.2F, 1.0F}
        ' The Gainsboro end colours are replaced by the blend set on the next line; at 90 degrees
        ' the gradient runs from top to bottom.
        Dim linGrBrush As New LinearGradientBrush(theRectangle, Color.Gainsboro, Color.Gainsboro, 90.0F)
        linGrBrush.InterpolationColors = myBlend
        e.Graphics.FillRectangle(linGrBrush, theRectangle)
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
    End Sub

    Private Sub pnT_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnT.MouseDown
        MoveForm()
    End Sub

    ''' <summary>
    ''' Paints the bottom panel with the same gradient as pnT.
    ''' </summary>
    Private Sub pnB_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnB.Paint
        Dim theRectangle As Rectangle = e.ClipRectangle
        Dim myBlend As New ColorBlend()
        Dim myPath As New GraphicsPath()
        myBlend.Colors = {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
        myBlend.Positions = {0.0F, 0.2F, 1.0F}
        Dim linGrBrush As New LinearGradientBrush(theRectangle, Color.Gainsboro, Color.Gainsboro, 90.0F)
        linGrBrush.InterpolationColors = myBlend
        e.Graphics.FillRectangle(linGrBrush, theRectangle)
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
    End Sub

    ''' <summary>
    ''' Maps the saved theme number to a pastel colour, for example 2 gives (192, 255, 192).
    ''' </summary>
    Private Function getNumberColor(ByVal i As Integer) As Color
        Dim col As Color
        ' Any number other than 0 to 3 matches no case, so col keeps its default value,
        ' Color.Empty.
        Select Case i
            Case 0
                col = Color.FromArgb(224, 224, 224)
            Case 1
                col = Color.FromArgb(255, 224, 192)
            Case 2
                col = Color.FromArgb(192, 255, 192)
            Case 3
                col = Color.FromArgb(192, 224, 255)
        End Select
        ' Both the panel gradients and the button hover colour use this value, so they always
        ' match.
        Return col
    End Function

    ''' <summary>
    ''' Only Cancel and Delete get the hover effect; this is called once from Load.
    ''' </summary>
    Private Sub paintButtons()
        paintB(btnCancel)
        paintB(btnDelete)
    End Sub

    ''' <summary>
    ''' Each call adds another pair of handlers, so calling it twice for the same button would run
    ''' each colour change twice.
    ''' </summary>
    Private Sub paintB(ByVal b As Button)
        AddHandler b.MouseEnter, AddressOf bMouseEnter
        AddHandler b.MouseLeave, AddressOf bMouseLeave
    End Sub

    ''' <summary>
    ''' On hover the button takes the current theme colour, read again from settings each time.
    ''' </summary>
    Private Sub bMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        DirectCast(sender, Button).BackColor = getNumberColor(My.Settings.numberColor)
    End Sub

    ''' <summary>
    ''' When the mouse leaves, the button goes back to transparent, so the panel gradient shows
    ''' behind it.
    ''' </summary>
    Private Sub bMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        DirectCast(sender, Button).BackColor = Color.Transparent
    End Sub

End Class
