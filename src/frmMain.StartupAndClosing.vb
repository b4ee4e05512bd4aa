' Runs the main browser window's startup, theming, resizing and shutdown, plus opening a video
' stream address in its own window. Load prepares folders, culture and layout, then starts a
' one-second timer whose tick runs getLoad once to open the startup tabs and set up the toolbars.
' On closing, recoveryTab copies the session's tab list (tabUrlXml) into recoveryTabXml and marks
' the settings file, and FormClosing ends the process from an STA background thread. The shared
' settings XmlDocument is reloaded from disk before each read or write here.
Imports System.Collections.Specialized
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Web
Imports System.Xml
Imports Gecko

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Video Download"

	''' <summary>
	''' Fetches the video info for wID, which comes back as one query string, and opens a
	''' frmSourceUrl window titled with wUrl for the first stream entry that parses.
	''' </summary>
	Private Sub GetUrlInTab(ByVal wID As String, ByVal wUrl As String)

		Const format = "http://www.youtube.com/get_video_info?&video_id={0}&el=detailpage&ps=default&eurl=&gl=US&hl=en"
		Dim url As String = String.Format(format, wID)

		Dim wc As New WebClient


		Dim dS As String = wc.DownloadString(url)
		Dim rN As NameValueCollection = HttpUtility.ParseQueryString(dS)

		Dim video_title As String = rN.Item("title")
		Dim video_length As String = rN.Item("length_seconds")

		Dim url_encoded_fmt_stream_map As String = rN.Item("url_encoded_fmt_stream_map")
		' An answer with no streams (an error or a restricted video) offers nothing to open.
		If url_encoded_fmt_stream_map Is Nothing Then Return
		' The stream map is a comma-separated list where each entry is itself a query string
		' holding url and fallback_host.
		Dim urlEncoding() As String = url_encoded_fmt_stream_map.Split(CChar(","))
		For Each nVC As String In urlEncoding
			Try
				Dim encoded_url As NameValueCollection = HttpUtility.ParseQueryString(nVC)
				Dim fallback_url As String = System.Uri.UnescapeDataString(encoded_url.Item("fallback_host"))
				Dim sig As String = encoded_url.Item("sig")
				Dim signature As String = encoded_url.Item("signature")
				Dim uriStr As String = System.Uri.UnescapeDataString(encoded_url.Item("url")) & "&fallback_host=" & fallback_url
				Dim namefile As String = wUrl
				Dim source As New frmSourceUrl
				source.url = uriStr
				source.Text = namefile
				' Shown with this form as owner, so the source window stays above the browser.
				source.Show(Me)

			Catch ex As FormatException
				' A malformed entry is reported and the loop moves on to the next entry instead of
				' stopping.
				MessageBox.Show(ex.Message, ex.Source)
				Continue For
			End Try
			' Reached only after a window has opened, so at most one stream window opens per call.
			Exit For
		Next
	End Sub
	Private Function getName(ByVal s As String) As String
		If Not s = String.Empty Then
			s &= ".mp4"
		End If
		Return s
	End Function
