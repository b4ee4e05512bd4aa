Imports System.Security.Permissions
Imports System
Imports System.IO
Imports System.IO.IsolatedStorage
Imports System.ComponentModel
Imports System.Globalization.CultureInfo
Imports System.Threading
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Security.Cryptography
Imports System.Text
Public Class frmAddFavorites

    ''' <summary>
    ''' The caller sets urlHost and url before showing the form. Load copies them into the text
    ''' boxes, and btnAdd_Click passes url itself, not the read-only txtURL, to frmMain.addFavorit.
    ''' </summary>
    Public urlHost As String
    Public url As String
    ''' <summary>
    ''' t1, t2 and t3 start with English prompts, and translation overwrites them with the localized
    ''' strings for the current UI culture.
    ''' </summary>
    Dim t1 As String = "Select a name for this bookmark"
    Dim t2 As String = "Save Bookmarks"
    Dim t3 As String = "Select another folder..."
    ''' <summary>
    ''' loadFolder and saveFolder both read this favourites file, and both silently do nothing when
    ''' it does not exist.
    ''' </summary>
    Public favXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\favorits.xml"
    ''' <summary>
    ''' Encrypt and Decrypt share one TripleDES provider and one MD5 provider, and each call sets
    ''' the key and mode again before building its transform.
    ''' </summary>
    Dim DES As New TripleDESCryptoServiceProvider
    Dim MD5 As New MD5CryptoServiceProvider
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Const WM_NCLBUTTONDOWN As Integer = &HA1
    Const HTCAPTION As Integer = 2


    ''' <summary>
    ''' Releasing mouse capture and then sending WM_NCLBUTTONDOWN with HTCAPTION makes Windows treat
    ''' the press as a title-bar drag, so the borderless form follows the mouse.
    ''' </summary>
    Private Sub MoveForm()
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    'md5 hash
    Function MD5Hash(ByVal value As String) As Byte()
        ' MD5 yields 16 bytes, a valid two-key TripleDES key. ASCII encoding turns any non-ASCII
        ' character into '?' first, so such keys share hashes with their '?' forms.
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function
    ''' <summary>
    ''' The UTF-8 bytes are encrypted in ECB mode with the provider's default PKCS7 padding, then
    ''' Base64-encoded. For example, a 5-byte name pads to one 8-byte block, which becomes 12 Base64
    ''' characters.
    ''' </summary>
    Public Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim encrValue As Byte() = Encoding.UTF8.GetBytes(StringImput)
        Dim DESEncrypter As ICryptoTransform = DES.CreateEncryptor
        Dim Buffer As Byte() = encrValue
        Return Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' This reverses Encrypt only when given the same Keys string. Input that is not Base64 throws
    ''' FormatException, and a wrong key usually fails the padding check with
    ''' CryptographicException.
    ''' </summary>
    Public Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim encrValue As Byte() = Convert.FromBase64String(EncryptedString)
        Dim Buffer As Byte() = encrValue
        Dim DESEncrypter As ICryptoTransform = DES.CreateDecryptor
        Return Encoding.UTF8.GetString(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' eUserNameXml and dUserNameXml use the same fixed key string, so a UserName attribute written
    ''' by saveFolder decrypts back to the plain name in loadFolder.
    ''' </summary>
    Private Function eUserNameXml(ByVal userName As String) As String
        Return Encrypt(userName, "outp9073")
    End Function

    Private Function dUserNameXml(ByVal userName As String) As String
        Return Decrypt(userName, "outp9073")
    End Function

    ''' <summary>
    ''' Each resource key is the English caption itself, so both name labels share the ":Name" key.
    ''' GetString returns Nothing for a key missing from the resources.
    ''' </summary>
    Private Sub translation()
        Dim rm = New Resources.ResourceManager("Bellanex.AddFavorites", GetType(frmAddFavorites).Assembly)
        Me.Text = rm.GetString("Add to Bookmarks")
        Me.lblBookmarks.Text = rm.GetString("Add to Bookmarks")
        Me.lblAdd.Text = rm.GetString("Add this page to bookmarks")
        Me.lblName.Text = rm.GetString(":Name")
        Me.lblSave.Text = rm.GetString(":Save in")
        Me.cbAddToGroup.Text = rm.GetString("Add this page to My Groups")
        Me.btnAdd.Text = rm.GetString("Add")
        Me.llNewFolder.Text = rm.GetString("New Folder")
        Me.lblCreateNew.Text = rm.GetString("Create a new folder")
        Me.lblFolderName.Text = rm.GetString(":Name")
        Me.btnAddFolder.Text = rm.GetString("Add")
        t1 = rm.GetString("Select a name for this bookmark")
        t2 = rm.GetString("Save Bookmarks")
        t3 = rm.GetString("Select another folder...")
    End Sub

    Private Sub frmAddFavorites_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape only reaches this handler when the form itself gets the key, either through focus
        ' or KeyPreview.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Private Sub frmAddFavorites_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The UI culture has to be set before translation runs, because ResourceManager picks its
        ' strings by CurrentUICulture.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
        paintButtons()

        ' Index 0, selected below, is the blank entry that loadFolder adds first; it exists only
        ' when favXml was found.
        Me.loadFolder(Me.cboFolder)
        txtURL.Text = url
        txtWebSite.Text = urlHost
        txtURL.ReadOnly = True
        ' Panel2 holds the new-folder controls, so the form opens showing only the bookmark
        ' fields.
        sc1.Panel2Collapsed = True
        cboFolder.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' When nothing is selected, the typed text is returned, so a folder name not in the list can
    ''' still be passed on. The blank first item yields "".
    ''' </summary>
    Private Function checkCbo(ByVal cbo As ComboBox) As String
        If cbo.SelectedIndex = -1 Then
            Return cbo.Text
        Else
            Return cbo.SelectedItem.ToString
        End If
    End Function

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        ' An empty name leaves the form open without any message.
        If Not txtWebSite.Text.Equals(String.Empty) Then
            frmMain.addFavorit(url, txtWebSite.Text, Me.checkCbo(cboFolder))
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Cancel returns from the new-folder view to the bookmark view and brings back the Add button
    ''' that LinkLabel1_LinkClicked hid.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        btnAdd.Visible = True
        If sc1.Panel1Collapsed Then
            sc1.Panel1Collapsed = False
            sc1.Panel2Collapsed = True
        End If

    End Sub

    ''' <summary>
    ''' Only checking the box opens a group form; unchecking does nothing. Each check opens a new
    ''' instance owned by this form.
    ''' </summary>
    Private Sub cbAddToGroup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAddToGroup.CheckedChanged
        If Not cbAddToGroup.Checked Then Return
        Dim f As New frmAddSitesGroup
        f.url = txtURL.Text
        f.nameSite = txtWebSite.Text
        f.Show(Me)
    End Sub

    ''' <summary>
    ''' Add is hidden while a folder is being named, so no bookmark can be saved from the collapsed
    ''' panel.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llNewFolder.LinkClicked
        sc1.Panel1Collapsed = True
        sc1.Panel2Collapsed = False
        btnAdd.Visible = False
    End Sub

    Private Sub btnAddFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFolder.Click

        ' Reloading after the save makes the new folder appear in the list. An empty folder name
        ' does nothing and keeps the folder panel open.
        If Not txtFolderName.Text.Equals(String.Empty) Then
            saveFolder(txtFolderName.Text)
            Me.loadFolder(cboFolder)
            If sc1.Panel1Collapsed Then
                sc1.Panel1Collapsed = False
                sc1.Panel2Collapsed = True
            End If
            btnAdd.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The list is rebuilt as a blank entry followed by each top-level child that has a folderName
    ''' and whose decrypted UserName equals My.Settings.CurrentUser. Every child of the root must be
    ''' an element, because of the cast from XmlNode.
    ''' </summary>
    Private Sub loadFolder(ByVal cbo As ComboBox)
        Dim xmlF As New XmlDocument
        If IO.File.Exists(favXml) Then
            cbo.Items.Clear()
            xmlF.Load(favXml)
            Dim el As XmlElement
            Dim n As XmlNode
            cbo.Items.Add("")
            For Each n In xmlF.DocumentElement.ChildNodes
                el = n
                If Not el.GetAttribute("folderName").Equals(String.Empty) Then
                    If dUserNameXml(el.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                        cbo.Items.Add(el.GetAttribute("folderName"))
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The new Folder element goes right after the root's first child; if the root is empty,
    ''' InsertAfter with a Nothing reference puts it first. Duplicate names are not checked, so
    ''' loadFolder would list both.
    ''' </summary>
    Private Sub saveFolder(ByVal folderName As String)
        Dim xmlF As New XmlDocument
        If IO.File.Exists(favXml) Then
            xmlF.Load(favXml)
            Dim el As XmlElement = xmlF.CreateElement("Folder")
            el.SetAttribute("folderName", folderName)
            el.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
            xmlF.DocumentElement.InsertAfter(el, xmlF.DocumentElement.FirstChild)
            xmlF.Save(favXml)
        End If
    End Sub

    ''' <summary>
    ''' The form is disposed here, and then MyGCCollect.collectMe receives the instance.
    ''' </summary>
    Private Sub frmAddFavorites_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Me Is Nothing Then
            Me.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub

    ''' <summary>
    ''' A vertical (90 degree) blend over the clip rectangle: white for the top 80 percent, shading
    ''' into the theme tint at the bottom edge.
    ''' </summary>
    Private Sub pnMajor_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnB.Paint
        Dim rect As Rectangle = e.ClipRectangle
        Dim cb As New Drawing2D.ColorBlend()
        Dim linearPath As New Drawing2D.GraphicsPath()

        cb.Colors = New Color() {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
        cb.Positions = New Single() {0.0F, 0.8F, 1.0F}
        Dim lgBrush As New Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)

        lgBrush.InterpolationColors = cb
        e.Graphics.FillRectangle(lgBrush, rect)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

    End Sub

    ''' <summary>
    ''' numberColor 0 to 3 gives light gray (224,224,224), peach (255,224,192), green (192,255,192)
    ''' or blue (192,224,255). Any other value returns Nothing, which for Color is Color.Empty.
    ''' </summary>
    Private Function getNumberColor(ByVal i As Integer) As Color

        Select Case i
            Case 0
                Return System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Case 1
                Return System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
            Case 2
                Return System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Case 3
                Return System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        End Select

        Return Nothing

    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' This is the reverse of the pnB blend: the theme tint sits at the top edge and turns to white
    ''' by 10 percent of the height.
    ''' </summary>
    Private Sub frmAddFavorites_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As Rectangle = e.ClipRectangle
        Dim cb As New Drawing2D.ColorBlend()
        Dim linearPath As New Drawing2D.GraphicsPath()

        cb.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
        cb.Positions = New Single() {0.0F, 0.1F, 1.0F}
        Dim lgBrush As New Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)

        lgBrush.InterpolationColors = cb
        e.Graphics.FillRectangle(lgBrush, rect)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
    End Sub

    ''' <summary>
    ''' A press anywhere on pnT starts a window drag through MoveForm.
    ''' </summary>
    Private Sub pnT_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnT.MouseDown
        MoveForm()
    End Sub

    ''' <summary>
    ''' Only btnClose and btnAdd get hover highlighting. Load calls this once; calling it again
    ''' would attach each handler twice.
    ''' </summary>
    Private Sub paintButtons()

        paintB(Me.btnClose)
        paintB(Me.btnAdd)

    End Sub

    Private Sub paintB(ByVal b As Button)
        AddHandler b.MouseEnter, AddressOf bMouseEnter
        AddHandler b.MouseLeave, AddressOf bMouseLeave
    End Sub

    ''' <summary>
    ''' The hover colour follows the same numberColor tint as the gradients, and bMouseLeave
    ''' restores Transparent.
    ''' </summary>
    Private Sub bMouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Button).BackColor = getNumberColor(My.Settings.numberColor)
    End Sub
    Private Sub bMouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Button).BackColor = Color.Transparent
    End Sub

End Class
