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
    ''' Exports to or imports from the file with Import/Export users; gives the messages shown. The menu opens
    ''' the form with ShowDialog; here it is shown with Show, because on the test thread Mono's modal loop
    ''' does not end when the form disposes itself in FormClosing (the program started by itself closes it).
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

    ''' <summary>Changes the passwords in Manage users; gives the messages shown.</summary>
    Private Shared Function ChangePasswords(password As String, ParamArray names() As String) As List(Of String)
        Dim f As Bellanex.frmMangeUser = ManageUsers()
        Using boxes = AnswerMessageBoxes("OK")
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
            Return boxes.Messages
        End Using
    End Function

    ''' <summary>Manage users as the log-in pop-up's "Create user" opens it (New, Show; see ImportExport).</summary>
    Private Shared Function ManageUsers() As Bellanex.frmMangeUser
        Dim f As New Bellanex.frmMangeUser()
        f.Show()
        Return f
    End Function

    ''' <summary>Adds users in Manage users, each with the password "pw" and its name; gives the users listed.</summary>
    Private Shared Function AddUsers(ParamArray names() As String) As List(Of String)
        Dim f As Bellanex.frmMangeUser = ManageUsers()
        Using boxes = AnswerMessageBoxes("OK")
            For Each name As String In names
                f.txtUser.Text = name
                f.txtPassword.Text = "pw" & name
                f.txtConfirmPass.Text = "pw" & name
                f.btnAddUser.PerformClick()
            Next
        End Using
        Dim listed = f.lv1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToList()
        f.Close()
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

    ' ---- The built program in child processes, driven with xdotool on the test's display ----

    ''' <summary>Runs xdotool with the arguments; gives what it prints.</summary>
    Private Shared Function X(ParamArray args() As String) As String
        Dim psi As New ProcessStartInfo("xdotool", String.Join(" ", args.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p As Process = Process.Start(psi)
            Dim out As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return out.Trim()
        End Using
    End Function

    ''' <summary>Waits for a visible window whose name fits the pattern; gives its id, or Nothing.</summary>
    Private Shared Function Window(pattern As String, Optional seconds As Integer = 30, Optional depth As Integer = -1) As String
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Dim ids As String = X("search", "--onlyvisible", "--maxdepth", CStr(depth), "--name", pattern)
            If ids <> "" Then Return ids.Split(ControlChars.Lf).Last()
            Threading.Thread.Sleep(200)
        Loop While Now < until
        Return Nothing
    End Function

    ''' <summary>Waits until the program runs in another process than pid and shows its first tab; gives the new pid.</summary>
    Private Shared Function Relaunched(home As String, pid As Integer) As Integer
        Dim until As Date = Now.AddSeconds(60)
        Do
            Dim others = Programs(home).Where(Function(p) p.Id <> pid).ToList()
            If others.Count = 1 AndAlso Not Programs(home).Any(Function(p) p.Id = pid) AndAlso Window("^BELLANEX 4$", 1) IsNot Nothing Then
                Threading.Thread.Sleep(1500)
                Return others(0).Id
            End If
            Threading.Thread.Sleep(300)
        Loop While Now < until
        Throw New TimeoutException("The program did not come back.")
    End Function

    ''' <summary>Clicks the main window's user button and tells who the log-in pop-up shows: "sys" or the user.</summary>
    Private Shared Function Who(userButton As Point) As String
        Dim click As Action = Sub() X("mousemove", "--window", Window("ellanex$", depth:=1), CStr(userButton.X), CStr(userButton.Y), "click", "1")
        click()
        If Window("^Enter an user to log in$", 5) IsNot Nothing Then Return "sys"
        Assert.NotNull(Window("^Log out$", 5))
        click() ' shown again, the pop-up names the user
        Return X("getwindowname", Window(" - Log out$")).Replace(" - Log out", "")
    End Function

    ''' <summary>Types the user and password into the open log-in pop-up and answers the welcome.</summary>
    Private Shared Sub TypeLogIn(user As String, password As String)
        X("type", "--delay", "50", user)
        X("key", "Tab")
        X("type", "--delay", "50", password)
        X("key", "Return")
        Assert.NotNull(Window("^OK$"))
        X("key", "Return")
    End Sub

    ''' <summary>Clicks in a visible window named after the pattern (at a point: a form's window).</summary>
    Private Shared Sub ClickOn(pattern As String, Optional at As Point = Nothing)
        Dim id As String = Window(pattern, depth:=If(at.IsEmpty, -1, 1))
        Assert.NotNull(id)
        X("mousemove", "--window", id, CStr(If(at.IsEmpty, 4, at.X)), CStr(If(at.IsEmpty, 4, at.Y)), "click", "1")
    End Sub

    ''' <summary>Where a point of a control lies in its form's window.</summary>
    Private Shared Function InForm(c As Control, p As Point) As Point
        Dim s As Point = c.PointToScreen(p)
        Return New Point(s.X - c.FindForm().Left, s.Y - c.FindForm().Top)
    End Function

    <Fact>
    Public Sub ManageUsersAddsTwoUsersWithPasswords()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   ' a letter outside ASCII is kept in the name, not made a "?"
                   Assert.Equal({"bob", "zoë"}, AddUsers("zoë", "bob"))
                   For Each name As String In {"zoë", "bob"}
                       ' settings and groups of their own, and a top-level bookmarks folder
                       Assert.True(File.Exists(Path.Combine(Data.Folder, "Users", name & "Load.xml")))
                       Assert.True(File.Exists(Path.Combine(Data.Folder, "Users", name & "Groups.xml")))
                   Next
                   Dim fav As New XmlDocument()
                   fav.Load(Data.Sys("favorits.xml"))
                   Assert.Equal(3, fav.SelectNodes("/ListOfBookmarks/Folder[@folderName='']").Count)
                   ' the search engines the settings offer, for each user
                   Dim engines As New XmlDocument()
                   engines.Load(Data.Sys("SearchEngine.xml"))
                   Assert.Equal({"sys", "zoë", "bob"}.Select(AddressOf BookmarkHistoryTests.Enc), engines.SelectNodes("//engine[@name='Yandex' and @url='https://yandex.com/search/?text=']").Cast(Of XmlElement).Select(Function(x) x.GetAttribute("UserName")))
                   ' a name taken already is refused
                   Assert.Equal({"bob", "zoë"}, AddUsers("zoë"))
                   ' also in other letters' case: its settings and groups files would be zoë's
                   Assert.Equal({"bob", "zoë"}, AddUsers("Zoë"))
                   main.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub LogInSaysOnlyAWrongPassword()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   AddUsers("alice")
                   ' One of user and password empty, or an unknown user: nothing is said.
                   Assert.Empty(TryLogIn(main, "", "pwalice"))
                   Assert.Empty(TryLogIn(main, "alice", ""))
                   Assert.Empty(TryLogIn(main, "carol", "pwcarol"))
                   Assert.Equal({"User or password wrong"}, TryLogIn(main, "alice", "pwbob"))
                   ' a user and password with a letter outside ASCII: one "?" in its place is wrong
                   AddUsers("zoë")
                   Assert.Equal({"User or password wrong"}, TryLogIn(main, "zoë", "pwzo?"))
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
            Ui.Run(Sub()
                       Program.Start()
                       AddUsers("alice", "bob")
                   End Sub)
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
        Ui.Run(Sub()
                   Program.Start()
                   AddUsers("alice", "bob")
               End Sub)
        Ui.Run(Sub()
                   StartAs("alice")
                   Assert.Equal({"You cannot change the password of the other user", "Password has been changed successfully"},
                                ChangePasswords("new", "bob", "alice"))
               End Sub)
        ' logged out, the old password is refused (the new one restarts the program: see LogInLogOutAndDeleteRestartAsTheChosenUser)
        Ui.Run(Sub() Assert.Equal({"User or password wrong"}, TryLogIn(StartAs("sys"), "alice", "pwalice")))
    End Sub

    <Fact>
    Public Sub ExportAUserAndImportItIntoAFreshDataFolder()
        Dim file As String = Path.Combine(Path.GetTempPath(), "bellanex-alice-" & Guid.NewGuid().ToString("N") & ".xml")
        Using server As New TestServer()
            Ui.Run(Sub()
                       Program.Start()
                       AddUsers("alice")
                   End Sub)
            Ui.Run(Sub()
                       Dim main = StartAs("alice")
                       MakeOwnData(main, server, "alice")
                       Assert.Equal({"Export complete"}, ImportExport(file, Function(f) f.btnExportTo))
                       ' exported again over the file: it holds the user once
                       Using New MessageBoxWatch("Yes")
                           Assert.Contains("Export complete", ImportExport(file, Function(f) f.btnExportTo))
                       End Using
                       Dim exported As New XmlDocument()
                       exported.Load(file)
                       Assert.Equal(1, exported.SelectNodes("/ListOfGroups/Groups[@groupName='UserSessions']/item").Count)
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

    <Fact>
    Public Sub CloseTabsDialogKeepsItsDoNotAskFlagInTheUsersSettings()
        Ui.Run(Sub()
                   Program.Start()
                   AddUsers("alice")
               End Sub)
        Ui.Run(Sub()
                   StartAs("alice")
                   Dim ask As New Bellanex.frmCloseAllTab() ' as the main window's close button opens it
                   ask.Show()
                   Assert.True(ask.cb1.Checked) ' read from aliceLoad.xml
                   ask.cb1.Checked = False
                   Dim settings As New XmlDocument()
                   settings.Load(Path.Combine(Data.Folder, "Users", "aliceLoad.xml"))
                   Assert.Equal("False", settings.DocumentElement.ChildNodes(7).Attributes(0).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub LogInLogOutAndDeleteRestartAsTheChosenUser()
        ' alice (password changed to "new") and bob, made through the forms; where the user button
        ' and bob's row lie in their windows
        Dim userButton, bobRow As Point
        Ui.Run(Sub()
                   Program.Start()
                   AddUsers("alice", "bob")
               End Sub)
        Ui.Run(Sub()
                   Dim main = StartAs("alice")
                   ChangePasswords("new", "alice")
                   userButton = InForm(main.btnTUser, New Point(main.btnTUser.Width \ 2, main.btnTUser.Height \ 2))
                   Dim users As New Bellanex.frmMangeUser()
                   users.Show()
                   Dim row As Rectangle = users.lv1.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "bob").Bounds
                   bobRow = InForm(users.lv1, New Point(row.X + 10, row.Y + row.Height \ 2))
               End Sub)
        ' the same data in a home of its own; mono bellanex.exe from its folder, as the README starts it
        Dim home As String = Path.Combine(Path.GetTempPath(), "bellanex-restart-" & Guid.NewGuid().ToString("N"))
        Dim asm As Reflection.Assembly = GetType(Bellanex.frmMain).Assembly
        Dim dataDir As String = Path.Combine(home, "config", asm.GetCustomAttributes(GetType(Reflection.AssemblyCompanyAttribute), False).Cast(Of Reflection.AssemblyCompanyAttribute).Single().Company,
                                          asm.GetCustomAttributes(GetType(Reflection.AssemblyProductAttribute), False).Cast(Of Reflection.AssemblyProductAttribute).Single().Product, asm.GetName().Version.ToString(), "Data")
        FileIO.FileSystem.CopyDirectory(Data.Folder, dataDir)
        Dim psi As New ProcessStartInfo("mono", "bellanex.exe") With {.UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        psi.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(home, "config")
        psi.EnvironmentVariables("XDG_DATA_HOME") = Path.Combine(home, "data")
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Try
            Process.Start(psi)
            Dim pid As Integer = Relaunched(home, 0)
            Assert.Equal("sys", Who(userButton))
            TypeLogIn("alice", "new")
            pid = Relaunched(home, pid)
            Assert.Equal("alice", Who(userButton))
            ClickOn("^alice - Log out$")
            pid = Relaunched(home, pid)
            Assert.Equal("sys", Who(userButton))
            TypeLogIn("bob", "pwbob")
            pid = Relaunched(home, pid)
            Assert.Equal("bob", Who(userButton))
            ClickOn("^Create user$")
            ClickOn("^Manage users$", bobRow)
            ClickOn("^Delete user$")
            Assert.NotNull(Window("^Yes$"))
            X("key", "Return")
            Assert.NotNull(Window("^OK$"))
            X("key", "Return")
            pid = Relaunched(home, pid)
            Assert.Equal("sys", Who(userButton))
            Dim users As New XmlDocument()
            users.Load(Path.Combine(dataDir, "Sys", "UsersSessions.xml"))
            Assert.Equal(1, users.DocumentElement.ChildNodes.Count)
            Assert.False(File.Exists(Path.Combine(dataDir, "Users", "bobLoad.xml")))
            Assert.False(File.Exists(Path.Combine(dataDir, "Users", "bobGroups.xml")))
            Dim engines As New XmlDocument()
            engines.Load(Path.Combine(dataDir, "Sys", "SearchEngine.xml"))
            Assert.DoesNotContain(BookmarkHistoryTests.Enc("bob"), engines.SelectNodes("//engine").Cast(Of XmlElement).Select(Function(x) x.GetAttribute("UserName")))
        Finally
            For Each p As Process In Programs(home)
                p.Kill()
                p.WaitForExit(5000)
            Next
            Directory.Delete(home, True)
        End Try
    End Sub

End Class
