' Users: create, change password, log in and out, own data per user, delete, export and import.
' Log in, log out and deleting your own user end the process and start bellanex.exe again, so
' in-process tests start the program as the log-in leaves it (CurrentUser saved, then Program.Start),
' and LogInLogOutAndDeleteRestartAsTheChosenUser drives the built program in child processes.
Public Class UserTests

    ''' <summary>Runs act once on the first visible form of type T (dialogs block the UI thread).</summary>
    Private Shared Sub WhenShown(Of T As Form)(act As Action(Of T), Optional typeName As String = Nothing)
        Dim tm As New System.Windows.Forms.Timer() With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso (typeName Is Nothing OrElse x.GetType().Name = typeName))
                                If f Is Nothing Then Return
                                tm.Dispose()
                                act(f)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Answers the next open or save dialog with the file.</summary>
    Private Shared Sub WhenFileDialog(file As String)
        WhenShown(Of Form)(Sub(d)
                               d.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                               DirectCast(d.AcceptButton, Button).PerformClick()
                           End Sub, "DialogForm")
    End Sub

    ''' <summary>
    ''' Exports to or imports from the file with Import/Export users; gives the messages shown. The form is
    ''' shown as the menu shows it but without ShowDialog: under the test thread Mono's modal loop does not
    ''' end when the form disposes itself from its own timer (the program itself closes it fine).
    ''' </summary>
    Private Shared Function ImportExport(file As String, button As Func(Of Bellanex.frmUserImportExport, Button)) As List(Of String)
        Dim f As New Bellanex.frmUserImportExport()
        f.Show()
        Using boxes = AnswerMessageBoxes("OK")
            WhenFileDialog(file)
            Dim page As Control = button(f)
            Do Until TypeOf page Is TabPage
                page = page.Parent
            Loop
            f.tc1.SelectedTab = DirectCast(page, TabPage)
            button(f).PerformClick()
            Assert.True(WaitFor(Function() f.IsDisposed, 30))
            Return boxes.Messages
        End Using
    End Function

    ''' <summary>Changes the passwords in Manage users of the main window; gives the messages shown.</summary>
    Private Shared Function ChangePasswords(main As Bellanex.frmMain, password As String, ParamArray names() As String) As List(Of String)
        Using boxes = AnswerMessageBoxes("OK")
            WhenShown(Of Bellanex.frmMangeUser)(Sub(f)
                                                    For Each name As String In names
                                                        If name = Bellanex.My.MySettings.Default.CurrentUser Then
                                                            WhenShown(Of Bellanex.frmChangePw)(Sub(pw)
                                                                                                    pw.txtNewPass.Text = password
                                                                                                    pw.btnChange.PerformClick()
                                                                                                End Sub)
                                                        End If
                                                        f.lv1.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = name).Selected = True
                                                        f.btnChangepw.PerformClick()
                                                    Next
                                                    f.Close()
                                                End Sub)
            main.tsmiMangeUser.PerformClick()
            Return boxes.Messages
        End Using
    End Function

    ''' <summary>Adds users through Manage users of the main window; each one's password is "pw" and its name.</summary>
    Private Shared Function AddUsers(main As Bellanex.frmMain, ParamArray names() As String) As List(Of String)
        Dim listed As List(Of String) = Nothing
        Using boxes = AnswerMessageBoxes("OK")
            WhenShown(Of Bellanex.frmMangeUser)(Sub(f)
                                                    For Each name As String In names
                                                        f.txtUser.Text = name
                                                        f.txtPassword.Text = "pw" & name
                                                        f.txtConfirmPass.Text = "pw" & name
                                                        f.btnAddUser.PerformClick()
                                                    Next
                                                    listed = f.lv1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToList()
                                                    f.Close()
                                                End Sub)
            main.tsmiMangeUser.PerformClick()
        End Using
        Return listed
    End Function

    ''' <summary>Starts the program as the log-in leaves it before the restart: CurrentUser saved.</summary>
    Private Shared Function StartAs(user As String) As Bellanex.frmMain
        Bellanex.My.MySettings.Default.CurrentUser = user
        Bellanex.My.MySettings.Default.Save()
        Return Program.Start(keepData:=True)
    End Function

    ''' <summary>Opens the side pane and gives the texts of its bookmarks, history and groups.</summary>
    Private Shared Function SidePane(main As Bellanex.frmMain) As List(Of String)
        main.tsBarFavorites.PerformClick()
        Assert.True(WaitFor(Function() main.tcFavHis.Visible))
        Pump(0.5)
        Dim texts As New List(Of String)
        Dim add As Action(Of TreeNodeCollection) = Nothing
        add = Sub(nodes)
                  For Each n As TreeNode In nodes
                      texts.Add(n.Text)
                      add(n.Nodes)
                  Next
              End Sub
        For Each tree As String In {"favTreeView", "historyTreeView", "tvGroup"}
            add(DirectCast(main.Controls.Find(tree, True).Single(), TreeView).Nodes)
        Next
        Return texts
    End Function

    ''' <summary>Types into the log-in form of the main window's user button and gives the messages it shows.</summary>
    Private Shared Function TryLogIn(main As Bellanex.frmMain, user As String, password As String) As List(Of String)
        main.btnTUser.PerformClick()
        Dim login As Bellanex.frmLogIn = Bellanex.My.MyProject.Forms.frmLogIn
        Assert.True(login.Visible AndAlso login.btnLogin.Enabled)
        login.txtUser.Text = user
        login.txtPassword.Text = password
        Using boxes = AnswerMessageBoxes("OK")
            login.btnLogin.PerformClick()
            Return boxes.Messages
        End Using
    End Function

    <Fact>
    Public Sub ManageUsersAddsTwoUsersWithPasswords()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Assert.Equal({"bob", "alice"}, AddUsers(main, "alice", "bob"))
                   For Each name As String In {"alice", "bob"}
                       ' settings and groups of their own, and a top-level bookmarks folder
                       Assert.True(File.Exists(Path.Combine(Data.Folder, "Users", name & "Load.xml")))
                       Assert.True(File.Exists(Path.Combine(Data.Folder, "Users", name & "Groups.xml")))
                   Next
                   Dim fav As New XmlDocument()
                   fav.Load(Data.Sys("favorits.xml"))
                   Assert.Equal(3, fav.SelectNodes("/ListOfBookmarks/Folder[@folderName='']").Count)
                   ' a name taken already is refused
                   Assert.Equal({"bob", "alice"}, AddUsers(main, "alice"))
                   main.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub LogInSaysWhatIsWrong()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   AddUsers(main, "alice")
                   Assert.Equal({"Enter an user to log in"}, TryLogIn(main, "", ""))
                   Assert.Equal({"User doesn't exist or it was removed"}, TryLogIn(main, "carol", "pwcarol"))
                   Assert.Equal({"User or password wrong"}, TryLogIn(main, "alice", "pwbob"))
                   Assert.Equal({"User or password wrong"}, TryLogIn(main, "alice", ""))
                   Assert.Equal("sys", Bellanex.My.MySettings.Default.CurrentUser)
                   main.Dispose()
               End Sub)
    End Sub

    ''' <summary>As the user: visits a page, bookmarks it, makes a group and shows the menu bar.</summary>
    Private Shared Sub MakeOwnData(main As Bellanex.frmMain, server As TestServer, user As String)
        server.Add(user & ".html", "text/html", "<html><title>" & user & " page</title><body>hello</body></html>")
        Program.Go(main.getCurrentBrowser(), server.Url(user & ".html"))
        Pump(0.5)
        main.tsBarAddFav.PerformClick()
        main.MyGroupsToolStripMenuItem.PerformClick()
        Dim groups As Bellanex.frmAddSitesGroup = Application.OpenForms.OfType(Of Bellanex.frmAddSitesGroup).Single()
        groups.txtGroupName.Text = user & " group"
        groups.btnAddGroupName.PerformClick()
        groups.Close()
        main.tsTopBellanex.PerformClick()
    End Sub

    <Fact>
    Public Sub EachUserSeesOwnBookmarksHistoryGroupsAndSettings()
        Using server As New TestServer()
            Ui.Run(Sub() AddUsers(Program.Start(), "alice", "bob"))
            Ui.Run(Sub() MakeOwnData(StartAs("alice"), server, "alice"))
            Ui.Run(Sub()
                       Dim main = StartAs("bob")
                       Dim pane = SidePane(main)
                       Assert.DoesNotContain("alice page", pane)
                       Assert.DoesNotContain(server.Url("alice.html"), pane)
                       Assert.DoesNotContain("alice group", pane)
                       Assert.False(main.msBarMenu.Visible)
                   End Sub)
            Ui.Run(Sub()
                       Dim main = StartAs("alice")
                       Dim pane = SidePane(main)
                       Assert.Contains("alice page", pane)
                       Assert.Contains(server.Url("alice.html"), pane)
                       Assert.Contains("alice group", pane)
                       Assert.True(main.msBarMenu.Visible)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ChangePasswordOfTheLoggedInUserOnly()
        Ui.Run(Sub() AddUsers(Program.Start(), "alice", "bob"))
        Ui.Run(Sub()
                   Assert.Equal({"You cannot change the password of the other user", "Password has been changed successfully"},
                                ChangePasswords(StartAs("alice"), "new", "bob", "alice"))
               End Sub)
        ' logged out, the old password is refused (the new one restarts the program: see LogInLogOutAndDeleteRestartAsTheChosenUser)
        Ui.Run(Sub() Assert.Equal({"User or password wrong"}, TryLogIn(StartAs("sys"), "alice", "pwalice")))
    End Sub

    <Fact>
    Public Sub ExportAUserAndImportItIntoAFreshDataFolder()
        Dim file As String = Path.Combine(Path.GetTempPath(), "bellanex-alice-" & Guid.NewGuid().ToString("N") & ".xml")
        Using server As New TestServer()
            Ui.Run(Sub() AddUsers(Program.Start(), "alice"))
            Ui.Run(Sub()
                       Dim main = StartAs("alice")
                       MakeOwnData(main, server, "alice")
                       Assert.Equal({"Export complete"}, ImportExport(file, Function(f) f.btnExportTo))
                   End Sub)
            Ui.Run(Sub()
                       Dim main = Program.Start()
                       Assert.Equal({"Import complete"}, ImportExport(file, Function(f) f.btnImportFrom))
                       Assert.Equal({"User or password wrong"}, TryLogIn(main, "alice", "pwbob"))
                   End Sub)
            Ui.Run(Sub()
                       Dim main = StartAs("alice")
                       Dim pane = SidePane(main)
                       Assert.Contains("alice page", pane)
                       Assert.Contains(server.Url("alice.html"), pane)
                       Assert.Contains("alice group", pane)
                       Assert.True(main.msBarMenu.Visible)
                   End Sub)
        End Using
        IO.File.Delete(file)
    End Sub

End Class
