' Drives the main form's rich-text editor pane, its printing, and the browser context menus for
' links, images and page source, plus the favorites/history panel and the three preview browsers.
' Editor toolbar handlers change the current selection in rtb1 and then call UpdateProperties.
' Printing keeps a character offset in checkPrint between BeginPrint and each PrintPage. Image
' menu items act on the URL in the shared valueKey field, which parseImageStatus fills when a
' hovered target is an image. Link menu items read the current browser's StatusText instead.
' Favicons for windows come from an XML map looked up by host.
Imports System.Net
Imports System.IO
Imports System.Xml
Imports Gecko


Imports System.Web
Imports SearchAPI

Partial Public Class frmMain
  Inherits System.Windows.Forms.Form

  ''BindCombo
  Sub BindCombo()

    ' Owner drawing with a fixed ItemHeight of 22 gives each entry a uniform row; each installed
    ' font family name is added as plain text.
    cboFont.DrawMode = DrawMode.OwnerDrawFixed
    cboFont.Font = New Font("Verdana", 9)
    cboFont.ItemHeight = 22
    Dim cc As New System.Drawing.Text.InstalledFontCollection
    Dim ff As FontFamily

    ' Names are appended to whatever the combo already holds, because Items is not cleared here.
    For Each ff In cc.Families
      cboFont.Items.Add(ff.Name)
    Next


  End Sub
