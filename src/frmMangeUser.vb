Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Imports System.IO
Imports System.Drawing.Drawing2D
''' <summary>
''' Manages the program's local user accounts: it lists users from the sessions XML file, adds a
''' user, changes the logged-in user's password, and deletes the logged-in user together with that
''' user's records. Adding a user creates per-user settings and groups files, default search engines
''' and an empty favorites folder, and only then saves the new entry to the sessions file. In every
''' shared XML file, user names are stored as Base64 TripleDES text made by Encrypt with one fixed
''' key string, and passwords are stored the same way with another key string. Deletion works from
''' cUser, which is captured when the form loads, so the current-user setting can be reset before
''' the per-file delete methods run. The top and bottom panels and the button hover color all follow
''' the numberColor setting.
''' </summary>
Public Class frmMangeUser

    ''' <summary>
    ''' Win32 imports used by MoveForm to let the borderless form be dragged by its top panel.
    ''' </summary>
    Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As System.IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    ' Constants to pass to Window procedure
    Const WM_NCLBUTTONDOWN As Int32 = &HA1
    ''' <summary>
    ''' HTCAPTION tells Windows that the mouse press happened on the caption bar, so the window
    ''' manager starts a window move.
    ''' </summary>
    Const HTCAPTION As Int32 = &H2
    ''' <summary>
    ''' Root data folder under the current user's application data; the other paths below sit inside
    ''' it.
    ''' </summary>
    Friend pathName As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data"
    'The folder where all the files are
    Friend pathUser As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Users"

    'The folder where the users are
    Public favXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\favorits.xml"
    'The favorites file

    Public linksXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\links.xml"
    'The Links file

    Public settingsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\settings.xml"
    'The Settings file

    Public historyXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\history.xml"
    'The History file

    Public historyXmlDL As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\DLhistory.xml"
    'The History files with the downloads

    Public fileName As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\UsersSessions.xml"
    'The File with the user sessions

    Public UrlSideXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\urlSide.xml"
    'The file which contains if Bellanex load the last session or the Home Page

    Public EngineXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\SearchEngine.xml"
    'The file with the search engines

    Friend GroupsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\AddGroups.xml"
    'When the user is logged the different groups will be stored in an file

    Friend cUser As String
    ''' <summary>
    ''' One TripleDES provider is shared by Encrypt and Decrypt; each call sets its Key and Mode
    ''' again, so the last key used doesn't leak into the next call.
    ''' </summary>
    Dim DES As New System.Security.Cryptography.TripleDESCryptoServiceProvider

    ''' <summary>
    ''' Shared MD5 provider that turns a key string into the 16-byte TripleDES key.
    ''' </summary>
    Dim MD5 As New System.Security.Cryptography.MD5CryptoServiceProvider
    ''' <summary>
    ''' English defaults for dialog texts; translation() replaces each one with the resource string
    ''' for the current UI culture.
    ''' </summary>
    Dim msg0 As String = "Create user"
    Dim msg0b As String = "Delete user"
    Dim msg1 As String = "User or password are mandatory"
    Dim msg2 As String = "You must confirm the password"
    Dim msg3 As String = "The password doesn't match"
    Dim msg4 As String = "Error: the username cannot contain special characters: < , > , ' , * , : , | , / , \ "
    Dim msg5 As String = "User was added successfully"
    Dim msg6 As String = "When deleting the user, favorites, links, history, home page related will be deleted too"
    Dim msg7 As String = "Do you want to continue?"
    Dim msg8 As String = "You didn't log in with the user which you try to delete"
    Dim msg9 As String = "You cannot change the password of the other user"
    Dim msg10 As String = "The user already exists. Please select another username"
    Dim msg11 As String = "The password has been changed"
    Dim msg12 As String = "Password has been changed successfully"

    ''' <summary>
    ''' Column headers for lv1; they must be translated before frmMangeUser_Load adds the columns.
    ''' </summary>
    Dim user1 As String = "Username"
    Dim user2 As String = "Creation date"
    Dim user3 As String = "Comment"
    ''' <summary>
    ''' Escape closes the form; this only fires when the form receives key events before its
    ''' controls, which depends on the designer's KeyPreview setting.
    ''' </summary>
    Private Sub frmManageUser_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Releasing mouse capture and then posting a non-client button-down on the caption makes
    ''' Windows run its own drag loop, so the form follows the mouse until release.
    ''' </summary>
    Private Sub MoveForm()

        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)

    End Sub

    ''' <summary>
    ''' Looks up each caption and message in the ManageUser resources, using the English text itself
    ''' as the key; a missing key makes GetString return Nothing, which blanks that caption rather
    ''' than keeping the default.
    ''' </summary>
    Private Sub translation()

        ' Resolution uses Thread.CurrentUICulture, so frmMangeUser_Load must set the culture
        ' before calling this.
        Dim rm As New System.Resources.ResourceManager("Bellanex.ManageUser", GetType(frmMangeUser).Assembly)
        Me.lblUser.Text = rm.GetString(":*User")
        Me.lblPw.Text = rm.GetString(":*Password")
        Me.lblConfirpw.Text = rm.GetString(":*Confirm password")
        Me.lblComment.Text = rm.GetString(":Comment")
        Me.btnAddUser.Text = rm.GetString("Add user")
        Me.lblRememberPw.Text = rm.GetString("*Something to remember the password")
        Me.ll1.Text = rm.GetString("Log in")
        Me.gb2.Text = rm.GetString("Add new user")
        Me.gb1.Text = rm.GetString("Manage users")
        Me.lblDescription.Text = rm.GetString("Current registered users")
        Me.btnRemoveUser.Text = rm.GetString("Delete user")
        Me.btnChangepw.Text = rm.GetString("Change password")
        Me.btnCloseWithoutChanges.Text = rm.GetString("Cancel")

        msg0 = rm.GetString("Create user")
        msg0b = rm.GetString("Delete user")
        msg1 = rm.GetString("User or password are mandatory")
        msg2 = rm.GetString("You must confirm the password")
        msg3 = rm.GetString("The password doesn't match")
        msg4 = rm.GetString("Error: the username cannot contain special characters: < , > , ' , * , : , | , / , \ ")
        msg5 = rm.GetString("User was added successfully")
        msg6 = rm.GetString("When deleting the user, favorites, links, history, home page related will be deleted too")
        msg7 = rm.GetString("Do you want to continue?")
        msg8 = rm.GetString("You didn't log in with the user which you try to delete")
        msg9 = rm.GetString("You cannot change the password of the other user")
        msg10 = rm.GetString("The user already exists. Please select another username")
        msg11 = rm.GetString("The password has been changed")
        msg12 = rm.GetString("Password has been changed successfully")


        user1 = rm.GetString("Username")
        user2 = rm.GetString("Creation date")
        user3 = rm.GetString("Comment")

        Me.Text = rm.GetString("Manage users")

    End Sub
    ''' <summary>
    ''' Every user-name attribute in the shared XML files goes through this fixed key; because ECB
    ''' with a fixed key is deterministic, the same name always yields the same Base64 text.
    ''' </summary>
    Private Function eUserNameXml(userName As String) As String
        'Encrypt the UserName which will be stored in the xml file with the list of users
        Return Encrypt(userName, "outp9073")
    End Function
    ''' <summary>
    ''' Reverses eUserNameXml; it throws on text that is not valid Base64 or was not produced with
    ''' this key.
    ''' </summary>
    Private Function dUserNameXml(userName As String) As String
        'Decrypt the UserName which will be stored in the xml file with the list of users
        Return Decrypt(userName, "outp9073")
    End Function

    ''' <summary>
    ''' Only ASCII bytes of the key are hashed, so non-ASCII characters in a key string are mapped
    ''' to '?' before hashing.
    ''' </summary>
    Public Function MD5Hash(ByVal value As String) As Byte()
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function

    ''' <summary>
    ''' Hashes the key string to 16 bytes with MD5 (a two-key TripleDES key), encrypts the UTF-8
    ''' bytes in ECB mode with the provider's default PKCS7 padding, and returns Base64; e.g. a
    ''' 5-character ASCII name pads to one 8-byte block and gives 12 Base64 characters, while an
    ''' 8-character name pads to 16 bytes and gives 24.
    ''' </summary>
    Public Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String
        'Used to encrypt the passwords

        DES.Key = MD5Hash(Keys)
        ' ECB uses no IV, which is what makes the output repeatable and lets LoadSearchEngine
        ' compare encrypted names directly.
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(StringImput)
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))

    End Function

    ''' <summary>
    ''' Mirror of Encrypt: Base64-decodes, decrypts with the MD5-derived key in ECB mode, strips
    ''' padding and reads UTF-8; the key string must match the one used to encrypt.
    ''' </summary>
    Public Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String
        'Used to decrypt the passwords

        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)

        Return Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' Order matters here: culture first, then translation (which fills the column header strings),
    ''' then the list setup, then the user list.
    ''' </summary>
    Private Sub frmMangeUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
        paintButtons()


        lv1.Columns.Clear()
        lv1.Items.Clear()

        lv1.View = View.Details
        lv1.FullRowSelect = True
        ' Every user row uses image 1 of imglist, as set in loadUser.
        lv1.SmallImageList = imglist
        lv1.MultiSelect = False
        lv1.CheckBoxes = False
        lv1.HideSelection = True
        lv1.Columns.Add(user1, 100)
        lv1.Columns.Add(user2, 150)
        lv1.Columns.Add(user3, 150)

        ' The action buttons start disabled; selecting a row enables change/remove, and typing a
        ' password enables add.
        btnChangepw.Enabled = False
        btnRemoveUser.Enabled = False
        btnAddUser.Enabled = False
        'Disable the buttons and then enable it depending on what the user do

        loadUser()

        ' Captured once at load, so the delete methods still target this user after
        ' btnRemoveUser_Click changes My.Settings.CurrentUser.
        cUser = My.Settings.CurrentUser
        'Store what is the current user

    End Sub

    ''' <summary>
    ''' Rebuilds lv1 from the sessions file, decrypting each UserName attribute for the row text and
    ''' adding the LastConnection and MyComment attributes as sub-items.
    ''' </summary>
    Private Sub loadUser()
        Dim xd As New XmlDocument

        ' With no sessions file the list is left as it was; an existing but malformed file makes
        ' Load throw to the caller, because Load sits outside the Try.
        If File.Exists(fileName) Then
            xd.Load(fileName)

            ' Any error while filling the list, such as a name that fails to decrypt, is swallowed
            ' and leaves the list partly filled.
            Try
                lv1.Items.Clear()

                For Each x As XmlElement In xd.DocumentElement.ChildNodes
                    lv1.Items.Add(dUserNameXml(x.GetAttribute("UserName")), 1)
                    'within the loop we will be adding each item
                    For Each row As ListViewItem In lv1.Items

                        row.SubItems.Add(x.GetAttribute("LastConnection"))
                        row.SubItems.Add(x.GetAttribute("MyComment"))
                    Next
                Next
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Returns the imglist index stored under the user-name key, or -1 when no image has that key.
    ''' </summary>
    Private Function imageIndex(ByVal userName As String) As Integer
        If imglist.Images.ContainsKey(userName) = False Then
            imglist.Images.IndexOfKey("0")
        End If
        Return imglist.Images.IndexOfKey(userName)
    End Function

    ''' <summary>
    ''' Validation runs in a fixed order (user and password present, confirmation present,
    ''' confirmation equal), showing the first message that applies and leaving the fields
    ''' untouched.
    ''' </summary>
    Private Sub btnAddUser_Click(sender As Object, e As EventArgs) Handles btnAddUser.Click

        If txtUser.Text = String.Empty Or txtPassword.Text = String.Empty Then
            MessageBox.Show(msg1, msg0, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If txtConfirmPass.Text = String.Empty Then
            MessageBox.Show(msg2, msg0, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If txtPassword.Text <> txtConfirmPass.Text Then
            MessageBox.Show(msg3, msg0, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        'In this part, we check that the password is confirmed
        Dim xd As New XmlDocument
        ' The new item element is built up front and filled in either branch below.
        Dim newElem As XmlElement = xd.CreateElement("item")


        'create the root element
        Dim rootNode As XmlElement = xd.CreateElement("ListOfUsers")

        ' First user: the sessions document is created here with a ListOfUsers root, so no
        ' duplicate check is needed.
        If Not File.Exists(fileName) Then

            xd.AppendChild(rootNode)

            ' Passwords use a different fixed key string from user names; btnChangepw_Click must
            ' use the same key for the new password.
            Dim pw As String = Encrypt(txtPassword.Text, "pdxu9875")

            newElem.SetAttribute("UserName", eUserNameXml(txtUser.Text))
            newElem.SetAttribute("Pw", pw)
            ' The current date and time is stored as its string form; lv1 shows it under the
            ' "Creation date" header.
            newElem.SetAttribute("LastConnection", Date.Now)
            newElem.SetAttribute("MyComment", txtComment.Text)
            ' Side files are written before the sessions file; any exception from them shows the
            ' special-characters message and returns without saving the user, since the raw user
            ' name becomes part of file paths in setVisibilityUser and createGroupsFile.
            Try
                setVisibilityUser()
                LoadSearchEngine()
                createGroupsFile()
                createEmtpyFolder()
            Catch ex As Exception
                MessageBox.Show(msg4, msg0)
                Exit Sub
            End Try
            rootNode.AppendChild(newElem)

        Else
            'if the file exist

            xd.Load(fileName)

            ' Names are compared after decryption and ignoring case, so "Bob" is rejected when
            ' "bob" exists.
            For Each x As XmlElement In xd.DocumentElement.ChildNodes
                If String.Equals(dUserNameXml(x.GetAttribute("UserName")), txtUser.Text, StringComparison.OrdinalIgnoreCase) Then
                    MessageBox.Show(msg10, msg0, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Next

            Dim pw As String = Encrypt(txtPassword.Text, "pdxu9875")
            newElem.SetAttribute("UserName", eUserNameXml(txtUser.Text))
            newElem.SetAttribute("Pw", pw)
            newElem.SetAttribute("LastConnection", Date.Now)
            newElem.SetAttribute("MyComment", txtComment.Text)
            Try
                setVisibilityUser()
                LoadSearchEngine()
                createGroupsFile()
                createEmtpyFolder()
            Catch ex As Exception
                MessageBox.Show(msg4, msg0)
                Exit Sub
            End Try
            ' New users go to the top of the list, so the most recently added user is shown first
            ' after loadUser.
            xd.DocumentElement.InsertBefore(newElem, xd.DocumentElement.FirstChild)

        End If

        ' Inputs are cleared before saving, but the element already holds their values, so the
        ' saved entry is unaffected.
        txtUser.Text = ""
        txtPassword.Text = ""
        txtComment.Text = ""
        txtConfirmPass.Text = ""
        xd.Save(fileName)

        MessageBox.Show(msg5, msg0, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Reload so the list reflects the file just saved.
        loadUser()
        'Now is saved in the xml file !!
    End Sub
    ''' <summary>
    ''' Adds an unnamed folder entry owned by the new user to the favorites file; if that file
    ''' doesn't exist yet, nothing is written.
    ''' </summary>
    Private Sub createEmtpyFolder()
        If File.Exists(favXml) Then
            Dim tempDoc As New XmlDocument
            tempDoc.Load(favXml)
            Dim newElem As XmlElement = tempDoc.CreateElement("Folder")


            newElem.SetAttribute("folderName", "")
            newElem.SetAttribute("UserName", eUserNameXml(txtUser.Text))

            ' The entry goes right after the root's first child; on an empty root, InsertAfter
            ' with a null reference node puts it at the start.
            tempDoc.DocumentElement.InsertAfter(newElem, tempDoc.DocumentElement.FirstChild)

            tempDoc.Save(favXml)
        End If
    End Sub

    ''' <summary>
    ''' Writes the new user's default UI settings to "&lt;name&gt;Load.xml" in the Users folder,
    ''' overwriting any file of that name; deleteSetVisibility removes the same path.
    ''' </summary>
    Private Sub setVisibilityUser()
        ' The plain user name is used in the path, so characters not allowed in file names make
        ' Save throw, and btnAddUser_Click reports that as msg4.
        Dim aFileName As String = pathUser + "\" + txtUser.Text + "Load.xml"

        Dim xw As New XmlDocument

        Dim n0 As XmlElement = xw.CreateElement("settings")
        xw.AppendChild(n0)

        Dim n1 As XmlElement = xw.CreateElement("menuBar")
        n1.SetAttribute("visible", "False")
        n0.AppendChild(n1)

        Dim n2 As XmlElement = xw.CreateElement("statusBar")
        n2.SetAttribute("visible", "False")
        n0.AppendChild(n2)

        Dim n3 As XmlElement = xw.CreateElement("linkBar")
        n3.SetAttribute("visible", "False")
        n0.AppendChild(n3)

        Dim n4 As XmlElement = xw.CreateElement("backgrounImage")
        n4.SetAttribute("colorNumber", "0")
        n0.AppendChild(n4)

        Dim n5 As XmlElement = xw.CreateElement("deleteHistory")
        n5.SetAttribute("checked", "False")
        n0.AppendChild(n5)

        Dim n6 As XmlElement = xw.CreateElement("homepage")
        n6.SetAttribute("url", "https://www.google.com/")
        n0.AppendChild(n6)

        Dim n7 As XmlElement = xw.CreateElement("defaultEngine")
        n7.SetAttribute("engine", "Google")
        n0.AppendChild(n7)

        Dim n8 As XmlElement = xw.CreateElement("allOrCurrent")
        n8.SetAttribute("allorcurrent", "True")
        n0.AppendChild(n8)

        Dim n9 As XmlElement = xw.CreateElement("dropDown")
        n9.SetAttribute("dropdown", "10")
        n0.AppendChild(n9)

        Dim n10 As XmlElement = xw.CreateElement("folderfilesDL")
        n10.SetAttribute("folderDL", "")
        n0.AppendChild(n10)

        Dim n11 As XmlElement = xw.CreateElement("groupStartUp")
        n11.SetAttribute("groupName", "")
        n0.AppendChild(n11)

        Dim n12 As XmlElement = xw.CreateElement("rTabs")
        n12.SetAttribute("visible", "False")
        n0.AppendChild(n12)

        Dim n13 As XmlElement = xw.CreateElement("popupAlert")
        n13.SetAttribute("visible", "True")
        n0.AppendChild(n13)

        Dim n14 As XmlElement = xw.CreateElement("scrollEffect")
        n14.SetAttribute("show", "True")
        n0.AppendChild(n14)

        Dim n15 As XmlElement = xw.CreateElement("startHomePage")
        n15.SetAttribute("bellanex", "True")
        n0.AppendChild(n15)

        xw.Save(aFileName)

    End Sub
    ''' <summary>
    ''' Seeds the shared search-engine file with five default engines tagged with the new user's
    ''' encrypted name, creating the file if needed.
    ''' </summary>
    Private Sub LoadSearchEngine()
        Dim x2 As New XmlDocument
        Dim newelem4 As XmlElement = x2.CreateElement("providers")
        Dim newelem5 As XmlElement = x2.CreateElement("engine")

        ' No file yet: build a providers root and append all five engines in order.
        If Not File.Exists(EngineXml) Then
            x2.AppendChild(newelem4)


            newelem5.SetAttribute("url", "https://www.google.com/?hl=en#hl=en&q=")
            newelem5.SetAttribute("name", "Google")
            newelem5.SetAttribute("UserName", eUserNameXml(txtUser.Text))

            newelem4.AppendChild(newelem5)

            newelem5 = x2.CreateElement("engine")
            newelem5.SetAttribute("url", "http://www.bing.com/search?q=")
            newelem5.SetAttribute("name", "Bing")
            newelem5.SetAttribute("UserName", eUserNameXml(txtUser.Text))

            newelem4.AppendChild(newelem5)

            newelem5 = x2.CreateElement("engine")
            newelem5.SetAttribute("url", "http://en.wikipedia.org/w/index.php?search=")
            newelem5.SetAttribute("name", "Wikipedia")
            newelem5.SetAttribute("UserName", eUserNameXml(txtUser.Text))

            newelem4.AppendChild(newelem5)

            newelem5 = x2.CreateElement("engine")
            newelem5.SetAttribute("url", "https://www.youtube.com/results?search_query=")
            newelem5.SetAttribute("name", "Youtube")
            newelem5.SetAttribute("UserName", eUserNameXml(txtUser.Text))

            newelem4.AppendChild(newelem5)

            newelem5 = x2.CreateElement("engine")
            newelem5.SetAttribute("url", "https://yandex.com/search/?text=")
            newelem5.SetAttribute("name", "Yandex")
            newelem5.SetAttribute("UserName", eUserNameXml(txtUser.Text))

            newelem4.AppendChild(newelem5)

            x2.Save(EngineXml)
        Else
            'the files exists already, now will be checked of the selected user has already this engine
            x2.Load(EngineXml)
            ' Encrypted names are compared as text, which works because Encrypt is deterministic;
            ' any engine already tagged with this user means the defaults are not added again.
            For Each child As XmlElement In x2.DocumentElement.ChildNodes
                If child.GetAttribute("UserName") = eUserNameXml(txtUser.Text) Then
                    Exit Sub
                End If
            Next

            newelem5 = x2.CreateElement("engine")
            newelem5.SetAttribute("url", "https://www.google.com/?hl=en#hl=en&q=")
            newelem5.SetAttribute("name", "Google")
            newelem5.SetAttribute("UserName", eUserNameXml(txtUser.Text))

            ' Appending after LastChild keeps the five engines in this order at the end of the
            ' existing list.
            x2.DocumentElement.InsertAfter(newelem5, x2.DocumentElement.LastChild)

            newelem5 = x2.CreateElement("engine")
            newelem5.SetAttribute("url", "http://www.bing.com/search?q=")
            newelem5.SetAttribute("name", "Bing")
            newelem5.SetAttribute("UserName", eUserNameXml(txtUser.Text))

            x2.DocumentElement.InsertAfter(newelem5, x2.DocumentElement.LastChild)


            newelem5 = x2.CreateElement("engine")
            newelem5.SetAttribute("url", "http://en.wikipedia.org/w/index.php?search=")
            newelem5.SetAttribute("name", "Wikipedia")
            newelem5.SetAttribute("UserName", eUserNameXml(txtUser.Text))

            x2.DocumentElement.InsertAfter(newelem5, x2.DocumentElement.LastChild)

            newelem5 = x2.CreateElement("engine")
            newelem5.SetAttribute("url", "https://www.youtube.com/results?search_query=")
            newelem5.SetAttribute("name", "Youtube")
            newelem5.SetAttribute("UserName", eUserNameXml(txtUser.Text))

            x2.DocumentElement.InsertAfter(newelem5, x2.DocumentElement.LastChild)

            newelem5 = x2.CreateElement("engine")
            newelem5.SetAttribute("url", "https://yandex.com/search/?text=")
            newelem5.SetAttribute("name", "Yandex")
            newelem5.SetAttribute("UserName", eUserNameXml(txtUser.Text))

            x2.DocumentElement.InsertAfter(newelem5, x2.DocumentElement.LastChild)
            x2.Save(EngineXml)
        End If
    End Sub
    ''' <summary>
    ''' Writes "&lt;name&gt;Groups.xml" with one group of three site links for the new user,
    ''' overwriting any existing file; deleteGroups removes the same path.
    ''' </summary>
    Private Sub createGroupsFile()
        Dim wr As New XmlDocument
        Dim rt As XmlElement = wr.CreateElement("ListOfGroups")
        Dim rt1 As XmlElement = wr.CreateElement("Groups")

        rt1.SetAttribute("groupName", "Social")

        wr.AppendChild(rt)
        rt.AppendChild(rt1)

        Dim n1 As XmlElement = wr.CreateElement("item")

        n1.SetAttribute("name", "Facebook")
        n1.SetAttribute("url", "https://www.facebook.com")
        rt1.AppendChild(n1)

        n1 = wr.CreateElement("item")

        n1.SetAttribute("name", "Youtube")
        n1.SetAttribute("url", "https://www.youtube.com")
        rt1.AppendChild(n1)

        n1 = wr.CreateElement("item")

        n1.SetAttribute("name", "Twiter")
        n1.SetAttribute("url", "https://www.twitter.com")
        rt1.AppendChild(n1)

        wr.Save(pathUser + "\" + txtUser.Text + "Groups.xml")
    End Sub


    ''' <summary>
    ''' Only the logged-in user may be removed: a selected row for another user shows msg8 and
    ''' stops, and confirming deletion wipes this user's data and restarts the program.
    ''' </summary>
    Private Sub btnRemoveUser_Click(sender As Object, e As EventArgs) Handles btnRemoveUser.Click
        Dim xd As New XmlDocument
        xd.Load(fileName)

        Dim x As XmlElement = xd.DocumentElement

        ' Each stored user is matched against the selected row by decrypted name; with MultiSelect
        ' off there is at most one selected row.
        For Each child As XmlElement In x.ChildNodes
            For Each row As ListViewItem In Me.lv1.SelectedItems
                If row.Selected Then
                    If dUserNameXml(child.GetAttribute("UserName")).Equals(row.Text) Then

                        If dUserNameXml(child.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) = True Then

                            If MessageBox.Show(msg6 + ControlChars.NewLine + msg7,
                                               msg0b, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                                Me.Cursor = Cursors.WaitCursor
                                ' This removal only changes the in-memory document, which is never
                                ' saved; the sessions file itself is rewritten by
                                ' deleteUserSessions inside deleteProcess.
                                x.RemoveChild(child)
                                Me.lv1.Items.Remove(row)
                                loadUser()

                                btnChangepw.Enabled = False
                                btnRemoveUser.Enabled = False
                                ' The setting is reset before deleteProcess, which is fine because
                                ' the delete methods match on cUser rather than on the setting.
                                My.Settings.CurrentUser = "sys"
                                My.Settings.Save()
                                Me.deleteProcess()
                                MessageBox.Show("User was removed successfully", msg0b, MessageBoxButtons.OK, MessageBoxIcon.None)
                                ' Not Application.Restart: see frmMain.tsTopCloseSession_Click.
                                Process.Start(Path.Combine(Environment.CurrentDirectory, "bellanex.exe"))
                                ' Killing the process ends execution here, so the statements after
                                ' this call don't run.
                                Process.GetCurrentProcess().Kill()
                                Me.Cursor = Cursors.Default
                            End If

                        Else
                            MessageBox.Show(msg8, "Delete user", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            Exit Sub
                        End If
                    End If
                End If
            Next
        Next

    End Sub


    ''' <summary>
    ''' Replaces the password of the selected user, provided it is the logged-in user; the entry is
    ''' rebuilt with the same encrypted name, date and comment and moved to the top of the file.
    ''' </summary>
    Private Sub btnChangepw_Click(sender As Object, e As EventArgs) Handles btnChangepw.Click

        Dim xd As New XmlDocument
        ' Built once and reused; with single selection, at most one entry is replaced per click.
        Dim newElem As XmlElement = xd.CreateElement("item")

        If File.Exists(fileName) = True Then
            xd.Load(fileName)
            For Each row As ListViewItem In Me.lv1.SelectedItems
                For Each child As XmlElement In xd.DocumentElement.ChildNodes
                    If row.Selected Then
                        If dUserNameXml(child.GetAttribute("UserName")).Equals(row.Text) Then
                            If dUserNameXml(child.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then

                                ' frmChangePw's default instance is shown modally, and its
                                ' txtNewPass is read after it returns OK.
                                If frmChangePw.ShowDialog = DialogResult.OK Then
                                    xd.DocumentElement.RemoveChild(child)
                                    ' Despite its name, this holds the new password, encrypted
                                    ' with the same key used when the user was added.
                                    Dim reusername As String = Encrypt(frmChangePw.txtNewPass.Text, "pdxu9875")

                                    newElem.SetAttribute("UserName", child.GetAttribute("UserName"))
                                    newElem.SetAttribute("Pw", reusername)
                                    newElem.SetAttribute("LastConnection", child.GetAttribute("LastConnection"))
                                    newElem.SetAttribute("MyComment", child.GetAttribute("MyComment"))


                                    xd.DocumentElement.InsertBefore(newElem, xd.DocumentElement.FirstChild)

                                    MessageBox.Show(msg12, msg0, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                                    frmChangePw.Close()
                                End If
                            Else

                                ' Leaves without saving, so the file keeps its previous content.
                                MessageBox.Show(msg9, msg0, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                Exit Sub
                            End If

                        End If
                    End If
                Next
            Next
            ' Saved even when the dialog was cancelled, which rewrites the file without changes.
            xd.Save(fileName)

        End If

    End Sub


    Private Sub btnCloseWithoutChanges_Click(sender As Object, e As EventArgs) Handles btnCloseWithoutChanges.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Deletes every record of cUser from the shared files and removes the per-user files; each
    ''' step skips a file that doesn't exist.
    ''' </summary>
    Private Sub deleteProcess()
        deleteHistory()
        deleteHistoryDL()
        deleteUserSessions()
        deleteFavorites()
        deleteSetVisibility()
        deleteLinks()
        deleteEngines()
        deleteGroups()
    End Sub
    Private Sub deleteEngines()
        If File.Exists(EngineXml) Then
            Dim xx As New XmlDocument
            xx.Load(EngineXml)
            Dim x As XmlElement = xx.DocumentElement
            ' The children are copied to a list first so RemoveChild does not change the
            ' collection being enumerated; matching is on the decrypted name and is
            ' case-sensitive.
            For Each child As XmlElement In x.ChildNodes.Cast(Of XmlElement)().ToList()
                If dUserNameXml(child.GetAttribute("UserName")).Equals(cUser) Then
                    x.RemoveChild(child)
                End If
            Next
            xx.Save(EngineXml)
        End If
    End Sub
    Private Sub deleteGroups()
        ' Uses the same "<name>Groups.xml" path that createGroupsFile writes.
        If File.Exists(pathUser + "\" + cUser + "Groups.xml") Then
            File.Delete(pathUser + "\" + cUser + "Groups.xml")
        End If
    End Sub
    Private Sub deleteHistory()
        If File.Exists(historyXml) Then
            Dim xx As New XmlDocument
            xx.Load(historyXml)
            Dim x As XmlElement = xx.DocumentElement
            ' The same snapshot-then-remove pattern as deleteEngines, applied to browsing history.
            For Each child As XmlElement In x.ChildNodes.Cast(Of XmlElement)().ToList()
                If dUserNameXml(child.GetAttribute("UserName")).Equals(cUser) Then
                    x.RemoveChild(child)
                End If
            Next
            xx.Save(historyXml)
        End If
    End Sub
    Private Sub deleteHistoryDL()
        If File.Exists(historyXmlDL) Then
            Dim xx As New XmlDocument
            xx.Load(historyXmlDL)
            Dim x As XmlElement = xx.DocumentElement
            ' The same snapshot-then-remove pattern, applied to download history.
            For Each child As XmlElement In x.ChildNodes.Cast(Of XmlElement)().ToList()
                If dUserNameXml(child.GetAttribute("UserName")).Equals(cUser) Then
                    x.RemoveChild(child)
                End If
            Next
            xx.Save(historyXmlDL)
        End If
    End Sub
    Private Sub deleteUserSessions()
        If File.Exists(fileName) Then
            Dim xx As New XmlDocument
            xx.Load(fileName)
            Dim x As XmlElement = xx.DocumentElement
            ' The same pattern applied to the sessions file; this is the step that actually
            ' removes the user entry from disk.
            For Each child As XmlElement In x.ChildNodes.Cast(Of XmlElement)().ToList()
                If dUserNameXml(child.GetAttribute("UserName")).Equals(cUser) Then
                    x.RemoveChild(child)
                End If
            Next
            xx.Save(fileName)
        End If
    End Sub

    Private Sub deleteSetVisibility()
        ' Uses the same "<name>Load.xml" path that setVisibilityUser writes.
        If File.Exists(pathUser + "\" + cUser + "Load.xml") Then
            File.Delete(pathUser + "\" + cUser + "Load.xml")
        End If
    End Sub
    Private Sub deleteFavorites()
        If File.Exists(favXml) Then
            Dim xx As New XmlDocument
            xx.Load(favXml)
            Dim x As XmlElement = xx.DocumentElement
            ' Removes every favorites element owned by cUser, including the empty folder that
            ' createEmtpyFolder added.
            For Each child As XmlElement In x.ChildNodes.Cast(Of XmlElement)().ToList()
                If dUserNameXml(child.GetAttribute("UserName")).Equals(cUser) Then
                    x.RemoveChild(child)
                End If
            Next
            xx.Save(favXml)
        End If
    End Sub
    Private Sub deleteLinks()
        If File.Exists(linksXml) Then
            Dim xx As New XmlDocument
            xx.Load(linksXml)
            Dim x As XmlElement = xx.DocumentElement
            ' The same snapshot-then-remove pattern, applied to the links file.
            For Each child As XmlElement In x.ChildNodes.Cast(Of XmlElement)().ToList()
                If dUserNameXml(child.GetAttribute("UserName")).Equals(cUser) Then
                    x.RemoveChild(child)
                End If
            Next
            xx.Save(linksXml)
        End If
    End Sub

    ''' <summary>
    ''' Both buttons are enabled on any selection change; the click handlers themselves check that a
    ''' row is selected and that it is the current user.
    ''' </summary>
    Private Sub lv1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv1.SelectedIndexChanged
        btnChangepw.Enabled = True
        btnRemoveUser.Enabled = True
    End Sub

    ''' <summary>
    ''' Any edit to the password box enables Add; the empty-field checks are left to
    ''' btnAddUser_Click.
    ''' </summary>
    Private Sub txtPassword_TextChanged(sender As Object, e As EventArgs) Handles txtPassword.TextChanged
        btnAddUser.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens a new login window owned by frmMain, with its llCloseS link hidden, then closes this
    ''' form.
    ''' </summary>
    Private Sub ll1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ll1.LinkClicked

        Dim logIn As New frmLogIn
        logIn.llCloseS.Visible = False
        logIn.StartPosition = FormStartPosition.CenterScreen
        logIn.TopMost = True
        logIn.Show(frmMain)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Disposes the form while it is closing and passes it to MyGCCollect.collectMe.
    ''' </summary>
    Private Sub frmMangeUser_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not Me Is Nothing Then
            MyBase.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub


    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A press on the top panel starts a native window drag (see MoveForm).
    ''' </summary>
    Private Sub pnT_MouseDown(sender As Object, e As MouseEventArgs) Handles pnT.MouseDown
        MoveForm()
    End Sub
    ''' <summary>
    ''' Maps the numberColor setting 0–3 to a pale tint; any other value ends without a Return, so
    ''' VB yields the default Color value.
    ''' </summary>
    Private Function getNumberColor(ByVal i As Integer) As Color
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
    ''' <summary>
    ''' Paints a top-to-bottom gradient (90-degree angle) from the theme tint at the top edge to
    ''' white by 20% of the height, staying white below that.
    ''' </summary>
    Private Sub pnT_Paint(sender As Object, e As PaintEventArgs) Handles pnT.Paint

        Dim rekt As System.Drawing.Rectangle
        rekt = pnT.ClientRectangle
        ' A zero-sized panel (e.g. when the form is minimized) is skipped, because a
        ' LinearGradientBrush cannot be built from an empty rectangle.
        If rekt.Width <= 0 OrElse rekt.Height <= 0 Then Exit Sub
        'create a color blend object

        Dim myColorblend As New ColorBlend
        Dim myGraphicsPath As New GraphicsPath
        myColorblend.Colors = {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
        myColorblend.Positions = {0.0F, 0.2F, 1.0F}
        'use the rectangle to create a linear gradient brush and 
        'add the color blend values

        Dim myLinearGradientBrush As New LinearGradientBrush(rekt, Color.Gainsboro, Color.Gainsboro, 90.0F)
        myLinearGradientBrush.InterpolationColors = myColorblend

        e.Graphics.FillRectangle(myLinearGradientBrush, rekt)
        myLinearGradientBrush.Dispose()
        myGraphicsPath.Dispose()

        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
    End Sub

    ''' <summary>
    ''' Mirror of pnT_Paint: white down to 80% of the height, then a gradient to the theme tint at
    ''' the bottom edge.
    ''' </summary>
    Private Sub pnB_Paint(sender As Object, e As PaintEventArgs) Handles pnB.Paint

        Dim rekt As System.Drawing.Rectangle
        rekt = pnB.ClientRectangle
        If rekt.Width <= 0 OrElse rekt.Height <= 0 Then Exit Sub
        'create a color blend object

        Dim myColorblend As New ColorBlend
        Dim myGraphicsPath As New GraphicsPath
        myColorblend.Colors = {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
        myColorblend.Positions = {0.0F, 0.8F, 1.0F}
        'use the rectangle to create a linear gradient brush and 
        'add the color blend values

        Dim myLinearGradientBrush As New LinearGradientBrush(rekt, Color.Gainsboro, Color.Gainsboro, 90.0F)
        myLinearGradientBrush.InterpolationColors = myColorblend

        e.Graphics.FillRectangle(myLinearGradientBrush, rekt)
        myLinearGradientBrush.Dispose()
        myGraphicsPath.Dispose()

        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
    End Sub
    ''' <summary>
    ''' Attaches hover highlighting to the form's five buttons; it is called once from
    ''' frmMangeUser_Load, since each call adds another pair of handlers.
    ''' </summary>
    Friend Sub paintButtons()
        paintB(btnCloseWithoutChanges)
        paintB(btnClose)
        paintB(btnChangepw)
        paintB(btnAddUser)
        paintB(btnRemoveUser)

    End Sub

    Private Sub paintB(ByVal b As Button)
        AddHandler b.MouseEnter, AddressOf bMouseEnter
        AddHandler b.MouseLeave, AddressOf bMouseLeave
    End Sub

    ''' <summary>
    ''' On hover, the button takes the same theme tint as the panels.
    ''' </summary>
    Private Sub bMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        DirectCast(sender, Button).BackColor = getNumberColor(My.Settings.numberColor)
    End Sub
    ''' <summary>
    ''' On leaving, the button goes transparent so the painted panel behind it shows through.
    ''' </summary>
    Private Sub bMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        DirectCast(sender, Button).BackColor = Color.Transparent
    End Sub
End Class
