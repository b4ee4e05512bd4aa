' Manages named groups of websites stored in XML and lets the user open a group's pages as tabs in
' the main window. Every read and write picks its file from My.Settings.CurrentUser: the user
' "sys" uses the shared AddGroups.xml, which is seeded with a sample group on first load, and any
' other user uses a Groups.xml file named after that user in the Users folder. Each file has a
' root whose children are Groups elements with a groupName attribute, and each of those holds item
' elements with name and url attributes. The tree, combo box and list view are filled from that
' file and rebuilt after edits. No handler keeps a loaded document between calls, so each action
' reloads the file from disk. The startup group is kept in a separate settings file or per-user
' Load.xml and is written by the Save button.
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Xml
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Resources
Imports System.Threading
Imports System.Globalization
Imports System.Security.Cryptography
Imports System.Text
Public Class frmAddSitesGroup
    ''' <summary>
    ''' Each path is built once per form instance from the per-user application data folder. The
    ''' Data\Sys folder must already exist, since XmlDocument.Save does not create folders.
    ''' </summary>
    Public settingsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\" & "settings.xml"
    ''' <summary>
    ''' This group file is used when the current user is "sys"; createGroupsFile creates it on first
    ''' load if it is missing.
    ''' </summary>
    Friend GroupsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\" & "AddGroups.xml"
    Friend userPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users\"
    ''' <summary>
    ''' An optional map from site names to local icon files, read by showIcon_Int. When this file is
    ''' absent, icons are downloaded instead.
    ''' </summary>
    Private urlIConXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\" & "urlIcon.xml"
#Region "Declaration"
    ''' <summary>
    ''' The caller sets these before the form loads to prefill the url and friendly-name boxes;
    ''' Nothing leaves the boxes blank.
    ''' </summary>
    Friend url As String
    Friend nameSite As String
    ''' <summary>
    ''' Encrypt and Decrypt share this instance and reset its key and mode on every call, so calls
    ''' must not overlap across threads.
    ''' </summary>
    Private DES As New Security.Cryptography.TripleDESCryptoServiceProvider
    Private MD5 As New Security.Cryptography.MD5CryptoServiceProvider
    ''' <summary>
    ''' These are English defaults for prompts and column headers; translation replaces each one
    ''' with the resource string for the current culture.
    ''' </summary>
    Private t1 As String = "Do you want to delete this group? All related will also be deleted"
    Private t2 As String = "Delete group"
    Private t3 As String = "Do you want to delete this website?"
    Private t4 As String = "Delete website"
    Private t5 As String = "Name"
    Private t6 As String = "Url"
    Private t7 As String = "Do you want to select '"
    Private t8 As String = "' on startup of the program?"
    Private t9 As String = "Add Group"