#Region "Events"

  ''btnBackColorWord 
  Private Sub btnBackColorWord_Click(sender As System.Object, e As System.EventArgs) Handles btnBackColorWord.Click
    ' When the dialog is accepted, its color is stored in CurrentForeColor and applied as the
    ' selection's highlight (back) color. On Cancel the selection is left as it was, but
    ' UpdateProperties still runs.
    If cd1.ShowDialog = Windows.Forms.DialogResult.OK Then
      CurrentForeColor = cd1.Color
      rtb1.SelectionBackColor = CurrentForeColor
      UpdateProperties()
    End If
    UpdateProperties()
  End Sub

  ''btnColor
  Private Sub btnColor_Click(sender As System.Object, e As System.EventArgs) Handles btnColor.Click
    ' Uses the same cd1 dialog as the highlight button; the chosen color becomes the selection's
    ' text color and is mirrored in the PictureBoxColorSelected swatch.
    If cd1.ShowDialog = Windows.Forms.DialogResult.OK Then
      CurrentForeColor = cd1.Color
      rtb1.SelectionColor = CurrentForeColor
      PictureBoxColorSelected.BackColor = CurrentForeColor
      UpdateProperties()
    End If
    UpdateProperties()
  End Sub

  ''nud1
  Private Sub nud1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nud1.ValueChanged
    ' The Decimal from the spinner is converted to Single, and the font is rebuilt from the family
    ' name in cboFont. OpenTextEdition limits the value to 7–48.
    CurrentSize = Convert.ToSingle(nud1.Value)
    ' The Font(String, Single) constructor gives regular style, so any bold or italic on the
    ' selection is replaced.
    rtb1.SelectionFont = New Font(cboFont.Text, CurrentSize)
    UpdateProperties()
  End Sub

  ''ComboBox1
  Private Sub ComboBox1_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cboFont.SelectedValueChanged
    ' If the combo text is not an installed family, the FontFamily constructor throws and the
    ' empty Catch leaves the selection's font unchanged.
    Try

      ' Empty text falls back to Verdana, so a font is still applied at the current size.
      If cboFont.Text = "" Then
        cboFont.Text = "Verdana"
        CurrentFont = New System.Drawing.FontFamily(cboFont.Text)
        rtb1.SelectionFont = New Font(CurrentFont, CurrentSize)

      Else
        CurrentFont = New System.Drawing.FontFamily(cboFont.Text)
        rtb1.SelectionFont = New Font(CurrentFont, CurrentSize)
      End If

    Catch ex As Exception

    End Try

  End Sub

  ''bntScreenShot
  Private Sub bntScreenShot_Click(sender As System.Object, e As System.EventArgs) Handles bntScreenShot.Click


    ' Hides the editor before frm1 opens. If the browser side of scSecondaryBrowser is collapsed,
    ' the editor is alone in its column and the whole column is collapsed. Otherwise only the
    ' editor side is collapsed.
    If scSecondaryBrowser.Panel1Collapsed = True Then
      scAllBrowser.Panel2Collapsed = True
    End If

    If scSecondaryBrowser.Panel2Collapsed = False Then
      scSecondaryBrowser.Panel2Collapsed = True
    End If

    Dim f As New frm1
    f.Show()

  End Sub

  ''btnPrint
  Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
    ' A fresh PrintDocument is made on each click and wired to the same handlers as pd1. That way
    ' BeginPrint resets checkPrint and PrintPage continues from it.
    Dim printDocument As New System.Drawing.Printing.PrintDocument
    AddHandler printDocument.BeginPrint, AddressOf Me.pd1_BeginPrint
    AddHandler printDocument.PrintPage, AddressOf Me.pd1_PrintPage
    Dim ppvw1 As New PrintPreviewDialog
    ppvw1.Document = printDocument
    'Adjusts The position of window 
    ppvw1.ShowIcon = False
    ppvw1.WindowState = Windows.Forms.FormWindowState.Normal

    ppvw1.StartPosition = FormStartPosition.CenterParent

    'makes Window Title to blank
    ppvw1.Document.DocumentName = ""

    'Shows the printPreviewDiolog Window
    ppvw1.ShowDialog()


  End Sub

  ''btnInsertImage
  Private Sub btnInsertImage_Click(sender As System.Object, e As System.EventArgs) Handles btnInsertImage.Click


    InsertPicture()
    UpdateProperties()

  End Sub

  ''btnCopy
  Private Sub btnCopy_Click(sender As System.Object, e As System.EventArgs) Handles btnCopy.Click
    rtb1.Copy()
    UpdateProperties()
  End Sub

  ''btnPaste ---> Click
  Private Sub btnPaste_Click(sender As System.Object, e As System.EventArgs) Handles btnPaste.Click
    rtb1.Paste()
    UpdateProperties()
  End Sub

  ''btnCut
  Private Sub btnCut_Click(sender As System.Object, e As System.EventArgs) Handles btnCut.Click
    rtb1.Cut()
    UpdateProperties()
  End Sub

  ''ButtonLeft
  Private Sub ButtonLeft_Click(sender As System.Object, e As System.EventArgs) Handles ButtonLeft.Click
    rtb1.SelectionAlignment = HorizontalAlignment.Left
    UpdateProperties()
  End Sub

  ''ButtonCenter
  Private Sub ButtonCenter_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCenter.Click
    rtb1.SelectionAlignment = HorizontalAlignment.Center
    UpdateProperties()
  End Sub

  ''ButtonRight
  Private Sub ButtonRight_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRight.Click
    rtb1.SelectionAlignment = HorizontalAlignment.Right
    UpdateProperties()
  End Sub

  ''pd1_BeginPrint
  Private Sub pd1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles pd1.BeginPrint
    ' Resets the offset so each pass starts at the first character. The preview render and a later
    ' print from the preview each raise BeginPrint.
    checkPrint = 0
  End Sub

  ''pd1_PrintPage
  Private Sub pd1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd1.PrintPage
    ' The value returned by Print becomes the start offset for the next page, and pages continue
    ' while it is below TextLength. For example, with 5000 characters and returns of 2100, 4300
    ' and 5000, three pages are produced.
    checkPrint = rtb1.Print(checkPrint, rtb1.TextLength, e)
    If checkPrint < rtb1.TextLength Then
      e.HasMorePages = True
      Return
    End If
    e.HasMorePages = False
  End Sub

  ''OpenTextEdicionToolStripMenuItem
  Private Sub OpenTextEditionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenTextEditionToolStripMenuItem.Click
    ' If the editor column is hidden, it is shown with the editor alone, with the browser side
    ' collapsed. If the column is already open, both sides are shown.
    If scAllBrowser.Panel2Collapsed = True Then
      scAllBrowser.Panel2Collapsed = False
      scSecondaryBrowser.Panel2Collapsed = False
      scSecondaryBrowser.Panel1Collapsed = True
    Else
      scAllBrowser.Panel2Collapsed = False
      scSecondaryBrowser.Panel2Collapsed = False
      scSecondaryBrowser.Panel1Collapsed = False
    End If
    cboFont.Text = "Verdana"
    rtb1.SelectionFont = New Font("Verdana", 9)
    ' BindCombo appends the installed family names on each opening, after the combo text and
    ' selection font are reset to Verdana 9.
    Me.BindCombo()
    ' Setting the range can move nud1's current value into 7–48, which raises ValueChanged and
    ' reapplies the font to the selection.
    nud1.Maximum = 48
    nud1.Minimum = 7
    ' ToolTips can be run on every opening because SetToolTip replaces a control's earlier text
    ' instead of adding to it.
    ToolTips()
  End Sub

  ''btnClose
  Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click

    ' Mirrors the opening logic. When the editor shares the column, only its side is collapsed.
    ' When it was alone, the whole column is hidden. The text is cleared either way, without
    ' saving.
    If scSecondaryBrowser.Panel2Collapsed = False Then
      scSecondaryBrowser.Panel2Collapsed = True
    Else
      If scSecondaryBrowser.Panel1Collapsed = True Then
        scAllBrowser.Panel2Collapsed = True
      End If
    End If
    rtb1.Clear()
  End Sub

  ''btnSaveDoc ---> Click
  Private Sub btnSaveDoc_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveDoc.Click
    SaveAsDocument()
  End Sub

  ''toolTip1 ---> Draw
  Private Sub toolTip1_Draw(sender As System.Object, e As System.Windows.Forms.DrawToolTipEventArgs) Handles tt1.Draw
    ' Paints each tooltip as a vertical gradient, with an outline and centered text. Any
    ' exception, such as one from the color setting, is swallowed, so the tooltip still appears.
    Try
      Dim r As Rectangle = e.Bounds
      Dim cb As New System.Drawing.Drawing2D.ColorBlend
      ' White holds from the top to 20% of the height, then blends into the color getNumberColor
      ' gives for the numberColor setting at the bottom.
      cb.Colors = New Color() {System.Drawing.Color.White, System.Drawing.Color.White, getNumberColor(My.Settings.numberColor)}
      cb.Positions = New Single() {0.0F, 0.2F, 1.0F}
      ' The two Gainsboro colors are overridden by InterpolationColors. Only the rectangle and the
      ' 90-degree (top-to-bottom) angle take effect.
      Dim mybrush As New Drawing2D.LinearGradientBrush(r, Color.Gainsboro, Color.Gainsboro, 90.0F)
      mybrush.InterpolationColors = cb
      e.Graphics.FillRectangle(mybrush, r)
      e.Graphics.DrawRectangle(New Pen(Color.FromArgb(170, 187, 204)), r)
      e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
      Dim sf As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoFullWidthCharacterBreak Or TextFormatFlags.VerticalCenter
      e.DrawText(sf)
    Catch ex As Exception
    End Try
  End Sub

  ''ToolTips
  Sub ToolTips()
    tt1.AutoPopDelay = 8000 'duración del tooltip en pantalla después de que se hace visible
    tt1.InitialDelay = 500 'retardo de aparición
    tt1.ReshowDelay = 800 'tiempo de visión de tooltip cuando desplazamos el mouse de un control a otro
    tt1.ForeColor = Color.DarkBlue
    ' OwnerDraw routes all painting of these tooltips to toolTip1_Draw, and ForeColor is the text
    ' color used when e.DrawText draws.
    tt1.OwnerDraw = True
    tt1.ShowAlways = True
    tt1.SetToolTip(btnCut, t4)
    tt1.SetToolTip(btnPaste, t5)
    tt1.SetToolTip(btnCopy, t6)
    tt1.SetToolTip(btnInsertImage, t7)
    tt1.SetToolTip(btnPrint, t8)
    tt1.SetToolTip(bntScreenShot, t11)
    tt1.SetToolTip(btnSave1, t9)
    tt1.SetToolTip(btnCloseE, t10)
    tt1.SetToolTip(btnBackColorWord, t12)
    tt1.SetToolTip(btnLoadFile, t30)

    ' The three delete buttons share one tooltip text, as do each of the groups below.
    tt1.SetToolTip(btnDelete4, t13)
    tt1.SetToolTip(btnDelete5, t13)
    tt1.SetToolTip(btnDelete6, t13)

    tt1.SetToolTip(btnShowMostV, t14)
    tt1.SetToolTip(btnLastV, t14)
    tt1.SetToolTip(btnFavV, t14)

    tt1.SetToolTip(btnOpenNew4, t15)
    tt1.SetToolTip(btnOpenNew5, t15)
    tt1.SetToolTip(btnOpenNew6, t15)

    tt1.SetToolTip(btnTUser, t25)
    tt1.SetToolTip(btnMinimizeT, t26)
    tt1.SetToolTip(btnTclose, t29)
    tt1.SetToolTip(btnTmaxi, t28)


  End Sub
