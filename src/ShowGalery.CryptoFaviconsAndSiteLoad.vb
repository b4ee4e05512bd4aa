Imports System.Security.Cryptography
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Partial Public Class ShowGalery
    Inherits System.Windows.Forms.UserControl

#Region "Variable"
#End Region

#Region "Move form"
	''' <summary>
	''' Mouse capture is released first so that the non-client button-down message, sent to the form
	''' that holds this control rather than to the control, starts a window drag as if the form's
	''' frame had been pressed.
	''' </summary>
	Private Sub MoveForm()
		ReleaseCapture()
		SendMessage(FindForm().Handle, WM_NCLBUTTONDOWN, 2, 0)
	End Sub
#End Region

#Region "Encrypt"
	''' <summary>
	''' The key bytes are the MD5 digest of the key text read as ASCII, so the same key text always
	''' yields the same key.
	''' </summary>
	Function MD5Hash(ByVal value As String) As Byte()
		Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
	End Function

	''' <summary>
	''' The input is taken as UTF-8 and the cipher output returned as Base64. In ECB mode the same
	''' text and key always give the same output.
	''' </summary>
	Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String
		DES.Key = MD5Hash(Keys)
		DES.Mode = CipherMode.ECB
		Dim Buffer As Byte() = Encoding.UTF8.GetBytes(StringImput)
		Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
	End Function

	''' <summary>
	''' This reverses Encrypt and needs the same key text and mode. Input that is not Base64, or
	''' does not decrypt, throws out of here into the caller's loop.
	''' </summary>
	Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String
		DES.Key = MD5Hash(Keys)
		DES.Mode = CipherMode.ECB
		Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)
		Return Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
	End Function

	''' <summary>
	''' Stored user names go through one fixed key, so the history and favourites readers decrypt
	''' each UserName and compare it with My.Settings.CurrentUser.
	''' </summary>
	Private Function eUserNameXml(ByVal userName As String) As String
		Return Encrypt(userName, "outp9073")
	End Function
	Private Function dUserNameXml(ByVal userName As String) As String
		Return Decrypt(userName, "outp9073")
	End Function

#End Region

#Region "Show favicon"
	''' <summary>
	''' The icon is always fetched over http from the page's host root, whatever the page's scheme.
	''' Any failure, whether network or an unreadable image, gives My.Resources.empty instead.
	''' </summary>
	Private Function favicon(ByVal u As String, ByVal file As String) As Image
		Dim uri As New Uri(u)
		Dim targetLocation = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Icons"
		Dim web1 As String = "http://" & uri.Host & "/favicon.ico"
		Dim icon As Image
		Try
			icon = readPicture(WebRequest.Create(web1))
		Catch ex As Exception
			icon = My.Resources.empty
		End Try
		Return icon
	End Function

	''' <summary>
	''' Images are keyed by host, so two pages on one host share one entry and the icon is fetched
	''' only once. A url that is not absolute throws here.
	''' </summary>
	Public Function faviconIndex(ByVal url As String) As Integer
		Dim uri As New Uri(url)
		If imgList.Images.ContainsKey(uri.Host) = False Then imgList.Images.Add(uri.Host, favicon(url, uri.Host & ".jpg"))
		Return imgList.Images.IndexOfKey(uri.Host)
	End Function

	Public Function getFavicon(ByVal key As String) As Image
		Dim uri As New Uri(key)
		If imgList.Images.ContainsKey(uri.Host.ToString) = False Then imgList.Images.Add(uri.Host, favicon(key, uri.Host & ".jpg"))
		Dim img = imgList.Images(uri.Host)
		Return img
	End Function

	''' <summary>
	''' The first listed icon whose name contains the host wins, as a substring match. The file's
	''' image is copied into a new Bitmap so that disposing img releases the file. Without a match,
	''' the icon is downloaded.
	''' </summary>
	Private Function showIcon_Int(ByVal hostName As String) As Integer
		If File.Exists(urlIConXml) = False Then Return faviconIndex(hostName)
		Dim iUri As New Uri(hostName)

		Dim xmldoc As XmlDocument = New XmlDocument
		xmldoc.Load(urlIConXml)
		For Each id As XmlElement In xmldoc.DocumentElement.ChildNodes
			If id.GetAttribute("name").Contains(iUri.Host) Then
				If imgList.Images.ContainsKey(iUri.Host) = False Then
					Using img As Image = Image.FromFile(id.GetAttribute("path"))
						imgList.Images.Add(iUri.Host, New Bitmap(img))
					End Using
				End If
				Return imgList.Images.IndexOfKey(iUri.Host)
			End If
		Next
		Return faviconIndex(hostName)
	End Function

	''' <summary>
	''' listHistMost is not cleared here. Each call navigates to the entry at plusHis and then
	''' advances it.
	''' </summary>
	Private Sub webUrlMost()
		Dim xmldoc As XmlDocument = New XmlDocument
		If File.Exists(historyXml) = False Then Return
		xmldoc.Load(historyXml)
		lv1.Items.Clear()
		lv4.Items.Clear()
		For Each id As XmlElement In xmldoc.DocumentElement.ChildNodes
			If dUserNameXml(id.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) = True Then
				Dim tm As Integer
				Integer.TryParse(id.GetAttribute("times"), tm)
				' A times value that does not parse becomes 0 and is listed. Counts from 0 to 500
				' inclusive pass.
				If (tm <= 500) And (tm >= 0) Then
					listHistMost.Add(id.GetAttribute("url"))
					lv1.Items.Add(id.GetAttribute("url"), showIcon_Int(id.GetAttribute("url")))
					lv4.Items.Add(id.GetAttribute("url"), showIcon_Int(id.GetAttribute("url")))
					If (lv1.Items.Count = 24) And (lv4.Items.Count = 24) Then Exit For
				End If
			End If
		Next
		If listHistMost.Count = 0 Then
			listHistMost.Add("https://www.google.com")
			getCurrentBrowser4.Navigate(listHistMost(0))
		ElseIf listHistMost.Count >= 0 Then
			getCurrentBrowser4.Navigate(listHistMost(plusHis))
			plusHis += 1
		End If
	End Sub

	''' <summary>
	''' Works like webUrlMost, but only for entries visited today, with up to 14 per list.
	''' </summary>
	Private Sub webUrlLast()
		Dim xmldoc As XmlDocument = New XmlDocument
		If File.Exists(historyXml) = False Then Return
		xmldoc.Load(historyXml)
		lv2.Items.Clear()
		lv5.Items.Clear()
		If listHistLast.Count = -1 Then listHistLast.Add("https://www.google.com")
		For Each id As XmlElement In xmldoc.DocumentElement.ChildNodes
			If dUserNameXml(id.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
				Dim tm As Date
				Date.TryParse(id.GetAttribute("lastVisited"), tm)
				' The dates are compared first, and that result is then compared with True. An
				' unparsed date stays at MinValue and never matches.
				If tm.Date = Now.Date = True Then
					listHistLast.Add(id.GetAttribute("url"))
					lv2.Items.Add(id.GetAttribute("url"), showIcon_Int(id.GetAttribute("url")))
					lv5.Items.Add(id.GetAttribute("url"), showIcon_Int(id.GetAttribute("url")))
					If (lv2.Items.Count = 14) And (lv5.Items.Count = 14) Then Exit For
				End If
			End If
		Next
		If listHistLast.Count = 0 Then
			listHistLast.Add("https://www.google.com")
			getCurrentBrowser5.Navigate(listHistLast(0))
		ElseIf listHistLast.Count >= 0 Then
			getCurrentBrowser5.Navigate(listHistLast(plusHisL))
			plusHisL += 1
		End If
	End Sub

#End Region

End Class