#End Region
#Region "Move form"
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Private Const WM_NCLBUTTONDOWN As Integer = &HA1
    Private Const HTCAPTION As Integer = &H2

    ''' <summary>
    ''' Releasing mouse capture and then sending WM_NCLBUTTONDOWN with HTCAPTION makes Windows treat
    ''' the press as a click on the title bar. Windows then runs its own drag loop and moves the
    ''' borderless form until the button is released.
    ''' </summary>
    Private Sub MoveForm()
        ReleaseCapture()
        SendMessage(Handle, WM_NCLBUTTONDOWN, HTCAPTION, Nothing)
    End Sub
#End Region
#Region "Translate"
    ''' <summary>
    ''' This must run after the UI culture is set in Load and before the list view columns are
    ''' added, because the column headers use t5 and t6.
    ''' </summary>
    Private Sub translation()
        ' Strings come from the "Bellanex.AddSitesGroup" resources for the current UI culture. A
        ' missing key returns Nothing, which blanks that text.
        Dim r As New ResourceManager("Bellanex.AddSitesGroup", GetType(frmAddSitesGroup).Assembly)
        Me.Text = r.GetString("My Groups")
        btnSave.Text = r.GetString("Save")
        gbGroups.Text = r.GetString("Manage groups")
        lblCreateNew.Text = r.GetString("Create a new group")
        btnAddGroupName.Text = r.GetString("Add")
        lblGroupList.Text = r.GetString("Select an existing group")
        lblUrl.Text = r.GetString("Add url")
        lblName.Text = r.GetString("Add a friendly name")
        btnAddSiteToGroup.Text = r.GetString("Add")
        cbStartUp.Text = r.GetString("Open group on startup")
        cbDualMode.Text = r.GetString("Open group in dual mode")
        cb1.Text = r.GetString("Close all tabs before opening my selected group")
        btnOpenGroup.Text = r.GetString("Open group")
        lblSelectPage.Text = r.GetString("Select all or some websites")
        'messages
        t1 = r.GetString("Do you want to delete this group? All related will also be deleted")
        t2 = r.GetString("Delete group")
        t3 = r.GetString("Do you want to delete this website?")
        t4 = r.GetString("Delete website")
        t5 = r.GetString("Name")
        t6 = r.GetString("Url")
        t7 = r.GetString("Do you want to select '")
        t8 = r.GetString("' on startup of the program?")
        t9 = r.GetString("Add Group")
    End Sub
#End Region
#Region "Encrypt user"
    ''' <summary>
    ''' Hashes the ASCII bytes of the text. Every character outside ASCII becomes '?', so different
    ''' non-ASCII keys can produce the same 16-byte hash.
    ''' </summary>
    Public Function MD5Hash(ByVal value As String) As Byte()
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function

    ''' <summary>
    ''' Turns text into Base64 TripleDES ciphertext. The key is the 16-byte MD5 of Keys, ECB mode
    ''' encrypts each 8-byte block on its own, and the default PKCS7 padding fills the last block. A
    ''' 5-character ASCII input gives 8 bytes of ciphertext, which is 12 Base64 characters.
    ''' </summary>
    Public Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = Security.Cryptography.CipherMode.ECB
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(StringImput)
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' Reverses Encrypt using the same key derivation and mode. A string that is not valid Base64
    ''' throws a FormatException. Ciphertext made with another key usually fails the padding check
    ''' with a CryptographicException.
    ''' </summary>
    Public Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = Security.Cryptography.CipherMode.ECB
        Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)
        Return Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' username
    ''' </summary>
    Private Function eUserNameXml(ByVal userName As String) As String
        ' Uses a fixed key string, so any value this returns can be read back by dUserNameXml.
        Return Encrypt(userName, "outp9073")
    End Function

    ''' <summary>
    ''' username
    ''' </summary>
    Private Function dUserNameXml(ByVal userName As String) As String
        ' The inverse of eUserNameXml, using the same fixed key.
        Return Decrypt(userName, "outp9073")
    End Function
#End Region
#Region "Add,View,Remove Groups"
    ''' <summary>
    ''' Rejects a name that already exists in the current user's file, using an exact,
    ''' case-sensitive match. Otherwise it appends an empty Groups element and puts the name at the
    ''' top of the combo box. When the file is missing, nothing is written, but the name is still
    ''' inserted into the combo box.
    ''' </summary>
    Private Sub btnAddGroupName_Click(sender As System.Object, e As System.EventArgs) Handles btnAddGroupName.Click
        Dim doc As New System.Xml.XmlDocument
        'user
        If My.Settings.CurrentUser = "sys" Then
            If File.Exists(GroupsXml) Then
                doc.Load(GroupsXml)

                For Each node As XmlElement In doc.DocumentElement.ChildNodes
                    If node.GetAttribute("groupName").Equals(txtGroupName.Text) Then
                        MessageBox.Show("Group already exists")
                        Exit Sub
                    End If
                Next
            End If
        Else
            If File.Exists(userPath & My.Settings.CurrentUser & "Groups.xml") Then
                doc.Load(userPath & My.Settings.CurrentUser & "Groups.xml")

                For Each node As XmlElement In doc.DocumentElement.ChildNodes
                    If node.GetAttribute("groupName").Equals(txtGroupName.Text) Then
                        MessageBox.Show("Group already exists")
                        Exit Sub
                    End If
                Next
            End If
        End If


        'user
        If My.Settings.CurrentUser = "sys" Then
            ' Loading again into the same document replaces what the duplicate check loaded, so
            ' the append works on a fresh copy of the file.
            If File.Exists(GroupsXml) Then
                doc.Load(GroupsXml)
                Dim groupStart As XmlElement = doc.CreateElement("Groups")
                groupStart.SetAttribute("groupName", txtGroupName.Text)
                doc.DocumentElement.AppendChild(groupStart)
                doc.Save(GroupsXml)
            End If
        Else
            If File.Exists(userPath & My.Settings.CurrentUser & "Groups.xml") Then
                doc.Load(userPath & My.Settings.CurrentUser & "Groups.xml")
                Dim groupStart As XmlElement = doc.CreateElement("Groups")
                groupStart.SetAttribute("groupName", txtGroupName.Text)
                doc.DocumentElement.AppendChild(groupStart)
                doc.Save(userPath & My.Settings.CurrentUser & "Groups.xml")
            End If
        End If

        ' Index 0 puts the new group first in the combo box. The tree is not updated until
        ' refreshTree runs.
        cboSitesGroup.Items.Insert(0, txtGroupName.Text)
        txtGroupName.Text = String.Empty
    End Sub
#End Region
#Region "Form"
    ''' <summary>
    ''' Escape closes the form.
    ''' </summary>
    Private Sub frmAddSitesGroup_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The order of steps matters. The culture is set before translation reads resources, the
    ''' shared group file is created before loadUser reads it, and the columns are added after
    ''' translation so their headers use the translated t5 and t6. Any exception during load is
    ''' shown in a message box, and the form stays open partly set up.
    ''' </summary>
    Private Sub frmAddSitesGroup_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.CurrentCulture)
            translation()
            createGroupsFile()
            groupStartUp()
            lv1.FullRowSelect = True
            lv1.CheckBoxes = True
            lv1.GridLines = False
            lv1.HideSelection = False
            lv1.Columns.Add(t5, 150)
            lv1.Columns.Add(t6, 200)

            If url IsNot Nothing Then
                txtUrl.Text = url
            End If

            If nameSite IsNot Nothing Then
                txtFriendlyName.Text = nameSite
            End If


            ' The add and open buttons start disabled. Typing a group name, opening the combo's
            ' list, or selecting a group in the tree enables them.
            btnAddGroupName.Enabled = False
            btnAddSiteToGroup.Enabled = False
            btnOpenGroup.Enabled = False
            loadUser()
            ' The group and site controls stay hidden until a group node is selected in
            ' tv1_AfterSelect.
            btnRemoveGroup.Visible = False
            btnRemoveSite.Visible = False
            btnView.Visible = False
            ll1.Visible = False
            lblSelectPage.Visible = False
            ' cb1 starts checked, so opening a group closes the existing tabs unless the user
            ' clears it.
            cb1.Checked = True
        Catch ex As System.Exception
            MessageBox.Show(ex.Message, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the stored startup group from the eleventh child of the root (index 10, first
    ''' attribute). When that value is not empty, it checks the box and appends the name: a stored
    ''' "Social" shows as "Open group on startup: (Social)" in English. A file with fewer children,
    ''' or no attribute there, throws, and Load reports the error.
    ''' </summary>
    Private Sub groupStartUp()
        If My.Settings.CurrentUser = "sys" Then
            If File.Exists(settingsXml) Then
                Dim doc As New System.Xml.XmlDocument
                doc.Load(settingsXml)
                Dim root As System.Xml.XmlElement
                root = doc.DocumentElement
                If Not root.ChildNodes(10).Attributes(0).Value = String.Empty Then
                    cbStartUp.Checked = True
                    cbStartUp.Text = cbStartUp.Text & ": (" & root.ChildNodes(10).Attributes(0).Value & ")"
                Else
                    cbStartUp.Checked = False
                    cbStartUp.Text = cbStartUp.Text
                End If
            End If
        Else
            If File.Exists(userPath & My.Settings.CurrentUser & "Load.xml") Then
                Dim doc As New System.Xml.XmlDocument
                doc.Load(userPath & My.Settings.CurrentUser & "Load.xml")
                Dim root As System.Xml.XmlElement
                root = doc.DocumentElement
                If Not root.ChildNodes(10).Attributes(0).Value = String.Empty Then
                    cbStartUp.Checked = True
                    cbStartUp.Text = cbStartUp.Text & ": (" & root.ChildNodes(10).Attributes(0).Value & ")"
                Else
                    cbStartUp.Checked = False
                    cbStartUp.Text = cbStartUp.Text
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Seeds only the shared file; per-user group files are never created here. The result is
    ''' ListOfGroups &gt; Groups(groupName="Social") with three item elements, each holding name and
    ''' url attributes. An existing file is left as it is.
    ''' </summary>
    Private Sub createGroupsFile()
        If Not File.Exists(GroupsXml) Then
            Dim doc As New System.Xml.XmlDocument
            Dim xmlNewElement As XmlElement = doc.CreateElement("ListOfGroups")
            Dim subItem As XmlElement = doc.CreateElement("Groups")
            subItem.SetAttribute("groupName", "Social")
            doc.AppendChild(xmlNewElement)
            xmlNewElement.AppendChild(subItem)

            Dim item As XmlElement = doc.CreateElement("item")
            item.SetAttribute("name", "Facebook")
            item.SetAttribute("url", "https://www.facebook.com")
            subItem.AppendChild(item)

            item = doc.CreateElement("item")
            item.SetAttribute("name", "Youtube")
            item.SetAttribute("url", "https://www.youtube.com")
            subItem.AppendChild(item)

            item = doc.CreateElement("item")
            item.SetAttribute("name", "Twiter")
            item.SetAttribute("url", "https://www.twitter.com")
            subItem.AppendChild(item)

            doc.Save(GroupsXml)
        End If
    End Sub

    ''' <summary>
    ''' Adds each group name to the combo box and as a child of the tree's root node. The name is
    ''' used as the node key, so Find can look it up. The values 5 and 6 are the image and
    ''' selected-image indexes in the tree's image list. Duplicate names in the file produce
    ''' duplicate entries.
    ''' </summary>
    Private Sub loadUser()
        If My.Settings.CurrentUser = "sys" Then
            If File.Exists(GroupsXml) Then
                Dim doc As New System.Xml.XmlDocument
                doc.Load(GroupsXml)
                For Each node As System.Xml.XmlElement In doc.DocumentElement.ChildNodes
                    cboSitesGroup.Items.Add(node.GetAttribute("groupName"))
                    tv1.Nodes(0).Nodes.Add(node.GetAttribute("groupName"), node.GetAttribute("groupName"), 5, 6)
                Next
            End If
        Else
            If File.Exists(userPath & My.Settings.CurrentUser & "Groups.xml") Then
                Dim doc As New System.Xml.XmlDocument
                doc.Load(userPath & My.Settings.CurrentUser & "Groups.xml")
                For Each node As System.Xml.XmlElement In doc.DocumentElement.ChildNodes
                    cboSitesGroup.Items.Add(node.GetAttribute("groupName"))
                    tv1.Nodes(0).Nodes.Add(node.GetAttribute("groupName"), node.GetAttribute("groupName"), 5, 6)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Requests a small icon for the URL's host from a public favicon service. Only the host is
    ''' sent, so every page of one host gets the same icon. A URL that Uri cannot parse throws
    ''' before the Try block, and any failure during the request returns the empty resource image
    ''' instead.
    ''' </summary>
    Private Function favicon(ByVal u As String, ByVal file As String) As Image
        Dim ux As New Uri(u)
        Dim path As String = "http://www.google.com/s2/favicons?domain_url=" & ux.Host
        Try

            Return readPicture(System.Net.WebRequest.Create(path))
        Catch ex As Exception
            Return My.Resources.empty
        End Try
    End Function

    Public Function faviconIndex(ByVal url As String) As Integer
        Try
            Dim uc As New Uri(url)
            If Not imgLv.Images.ContainsKey(uc.Host.ToString) Then
                imgLv.Images.Add(uc.Host.ToString, favicon(url, "link.png"))
            End If
            Return imgLv.Images.IndexOfKey(uc.Host.ToString)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Uses the same host-keyed cache as faviconIndex but returns the image itself. Errors from an
    ''' unparsable URL reach the caller.
    ''' </summary>
    Public Function getFavicon(ByVal key As String) As Image
        Dim uc As New Uri(key)

        If Not imgLv.Images.ContainsKey(uc.Host.ToString) Then
            imgLv.Images.Add(uc.Host.ToString, favicon(key, "link.png"))
        End If
        Return imgLv.Images.Item(uc.Host.ToString)
    End Function

    ''' <summary>
    ''' Callers pass a full url here. When urlIcon.xml exists, the first entry whose name attribute
    ''' contains that string supplies a local image file, cached in imgLv under the passed string.
    ''' Otherwise the icon comes from faviconIndex. An error while loading the local file is not
    ''' caught here.
    ''' </summary>
    Private Function showIcon_Int(ByVal hostName As String) As Integer
        If Not File.Exists(urlIConXml) Then
            Return faviconIndex(hostName)
        End If
        Dim doc As New System.Xml.XmlDocument
        doc.Load(urlIConXml)
        For Each node As XmlElement In doc.DocumentElement.ChildNodes
            If node.GetAttribute("name").Contains(hostName) Then
                If Not imgLv.Images.ContainsKey(hostName) Then imgLv.Images.Add(hostName, Image.FromFile(osPath(node.GetAttribute("path"))))
                Return imgLv.Images.IndexOfKey(hostName)
            End If
        Next
        Return faviconIndex(hostName)
    End Function

    ''' <summary>
    ''' Selecting the root node hides or disables every group action, and selecting any other node
    ''' shows them. The list view is then rebuilt from a fresh load of the file, listing the
    ''' selected group's items with their icon indexes.
    ''' </summary>
    Private Sub tv1_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles tv1.AfterSelect
        btnRemoveGroup.Visible = Not (tv1.Nodes(0).IsSelected)
        btnOpenGroup.Enabled = Not (tv1.Nodes(0).IsSelected)
        cbStartUp.Enabled = Not (tv1.Nodes(0).IsSelected)
        ll1.Visible = Not (tv1.Nodes(0).IsSelected)
        btnView.Visible = Not (tv1.Nodes(0).IsSelected)
        btnRemoveSite.Visible = Not (tv1.Nodes(0).IsSelected)
        lblSelectPage.Visible = Not (tv1.Nodes(0).IsSelected)
        ll1.Text = tv1.SelectedNode.Text

        'user
        If My.Settings.CurrentUser = "sys" Then
            If File.Exists(GroupsXml) Then
                Dim doc As New System.Xml.XmlDocument
                doc.Load(GroupsXml)
                lv1.Items.Clear()
                If Not tv1.SelectedNode.Text = "" Then
                    For Each node As System.Xml.XmlElement In doc.DocumentElement.ChildNodes
                        If node.GetAttribute("groupName").Equals(tv1.SelectedNode.Text) Then
                            For Each item As XmlElement In node.ChildNodes
                                lv1.Items.Add(item.GetAttribute("name"), item.GetAttribute("name"), showIcon_Int(item.GetAttribute("url")))
                                For Each itemY As System.Windows.Forms.ListViewItem In lv1.Items
                                    itemY.SubItems.Add(item.GetAttribute("url"))
                                Next
                            Next
                        End If
                    Next

                    ' Every listed site starts checked, so opening a group with no further clicks
                    ' opens all of its sites.
                    For Each item As System.Windows.Forms.ListViewItem In lv1.Items
                        If Not item.Checked Then
                            item.Checked = True
                        End If
                    Next
                End If
            End If
        Else
            If File.Exists(userPath & My.Settings.CurrentUser & "Groups.xml") Then
                Dim doc As New System.Xml.XmlDocument
                doc.Load(userPath & My.Settings.CurrentUser & "Groups.xml")
                lv1.Items.Clear()
                If Not tv1.SelectedNode.Text = "" Then
                    For Each node As System.Xml.XmlElement In doc.DocumentElement.ChildNodes
                        If node.GetAttribute("groupName").Equals(tv1.SelectedNode.Text) Then
                            For Each item As XmlElement In node.ChildNodes
                                lv1.Items.Add(item.GetAttribute("name"), item.GetAttribute("name"), showIcon_Int(item.GetAttribute("url")))
                                For Each itemY As System.Windows.Forms.ListViewItem In lv1.Items
                                    itemY.SubItems.Add(item.GetAttribute("url"))
                                Next
                            Next
                        End If
                    Next

                    For Each item As System.Windows.Forms.ListViewItem In lv1.Items
                        If Not item.Checked Then
                            item.Checked = True
                        End If
                    Next
                End If
            End If
        End If
    End Sub



    ''' <summary>
    ''' Clears and rebuilds the combo box and the tree's group nodes from the current user's file.
    ''' Exceptions are swallowed, which leaves whatever entries were added before the failure.
    ''' </summary>
    Private Sub refreshTree()
        'refresh
        cboSitesGroup.Items.Clear()
        tv1.Nodes(0).Nodes.Clear()
        Try
            Dim Doc As New System.Xml.XmlDocument
            If My.Settings.CurrentUser = "sys" Then
                If File.Exists(GroupsXml) Then
                    Doc.Load(GroupsXml)
                    For Each node As System.Xml.XmlElement In Doc.DocumentElement.ChildNodes
                        cboSitesGroup.Items.Add(node.GetAttribute("groupName"))
                        tv1.Nodes(0).Nodes.Add(node.GetAttribute("groupName"), node.GetAttribute("groupName"), 5, 6)

                    Next
                End If
            Else
                If File.Exists(userPath & My.Settings.CurrentUser & "Groups.xml") Then
                    Doc.Load(userPath & My.Settings.CurrentUser & "Groups.xml")
                    For Each node As System.Xml.XmlElement In Doc.DocumentElement.ChildNodes
                        cboSitesGroup.Items.Add(node.GetAttribute("groupName"))
                        tv1.Nodes(0).Nodes.Add(node.GetAttribute("groupName"), node.GetAttribute("groupName"), 5, 6)

                    Next
                End If
            End If
            tv1.CollapseAll()
        Catch ex As System.Exception

        End Try
    End Sub
#End Region
#Region "Add,Remove Sites"
    ''' <summary>
    ''' Appends an item with the friendly name and url to the chosen group and saves the file. The
    ''' match uses the combo's SelectedItem, so a name typed into the box but not chosen from the
    ''' list matches no group, and nothing is written.
    ''' </summary>
    Private Sub btnAddSiteToGroup_Click(sender As System.Object, e As System.EventArgs) Handles btnAddSiteToGroup.Click
        If txtUrl.Text = String.Empty Or
            txtFriendlyName.Text = String.Empty Or
            cboSitesGroup.Text = String.Empty Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        If My.Settings.CurrentUser = "sys" Then
            Dim doc As New System.Xml.XmlDocument
            If File.Exists(GroupsXml) Then
                doc.Load(GroupsXml)


                For Each node As System.Xml.XmlElement In doc.DocumentElement.ChildNodes
                    If node.GetAttribute("groupName").Equals(cboSitesGroup.SelectedItem) Then

                        'item
                        Dim xmlNewElement As XmlElement = doc.CreateElement("item")
                        xmlNewElement.SetAttribute("name", txtFriendlyName.Text)
                        xmlNewElement.SetAttribute("url", txtUrl.Text)
                        node.AppendChild(xmlNewElement)
                        doc.Save(GroupsXml)
                    End If
                Next
            End If
        Else
            Dim doc As New System.Xml.XmlDocument
            If File.Exists(userPath & My.Settings.CurrentUser & "Groups.xml") Then
                doc.Load(userPath & My.Settings.CurrentUser & "Groups.xml")


                For Each node As System.Xml.XmlElement In doc.DocumentElement.ChildNodes
                    If node.GetAttribute("groupName").Equals(cboSitesGroup.SelectedItem) Then

                        'item
                        Dim xmlNewElement As XmlElement = doc.CreateElement("item")
                        xmlNewElement.SetAttribute("name", txtFriendlyName.Text)
                        xmlNewElement.SetAttribute("url", txtUrl.Text)
                        node.AppendChild(xmlNewElement)
                        doc.Save(userPath & My.Settings.CurrentUser & "Groups.xml")
                    End If
                Next
            End If
        End If
        ' After the rebuild, all inputs are cleared. The add button stays disabled until the
        ' combo's list is opened again.
        refreshTree()
        txtFriendlyName.Text = String.Empty
        txtUrl.Text = String.Empty
        txtGroupName.Text = String.Empty
        cboSitesGroup.Text = String.Empty
        btnAddSiteToGroup.Enabled = False
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Asks for confirmation for each group element whose name matches the selected tree node, and
    ''' saves after each removal. The tree and combo box are then rebuilt from the file whether or
    ''' not anything was removed.
    ''' </summary>
    Private Sub btnRemoveGroup_Click(sender As System.Object, e As System.EventArgs) Handles btnRemoveGroup.Click
        If My.Settings.CurrentUser = "sys" Then
            Dim doc As New System.Xml.XmlDocument
            If File.Exists(GroupsXml) Then
                doc.Load(GroupsXml)
                For Each node As System.Xml.XmlElement In doc.DocumentElement.ChildNodes
                    If node.GetAttribute("groupName").Equals(tv1.SelectedNode.Text) Then
                        Dim resp As DialogResult = MessageBox.Show(t1, t2, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If resp = DialogResult.Yes Then
                            doc.DocumentElement.RemoveChild(node)
                            tv1.Nodes.Remove(tv1.SelectedNode)
                            doc.Save(GroupsXml)
                        End If

                    End If
                Next
                refreshTree()
            End If
        Else
            If File.Exists(userPath & My.Settings.CurrentUser & "Groups.xml") Then
                Dim doc As New System.Xml.XmlDocument
                doc.Load(userPath & My.Settings.CurrentUser & "Groups.xml")
                For Each node As System.Xml.XmlElement In doc.DocumentElement.ChildNodes
                    If node.GetAttribute("groupName").Equals(tv1.SelectedNode.Text) Then
                        Dim resp As DialogResult = MessageBox.Show(t1, t2, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If resp = DialogResult.Yes Then
                            doc.DocumentElement.RemoveChild(node)
                            tv1.Nodes.Remove(tv1.SelectedNode)
                            doc.Save(userPath & My.Settings.CurrentUser & "Groups.xml")
                        End If

                    End If
                Next
                refreshTree()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loops over a copied list of the checked items, so removing entries from lv1 during the loop
    ''' does not change the collection being enumerated. Each checked site that matches an item name
    ''' in the selected group is confirmed and removed on its own, with a save after each removal.
    ''' Errors are shown in a message box.
    ''' </summary>
    Private Sub btnRemoveSite_Click(sender As System.Object, e As System.EventArgs) Handles btnRemoveSite.Click
        Try
            If My.Settings.CurrentUser = "sys" Then
                If File.Exists(GroupsXml) Then
                    Dim doc As New System.Xml.XmlDocument
                    doc.Load(GroupsXml)
                    For Each item As ListViewItem In lv1.CheckedItems.Cast(Of ListViewItem)().ToList()
                        If item.Checked Then
                            For Each node As System.Xml.XmlElement In doc.DocumentElement.ChildNodes


                                If node.GetAttribute("groupName").Equals(tv1.SelectedNode.Text) Then
                                    For Each subItem As XmlElement In node.ChildNodes

                                        If subItem.GetAttribute("name").Equals(item.Text) Then
                                            Dim resp As DialogResult = MessageBox.Show(t3 & " (" & item.Text & ")", t4, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                            If resp = DialogResult.Yes Then
                                                node.RemoveChild(subItem)
                                                lv1.Items.Remove(item)
                                                doc.Save(GroupsXml)
                                            End If

                                        End If

                                    Next

                                End If
                            Next

                        End If

                    Next
                End If
            Else
                If File.Exists(userPath & My.Settings.CurrentUser & "Groups.xml") Then
                    Dim doc As New System.Xml.XmlDocument
                    doc.Load(userPath & My.Settings.CurrentUser & "Groups.xml")
                    For Each item As ListViewItem In lv1.CheckedItems.Cast(Of ListViewItem)().ToList()
                        If item.Checked Then
                            For Each node As System.Xml.XmlElement In doc.DocumentElement.ChildNodes


                                If node.GetAttribute("groupName").Equals(tv1.SelectedNode.Text) Then
                                    For Each subItem As XmlElement In node.ChildNodes

                                        If subItem.GetAttribute("name").Equals(item.Text) Then
                                            Dim resp As DialogResult = MessageBox.Show(t3 & " (" & item.Text & ")", t4, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                            If resp = DialogResult.Yes Then
                                                node.RemoveChild(subItem)
                                                lv1.Items.Remove(item)
                                                doc.Save(userPath & My.Settings.CurrentUser & "Groups.xml")
                                            End If

                                        End If

                                    Next

                                End If
                            Next

                        End If

                    Next
                End If
                tv1.CollapseAll()
            End If
        Catch ex As System.Exception
            MessageBox.Show(ex.Message, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Optionally clears the main window's tabs, then opens each checked site of the selected group
    ''' through frmMain and closes this form. Sites open in the order their items appear in the
    ''' file.
    ''' </summary>
    Private Sub btnOpenGroup_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenGroup.Click
        Try

            ' Tabs are cleared only in normal mode, and the count check keeps the last tab. With
            ' three tabs, the first two are removed (at counts 3 and 2), and when the count
            ' reaches 1 the third is kept.
            If cb1.Checked AndAlso (Not cbDualMode.Checked) Then
                For Each tb As System.Windows.Forms.TabPage In frmMain.tcCenter200.TabPages.Cast(Of System.Windows.Forms.TabPage)().ToList()
                    If tb IsNot Nothing AndAlso Not (frmMain.tcCenter200.TabCount - 2) = -1 Then
                        frmMain.tcCenter200.TabPages.Remove(tb)
                    End If
                Next
            End If

            Me.Cursor = Cursors.WaitCursor

            'user
            If My.Settings.CurrentUser = "sys" Then
                Dim Doc As New System.Xml.XmlDocument
                If File.Exists(GroupsXml) Then
                    Doc.Load(GroupsXml)
                    For Each node As System.Xml.XmlElement In Doc.DocumentElement.ChildNodes
                        If node.GetAttribute("groupName").Equals(tv1.SelectedNode.Text) Then
                            For Each Item As XmlElement In node.ChildNodes
                                For Each item_Y As ListViewItem In lv1.CheckedItems
                                    If Item.GetAttribute("name").Equals(item_Y.Text) Then
                                        If item_Y.Checked Then
                                            ' Dual mode makes sure the second panel of
                                            ' scAllBrowser is shown and the second panel of
                                            ' scSecondaryBrowser is collapsed before each site is
                                            ' sent to the side view.
                                            If cbDualMode.Checked Then
                                                If frmMain.scAllBrowser.Panel2Collapsed Then
                                                    frmMain.scAllBrowser.Panel2Collapsed = False
                                                End If
                                                If Not frmMain.scSecondaryBrowser.Panel2Collapsed Then
                                                    frmMain.scSecondaryBrowser.Panel2Collapsed = True
                                                End If
                                                frmMain.addNewTabUrlSideGroup(Item.GetAttribute("url"))
                                            Else
                                                frmMain.addNewTabUrlGroup(Item.GetAttribute("url"))
                                            End If
                                        End If
                                    End If
                                Next
                            Next
                        End If
                    Next
                End If
            Else
                If File.Exists(userPath & My.Settings.CurrentUser & "Groups.xml") Then
                    Dim doc As New System.Xml.XmlDocument
                    doc.Load(userPath & My.Settings.CurrentUser & "Groups.xml")
                    For Each node As System.Xml.XmlElement In doc.DocumentElement.ChildNodes
                        If node.GetAttribute("groupName").Equals(tv1.SelectedNode.Text) Then

                            For Each Item As XmlElement In node.ChildNodes
                                For Each item_Y As ListViewItem In lv1.CheckedItems
                                    If Item.GetAttribute("name").Equals(item_Y.Text) Then

                                        If item_Y.Checked Then
                                            If cbDualMode.Checked Then
                                                If frmMain.scAllBrowser.Panel2Collapsed Then
                                                    frmMain.scAllBrowser.Panel2Collapsed = False
                                                End If
                                                If Not frmMain.scSecondaryBrowser.Panel2Collapsed Then
                                                    frmMain.scSecondaryBrowser.Panel2Collapsed = True
                                                End If
                                                frmMain.addNewTabUrlSideGroup(Item.GetAttribute("url"))
                                            Else
                                                frmMain.addNewTabUrlGroup(Item.GetAttribute("url"))
                                            End If
                                        End If
                                    End If
                                Next
                            Next
                        End If
                    Next
                End If
            End If
            ' The cursor is restored before closing. On error it is restored in the Catch block,
            ' and the form stays open.
            Me.Cursor = Cursors.Default
            Me.Close()
        Catch ex As System.Exception
            MessageBox.Show(ex.Message, ex.Source)
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region
#Region "Enabled buttons"
    ''' <summary>
    ''' The add-group button is enabled only while the name box holds at least one character.
    ''' </summary>
    Private Sub txtGroupName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtGroupName.TextChanged

        If txtGroupName.Text.Length > 0 Then
            btnAddGroupName.Enabled = True
        Else
            btnAddGroupName.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on the combo box's DropDown event, so opening the list enables
    ''' the add-site button even if no group ends up selected.
    ''' </summary>
    Private Sub cboSitesGroup_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboSitesGroup.DropDown
        btnAddSiteToGroup.Enabled = True
    End Sub
#End Region
#Region "Close"
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnMinimize_Click(sender As System.Object, e As System.EventArgs)
        WindowState = FormWindowState.Minimized
    End Sub
#End Region
#Region "Show or Hide"
    Private Sub pnlTop_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        MoveForm()
    End Sub
#End Region
#Region "lvl"
    ''' <summary>
    ''' Shows the remove button and label when any item is selected. Nothing here hides them again
    ''' when the selection clears.
    ''' </summary>
    Private Sub lv1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lv1.SelectedIndexChanged
        For Each item As ListViewItem In lv1.SelectedItems
            If item.Selected Then
                btnRemoveSite.Visible = True
                lblSelectPage.Visible = True
            End If

        Next
    End Sub
#End Region
#Region "Buttons"
    ''' <summary>
    ''' Cycles the view through Details, List and SmallIcon, then back to Details. If the view is
    ''' LargeIcon or Tile, a click changes nothing.
    ''' </summary>
    Private Sub btnView_Click(sender As System.Object, e As System.EventArgs) Handles btnView.Click
        If lv1.View = View.Details Then
            lv1.View = View.List
        ElseIf lv1.View = View.List Then
            lv1.View = View.SmallIcon
        ElseIf lv1.View = View.SmallIcon Then
            lv1.View = View.Details
        End If
    End Sub

    Private Sub ll1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        tv1.Nodes(0).Nodes.Find(ll1.Text, True)

    End Sub

    ''' <summary>
    ''' When the box is checked, the selected tree node's text is written, after confirmation, into
    ''' the first attribute of the root's eleventh child, the same place groupStartUp reads. When
    ''' the box is unchecked, that value is cleared without asking. A missing settings or Load.xml
    ''' file throws, since nothing here catches errors.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        If cbStartUp.Checked Then
            ' With no group picked there is no startup group to write.
            If tv1.SelectedNode Is Nothing Then Return
            If My.Settings.CurrentUser = "sys" Then
                Dim doc As New System.Xml.XmlDocument
                doc.Load(settingsXml)
                Dim root As System.Xml.XmlElement
                root = doc.DocumentElement
                Dim node As String = tv1.SelectedNode.Text
                Dim resp As DialogResult = MessageBox.Show(t7 & node & t8, t9, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If resp = DialogResult.Yes Then
                    root.ChildNodes(10).Attributes(0).Value = node
                    doc.Save(settingsXml)
                End If
            Else
                Dim doc As New System.Xml.XmlDocument
                doc.Load(userPath & My.Settings.CurrentUser & "Load.xml")
                Dim root As System.Xml.XmlElement
                root = doc.DocumentElement
                Dim node As String = tv1.SelectedNode.Text
                Dim resp As DialogResult = MessageBox.Show(t7 & node & t8, t9, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If resp = DialogResult.Yes Then
                    root.ChildNodes(10).Attributes(0).Value = node
                    doc.Save(userPath & My.Settings.CurrentUser & "Load.xml")
                End If
            End If
        Else
            If My.Settings.CurrentUser = "sys" Then
                Dim doc As New System.Xml.XmlDocument
                doc.Load(settingsXml)
                doc.DocumentElement.ChildNodes(10).Attributes(0).Value = ""
                doc.Save(settingsXml)
            Else
                Dim doc As New System.Xml.XmlDocument
                doc.Load(userPath & My.Settings.CurrentUser & "Load.xml")
                doc.DocumentElement.ChildNodes(10).Attributes(0).Value = ""
                doc.Save(userPath & My.Settings.CurrentUser & "Load.xml")
            End If

        End If
    End Sub
#End Region
#Region "Dispose"
    ''' <summary>
    ''' Disposes the form as it closes, then passes it to collectMe.
    ''' </summary>
    Private Sub frmAddSitesGroup_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Me Is Nothing Then
            Me.Dispose()
            collectMe(Me)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Fills the area being repainted with a vertical gradient: the theme color at the top edge
    ''' fades to white by 10% of the height and stays white to the bottom. The brush bounds come
    ''' from the clip rectangle, so a partial repaint draws the whole gradient across just that
    ''' region. The ColorBlend replaces the two Gainsboro colors.
    ''' </summary>
    Private Sub frmAddSitesGroup_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim brush As LinearGradientBrush
        Dim rect As Rectangle = e.ClipRectangle
        Dim myBlend As ColorBlend = New ColorBlend()
        Dim str As GraphicsPath = New GraphicsPath()
        myBlend.Colors = {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
        myBlend.Positions = {0.0F, 0.1F, 1.0F}
        brush = New LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
        brush.InterpolationColors = myBlend
        e.Graphics.FillRectangle(brush, rect)
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
    End Sub

    ''' <summary>
    ''' Maps the stored theme number to one of four pale tints. Any other value matches no Case and
    ''' returns an empty Color.
    ''' </summary>
    Private Function getNumberColor(ByVal i As Integer) As Color
        Select Case i
            Case 0
                Return (Color.FromArgb(224, 224, 224))
            Case 1
                Return (Color.FromArgb(255, 224, 192))
            Case 2
                Return (Color.FromArgb(192, 255, 192))
            Case 3
                Return (Color.FromArgb(192, 224, 255))
        End Select
    End Function

    ''' <summary>
    ''' Closes and then disposes the form. Close also raises FormClosing, which disposes the form as
    ''' well.
    ''' </summary>
    Private Sub btnClose_Click_1(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The hover highlight uses the same theme tint as the form's gradient; leaving the button
    ''' restores a transparent background.
    ''' </summary>
    Private Sub btnClose_MouseEnter(sender As Object, e As System.EventArgs) Handles btnClose.MouseEnter
        btnClose.BackColor = getNumberColor(My.Settings.numberColor)
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Only a left-button press on the top panel drags the form, and never while the form is
    ''' maximized.
    ''' </summary>
    Private Sub pnTop_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles pnTop.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left And Not (Me.WindowState = FormWindowState.Maximized) Then
            MoveForm()
        End If
    End Sub
End Class