#End Region
#Region "tsmBing, tsmOpenDualManu ,tsmFeedback"

  ''GoogleToolStripMenuItem

  Private Sub GoogleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GoogleToolStripMenuItem.Click
    ' Opens a translated copy of the current page in a new tab, with the target language taken
    ' from the UI culture: es-AR gives es, en-US gives en, fr-FR gives fr. Any other culture opens
    ' nothing. EscapeDataString keeps the page URL's own ? and & inside the single parameter.
    Select Case getCurrentCulture()
      Case "es-AR"
        addNewTabUrl("http://translate.google.com/translate?sl=auto&tl=es&u=" & Uri.EscapeDataString(getCurrentBrowser().Url.ToString()))
      Case "en-US"
        addNewTabUrl("http://translate.google.com/translate?sl=auto&tl=en&u=" & Uri.EscapeDataString(getCurrentBrowser().Url.ToString()))
      Case "fr-FR"
        addNewTabUrl("http://translate.google.com/translate?sl=auto&tl=fr&u=" & Uri.EscapeDataString(getCurrentBrowser().Url.ToString()))
    End Select
  End Sub

  ''BingToolStripMenuItem
  Private Sub BingToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BingToolStripMenuItem.Click
    ' Same culture-to-language mapping as the Google handler, passed in the to parameter of the
    ' Microsoft Translator address.
    Select Case getCurrentCulture()
      Case "es-AR"
        addNewTabUrl("http://www.microsofttranslator.com/bv.aspx?from=&to=es&a=" & Uri.EscapeDataString(getCurrentBrowser().Url.ToString()))
      Case "en-US"
        addNewTabUrl("http://www.microsofttranslator.com/bv.aspx?from=&to=en&a=" & Uri.EscapeDataString(getCurrentBrowser().Url.ToString()))
      Case "fr-FR"
        addNewTabUrl("http://www.microsofttranslator.com/bv.aspx?from=&to=fr&a=" & Uri.EscapeDataString(getCurrentBrowser().Url.ToString()))
    End Select
  End Sub

  ''tsBtnDualMode
  Private Sub tsBtnDualMode_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnDualMode.Click
    AbrirVentanaLado()
  End Sub

  ''tsmiCopyPic
  Private Sub tsmiCopyPic_Click(sender As System.Object, e As System.EventArgs) Handles tsmiCopyPic.Click
    ' The clipboard is cleared only when valueKey passes IsValidUrl, so an invalid key leaves the
    ' existing clipboard content in place.
    If IsValidUrl(valueKey) = True Then
      Clipboard.Clear()
      Clipboard.SetText(valueKey)
    End If
  End Sub

  ''tsmiCopyCont
  Private Sub tsmiCopyCont_Click(sender As System.Object, e As System.EventArgs) Handles tsmiCopyCont.Click
    ' Clearing happens before the download. If the request fails or readPicture returns Nothing,
    ' the clipboard ends up empty rather than holding older content.
    If IsValidUrl(valueKey) = True Then
      Clipboard.Clear()
      Try
        Dim request As WebRequest
        Dim proxy As IWebProxy
        request = WebRequest.Create(valueKey) 'URL de la imagen que quieres hospedar
        proxy = WebRequest.DefaultWebProxy
        ' Sets the signed-in user's credentials on the process-wide default proxy, so proxies that
        ' require authentication accept the request.
        proxy.Credentials = CredentialCache.DefaultCredentials
        request.Proxy = proxy
        Dim imagen As Image = readPicture(request)
        If imagen IsNot Nothing Then
          Clipboard.SetImage(imagen)
        End If
      Catch
      End Try
    End If
  End Sub

  ''tsmiSavePic
  Private Sub tsmiSavePic_Click(sender As System.Object, e As System.EventArgs) Handles tsmiSavePic.Click
    If IsValidUrl(valueKey) = True Then
      Try
        Dim request As WebRequest
        Dim proxy As IWebProxy
        request = WebRequest.Create(valueKey) 'URL de la imagen que quieres hospedar
        proxy = WebRequest.DefaultWebProxy
        proxy.Credentials = CredentialCache.DefaultCredentials
        request.Proxy = proxy
        Dim imagen As Image = readPicture(request)
        If imagen IsNot Nothing Then
          Dim tsmiSaveAsPic As New SaveFileDialog
          ' The save format is chosen by imageFormatOf from the chosen file name, with the
          ' downloaded image's RawFormat passed along.
          tsmiSaveAsPic.Filter = "PNG (*.png)|*.png | JPG (*.jpg)|*.jpg | BMP (*.bmp)|*.bmp"
          tsmiSaveAsPic.RestoreDirectory = True
          If tsmiSaveAsPic.ShowDialog() = DialogResult.OK Then
            imagen.Save(tsmiSaveAsPic.FileName, imageFormatOf(tsmiSaveAsPic.FileName, imagen.RawFormat))
          End If
        End If
      Catch
      End Try
    End If
  End Sub

  ''tsmiOpenPic
  Private Sub tsmiOpenPic_Click(sender As System.Object, e As System.EventArgs) Handles tsmiOpenPic.Click
    If IsValidUrl(valueKey) = True Then
      ' Opens the image in the side browser, unlike openPicture, which uses a tab in the main
      ' browser.
      addNewTabUrlSide(valueKey)
    End If
  End Sub

  ''tsmiSource
  Private Sub tsmiSource_Click(sender As System.Object, e As System.EventArgs) Handles tsmiSource.Click
    Try
      ' The wait cursor is restored on both the normal and the exception path. The
      ' SelectedTabControl setting decides whether the center or the side browser supplies the
      ' page.
      Me.Cursor = Cursors.WaitCursor
      If My.Settings.SelectedTabControl = "Center" Then
        ' A host without an icon leaves the window its default icon.
        frmSourceUrl.Icon = getIcon(getCurrentBrowser())
        frmSourceUrl.Text = getCurrentBrowser().Url.Host
        frmSourceUrl.Show()
        frmSourceUrl.GeckoSource.ViewSource(getCurrentBrowser().Url.ToString())
      Else
        frmSourceUrl.Icon = getIcon(getCurrentBrowserSide())
        frmSourceUrl.Text = getCurrentBrowserSide().Url.Host
        frmSourceUrl.Show()
        frmSourceUrl.GeckoSource.ViewSource(getCurrentBrowserSide().Url.ToString())
      End If
      ' The viewer is docked after its source has been requested, as the last step before the
      ' cursor is restored.
      frmSourceUrl.GeckoSource.Dock = DockStyle.Bottom
      Me.Cursor = Cursors.Default
    Catch
      Me.Cursor = Cursors.Default
    End Try
  End Sub