#End Region
	''' <summary>
	''' Pushes the colors stored in My.Settings onto the toolbars, menus and panels, so call it
	''' after those settings change.
	''' </summary>
	Private Sub rePaintControls()
		'change back color and fore color on special controls
		For Each i In tsNavigatorMenu.Items
			' Items are cast because the collection is enumerated as Object.
			DirectCast(i, ToolStripItem).ForeColor = My.Settings.foreColor
		Next
		For Each i In msBarFav.Items
			DirectCast(i, ToolStripItem).ForeColor = My.Settings.foreColor
		Next
		For Each i In tsBottom.Items
			DirectCast(i, ToolStripItem).ForeColor = My.Settings.foreColor
		Next
		For Each i In msBarMenu.Items
			DirectCast(i, ToolStripItem).ForeColor = My.Settings.foreColor
		Next
		lsShow.ForeColor = My.Settings.foreColor

		tcCenter200.BackColor = My.Settings.backgroundColor
		tcSide200.BackColor = My.Settings.backgroundColor
		lsShow.BackColor = My.Settings.backgroundColor
		Me.BackColor = My.Settings.backgroundColor
		tsNavigatorCboBar.BackColor = My.Settings.backgroundColor
	End Sub
	''' <summary>
	''' Sets both the background picture and the color scheme from one number: 1 gives dark gray
	''' with white text, and 0 or any other value gives white smoke with black text.
	''' </summary>
	Friend Sub LoadBackGround(ByVal colorNumber As Integer)
		Dim c As Integer = colorNumber
		' The number is also the background picture chosen in frmThemes.
		Using themes As New frmThemes
			Me.BackgroundImage = themes.picture(c)
		End Using
		Select Case c
			Case 0
				My.Settings.backgroundColor = Color.WhiteSmoke
				My.Settings.foreColor = Color.Black
				rePaintControls()
			Case 1
				My.Settings.backgroundColor = Color.DarkGray
				My.Settings.foreColor = Color.White
				rePaintControls()
			Case Else
				My.Settings.backgroundColor = Color.WhiteSmoke
				My.Settings.foreColor = Color.Black
				rePaintControls()
		End Select
	End Sub
	Private Sub DisplayAvailability(ByVal available As Boolean)

	End Sub
	''' <summary>
	''' Raised by My.Computer.Network whenever connectivity changes, once
	''' Handle_NetworkAvailabilityChanged has subscribed.
	''' </summary>
	Private Sub MyComputerNetwork_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Devices.NetworkAvailableEventArgs)

		DisplayAvailability(e.IsNetworkAvailable)

	End Sub
	Private Sub Handle_NetworkAvailabilityChanged()

		AddHandler My.Computer.Network.NetworkAvailabilityChanged, AddressOf MyComputerNetwork_NetworkAvailabilityChanged
		' Reports the current state once, because the event fires only on later changes.
		DisplayAvailability(My.Computer.Network.IsAvailable)

	End Sub

	Private Function startHomePage(hp As Boolean) As String
		Dim s As String = String.Empty
		Select Case hp
			Case True
				s = "file://" & Path.Combine(Environment.CurrentDirectory, "custom/home.html")
			Case Else
				' When getCurrentuser() is True the shared settingsXml is used, otherwise the
				' current user's "<user>Load.xml" in pathUser.
				settings.Load(If(getCurrentuser(), settingsXml, pathUser & "\" & My.Settings.CurrentUser & "Load.xml"))
				' Uses the first attribute of the sixth child (index 5), and reloads the user's
				' settings file on every call.
				s = settings.DocumentElement.ChildNodes(5).Attributes(0).Value
		End Select
		Return s
	End Function
	Private Sub trmUpdate_Tick(sender As Object, e As EventArgs) Handles trmUpdate.Tick
		' Stopped first so the update check runs once per start of the timer.
		trmUpdate.Stop()
		SharedThread2.Main()
	End Sub
	''' <summary>
	''' With CultureSystem on, maps the system culture to one of three supported ones by its prefix
	''' and stores the result: "fr-CA" gives "fr-FR", "es-MX" gives "es-AR", and "de-DE" falls
	''' through to "en-US". With it off, the stored culture is returned unchanged.
	''' </summary>
	Private Function getCurrentCulture() As String
		Dim c As String = Thread.CurrentThread.CurrentCulture.Name
		If My.Settings.CultureSystem Then
			If c.StartsWith("fr") Then
				c = "fr-FR"
				My.Settings.CurrentCulture = c
			ElseIf c.StartsWith("es") Then
				c = "es-AR"
				My.Settings.CurrentCulture = c
			ElseIf c.StartsWith("en") Then
				c = "en-US"
				My.Settings.CurrentCulture = c
			Else
				c = "en-US"
				My.Settings.CurrentCulture = c
			End If
		Else
			c = My.Settings.CurrentCulture
		End If
		Return c
	End Function
	''' <summary>
	''' Every close reason, including None and the Else case, ends in recoveryTab.
	''' </summary>
	Private Sub closeReason(cr As System.Windows.Forms.CloseReason)
		Select Case cr
			Case System.Windows.Forms.CloseReason.TaskManagerClosing
				recoveryTab()
			Case System.Windows.Forms.CloseReason.WindowsShutDown
				recoveryTab()
			Case System.Windows.Forms.CloseReason.None
				recoveryTab()
			Case Else
				recoveryTab()
		End Select
	End Sub
	''' <summary>
	''' Builds recoveryTabXml from the session's tab list, copying each entry's host as name, its
	''' url, and the encoded current user name.
	''' </summary>
	Private Sub recoveryTab()
		Dim doc As New XmlDocument
		Dim mainElement As XmlElement = doc.CreateElement("ListOfTabs")
		Dim printElement As XmlElement = doc.CreateElement("item")
		' On the first save every entry is copied, and the file is written only if tabUrlXml
		' exists and has at least one entry.
		If Not File.Exists(recoveryTabXml) Then
			doc.AppendChild(mainElement)
			If File.Exists(tabUrlXml) Then
				Dim newDoc As New XmlDocument
				newDoc.Load(tabUrlXml)
				For Each v As XmlElement In newDoc.DocumentElement.ChildNodes
					printElement = doc.CreateElement("item")
					printElement.SetAttribute("name", v.GetAttribute("host"))
					printElement.SetAttribute("url", v.GetAttribute("url"))
					printElement.SetAttribute("userName", eUserNameXml(My.Settings.CurrentUser))
					mainElement.AppendChild(printElement)
					doc.Save(recoveryTabXml)
				Next
			End If
		Else
			' When the file exists, its old items are removed and only entries whose tabNumber is
			' "1" are kept. The file on disk is rewritten only inside the loop, so with no
			' tabUrlXml it keeps its old contents.
			doc.Load(recoveryTabXml)
			Do While doc.DocumentElement.HasChildNodes
				doc.DocumentElement.RemoveChild(doc.DocumentElement.FirstChild)
			Loop
			If File.Exists(tabUrlXml) Then
				Dim newDoc As New XmlDocument
				newDoc.Load(tabUrlXml)
				For Each u As XmlElement In newDoc.DocumentElement.ChildNodes
					If u.GetAttribute("tabNumber").Equals(CStr(1)) Then
						printElement = doc.CreateElement("item")
						printElement.SetAttribute("name", u.GetAttribute("host"))
						printElement.SetAttribute("url", u.GetAttribute("url"))
						printElement.SetAttribute("userName", eUserNameXml(My.Settings.CurrentUser))
						doc.DocumentElement.AppendChild(printElement)
					End If
					doc.Save(recoveryTabXml)
				Next
			End If
		End If
		settings.Load(settingsXml)
		' Sets the first attribute of the HTRIGHT node to "True" in the shared settings file after
		' every recovery save.
		settings.DocumentElement.ChildNodes(HTRIGHT).Attributes(0).Value = CStr(True)
		settings.Save(settingsXml)
	End Sub
	''' <summary>
	''' Settings are saved before anything else because the process is killed right after. Any
	''' exception also ends in a kill.
	''' </summary>
	Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		Try
			My.Settings.Save()
			Dim xThread As New Thread(AddressOf closeProgram)
			xThread.IsBackground = True
			xThread.SetApartmentState(ApartmentState.STA)
			xThread.Start()
			xThread.Join()
		Catch ex As Exception
			Process.GetCurrentProcess.Kill()
		End Try
	End Sub

	Private Sub closeProgram()
		Process.GetCurrentProcess.Kill()
		Xpcom.Shutdown()
	End Sub
	Private Sub frmMain_MaximizedBoundsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
		resizeForm()
		Me.Refresh()
	End Sub

	Private Sub frmMain_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
		resizeForm()
		Me.Refresh()
	End Sub
	''' <summary>
	''' Caps the window at the working area of its current screen with a 750x450 minimum, and closes
	''' the online-search and frm2 popups on every resize.
	''' </summary>
	Private Sub resizeForm()
		Dim R As Rectangle
		R = Screen.GetWorkingArea(Me)
		Me.MaximumSize = R.Size
		Me.MinimumSize = New Size(750, 450)
		frmOnlineSearch.Close()
		frmOnlineSearch.Dispose()
		If frm2.Visible Then
			frm2.Close()
		End If
	End Sub

	''' <summary>
	''' Wraps a new urlBarMenu control in a 703x28 left-aligned ToolStripControlHost so it can sit
	''' on a tool strip.
	''' </summary>
	Private Function createBar() As ToolStripItem
		Dim t As ToolStripControlHost = Nothing
		Dim uBar As New urlBarMenu()
		t = New ToolStripControlHost(uBar)
		t.Size = New Size(703, 28)
		t.Alignment = ToolStripItemAlignment.Left
		Return t
	End Function

#Region "Form Startup load"
	''' <summary>
	''' Opens the startup tabs. An empty HTLEFT value gives one new tab, otherwise each url of the
	''' group whose groupName matches that value is opened from the groups file.
	''' </summary>
	Private Sub getLoad()
		'Item 0 Left = Tab/Group Start
		If getCurrentuser() Then
			btnTUser.Image = My.Resources.userLogIn
			tt1.SetToolTip(Me.btnTUser, t24)
			settings.Load(settingsXml)
			Dim root As XmlElement = settings.DocumentElement
			' The shared settingsXml and GroupsXml are used in this branch, while the other branch
			' uses the per-user Load.xml and Groups.xml files.
			If root.ChildNodes(HTLEFT).Attributes(0).Value.Equals(String.Empty) Then
				addNewTabOnStartup()
			Else
				Dim newDoc1 As New XmlDocument
				If File.Exists(GroupsXml) Then
					newDoc1.Load(GroupsXml)
					For Each s As XmlElement In newDoc1.DocumentElement.ChildNodes
						If s.GetAttribute("groupName").Equals(root.ChildNodes(HTLEFT).Attributes(0).Value) Then
							For Each a As XmlElement In s.ChildNodes
								addNewTabUrlOnStartup(a.GetAttribute("url"))
							Next
						End If
					Next
				End If
			End If
		Else
			btnTUser.Image = My.Resources.userLogged
			tt1.SetToolTip(Me.btnTUser, t23)
			Dim newDoc As New XmlDocument
			newDoc.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
			Dim newRoot As XmlElement = newDoc.DocumentElement
			If newRoot.ChildNodes(HTLEFT).Attributes(0).Value.Equals(String.Empty) Then
				addNewTabOnStartup()
			Else
				Dim newDoc1 As New XmlDocument
				If File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Groups.xml") Then
					newDoc1.Load(pathUser & "\" & My.Settings.CurrentUser & "Groups.xml")
					For Each f As XmlElement In newDoc1.DocumentElement.ChildNodes
						If f.GetAttribute("groupName").Equals(newRoot.ChildNodes(HTLEFT).Attributes(0).Value) Then
							For Each z As XmlElement In f.ChildNodes
								addNewTabUrlOnStartup(z.GetAttribute("url"))
							Next
						End If
					Next
				End If
			End If
			MyGCCollect.smallObject()
		End If
		' The address a new window was started with (open in new window, duplicate in a new window).
		If My.Application.CommandLineArgs.Count > 0 Then addNewTabUrlOnStartup(My.Application.CommandLineArgs(0))
		'Item 1 Right
		If My.Settings.dualModeOpen Then
			AbrirVentanaLadoStart()
		End If
		'Item 2 Buttons
		'Navigator Menu
		tsNavigatorStop.Visible = False
		tsNavigatorRefresh.Visible = True
		tsNavigatorSearchBar.Text = "Search website"
		tsNavigatorSearchBar.ForeColor = Color.Gray
		tsNavigatorSearchBar.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Italic)
		' Needs cboHistory to hold at least one item, or setting index 0 throws.
		cboHistory.SelectedIndex = 0
		menuNavigatorFavorites()
		' "sys" is treated as no signed-in user, so the close-session entry is hidden.
		If Not My.Settings.CurrentUser = "sys" Then
			tsTopSignIn1.Text = My.Settings.CurrentUser
			IniciarSesionToolStripMenuItem1.Text = tsTopCloseSession.Text
			Me.tsTopCloseSession.Visible = True
		Else
			Me.tsTopCloseSession.Visible = False
			IniciarSesionToolStripMenuItem1.Text = IniciarSesionToolStripMenuItem1.Text
		End If
		hidden(pathName)
		If My.Settings.SearchUpdates = "Startup" Then
			trmUpdate.Interval = 1000
			trmUpdate.Start()
		ElseIf My.Settings.SearchUpdates = "Week" Then
			' Runs when a week or more has passed since the stored date. The date is saved at once.
			If Now >= My.Settings.SearchUpdatesDate.AddDays(7) Then
				My.Settings.SearchUpdatesDate = Date.Now
				My.Settings.Save()
				trmUpdate.Interval = 1000
				trmUpdate.Start()
			End If
		ElseIf My.Settings.SearchUpdates = "Never" Then
			trmUpdate.Stop()
		End If
		Me.Opacity = 1.0
		Me.Cursor = Cursors.Default
		resizeForm()
		Me.WindowState = FormWindowState.Maximized
	End Sub

#End Region

	''' <summary>
	''' Runs before getLoad. It deletes last session's tabUrlXml so the tab list starts empty, and
	''' sets the UI culture before translation() so the texts come out in that language.
	''' </summary>
	Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.Cursor = Cursors.AppStarting
		' The reduced opacity and AppStarting cursor stay until getLoad restores them.
		Me.Opacity = 0.8F
		Me.lsShow.Visible = False
		Me.tspbLoad.Visible = False
		Me.tcFavHis.Visible = False

		If Not Directory.Exists(pathName) Then
			Directory.CreateDirectory(pathName)
		End If
		If Not Directory.Exists(pathSys) Then
			Directory.CreateDirectory(pathSys)
		End If
		If Not Directory.Exists(pathUser) Then
			Directory.CreateDirectory(pathUser)
		End If
		If File.Exists(tabUrlXml) Then
			File.Delete(tabUrlXml)
		End If
		setVisibility()
		dFav()
		Me.scBellanexBrowser.Panel1Collapsed = True
		Me.scAllBrowser.Panel2Collapsed = True
		Me.scMainBrowser.Panel2Collapsed = True
		''CultureLanguage and Translation
		Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(getCurrentCulture)
		translation()
		getButList()
		getListSCMoving()
		Me.WindowState = FormWindowState.Maximized
		tmS.Interval = 1000
		tmS.Start()
	End Sub
	Private Sub tmS_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmS.Tick
		' getLoad runs on the UI thread through RunSynchronously, so the task has finished before
		' Wait is reached.
		Dim t As New Task(AddressOf getLoad)
		t.RunSynchronously()
		If t.Wait(100) AndAlso (t.IsCompleted = True Or t.IsCanceled = True) Then
			t.Dispose()
		End If
		t = Nothing
		' Stopping and disposing the timer makes this tick, and so getLoad, run only once.
		tmS.Stop()
		tmS.Dispose()
	End Sub
	Private Sub hidden(ByVal path As String)
		Dim Folder As New DirectoryInfo(path)
		' Replaces the folder's whole attribute set with Hidden alone.
		Folder.Attributes = FileAttributes.Hidden
	End Sub
End Class
