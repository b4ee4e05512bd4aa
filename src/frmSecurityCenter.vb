' Edits four string lists kept in application settings: pop-up exceptions, blocked sites, phishing
' sites and certificate exceptions, one per tab. Each add handler checks the text with IsValidUrl
' or IsValidIP and changes a settings collection, then calls the matching load method, which
' clears its list box, saves all settings and refills the box from the collection. Remove handlers
' follow the same change-then-reload order. Certificate entries are also passed to Gecko's
' CertOverrideService. Tab headers are owner-drawn in a color picked by the numberColor setting,
' and captions come from a resource table chosen by the CurrentCulture setting.
Imports System.Text.RegularExpressions
Imports System.Globalization
Imports System.Resources
Imports Gecko

Public Class frmSecurityCenter
	Friend _site As String

	Sub New()

		' This call is required by the designer.
		InitializeComponent()
		' Lists and captions are filled here and filled again in the Load handler, so settings are
		' saved several times while the form opens.
		loadPopUp()
		loadBlockedSite()
		loadPhishing()
		loadCertificates()
		' The UI culture must be set before translation runs, because ResourceManager.GetString
		' without a culture argument looks up CurrentUICulture.
		Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.CurrentCulture)
		translation()

	End Sub

	Private Sub frmException_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		loadPopUp()
		loadBlockedSite()
		loadPhishing()
		loadCertificates()
		Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.CurrentCulture)
		translation()
	End Sub

	''' <summary>
	''' Return if the url entered by the user is well formed
	''' </summary>
	''' <param name="url">the url</param>
	''' <returns>True if the url is well formed</returns>
	Public Shared Function IsValidUrl(ByVal url As String) As Boolean
		Try
			Return Regex.IsMatch(url, "(http|ftp|https|file)://([\w-]+\.)+(/[\w- ./?%&=]*)?")
		Catch e As Exception
			Return False
		End Try
	End Function


	Friend Sub translation()
		' Every button caption on the four tabs shares the same three keys, so one resource entry
		' changes all four buttons of a kind.
		Dim _rm As New ResourceManager("Bellanex.Exception", GetType(frmSecurityCenter).Assembly)
		Me.Text = _rm.GetString("Security Center")
		Me.btnAdd1.Text = _rm.GetString("Add")
		Me.btnAdd2.Text = _rm.GetString("Add")
		Me.btnAdd3.Text = _rm.GetString("Add")
		Me.btnAdd4.Text = _rm.GetString("Add")
		Me.btnRemove1.Text = _rm.GetString("Remove")
		Me.btnRemove2.Text = _rm.GetString("Remove")
		Me.btnRemove3.Text = _rm.GetString("Remove")
		Me.btnRemove4.Text = _rm.GetString("Remove")
		Me.btnRemoveAll1.Text = _rm.GetString("Remove all")
		Me.btnRemoveAll2.Text = _rm.GetString("Remove all")
		Me.btnRemoveAll3.Text = _rm.GetString("Remove all")
		Me.btnRemoveAll4.Text = _rm.GetString("Remove all")
		Me.tp1.Text = _rm.GetString("Pop-ups")
		Me.tp2.Text = _rm.GetString("Blocked Sites")
		Me.tp3.Text = _rm.GetString("Phishing Sites")
		Me.tp4.Text = _rm.GetString("Certificates")

	End Sub


	''' <summary>
	''' Verify if it is an IP address
	''' </summary>
	''' <param name="ipAddress"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Shared Function IsValidIP(ByVal ipAddress As String) As Boolean
		Return Regex.IsMatch(ipAddress, "^(25[0-5]|2[0-4]\d|[0-1]?\d?\d)(\.(25[0-5]|2[0-4]\d|[0-1]?\d?\d)){3}$")
	End Function

	Private Sub loadPhishing()
		Me.lb3.Items.Clear()
		' Runs after every change too: the lists are saved here.
		My.Settings.Save()
		' From here on, errors while filling are skipped, so a failing read leaves the list box as
		' far as it got instead of throwing to the caller.
		On Error Resume Next

		For Each i As String In My.Settings.PhishingSites
			Me.lb3.Items.Add(i)
		Next
	End Sub

	Private Sub loadPopUp()
		Me.lb1.Items.Clear()
		My.Settings.Save()
		On Error Resume Next
		'Management of "Block popups" exceptions

		For Each i As String In My.Settings.popUpSiteCol
			Me.lb1.Items.Add(i)
		Next
	End Sub

	Private Sub loadBlockedSite()
		Me.lb2.Items.Clear()
		My.Settings.Save()
		On Error Resume Next

		For Each i As String In My.Settings.BlockedSites
			Me.lb2.Items.Add(i)
		Next
	End Sub

	Private Sub loadCertificates()
		Me.lb4.Items.Clear()
		My.Settings.Save()
		On Error Resume Next

		For Each i As String In My.Settings.listOfCertificates
			Me.lb4.Items.Add(i)
		Next

	End Sub

	Private Sub btnAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd1.Click
		If (Not (txtPopUp.Text.Equals(String.Empty))) Then
			If (IsValidUrl(txtPopUp.Text) OrElse IsValidIP(txtPopUp.Text)) Then
				' No duplicate check is made, so the same site can be added more than once. Remove
				' later deletes only one copy per click.
				My.Settings.popUpSiteCol.Add(txtPopUp.Text)
				loadPopUp()
				txtPopUp.Text = String.Empty
			End If
		End If
	End Sub

	Private Sub btnRemove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove1.Click
		If Not (Me.lb1.SelectedItem Is Nothing) Then
			My.Settings.popUpSiteCol.Remove(Me.lb1.SelectedItem.ToString)
			loadPopUp()
		End If

	End Sub

	Private Sub btnRemoveAll1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll1.Click
		'Management of "Block popups" exceptions
		For Each i As String In My.Settings.popUpSiteCol.Cast(Of String)().ToList()
			My.Settings.popUpSiteCol.Remove(i)
			loadPopUp()
		Next
	End Sub

	Private Sub btnAdd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd2.Click

		If (txtBs.Text.Equals(String.Empty) Or Not (IsValidUrl(txtBs.Text))) Then

		ElseIf (IsValidUrl(txtBs.Text) OrElse IsValidIP(txtBs.Text)) Then
			My.Settings.BlockedSites.Add(txtBs.Text)
			loadBlockedSite()
			txtBs.Text = String.Empty

		End If

	End Sub

	Private Sub btnRemove2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove2.Click
		If Not (Me.lb2.SelectedItem Is Nothing) Then
			My.Settings.BlockedSites.Remove(Me.lb2.SelectedItem.ToString)

		End If
		' The reload runs even when nothing is selected, which still saves the settings.
		loadBlockedSite()
	End Sub

	Private Sub btnRemoveAll2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll2.Click
		For Each i As String In My.Settings.BlockedSites.Cast(Of String)().ToList()
			My.Settings.BlockedSites.Remove(i)
		Next
		loadBlockedSite()
	End Sub

	Private Sub btnAdd3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd3.Click
		If (Not (txtPs.Text.Equals(String.Empty))) Then
			If (IsValidUrl(txtPs.Text) OrElse IsValidIP(txtPs.Text)) Then
				My.Settings.PhishingSites.Add(txtPs.Text)
				loadPhishing()
				txtPs.Text = String.Empty
			End If
		End If

	End Sub

	Private Sub btnRemove3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove3.Click
		If Not (Me.lb3.SelectedItem Is Nothing) Then
			My.Settings.PhishingSites.Remove(Me.lb3.SelectedItem.ToString)
		End If
		loadPhishing()

	End Sub

	Private Sub btnRemoveAll3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll3.Click
		For Each i As String In My.Settings.PhishingSites.Cast(Of String)().ToList()
			My.Settings.PhishingSites.Remove(i)
		Next
		loadPhishing()
	End Sub


	Private Sub cleanUrl(ByVal url As String)
		If (url.StartsWith("https://")) Then
			url = url.Remove(0, 7)
		ElseIf (url.StartsWith("http://")) Then
			url = url.Remove(0, 6)
		ElseIf (url.StartsWith("www.")) Then
			url = url.Remove(0, 3)
		End If
	End Sub

	Private Sub btnAdd4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd4.Click

		If (Not (txtCert.Text.Equals(String.Empty))) Then

			If (IsValidUrl(txtCert.Text) OrElse IsValidIP(txtCert.Text)) Then

				Try
					Dim uriSite As New Uri(txtCert.Text)
					My.Settings.listOfCertificates.Add(uriSite.ToString)
					' If this call throws, the entry added just above stays in settings, and the
					' reload in the Catch makes it visible in the list.
					CertOverrideService.RememberRecentBadCert(uriSite)
					loadCertificates()
					txtCert.Text = String.Empty
				Catch ex As Exception
					MessageBox.Show(ex.Message)
					loadCertificates()

				End Try


			End If

		End If
	End Sub

	Private Sub btnRemove4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove4.Click
		If Not (Me.lb4.SelectedItem Is Nothing) Then
			My.Settings.listOfCertificates.Remove(Me.lb4.SelectedItem.ToString)
		End If
		loadCertificates()

	End Sub

	Private Sub btnRemoveAll4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll4.Click
		For Each i As String In My.Settings.listOfCertificates.Cast(Of String)().ToList()
			My.Settings.listOfCertificates.Remove(i)
		Next
		loadCertificates()
	End Sub

	Private Sub tcExceptions_DrawItem(sender As Object, e As DrawItemEventArgs) Handles tcExceptions.DrawItem
		Dim myTab As TabPage = tcExceptions.TabPages(e.Index)
		Dim r As Rectangle = tcExceptions.GetTabRect(e.Index)
		Dim fillBrush As New SolidBrush(Color.White)
		Dim textBrush As New SolidBrush(getNumberColor(My.Settings.numberColor))
		Dim sf As New StringFormat()
		sf.Alignment = StringAlignment.Center
		sf.LineAlignment = StringAlignment.Center

		' The selected tab swaps colors, using the theme color as fill and white text, and grows
		' by 2 pixels on every side.
		If ((e.State And DrawItemState.Selected) <> 0) Then
			fillBrush.Color = getNumberColor(My.Settings.numberColor)
			textBrush.Color = Color.White
			r.Inflate(2, 2)
		End If

		' For side tabs, the drawing is rotated about the tab's center: 270 degrees for left tabs
		' and 90 degrees for right tabs.
		If (tcExceptions.Alignment = TabAlignment.Left Or tcExceptions.Alignment = TabAlignment.Right) Then
			Dim angle As Single = 90

			If (tcExceptions.Alignment = TabAlignment.Left) Then
				angle = 270
			End If

			Dim centerPoint As New PointF(r.Left + (r.Width \ 2), r.Top + (r.Height \ 2))
			e.Graphics.TranslateTransform(centerPoint.X, centerPoint.Y)
			e.Graphics.RotateTransform(angle)
			' Width and height swap because the axes are rotated, and the rectangle is centered on
			' the new origin. For example, a 20×80 tab at (0,10) has its center at (10,50) and
			' becomes (-40,-10,80,20).
			r = New Rectangle(-(r.Height \ 2), -(r.Width \ 2), r.Height, r.Width)
		End If

		e.Graphics.FillRectangle(fillBrush, r)
		e.Graphics.DrawString(myTab.Text, e.Font, textBrush, r, sf)
		' The transform is reset so the translation and rotation don't carry over to later drawing
		' on the same Graphics.
		e.Graphics.ResetTransform()
		fillBrush.Dispose()
		textBrush.Dispose()
		sf.Dispose()
	End Sub

	''' <summary>
	''' Values outside 0 to 3 match no Case and return the default Color, which is Color.Empty.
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

End Class