#End Region

#Region "Image"

  ''copyPictureLink
  Private Sub copyPictureLink_Click(sender As System.Object, e As System.EventArgs) Handles copyPictureLink.Click
    ' Same behavior as tsmiCopyPic, for the image context menu.
    If IsValidUrl(valueKey) = True Then
      Clipboard.Clear()
      Clipboard.SetText(valueKey)
    End If
  End Sub

  ''CopyPictureContentToolStripMenuItem
  Private Sub CopyPictureContentToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyPictureContentToolStripMenuItem.Click
    ' Same download-to-clipboard steps as tsmiCopyCont; the clipboard is emptied first, so a
    ' failed fetch leaves it empty.
    If IsValidUrl(valueKey) = True Then
      Clipboard.Clear()
      Try
        Dim request As WebRequest
        Dim proxy As IWebProxy
        request = WebRequest.Create(valueKey) 'URL de la imagen que quieres hospedar
        proxy = WebRequest.DefaultWebProxy
        proxy.Credentials = CredentialCache.DefaultCredentials
        request.Proxy = proxy
        Dim imagen As Image = readPicture(request)
        If imagen IsNot Nothing Then
          Clipboard.SetImage(imagen)
        End If
      Catch
      End Try
    End If
  End Sub

  ''openPicture
  Private Sub openPicture_Click(sender As System.Object, e As System.EventArgs) Handles openPicture.Click
    If IsValidUrl(valueKey) = True Then
      ' Opens the image URL in a new tab of the main browser.
      addNewTabUrl(valueKey)
    End If
  End Sub

  ''savePicture
  Private Sub savePicture_Click(sender As System.Object, e As System.EventArgs) Handles savePicture.Click
    ' Same flow as tsmiSavePic: download through the default proxy, then ask for a file name only
    ' if an image arrived.
    If IsValidUrl(valueKey) = True Then
      Try
        Dim request As WebRequest
        Dim proxy As IWebProxy
        request = WebRequest.Create(valueKey) 'URL de la imagen que quieres hospedar
        proxy = WebRequest.DefaultWebProxy
        proxy.Credentials = CredentialCache.DefaultCredentials
        request.Proxy = proxy
        Dim imagen As Image = readPicture(request)
        If imagen IsNot Nothing Then
          Dim savePicture As New SaveFileDialog
          savePicture.Filter = "PNG (*.png)|*.png | JPG (*.jpg)|*.jpg | BMP (*.bmp)|*.bmp"
          savePicture.RestoreDirectory = True
          If savePicture.ShowDialog() = DialogResult.OK Then
            imagen.Save(savePicture.FileName, imageFormatOf(savePicture.FileName, imagen.RawFormat))
          End If
        End If
      Catch
      End Try
    End If
  End Sub

