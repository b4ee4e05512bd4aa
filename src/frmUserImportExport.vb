Imports System
Imports System.Windows.Forms
Imports System.IO
Imports System.Xml
Imports System.Threading
Imports System.Text
Imports System.Resources
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D
Imports System.Globalization
''' <summary>
''' Exports the logged-in user's browsing data into one grouped XML file, and imports such a file
''' back as a new user, with a timed progress bar for each direction. Export first builds a file of
''' empty named Groups elements, then the export timer calls the exporters in pairs; each reads a
''' shared file under the application data folder, keeps the items whose decrypted UserName equals
''' My.Settings.CurrentUser, and appends them to its group. Import first runs CkeckUser, which
''' rejects a file whose session names already exist and fills userNameExport. The import timer then
''' calls the methods ending in I, which append each group's items to the shared files or write
''' per-user Load and Groups files named after that decrypted user. Both directions depend on
''' copyFolder, and import also depends on userNameExport, being set before the timer starts; the
''' rest of the form localizes captions and paints tabs and a panel in the colour chosen by
''' My.Settings.numberColor.
''' </summary>
Public Class frmUserImportExport
    ''' <summary>
    ''' Paths under the current user's application data folder. The files in Sys are shared by every
    ''' user of the program and tell their items apart by an encrypted UserName attribute, while the
    ''' Load and Groups files in Users are named after the plain user name.
    ''' </summary>
    Friend pathName As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data"
    Friend pathSys As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys"
    Friend pathUser As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users"
    Friend UserSesXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\UsersSessions.xml"
    Friend historyXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\history.xml"
    Friend historyXmlDL As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\DLhistory.xml"
    Friend favXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\favorits.xml"
    Friend linksXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\Links.xml"
    Friend EngineXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\SearchEngine.xml"
    ''' <summary>
    ''' Auto lets the platform pick the Unicode or ANSI entry point. In this form it is called only
    ''' from ChangeProgBarColor.
    ''' </summary>
    Public Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As System.IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    ''' <summary>
    ''' Auto-increment after the explicit first value gives Green = 1, Red = 2 and Yellow = 3; the
    ''' value is sent as the message's wParam.
    ''' </summary>
    Enum ProgressBarColor : Green = &H1 : Red : Yellow : End Enum
    ''' <summary>
    ''' A single provider instance is shared by Encrypt and Decrypt, which is why both reset Key and
    ''' Mode on every call instead of relying on earlier state.
    ''' </summary>
    Dim DES As New TripleDESCryptoServiceProvider
    Dim MD5 As New MD5CryptoServiceProvider
    ''' <summary>
    ''' Full path taken from the save dialog on export or the open dialog on import; every step the
    ''' timers run receives it as its fileName argument.
    ''' </summary>
    Dim copyFolder As String = String.Empty
    ''' <summary>
    ''' Set by CkeckUser to the still-encrypted UserName of the last session item in the import
    ''' file. SetVisibilityI and listSitesI decrypt it to build file names, and FavoritesI writes it
    ''' as is.
    ''' </summary>
    Dim userNameExport As String = String.Empty
    ''' <summary>
    ''' Uses the English text itself as the resource key, so renaming a key here requires the same
    ''' change in the resource file. It must run after Load has set CurrentUICulture, and it
    ''' overwrites the default t1 to t7 captions declared further down.
    ''' </summary>
    Private Sub translation()
        Dim rm As New ResourceManager("Bellanex.UserImportExport", GetType(frmUserImportExport).Assembly)
        Me.gbUser.Text = rm.GetString("Export an existing user")
        Me.lblDescExp.Text = rm.GetString("You must log in to export a user")
        Me.btnExportTo.Text = rm.GetString("Export")
        Me.gbImport.Text = rm.GetString("Import a new user")
        Me.btnCancel.Text = rm.GetString("Cancel")
        Me.btnImportFrom.Text = rm.GetString("Import")
        Me.tp1.Text = rm.GetString("Export")
        Me.tp2.Text = rm.GetString("Import")
        t1 = rm.GetString("Importing...")
        t2 = rm.GetString("Import complete")
        t3 = rm.GetString("Exporting...")
        t4 = rm.GetString("Export complete")
        t5 = rm.GetString("Export user")
        t6 = rm.GetString("Import user")
        t7 = rm.GetString("User already exists")
    End Sub
    ''' <summary>
    ''' Sends a window message to the bar's native handle, with the enum value as wParam and 0 as
    ''' lParam. Reading Handle creates the control's window if it does not exist yet, so the call
    ''' also works on a hidden bar.
    ''' </summary>
    Private Shared Sub ChangeProgBarColor(ByVal ProgressBar_Name As ProgressBar, ByVal ProgressBar_Color As ProgressBarColor)
        SendMessage(ProgressBar_Name.Handle, &H410, ProgressBar_Color, 0)
    End Sub
    'md5 Hash function
    Public Function MD5Hash(ByVal value As String) As Byte()
        ' MD5 always yields 16 bytes whatever the input length. ASCII encoding turns every
        ' non-ASCII character into '?', so two keys that differ only in such characters hash the
        ' same.
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function
    'Declare a function that encrypts a string based on a key
    Public Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String
        'Set the key to the MD5 code of the string
        DES.Key = MD5Hash(Keys)
        ' The 16-byte MD5 digest is accepted by TripleDES as a two-part key. ECB uses no IV, so a
        ' given text and key always produce the same output, and the default PKCS7 padding fills
        ' the last 8-byte block: a 5-byte name pads to 8 bytes and gives 12 Base64 characters,
        ' while an 8-byte name gains a full pad block, becomes 16 bytes and gives 24 characters.
        DES.Mode = CipherMode.ECB
        'Convert the string to encrypt to a set of bytes
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(StringImput)
        'Covert the encrypted string to base64Str bytes
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function
    ''' <summary>
    ''' Reverses Encrypt with the same key derivation. Input that is not Base64 throws
    ''' FormatException, and a wrong key normally fails the padding check with a
    ''' CryptographicException. In this form, only the listSitesI step catches these errors.
    ''' </summary>
    Public Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String
        'Set the key to the MD5 code of the string
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB

        'Convert the encrypted string to a set of bytes
        Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)
        'Convert the decrypted bytes to string
        Return Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function
    'encrypt username used on xml writer
    Private Function eUserNameXml(ByVal userName As String) As String
        ' Uses a fixed key shared with dUserNameXml, so a name encrypted here can be read back
        ' there.
        Return (Encrypt(userName, "outp9073"))
    End Function
    ''decrypt username used on xml writer
    Private Function dUserNameXml(ByVal userName As String) As String
        ' Every matching step in this form decrypts the stored UserName with this method and
        ' compares the result to a plain name, rather than encrypting the plain name.
        Return (Decrypt(userName, "outp9073"))
    End Function
    ''' <summary>
    ''' Escape closes the form in the same way as the Cancel button.
    ''' </summary>
    Private Sub frmUserImportExport_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub
    Private Sub frmUserImportExport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The culture has to be set before translation() so that the ResourceManager resolves the
        ' localized strings rather than the neutral ones.
        Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
        ' Both bars are put into the Red state while they are still hidden, so the colour is
        ' already set when a timer shows them.
        ChangeProgBarColor(Me.pb1, ProgressBarColor.Red)
        ChangeProgBarColor(Me.pb2, ProgressBarColor.Red)
        Me.lblProgress.Visible = False
        Me.lblProgress2.Visible = False
        Me.pb1.Visible = False
        Me.pb2.Visible = False

        ' "sys" stands for no real user being logged in. For any other name, export becomes
        ' available and the login hint is hidden.
        If My.Settings.CurrentUser <> "sys" Then
            btnExportTo.Enabled = True
            Me.lblDescExp.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Does nothing if the file already exists. Each exporter later finds its target by the
    ''' groupName attribute, so these eight names must match the strings the exporters and importers
    ''' compare against.
    ''' </summary>
    Private Sub createGroupsFile(ByVal fileName As String)
        If File.Exists(fileName) = False Then
            Dim xmlDoc As New XmlDocument
            Dim xmlEle As XmlElement = xmlDoc.CreateElement("ListOfGroups")
            xmlDoc.AppendChild(xmlEle)

            Dim newGroupElement As XmlElement = xmlDoc.CreateElement("Groups")
            newGroupElement.SetAttribute("groupName", "History")
            xmlEle.AppendChild(newGroupElement)

            Dim newGroupElement2 As XmlElement = xmlDoc.CreateElement("Groups")
            newGroupElement2.SetAttribute("groupName", "HistoryDL")
            xmlEle.AppendChild(newGroupElement2)

            Dim newGroupElement3 As XmlElement = xmlDoc.CreateElement("Groups")
            newGroupElement3.SetAttribute("groupName", "UserSessions")
            xmlEle.AppendChild(newGroupElement3)

            Dim newGroupElement4 As XmlElement = xmlDoc.CreateElement("Groups")
            newGroupElement4.SetAttribute("groupName", "Favorites")
            xmlEle.AppendChild(newGroupElement4)

            ' Default starts out empty; SetVisibility fills it with the user's display settings.
            Dim newGroupElement6 As XmlElement = xmlDoc.CreateElement("Groups")
            newGroupElement6.SetAttribute("groupName", "Default")
            xmlEle.AppendChild(newGroupElement6)

            Dim newGroupElement7 As XmlElement = xmlDoc.CreateElement("Groups")
            newGroupElement7.SetAttribute("groupName", "Links")
            xmlEle.AppendChild(newGroupElement7)

            Dim newGroupElement8 As XmlElement = xmlDoc.CreateElement("Groups")
            newGroupElement8.SetAttribute("groupName", "Engines")
            xmlEle.AppendChild(newGroupElement8)

            ' listOfSites holds nested Groups elements, one for each site group of the user, each
            ' with its own item children.
            Dim newGroupElement9 As XmlElement = xmlDoc.CreateElement("Groups")
            newGroupElement9.SetAttribute("groupName", "listOfSites")
            xmlEle.AppendChild(newGroupElement9)

            xmlDoc.Save(fileName)
        End If
    End Sub
    ''' <summary>
    ''' Reloads the export file for every matching history item, appends the item to the History
    ''' group and saves it, so the file is rewritten once per item. Nothing is written if either
    ''' file is missing. UserName is copied in its encrypted form, which lets HistoryI write it back
    ''' unchanged.
    ''' </summary>
    Private Sub History(ByVal fileName As String)
        If File.Exists(historyXml) Then
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(historyXml)
            For Each xmlEle As XmlElement In xmlDoc.DocumentElement.ChildNodes
                ' String.Equals here is ordinal and case-sensitive, so "Ann" does not match a
                ' stored "ann".
                If dUserNameXml(xmlEle.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    If File.Exists(fileName) = True Then
                        Dim xmlDocEx As New XmlDocument
                        xmlDocEx.Load(fileName)
                        For Each xmlEleEx As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                            If xmlEleEx.GetAttribute("groupName").Equals("History") Then
                                Dim newGroupElement As XmlElement = xmlDocEx.CreateElement("item")
                                newGroupElement.SetAttribute("url", xmlEle.GetAttribute("url"))
                                newGroupElement.SetAttribute("lastVisited", xmlEle.GetAttribute("lastVisited"))
                                newGroupElement.SetAttribute("friendlyName", xmlEle.GetAttribute("friendlyName"))
                                newGroupElement.SetAttribute("UserName", xmlEle.GetAttribute("UserName"))
                                newGroupElement.SetAttribute("times", xmlEle.GetAttribute("times"))
                                xmlEleEx.AppendChild(newGroupElement)
                                xmlDocEx.Save(fileName)
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Follows the same reload, append and save pattern as History, for download records and their
    ''' seven attributes.
    ''' </summary>
    Private Sub HistoryDL(ByVal fileName As String)
        If File.Exists(historyXmlDL) Then
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(historyXmlDL)
            For Each xmlEle As XmlElement In xmlDoc.DocumentElement.ChildNodes
                If dUserNameXml(xmlEle.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    If File.Exists(fileName) = True Then
                        Dim xmlDocEx As New XmlDocument
                        xmlDocEx.Load(fileName)
                        For Each xmlEleEx As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                            If xmlEleEx.GetAttribute("groupName").Equals("HistoryDL") Then
                                Dim newGroupElement As XmlElement = xmlDocEx.CreateElement("item")
                                newGroupElement.SetAttribute("UserName", xmlEle.GetAttribute("UserName"))
                                newGroupElement.SetAttribute("Name", xmlEle.GetAttribute("Name"))
                                newGroupElement.SetAttribute("Size", xmlEle.GetAttribute("Size"))
                                newGroupElement.SetAttribute("Folder", xmlEle.GetAttribute("Folder"))
                                newGroupElement.SetAttribute("Date", xmlEle.GetAttribute("Date"))
                                newGroupElement.SetAttribute("WebSite", xmlEle.GetAttribute("WebSite"))
                                newGroupElement.SetAttribute("URL", xmlEle.GetAttribute("URL"))
                                xmlEleEx.AppendChild(newGroupElement)
                                xmlDocEx.Save(fileName)
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Copies the user's session record, including the Pw attribute exactly as it is stored.
    ''' CkeckUser and UserSessionsI later read this group to create the user on import.
    ''' </summary>
    Private Sub UserSessions(ByVal fileName As String)
        If File.Exists(UserSesXml) Then
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(UserSesXml)
            For Each xmlEle As XmlElement In xmlDoc.DocumentElement.ChildNodes
                If dUserNameXml(xmlEle.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    If File.Exists(fileName) = True Then
                        Dim xmlDocEx As New XmlDocument
                        xmlDocEx.Load(fileName)
                        For Each xmlEleEx As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                            If xmlEleEx.GetAttribute("groupName").Equals("UserSessions") Then
                                Dim newGroupElement As XmlElement = xmlDocEx.CreateElement("item")
                                newGroupElement.SetAttribute("UserName", xmlEle.GetAttribute("UserName"))
                                newGroupElement.SetAttribute("Pw", xmlEle.GetAttribute("Pw"))
                                newGroupElement.SetAttribute("LastConnection", xmlEle.GetAttribute("LastConnection"))
                                newGroupElement.SetAttribute("MyComment", xmlEle.GetAttribute("MyComment"))
                                xmlEleEx.AppendChild(newGroupElement)
                                xmlDocEx.Save(fileName)
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Copies the user's display settings into the Default group by position, not by element name.
    ''' </summary>
    Private Sub SetVisibility(ByVal fileName As String)

        ' The settings file is named after the plain CurrentUser, not the encrypted form.
        If File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Load.xml") Then
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
            For Each xmlEle As XmlElement In xmlDoc.DocumentElement.ChildNodes
                If File.Exists(fileName) = True Then
                    Dim xmlDocEx As New XmlDocument
                    xmlDocEx.Load(fileName)
                    For Each Groups As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                        If Groups.GetAttribute("groupName").Equals("Default") Then

                            Dim newElement As XmlElement = xmlDocEx.CreateElement("menuBar")
                            ' Each value is the first attribute of child n, so Load.xml must hold
                            ' the thirteen settings in exactly this order. If a child is missing,
                            ' Item returns Nothing and the line throws a NullReferenceException.
                            newElement.SetAttribute("visible", xmlDoc.DocumentElement.ChildNodes.Item(0).Attributes(0).Value)
                            Groups.AppendChild(newElement)

                            newElement = xmlDocEx.CreateElement("statusBar")
                            newElement.SetAttribute("visible", xmlDoc.DocumentElement.ChildNodes.Item(1).Attributes(0).Value)
                            Groups.AppendChild(newElement)

                            newElement = xmlDocEx.CreateElement("linkBar")
                            newElement.SetAttribute("visible", xmlDoc.DocumentElement.ChildNodes.Item(2).Attributes(0).Value)
                            Groups.AppendChild(newElement)

                            newElement = xmlDocEx.CreateElement("backgrounImage")
                            newElement.SetAttribute("colorNumber", xmlDoc.DocumentElement.ChildNodes.Item(3).Attributes(0).Value)
                            Groups.AppendChild(newElement)

                            newElement = xmlDocEx.CreateElement("deleteHistory")
                            newElement.SetAttribute("checked", xmlDoc.DocumentElement.ChildNodes.Item(4).Attributes(0).Value)
                            Groups.AppendChild(newElement)

                            newElement = xmlDocEx.CreateElement("homepage")
                            newElement.SetAttribute("url", xmlDoc.DocumentElement.ChildNodes.Item(5).Attributes(0).Value)
                            Groups.AppendChild(newElement)

                            newElement = xmlDocEx.CreateElement("defaultEngine")
                            newElement.SetAttribute("engine", xmlDoc.DocumentElement.ChildNodes.Item(6).Attributes(0).Value)
                            Groups.AppendChild(newElement)

                            newElement = xmlDocEx.CreateElement("allOrCurrent")
                            newElement.SetAttribute("allorcurrent", xmlDoc.DocumentElement.ChildNodes.Item(7).Attributes(0).Value)
                            Groups.AppendChild(newElement)

                            newElement = xmlDocEx.CreateElement("dropDown")
                            newElement.SetAttribute("dropdown", xmlDoc.DocumentElement.ChildNodes.Item(8).Attributes(0).Value)
                            Groups.AppendChild(newElement)

                            newElement = xmlDocEx.CreateElement("folderfilesDL")
                            newElement.SetAttribute("folderDL", xmlDoc.DocumentElement.ChildNodes.Item(9).Attributes(0).Value)
                            Groups.AppendChild(newElement)

                            newElement = xmlDocEx.CreateElement("groupStartUp")
                            newElement.SetAttribute("groupName", xmlDoc.DocumentElement.ChildNodes.Item(10).Attributes(0).Value)
                            Groups.AppendChild(newElement)

                            newElement = xmlDocEx.CreateElement("searchBar")
                            newElement.SetAttribute("visible", xmlDoc.DocumentElement.ChildNodes.Item(11).Attributes(0).Value)
                            Groups.AppendChild(newElement)

                            newElement = xmlDocEx.CreateElement("popupAlert")
                            newElement.SetAttribute("visible", xmlDoc.DocumentElement.ChildNodes.Item(12).Attributes(0).Value)
                            Groups.AppendChild(newElement)

                        End If
                    Next
                    ' Unlike the other exporters, this one saves once after all the settings have
                    ' been appended.
                    xmlDocEx.Save(fileName)
                End If
                ' Exit For makes the outer loop run at most once. The settings are written a
                ' single time if Load.xml's root has at least one child, and not at all if it has
                ' none.
                Exit For
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same reload, append and save pattern as History, but driven by an XPath query instead of the
    ''' root's direct children.
    ''' </summary>
    Private Sub Favorites(ByVal fileName As String)
        If File.Exists(favXml) Then
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(favXml)
            ' Selects only item elements that sit directly inside Folder elements under the
            ' ListOfBookmarks root. Every folder's items land in the single Favorites group, and
            ' folder names are not kept.
            For Each xmlEle As XmlElement In xmlDoc.SelectNodes("/ListOfBookmarks/Folder/item")
                If dUserNameXml(xmlEle.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    If File.Exists(fileName) = True Then
                        Dim xmlDocEx As New XmlDocument
                        xmlDocEx.Load(fileName)
                        For Each xmlEleEx As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                            If xmlEleEx.GetAttribute("groupName").Equals("Favorites") Then
                                Dim newGroupElement As XmlElement = xmlDocEx.CreateElement("item")
                                newGroupElement.SetAttribute("url", xmlEle.GetAttribute("url"))
                                newGroupElement.SetAttribute("name", xmlEle.GetAttribute("name"))
                                newGroupElement.SetAttribute("UserName", xmlEle.GetAttribute("UserName"))
                                xmlEleEx.AppendChild(newGroupElement)
                                xmlDocEx.Save(fileName)
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as Favorites, reading the link bar file's root children directly.
    ''' </summary>
    Private Sub Links(ByVal fileName As String)
        If File.Exists(linksXml) Then
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(linksXml)
            For Each xmlEle As XmlElement In xmlDoc.DocumentElement.ChildNodes
                If dUserNameXml(xmlEle.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    If File.Exists(fileName) = True Then
                        Dim xmlDocEx As New XmlDocument
                        xmlDocEx.Load(fileName)
                        For Each xmlEleEx As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                            If xmlEleEx.GetAttribute("groupName").Equals("Links") Then
                                Dim newGroupElement As XmlElement = xmlDocEx.CreateElement("item")
                                newGroupElement.SetAttribute("url", xmlEle.GetAttribute("url"))
                                newGroupElement.SetAttribute("name", xmlEle.GetAttribute("name"))
                                newGroupElement.SetAttribute("UserName", xmlEle.GetAttribute("UserName"))
                                xmlEleEx.AppendChild(newGroupElement)
                                xmlDocEx.Save(fileName)
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same pattern again, except that the copied elements are named engine, which matches what
    ''' EnginesI writes back.
    ''' </summary>
    Private Sub Engines(ByVal fileName As String)
        If File.Exists(EngineXml) Then
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(EngineXml)
            For Each xmlEle As XmlElement In xmlDoc.DocumentElement.ChildNodes
                If dUserNameXml(xmlEle.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    If File.Exists(fileName) = True Then
                        Dim xmlDocEx As New XmlDocument
                        xmlDocEx.Load(fileName)
                        For Each xmlEleEx As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                            If xmlEleEx.GetAttribute("groupName").Equals("Engines") Then
                                Dim newGroupElement As XmlElement = xmlDocEx.CreateElement("engine")
                                newGroupElement.SetAttribute("url", xmlEle.GetAttribute("url"))
                                newGroupElement.SetAttribute("name", xmlEle.GetAttribute("name"))
                                newGroupElement.SetAttribute("UserName", xmlEle.GetAttribute("UserName"))
                                xmlEleEx.AppendChild(newGroupElement)
                                xmlDocEx.Save(fileName)
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Copies each named site group from the user's Groups.xml, together with the name and url of
    ''' its items, into listOfSites as a nested Groups element.
    ''' </summary>
    Private Sub listSites(ByVal fileName As String)
        If File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Groups.xml") Then
            Dim xmlDocSt As New XmlDocument
            xmlDocSt.Load(pathUser & "\" & My.Settings.CurrentUser & "Groups.xml")
            For Each xmlEleSt As XmlElement In xmlDocSt.DocumentElement.ChildNodes
                ' A group with an empty or missing groupName is skipped, together with its items.
                If xmlEleSt.GetAttribute("groupName") <> "" Then
                    If File.Exists(fileName) = True Then
                        Dim xmlDocEx As New XmlDocument
                        xmlDocEx.Load(fileName)
                        For Each xElExt As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                            If xElExt.GetAttribute("groupName").Equals("listOfSites") Then
                                Dim newGroupElement As XmlElement = xmlDocEx.CreateElement("Groups")
                                newGroupElement.SetAttribute("groupName", xmlEleSt.GetAttribute("groupName"))
                                xElExt.AppendChild(newGroupElement)
                                For Each xmlItemEle As XmlElement In xmlEleSt.ChildNodes
                                    Dim newGroupElementE As XmlElement = xmlDocEx.CreateElement("item")
                                    newGroupElementE.SetAttribute("name", xmlItemEle.GetAttribute("name"))
                                    newGroupElementE.SetAttribute("url", xmlItemEle.GetAttribute("url"))
                                    newGroupElement.AppendChild(newGroupElementE)
                                Next
                                ' Saves once per copied group, after all of that group's items
                                ' have been appended.
                                xmlDocEx.Save(fileName)
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Runs when the export button is clicked. Deleting an existing target first matters:
    ''' createGroupsFile leaves an existing file untouched, and the exporters would otherwise append
    ''' to the old file's groups.
    ''' </summary>
    Private Sub btnImportFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportTo.Click
        Dim sfd As New SaveFileDialog
        sfd.Filter = "File XML (*.xml)|*.xml"
        sfd.DefaultExt = "xml"
        sfd.FileName = My.Settings.CurrentUser & ".xml"

        If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            copyFolder = sfd.FileName
            If File.Exists(sfd.FileName) Then File.Delete(sfd.FileName)
            createGroupsFile(sfd.FileName)
            ' The export work runs on the UI thread, a few steps per timer tick, rather than in
            ' one blocking call.
            tmExport.Start()
        End If

    End Sub
    ''' <summary>
    ''' These are the default captions, used until translation() replaces them with resource
    ''' strings.
    ''' </summary>
    Dim t1 As String = "Importing..."
    Dim t2 As String = "Import complete"
    Dim t3 As String = "Exporting..."
    Dim t4 As String = "Export complete"
    Dim t5 As String = "Export user"
    Dim t6 As String = "Import user"
    Dim t7 As String = "User already exists"
    ''' <summary>
    ''' Each tick adds 5 to the bar, and Increment stops at Maximum. Starting from 0, the 3rd tick
    ''' reaches 15, the 7th reaches 35, the 13th 65, the 17th 85 and the 20th 100. Because every
    ''' trigger value is a multiple of 5, each step runs exactly once and in this order.
    ''' </summary>
    Private Sub tm_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmExport.Tick
        Me.pb1.Visible = True
        pb1.Style = ProgressBarStyle.Blocks
        pb1.Minimum = 0
        pb1.Maximum = 100
        pb1.Increment(5)
        Me.Cursor = Cursors.WaitCursor

        ' The export file has to exist already (created by the click handler), because every
        ' exporter writes only when it does.
        If pb1.Value = 15 Then
            lblProgress.Text = String.Format(t3 + " {0}%", pb1.Value)
            Me.lblProgress.Visible = True
            History(copyFolder)
            HistoryDL(copyFolder)
        ElseIf pb1.Value = 35 Then
            lblProgress.Text = String.Format(t3 + " {0}%", pb1.Value)
            UserSessions(copyFolder)
            SetVisibility(copyFolder)
        ElseIf pb1.Value = 65 Then
            lblProgress.Text = String.Format(t3 + " {0}%", pb1.Value)
            Favorites(copyFolder)
            Links(copyFolder)
        ElseIf pb1.Value = 85 Then
            lblProgress.Text = String.Format(t3 + " {0}%", pb1.Value)
            Engines(copyFolder)
            listSites(copyFolder)
        ElseIf pb1.Value = 100 Then
            lblProgress.Text = String.Format(t3 + " {0}%", pb1.Value)
            lblProgress.Text = String.Empty
            Me.lblProgress.Visible = False
            Me.pb1.Visible = False
            pb1.Value = 0
            tmExport.Stop()
            Me.Cursor = Cursors.Default
            MessageBox.Show(t4, t5, MessageBoxButtons.OK, MessageBoxIcon.None)
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' The import timer starts only if CkeckUser accepts the file. CkeckUser also sets
    ''' userNameExport, which the later import steps need.
    ''' </summary>
    Private Sub btnImportFrom_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportFrom.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "File XML (*.xml)|*.xml"

        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            copyFolder = ofd.FileName
            If CkeckUser(copyFolder) = True Then
                tmImport.Start()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Steps by 1, so an import takes 100 ticks: the step pairs run on ticks 10, 30, 50 and 70, and
    ''' tick 100 finishes the import.
    ''' </summary>
    Private Sub tmImport_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmImport.Tick
        Me.pb2.Visible = True
        pb2.Style = ProgressBarStyle.Blocks
        pb2.Minimum = 0
        pb2.Maximum = 100

        pb2.Increment(1)
        Me.Cursor = Cursors.WaitCursor

        If pb2.Value = 10 Then
            Me.lblProgress2.Visible = True
            lblProgress2.Text = String.Format(t1 + " {0}%", pb2.Value)
            HistoryI(copyFolder)
            HistoryDLI(copyFolder)
        ElseIf pb2.Value = 30 Then
            lblProgress2.Text = String.Format(t1 + " {0}%", pb2.Value)
            UserSessionsI(copyFolder)
            SetVisibilityI(copyFolder)
        ElseIf pb2.Value = 50 Then
            lblProgress2.Text = String.Format(t1 + " {0}%", pb2.Value)
            FavoritesI(copyFolder)
            LinksI(copyFolder)
        ElseIf pb2.Value = 70 Then
            lblProgress2.Text = String.Format(t1 + " {0}%", pb2.Value)
            EnginesI(copyFolder)
            listSitesI(copyFolder)
        ElseIf pb2.Value = 100 Then
            lblProgress2.Text = String.Empty
            Me.lblProgress2.Visible = False
            Me.pb2.Visible = False
            pb2.Value = 0
            tmImport.Stop()
            Me.Cursor = Cursors.Default
            MessageBox.Show(t2, t6, MessageBoxButtons.OK, MessageBoxIcon.None)
            Me.Close()

        End If
    End Sub
    ''' <summary>
    ''' Returns False and shows a message as soon as any session name in the file matches an
    ''' existing session. It returns True when the file or the session store is missing, when the
    ''' file has no UserSessions group, or when no names clash.
    ''' </summary>
    Private Function CkeckUser(ByVal fileName As String) As Boolean

        If File.Exists(fileName) = True Then
            Dim xmlDoc As New XmlDocument
            ' With no resolver, external DTDs or entities referenced by the chosen file are not
            ' fetched while it loads.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(fileName)
            For Each Groups As XmlElement In xmlDoc.DocumentElement.ChildNodes
                If Groups.GetAttribute("groupName").Equals("UserSessions") Then
                    For Each subNodes As XmlElement In Groups.ChildNodes
                        ' This is overwritten for each item, so the last session item in the file
                        ' decides the name the later import steps use.
                        userNameExport = subNodes.GetAttribute("UserName")
                        If File.Exists(UserSesXml) Then
                            Dim xmlDocEx As New XmlDocument
                            xmlDocEx.Load(UserSesXml)
                            For Each xmlEle As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                                ' Both sides are decrypted and compared ignoring case, so an
                                ' imported "Ann" conflicts with an existing "ann". A stored name
                                ' that is not valid Base64 makes Decrypt throw here.
                                If String.Equals(dUserNameXml(xmlEle.GetAttribute("UserName")), dUserNameXml(subNodes.GetAttribute("UserName")), StringComparison.OrdinalIgnoreCase) Then
                                    MessageBox.Show(t7, t6, MessageBoxButtons.OK, MessageBoxIcon.None)
                                    Return False
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        End If
            Return True
    End Function
    ''' <summary>
    ''' Appends every item of the History group to the shared history file, keeping each item's
    ''' encrypted UserName unchanged.
    ''' </summary>
    Private Sub HistoryI(ByVal fileName As String)
        If File.Exists(fileName) = True Then
            Dim xmlDocEx As New XmlDocument
            xmlDocEx.XmlResolver = Nothing
            xmlDocEx.Load(fileName)
            For Each xmlEleEx As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                If xmlEleEx.GetAttribute("groupName").Equals("History") Then
                    For Each xEl As XmlElement In xmlEleEx.ChildNodes
                        Dim xmlDoc As New XmlDocument
                        ' If the store does not exist yet, an in-memory document with a history
                        ' root is used. After the first Save the file exists, so the next items
                        ' load it.
                        If File.Exists(historyXml) Then
                            xmlDoc.Load(historyXml)
                        Else
                            xmlDoc.AppendChild(xmlDoc.CreateElement("history"))
                        End If
                        Dim newElement As XmlElement = xmlDoc.CreateElement("item")
                        newElement.SetAttribute("url", xEl.GetAttribute("url"))
                        newElement.SetAttribute("lastVisited", xEl.GetAttribute("lastVisited"))
                        newElement.SetAttribute("friendlyName", xEl.GetAttribute("friendlyName"))
                        newElement.SetAttribute("UserName", xEl.GetAttribute("UserName"))
                        newElement.SetAttribute("times", xEl.GetAttribute("times"))
                        xmlDoc.DocumentElement.AppendChild(newElement)
                        ' Saves once per item, so the file is read and written again for every
                        ' imported entry.
                        xmlDoc.Save(historyXml)
                    Next
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same per-item load, append and save as HistoryI, for download records, with downloads as the
    ''' root name when the file is created.
    ''' </summary>
    Private Sub HistoryDLI(ByVal fileName As String)
        If File.Exists(fileName) = True Then
            Dim xmlDocEx As New XmlDocument
            xmlDocEx.XmlResolver = Nothing
            xmlDocEx.Load(fileName)
            For Each xmlEleEx As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                If xmlEleEx.GetAttribute("groupName").Equals("HistoryDL") Then
                    For Each xEl As XmlElement In xmlEleEx.ChildNodes
                        Dim xmlDoc As New XmlDocument
                        If File.Exists(historyXmlDL) Then
                            xmlDoc.Load(historyXmlDL)
                        Else
                            xmlDoc.AppendChild(xmlDoc.CreateElement("downloads"))
                        End If
                        Dim newElement As XmlElement = xmlDoc.CreateElement("item")
                        newElement.SetAttribute("UserName", xEl.GetAttribute("UserName"))
                        newElement.SetAttribute("Name", xEl.GetAttribute("Name"))
                        newElement.SetAttribute("Size", xEl.GetAttribute("Size"))
                        newElement.SetAttribute("Folder", xEl.GetAttribute("Folder"))
                        newElement.SetAttribute("Date", xEl.GetAttribute("Date"))
                        newElement.SetAttribute("WebSite", xEl.GetAttribute("WebSite"))
                        newElement.SetAttribute("URL", xEl.GetAttribute("URL"))
                        xmlDoc.DocumentElement.AppendChild(newElement)
                        xmlDoc.Save(historyXmlDL)
                    Next
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Appends each imported session record to the session store, creating the file with a
    ''' ListOfUsers root if it does not exist yet.
    ''' </summary>
    Private Sub UserSessionsI(ByVal fileName As String)
        If File.Exists(fileName) = True Then
            Dim xmlDocEx As New XmlDocument
            xmlDocEx.XmlResolver = Nothing
            xmlDocEx.Load(fileName)
            For Each xmlEleEx As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                If xmlEleEx.GetAttribute("groupName").Equals("UserSessions") Then
                    For Each xEl As XmlElement In xmlEleEx.ChildNodes
                        If File.Exists(UserSesXml) Then
                            Dim xmlDoc As New XmlDocument
                            xmlDoc.Load(UserSesXml)
                            Dim newElement As XmlElement = xmlDoc.CreateElement("item")
                            newElement.SetAttribute("UserName", xEl.GetAttribute("UserName"))
                            newElement.SetAttribute("Pw", xEl.GetAttribute("Pw"))
                            newElement.SetAttribute("LastConnection", xEl.GetAttribute("LastConnection"))
                            newElement.SetAttribute("MyComment", xEl.GetAttribute("MyComment"))
                            xmlDoc.DocumentElement.AppendChild(newElement)
                            xmlDoc.Save(UserSesXml)
                        Else
                            Dim xmlDoc As New XmlDocument
                            Dim newElement As XmlElement = xmlDoc.CreateElement("item")
                            Dim mainElement As XmlElement = xmlDoc.CreateElement("ListOfUsers")
                            xmlDoc.AppendChild(mainElement)
                            newElement.SetAttribute("UserName", xEl.GetAttribute("UserName"))
                            newElement.SetAttribute("Pw", xEl.GetAttribute("Pw"))
                            newElement.SetAttribute("LastConnection", xEl.GetAttribute("LastConnection"))
                            newElement.SetAttribute("MyComment", xEl.GetAttribute("MyComment"))
                            mainElement.AppendChild(newElement)
                            xmlDoc.Save(UserSesXml)
                        End If
                    Next
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the imported user's Load.xml from the Default group by position, using the same
    ''' order SetVisibility wrote. The popupAlert, scrollEffect and startHomePage values are always
    ''' written as "True" instead of being copied.
    ''' </summary>
    Private Sub SetVisibilityI(ByVal fileName As String)
        If File.Exists(fileName) = True Then
            Dim vt As String = "True"
            Dim xmlDocEx As New XmlDocument
            xmlDocEx.XmlResolver = Nothing
            xmlDocEx.Load(fileName)
            For Each Groups As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                If Groups.GetAttribute("groupName").Equals("Default") Then
                    ' The file name uses the decrypted userNameExport, which matches how
                    ' SetVisibility names the file after the plain user. An existing Load.xml is
                    ' left untouched.
                    If Not File.Exists(pathUser & "\" & dUserNameXml(userNameExport) & "Load.xml") Then
                        Dim xmlDoc As New XmlDocument
                        Dim xmlElSettings As XmlElement = xmlDoc.CreateElement("settings")
                        xmlDoc.AppendChild(xmlElSettings)

                        Dim newElement As XmlElement = xmlDoc.CreateElement("menuBar")
                        ' ChildNodes returns Nothing for an index past the end, so a Default group
                        ' with fewer than twelve settings throws a NullReferenceException here.
                        newElement.SetAttribute("visible", Groups.ChildNodes(0).Attributes(0).Value)
                        xmlElSettings.AppendChild(newElement)

                        newElement = xmlDoc.CreateElement("statusBar")
                        newElement.SetAttribute("visible", Groups.ChildNodes(1).Attributes(0).Value)
                        xmlElSettings.AppendChild(newElement)

                        newElement = xmlDoc.CreateElement("linkBar")
                        newElement.SetAttribute("visible", Groups.ChildNodes(2).Attributes(0).Value)
                        xmlElSettings.AppendChild(newElement)

                        newElement = xmlDoc.CreateElement("backgrounImage")
                        newElement.SetAttribute("colorNumber", Groups.ChildNodes(3).Attributes(0).Value)
                        xmlElSettings.AppendChild(newElement)

                        newElement = xmlDoc.CreateElement("deleteHistory")
                        newElement.SetAttribute("checked", Groups.ChildNodes(4).Attributes(0).Value)
                        xmlElSettings.AppendChild(newElement)

                        newElement = xmlDoc.CreateElement("homepage")
                        newElement.SetAttribute("url", Groups.ChildNodes(5).Attributes(0).Value)
                        xmlElSettings.AppendChild(newElement)

                        newElement = xmlDoc.CreateElement("defaultEngine")
                        newElement.SetAttribute("engine", Groups.ChildNodes(6).Attributes(0).Value)
                        xmlElSettings.AppendChild(newElement)

                        newElement = xmlDoc.CreateElement("allOrCurrent")
                        newElement.SetAttribute("allorcurrent", Groups.ChildNodes(7).Attributes(0).Value)
                        xmlElSettings.AppendChild(newElement)

                        newElement = xmlDoc.CreateElement("dropDown")
                        newElement.SetAttribute("dropdown", Groups.ChildNodes(8).Attributes(0).Value)
                        xmlElSettings.AppendChild(newElement)

                        newElement = xmlDoc.CreateElement("folderfilesDL")
                        newElement.SetAttribute("folderDL", Groups.ChildNodes(9).Attributes(0).Value)
                        xmlElSettings.AppendChild(newElement)

                        newElement = xmlDoc.CreateElement("groupStartUp")
                        newElement.SetAttribute("groupName", Groups.ChildNodes(10).Attributes(0).Value)
                        xmlElSettings.AppendChild(newElement)

                        newElement = xmlDoc.CreateElement("searchBar")
                        newElement.SetAttribute("visible", Groups.ChildNodes(11).Attributes(0).Value)
                        xmlElSettings.AppendChild(newElement)

                        newElement = xmlDoc.CreateElement("popupAlert")
                        newElement.SetAttribute("visible", vt)
                        xmlElSettings.AppendChild(newElement)

                        newElement = xmlDoc.CreateElement("scrollEffect")
                        newElement.SetAttribute("show", "True")
                        xmlElSettings.AppendChild(newElement)

                        newElement = xmlDoc.CreateElement("startHomePage")
                        newElement.SetAttribute("bellanex", "True")
                        xmlElSettings.AppendChild(newElement)

                        xmlDoc.Save(pathUser & "\" & dUserNameXml(userNameExport) & "Load.xml")
                        ' Stops after the first Default group has been written.
                        Exit For
                    End If
                End If
            Next


        End If
    End Sub
    ''' <summary>
    ''' Adds a new top-level bookmarks folder for the imported user holding every Favorites item.
    ''' The whole step is skipped if the shared bookmarks file does not exist.
    ''' </summary>
    Private Sub FavoritesI(ByVal fileName As String)
        If File.Exists(fileName) = True Then
            Dim xmlDocEx As New XmlDocument
            xmlDocEx.XmlResolver = Nothing
            xmlDocEx.Load(fileName)
            For Each xmlEleEx As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                If xmlEleEx.GetAttribute("groupName").Equals("Favorites") AndAlso File.Exists(favXml) Then
                    Dim xmlDoc As New XmlDocument
                    xmlDoc.Load(favXml)
                    ' The user's top-level bookmarks folder, as frmMangeUser.createEmtpyFolder makes for a new user.
                    Dim folder As XmlElement = xmlDoc.CreateElement("Folder")
                    folder.SetAttribute("folderName", "")
                    ' The owner is written in the encrypted form taken from the import file, the
                    ' same form as the items' UserName.
                    folder.SetAttribute("UserName", userNameExport)
                    ' Places the folder right after the root's first child. If the root has no
                    ' children, FirstChild is Nothing and InsertAfter puts the folder at the
                    ' start.
                    xmlDoc.DocumentElement.InsertAfter(folder, xmlDoc.DocumentElement.FirstChild)
                    For Each xEl As XmlElement In xmlEleEx.ChildNodes
                        Dim newElement As XmlElement = xmlDoc.CreateElement("item")
                        newElement.SetAttribute("url", xEl.GetAttribute("url"))
                        newElement.SetAttribute("name", xEl.GetAttribute("name"))
                        newElement.SetAttribute("UserName", xEl.GetAttribute("UserName"))
                        folder.AppendChild(newElement)
                    Next
                    ' Saves once per Favorites group, after all of its items have been added to
                    ' the new folder.
                    xmlDoc.Save(favXml)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Appends each Links item to the link bar file. When that file is missing, the items are
    ''' dropped instead of creating it.
    ''' </summary>
    Private Sub LinksI(ByVal fileName As String)
        If File.Exists(fileName) = True Then
            Dim xmlDocEx As New XmlDocument
            xmlDocEx.XmlResolver = Nothing
            xmlDocEx.Load(fileName)
            For Each xmlEleEx As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                If xmlEleEx.GetAttribute("groupName").Equals("Links") Then
                    For Each xEl As XmlElement In xmlEleEx.ChildNodes
                        If File.Exists(linksXml) Then
                            Dim xmlDoc As New XmlDocument
                            xmlDoc.Load(linksXml)
                            Dim newElement As XmlElement = xmlDoc.CreateElement("item")
                            newElement.SetAttribute("url", xEl.GetAttribute("url"))
                            newElement.SetAttribute("name", xEl.GetAttribute("name"))
                            newElement.SetAttribute("UserName", xEl.GetAttribute("UserName"))
                            xmlDoc.DocumentElement.AppendChild(newElement)
                            xmlDoc.Save(linksXml)
                        End If
                    Next
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same as LinksI, for search engines written as engine elements; nothing is written if the
    ''' engine file is missing.
    ''' </summary>
    Private Sub EnginesI(ByVal fileName As String)
        If File.Exists(fileName) = True Then
            Dim xmlDocEx As New XmlDocument
            xmlDocEx.XmlResolver = Nothing
            xmlDocEx.Load(fileName)
            For Each xmlEleEx As XmlElement In xmlDocEx.DocumentElement.ChildNodes
                If xmlEleEx.GetAttribute("groupName").Equals("Engines") Then
                    For Each xEl As XmlElement In xmlEleEx.ChildNodes
                        If File.Exists(EngineXml) Then
                            Dim xmlDoc As New XmlDocument
                            xmlDoc.Load(EngineXml)
                            Dim newElement As XmlElement = xmlDoc.CreateElement("engine")
                            newElement.SetAttribute("url", xEl.GetAttribute("url"))
                            newElement.SetAttribute("name", xEl.GetAttribute("name"))
                            newElement.SetAttribute("UserName", xEl.GetAttribute("UserName"))
                            xmlDoc.DocumentElement.AppendChild(newElement)
                            xmlDoc.Save(EngineXml)
                        End If
                    Next
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Replaces the imported user's Groups.xml with a fresh document rebuilt from listOfSites. This
    ''' is the only import step wrapped in Try; its errors appear in a message box and the timer
    ''' carries on.
    ''' </summary>
    Private Sub listSitesI(ByVal fileName As String)
        Try
            If File.Exists(fileName) = True Then
                Dim xmlDoc As New XmlDocument
                xmlDoc.XmlResolver = Nothing
                xmlDoc.Load(fileName)
                For Each xmlEle As XmlElement In xmlDoc.DocumentElement.ChildNodes
                    If xmlEle.GetAttribute("groupName").Equals("listOfSites") Then
                        Dim xmlDocEx As New XmlDocument
                        Dim xmlEleEx As XmlElement = xmlDocEx.CreateElement("ListOfGroups")
                        xmlDocEx.AppendChild(xmlEleEx)
                        For Each xmlEleS As XmlElement In xmlEle.ChildNodes
                            ' Groups without a name are skipped, which mirrors the check listSites
                            ' applies on export.
                            If xmlEleS.GetAttribute("groupName") <> String.Empty Then
                                Dim groupEl As XmlElement = xmlDocEx.CreateElement("Groups")
                                groupEl.SetAttribute("groupName", xmlEleS.GetAttribute("groupName"))
                                xmlEleEx.AppendChild(groupEl)
                                For Each xmlItemEle As XmlElement In xmlEleS.ChildNodes
                                    ' groupEl's only attribute was just set from xmlEleS, so this
                                    ' comparison holds for every item and all of the group's items
                                    ' are copied.
                                    If xmlEleS.GetAttribute("groupName").Equals(groupEl.Attributes(0).Value) Then
                                        Dim groupElItem As XmlElement = xmlDocEx.CreateElement("item")
                                        groupElItem.SetAttribute("name", xmlItemEle.GetAttribute("name"))
                                        groupElItem.SetAttribute("url", xmlItemEle.GetAttribute("url"))
                                        groupEl.AppendChild(groupElItem)
                                    End If
                                Next
                            End If
                        Next
                        ' Saves inside the loop over root children, so a later listOfSites group
                        ' would overwrite the file written for an earlier one.
                        xmlDocEx.Save(pathUser & "\" & dUserNameXml(userNameExport) & "Groups.xml")
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source)
        End Try
    End Sub
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The form disposes itself and then passes itself to MyGCCollect.collectMe.
    ''' </summary>
    Private Sub frmUserImportExport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Me Is Nothing Then
            Me.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub
    ''' <summary>
    ''' Owner-draws each tab: unselected tabs show theme-coloured text on white, and the selected
    ''' tab swaps the two colours and is drawn slightly larger.
    ''' </summary>
    Private Sub tc1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tc1.DrawItem
        Dim tp As TabPage = tc1.TabPages(e.Index)
        Dim br As New SolidBrush(Color.White)
        Dim brt As New SolidBrush(getNumberColor(My.Settings.numberColor))
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        Dim rec As Rectangle = tc1.GetTabRect(e.Index)
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            br.Color = getNumberColor(My.Settings.numberColor)
            brt.Color = Color.White
            ' Inflate(2, 2) grows the rectangle by 2 pixels on every side, making it 4 pixels
            ' wider and taller.
            rec.Inflate(2, 2)
        End If
        If tc1.Alignment = TabAlignment.Left Or tc1.Alignment = TabAlignment.Right Then
            Dim angle As Single = 90
            ' Text on left-aligned tabs is turned 270 degrees and text on right-aligned tabs 90
            ' degrees.
            If (tc1.Alignment = TabAlignment.Left) Then angle = 270
            Dim xPos As New PointF(rec.Left + rec.Width \ 2, rec.Top + rec.Height \ 2)
            e.Graphics.TranslateTransform(xPos.X, xPos.Y)
            e.Graphics.RotateTransform(angle)
            ' After moving the origin to the tab's centre and rotating, the rectangle is
            ' re-centred on that origin with width and height swapped. For a tab at 10,20 of size
            ' 80x30, the centre is 50,35 and the new rectangle is -15,-40 with size 30x80.
            rec = New Rectangle(-rec.Height \ 2, -rec.Width \ 2, rec.Height, rec.Width)
        End If
        e.Graphics.FillRectangle(br, rec)
        e.Graphics.DrawString(tp.Text, e.Font, brt, rec, sf)
        ' The transform has to be reset, or the next tab would be drawn with this tab's
        ' translation and rotation still applied.
        e.Graphics.ResetTransform()
        br.Dispose()
        brt.Dispose()
    End Sub
    ''' <summary>
    ''' Maps the numberColor setting to a light theme colour. Any value outside 0 to 3 leaves c at
    ''' its default, an empty colour with all components zero.
    ''' </summary>
    Private Function getNumberColor(ByVal i As Integer) As Color
        Dim c As Color
        Select Case i
            Case 0
                c = Color.FromArgb(224, 224, 224)
            Case 1
                c = Color.FromArgb(255, 224, 192)
            Case 2
                c = Color.FromArgb(192, 255, 192)
            Case 3
                c = Color.FromArgb(192, 224, 255)
        End Select
        Return c

    End Function
    ''' <summary>
    ''' Fills the panel with a vertical gradient: white at the top, still white at 80 percent of the
    ''' height, then blending into the theme colour at the bottom edge.
    ''' </summary>
    Private Sub pnB_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnB.Paint
        Dim rect As Rectangle = pnB.ClientRectangle
        Dim cb As New ColorBlend()
        Dim gp As New GraphicsPath()
        cb.Colors = New Color() {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
        ' These positions pair with the three colours above. The two Gainsboro colours given to
        ' the constructor are replaced by InterpolationColors.
        cb.Positions = New Single() {0.0F, 0.8F, 1.0F}
        Dim br As New LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
        br.InterpolationColors = cb
        e.Graphics.FillRectangle(br, rect)
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        br.Dispose()
        gp.Dispose()
    End Sub
End Class