#End Region

#Region "viewSource"

  ''viewSource
  Private Sub viewSource_Click(sender As System.Object, e As System.EventArgs) Handles viewSource.Click
    ' Same steps as tsmiSource: the browser is picked by SelectedTabControl and the cursor is
    ' reset on every path.
    Try
      Me.Cursor = Cursors.WaitCursor
      If My.Settings.SelectedTabControl = "Center" Then
        frmSourceUrl.Icon = getIcon(getCurrentBrowser())
        frmSourceUrl.Text = getCurrentBrowser().Url.Host
        frmSourceUrl.Show()
        frmSourceUrl.GeckoSource.ViewSource(getCurrentBrowser().Url.ToString())
      Else
        frmSourceUrl.Icon = getIcon(getCurrentBrowserSide())
        frmSourceUrl.Text = getCurrentBrowserSide().Url.Host
        frmSourceUrl.Show()
        frmSourceUrl.GeckoSource.ViewSource(getCurrentBrowserSide().Url.ToString())
      End If
      frmSourceUrl.GeckoSource.Dock = DockStyle.Bottom
      Me.Cursor = Cursors.Default
    Catch
      Me.Cursor = Cursors.Default
    End Try
  End Sub

#End Region

#Region "linkAlives"

  '' Parse image status
  Private Function parseImageStatus(ByVal st As String, _webBrowser As Gecko.GeckoWebBrowser) As Boolean
    ' valueKey is cleared first, so a non-image target leaves no stale URL for the image menu
    ' items. Extensions are matched case-sensitively, so a name ending in .PNG is not taken as an
    ' image here.
    valueKey = String.Empty
    If st.EndsWith(".png") = True Or st.EndsWith(".jpg") = True Or st.EndsWith(".bmp") = True Or st.EndsWith(".gif") = True Then
      valueKey = st
      Return True
    Else
      ' For a link, each image's parent href is resolved against the page URL. When that absolute
      ' form equals st, the image's src, also made absolute, becomes valueKey. This lets a linked
      ' thumbnail act as the image. The first match wins.
      For Each img As Gecko.GeckoHtmlElement In _webBrowser.Document.Images
        If st.Equals(New Uri(_webBrowser.Url, img.ParentElement.GetAttribute("href")).AbsoluteUri) Then
          valueKey = New Uri(_webBrowser.Url, img.GetAttribute("src")).AbsoluteUri
          Return True
        End If
      Next
      Return False
    End If
  End Function

  ''Parse link alive
  Private Function parseLinkAlive(ByVal st As String) As Boolean
    ' Any non-empty status text counts as a live link; its form is not checked.
    If Not st.Equals(String.Empty) Then
      Return True
    End If

    Return False
  End Function

  ''tsmOpen
  Private Sub tsmOpen_Click(sender As System.Object, e As System.EventArgs) Handles tsmOpen.Click
    If getCurrentBrowser().StatusText <> "" Then
      ' This local variable shadows the valueKey field, so following a link does not change the
      ' URL used by the image menu items.
      Dim valueKey As String
      valueKey = getCurrentBrowser().StatusText
      ' The http prefix covers both http and https. The check is case-sensitive, and other schemes
      ' are ignored.
      If valueKey.StartsWith("http") Then
        getCurrentBrowser().Navigate(valueKey)
      End If
    End If
  End Sub

  ''tsmOpenNew
  Private Sub tsmOpenNew_Click(sender As System.Object, e As System.EventArgs) Handles tsmOpenNew.Click
    If getCurrentBrowser().StatusText <> "" Then
      Dim valueKey As String
      valueKey = getCurrentBrowser().StatusText
      If valueKey.StartsWith("http") Then
        addNewTabUrl(valueKey)
      End If
    End If
  End Sub

  ''tsmOpenWindow
  Private Sub tsmOpenWindow_Click(sender As System.Object, e As System.EventArgs) Handles tsmOpenWindow.Click
    ' Starts another copy of the browser executable, found through the current working directory
    ' rather than the executable's folder. The link is wrapped in quotes so it arrives as one
    ' argument.
    Process.Start(New ProcessStartInfo With {.FileName = System.IO.Path.Combine(System.Environment.CurrentDirectory, "bellanex.exe"), .Arguments = """" & getCurrentBrowser().StatusText & """"})
  End Sub

  ''tsmAddGroup
  Private Sub tsmAddGroup_Click(sender As System.Object, e As System.EventArgs) Handles tsmAddGroup.Click
    Dim f2 As New frmAddSitesGroup
    ' The hovered link and the page host are both passed only when a current browser exists;
    ' otherwise the dialog opens with neither value set.
    If Not getCurrentBrowser() Is Nothing Then
      f2.url = getCurrentBrowser().StatusText
    End If

    If Not getCurrentBrowser() Is Nothing Then
      f2.nameSite = getCurrentBrowser.Url.Host
    End If
    f2.Show(Me)
  End Sub

  ''tsmAddBook
  Private Sub tsmAddBook_Click(sender As System.Object, e As System.EventArgs) Handles tsmAddBook.Click
    If getCurrentBrowser.Url.ToString() <> "" Then
      Dim f1 As New frmAddFavorites
      ' The favorite gets the hovered link (StatusText) as its URL and the current page's host as
      ' its host.
      f1.url = getCurrentBrowser().StatusText
      f1.urlHost = getCurrentBrowser().Url.Host
      f1.StartPosition = FormStartPosition.CenterParent
      f1.Show()
    End If
  End Sub

  ''tsmSave
  Private Sub tsmSaveAs_Click(sender As System.Object, e As System.EventArgs) Handles tsmSaveAs.Click
    Dim sfiledialog As New SaveFileDialog
    sfiledialog.Filter = "HTML Files (*.html)|*.html|HTM Files (*.htm)|*.htm"
    If sfiledialog.ShowDialog = Windows.Forms.DialogResult.OK Then
      ' Gecko writes the page to the chosen path; either filter gives the same save.
      getCurrentBrowser().SaveDocument(sfiledialog.FileName)
    End If
  End Sub

  ''tsmProperties
  Private Sub tsmProperties_Click(sender As System.Object, e As System.EventArgs) Handles tsmProperties.Click
    getCurrentBrowser().ShowPageProperties()
  End Sub

  ''tsBtnFeedback
  Private Sub tsBtnFeedback_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnFeedback.Click

    Dim fr As New frmFeedback
    fr.ShowDialog()

  End Sub

#End Region
#Region "tabControl Left"

  ''favoritesPanel
  Private Sub favoritesPanel_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles tcFavHis.VisibleChanged
    ' The trees are rebuilt each time the panel appears and emptied when it hides, so what is
    ' shown is read fresh from storage.
    If tcFavHis.Visible Then
      loadUser()
      groupStartUp()
      showHistory()
      showFavorites()
    Else
      favTreeView.Nodes.Clear()
      historyTreeView.Nodes.Clear()
      tvGroup.Nodes.Clear()
    End If
  End Sub

  ''tmOpenFav ---> Tick
  Private Sub tmOpenFav_Tick(sender As System.Object, e As System.EventArgs) Handles tmOpenFav.Tick
    ' Stopping first makes the timer fire once. Making the panel visible triggers the reload in
    ' favoritesPanel_VisibleChanged before the tab and history filter indexes are set.
    tmOpenFav.Stop()
    Me.Cursor = Cursors.WaitCursor
    tcFavHis.Visible = True
    tcFavHis.SelectedIndex = 1
    cboHistory.SelectedIndex = 2
    Me.Cursor = Cursors.Default
  End Sub

  ''showIcon_bmp
  Private Function showIcon_bmp(hostName As String) As System.Drawing.Bitmap
    ' The icon map lives under the user's application data. Each child element holds a name and an
    ' image path, and Nothing is returned if the file is absent.
    Dim iconPamapImage As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\urlIcon.xml"
    If Not File.Exists(iconPamapImage) Then Return Nothing
    Dim u As Uri
    ' The argument must be an absolute URL; only its Host is compared.
    u = New Uri(hostName)
    Dim iconPamap As New XmlDocument
    iconPamap.Load(iconPamapImage)
    Dim nodes As IEnumerator
    nodes = iconPamap.DocumentElement.ChildNodes.GetEnumerator
    Dim userNode As XmlElement
    While nodes.MoveNext
      userNode = DirectCast(nodes.Current, XmlElement)
      ' Matching is by substring, and the first element whose name contains the host wins.
      If userNode.GetAttribute("name").Contains(u.Host) Then
        Dim image As System.Drawing.Bitmap = DirectCast(Drawing.Image.FromFile(osPath(userNode.GetAttribute("path"))), System.Drawing.Bitmap)
        Return image
      End If
    End While
    Return Nothing
  End Function

  ''getIcon
  Private Function getIcon(gwb As GeckoWebBrowser) As Drawing.Icon
    ' showIcon_bmp returns Nothing when the icon file or a matching entry is missing. The window
    ' then keeps its default icon.
    Dim found As Bitmap = showIcon_bmp(gwb.Url.ToString())
    If found Is Nothing Then Return Nothing
    ' The favicon is scaled to 16×16 and made transparent before being turned into an icon handle.
    Dim image As Bitmap = found.GetThumbnailImage(16, 16, Nothing, IntPtr.Zero)
    image.MakeTransparent()
    Return Drawing.Icon.FromHandle(image.GetHicon())
  End Function

#End Region
#Region "btnOpen Center"

  ''btnOpenNew4
  Private Sub btnOpenNew4_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenNew4.Click
    ' The three open buttons differ only in which preview browser (gb1, gb2, gb3) is stored in
    ' My.Settings.CurrentGecko before frmYoutube is shown, with that browser's favicon as the form
    ' icon. Any failure is ignored.
    Try
      Dim form As New frmYoutube
      scBellanexBrowser.Panel1Collapsed = True
      My.Settings.CurrentGecko = gb1
      form.Icon = getIcon(gb1)
      form.Show()
    Catch
    End Try
  End Sub

  ''btnOpenNew5
  Private Sub btnOpenNew5_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenNew5.Click
    Try
      Dim form As New frmYoutube
      scBellanexBrowser.Panel1Collapsed = True
      My.Settings.CurrentGecko = gb2
      form.Icon = getIcon(gb2)
      form.Show()
    Catch
    End Try
  End Sub

  ''btnOpenNew6
  Private Sub btnOpenNew6_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenNew6.Click
    Try
      Dim form As New frmYoutube
      scBellanexBrowser.Panel1Collapsed = True
      My.Settings.CurrentGecko = gb3
      form.Icon = getIcon(gb3)
      form.Show()
    Catch
    End Try
  End Sub

  ''webUrlMost
  Private Sub webUrlMost()

    ' Fills lv4 with the current user's visited URLs whose visit count is 1–150, then navigates
    ' gb1. User names are compared after passing through dUserNameXml.
    Dim historyXMLDoc As New XmlDocument

    If File.Exists(historyXml) Then
      historyXMLDoc.Load(historyXml)
      lv4.Items.Clear()
      Dim nodes As IEnumerator
      nodes = historyXMLDoc.DocumentElement.ChildNodes.GetEnumerator
      Dim userNode As XmlElement

      While nodes.MoveNext
        userNode = DirectCast(nodes.Current, XmlElement)
        If dUserNameXml(userNode.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
          Dim times As Integer
          ' A missing or non-numeric count parses to 0 and so falls outside the accepted range.
          Integer.TryParse(userNode.GetAttribute("times"), times)
          If times <= 150 And times >= 1 Then
            listHistMost.Add(userNode.GetAttribute("url"))
          End If
        End If
      End While

      ' Reversing puts the last entries read from the file first, and lv4 is filled in that order.
      listHistMost.Reverse()
      For Each m As String In listHistMost
        lv4.Items.Add(m, showIcon_Int(m))
        ' The count is checked after each add, so at most 49 items are listed; for example, 60
        ' qualifying URLs give 49.
        If lv4.Items.Count = 49 Then Exit For
      Next

      ' With no qualifying history, a default search home page is listed and opened in gb1.
      If listHistMost.Count = 0 Then
        listHistMost.Add("https://www.google.com")
        lv4.Items.Add(listHistMost(0))
        gb1.Navigate(listHistMost(0))
      Else

        If listHistMost.Count >= 0 Then
          ' Each call opens the URL at position plusHis and advances it, so successive calls step
          ' through the list.
          gb1.Navigate(listHistMost(plusHis))
          plusHis += 1
        End If

      End If
    End If

    historyXMLDoc = Nothing
    MyGCCollect.largeObject()

  End Sub

#End Region

End Class
