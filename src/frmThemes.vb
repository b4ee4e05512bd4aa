''' <summary>
''' Lets the user pick a background for frmMain from six built-in pictures, a default picture, and
''' two user slots (pb7, pb8). Each pick asks for confirmation, sets frmMain's background stretched,
''' and passes the picture's number to getNumber. getNumber writes that number into the system
''' settings XML when CurrentUser is "sys", otherwise into the per-user XML, and then calls
''' frmMain.LoadBackGround. A user slot counts as filled when its pixels differ from
''' My.Resources.Nuevo; its picture is kept in a per-user PNG that Load reads back and Restore
''' deletes. picture maps the same numbers back to images.
''' </summary>
Public Class frmThemes
    Dim tempAdd1 As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\" & My.Settings.CurrentUser & "pic1.png"
    Dim tempAdd2 As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\" & My.Settings.CurrentUser & "pic2.png"
    ''' <summary>
    ''' One document is shared by every getNumber call, which reloads it from disk each time before
    ''' editing.
    ''' </summary>
    Dim settings As New Xml.XmlDocument
    Dim setXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\settings.xml"
    Dim userSetXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users\" & My.Settings.CurrentUser & "Load.xml"
    ''' <summary>
    ''' The English defaults are replaced in translation, and the text is reused as the prompt of
    ''' every picker and in Restore's error box.
    ''' </summary>
    Dim mText As String = "Are you sure you want to change to this image?"
    Dim mTitle As String = "Image: Added by the user"

    ''' <summary>
    ''' Strings come from the Bellanex.Themes resources for the current UI culture, so Load sets
    ''' that culture before calling this.
    ''' </summary>
    Private Sub translation()
        'Translation 
        Dim rm As Resources.ResourceManager = New Resources.ResourceManager("Bellanex.Themes", GetType(frmThemes).Assembly)
        ' GetString returns Nothing for a key missing from Bellanex.Themes, which leaves that text
        ' empty.
        btnBackDefault.Text = rm.GetString("Default background")
        btnRestore.Text = rm.GetString("Restore")
        btnSave.Text = rm.GetString("Save")
        mText = rm.GetString("Are you sure you want to change to this image?")
        mTitle = rm.GetString("Image: Added by the user")
        Me.Text = rm.GetString("Select program background")
    End Sub

    ''' <summary>
    ''' The slot works in two modes. While it still shows Nuevo, a click opens a file dialog.
    ''' Setting ImageLocation loads the chosen file, so the next click takes the apply branch under
    ''' number 7.
    ''' </summary>
    Private Sub pb7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pb7.Click
        If AreDifImage(pb7.Image, My.Resources.Nuevo) Then
            If MessageBox.Show(mText, mTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                frmMain.BackgroundImage = pb7.Image
                frmMain.BackgroundImageLayout = ImageLayout.Stretch

                ' An existing pic1.png is kept as it is here; only btnSave overwrites it.
                If Not IO.File.Exists(tempAdd1) Then
                    pb7.Image.Save(osPath(tempAdd1))
                End If

                If My.Settings.CurrentUser = "sys" Then
                    getNumber(setXml, 7)
                Else
                    getNumber(userSetXml, 7)
                End If

                Me.Close()
            End If
        Else
            Dim pic As New OpenFileDialog
            ' The first filter entry combines all four extensions and is the one selected when the
            ' dialog opens.
            pic.Filter = "PNG (*.png), Bitmaps (*.bmp), GIFs (*.gif), JPEGs (*.jpg)|*.bmp;*.gif;*.jpg;*.png|PNGs (*.png)|*.png|Bitmaps (*.bmp)|*.bmp|GIFs (*.gif)|*.gif|JPEGs (*.jpg)|*.jpg"
            pic.CheckFileExists = True
            If pic.ShowDialog = Windows.Forms.DialogResult.OK Then
                pb7.ImageLocation = pic.FileName
            End If
        End If
    End Sub

    ''' <summary>
    ''' This mirrors pb7_Click for the second slot, with tempAdd2 and number 8.
    ''' </summary>
    Private Sub pb8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pb8.Click
        If AreDifImage(pb8.Image, My.Resources.Nuevo) Then
            If MessageBox.Show(mText, mTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                frmMain.BackgroundImage = pb8.Image
                frmMain.BackgroundImageLayout = ImageLayout.Stretch

                If Not IO.File.Exists(tempAdd2) Then
                    pb8.Image.Save(osPath(tempAdd2))
                End If

                If My.Settings.CurrentUser = "sys" Then
                    getNumber(setXml, 8)
                Else
                    getNumber(userSetXml, 8)
                End If

                Me.Close()
            End If
        Else
            Dim pic As New OpenFileDialog
            pic.Filter = "PNG (*.png), Bitmaps (*.bmp), GIFs (*.gif), JPEGs (*.jpg)|*.bmp;*.gif;*.jpg;*.png|PNGs (*.png)|*.png|Bitmaps (*.bmp)|*.bmp|GIFs (*.gif)|*.gif|JPEGs (*.jpg)|*.jpg"
            pic.CheckFileExists = True
            If pic.ShowDialog = Windows.Forms.DialogResult.OK Then
                pb8.ImageLocation = pic.FileName
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each slot that no longer matches Nuevo is written out, replacing any earlier file, and the
    ''' form stays open.
    ''' </summary>
    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If AreDifImage(pb7.Image, My.Resources.Nuevo) Then
            pb7.Image.Save(osPath(tempAdd1))
        End If

        If AreDifImage(pb8.Image, My.Resources.Nuevo) Then
            pb8.Image.Save(osPath(tempAdd2))
        End If
    End Sub

    ''' <summary>
    ''' Returns True if the two bitmaps differ in size or in any pixel. Both arguments must be
    ''' non-Nothing Bitmaps, since DirectCast throws otherwise.
    ''' </summary>
    Function AreDifImage(ByVal I1 As System.Drawing.Image, ByVal I2 As System.Drawing.Image) As Boolean
        Dim B1 As Bitmap = DirectCast(I1, Bitmap), B2 As Bitmap = DirectCast(I2, Bitmap)
        ' A size mismatch decides the result without reading any pixels.
        If B1.Width <> B2.Width OrElse B1.Height <> B2.Height Then
            AreDifImage = True
            Exit Function
        End If
        ' Pixels are compared column by column, and the first difference returns at once. Two
        ' equal 100x100 images cost 10,000 GetPixel pairs. B2.Height equals B1.Height at this
        ' point.
        For i = 0 To B1.Width - 1
            For j = 0 To B2.Height - 1
                If B1.GetPixel(i, j) <> B2.GetPixel(i, j) Then
                    AreDifImage = True
                    Exit Function
                End If
            Next j
        Next i
        AreDifImage = False
    End Function

    ''' <summary>
    ''' Compares by object reference, unlike AreDifImage's pixel test. It returns False only when
    ''' img is the very object Nuevo returned here, and Nothing yields True.
    ''' </summary>
    Private Function howImage(ByVal img As Image) As Boolean
        Dim nImg As Image = My.Resources.Nuevo
        If img IsNot Nothing Then
            If img Is nImg Then
                Return False
            Else
                Return True
            End If
        End If
        Return True
    End Function

    Private Sub frmThemes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without changing the background.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmThemes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The culture must be set before translation() so the ResourceManager picks the matching
        ' strings.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
        ' Saved user pictures are reloaded into their slots, so AreDifImage then treats those
        ' slots as filled.
        If IO.File.Exists(tempAdd1) Then
            pb7.ImageLocation = osPath(tempAdd1)
        End If
        If IO.File.Exists(tempAdd2) Then
            pb8.ImageLocation = osPath(tempAdd2)
        End If
    End Sub

    ''' <summary>
    ''' Resetting both slots to Nuevo makes their next click open the file dialog again. The number
    ''' stored in the settings XML is left unchanged.
    ''' </summary>
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        pb7.Image = My.Resources.Nuevo
        pb8.Image = My.Resources.Nuevo
        Try
            ' frmMain's background is cleared only when a user file existed and is about to be
            ' deleted.
            If System.IO.File.Exists(tempAdd1) Then
                frmMain.BackgroundImage = Nothing
                System.IO.File.Delete(tempAdd1)
            End If
            If System.IO.File.Exists(tempAdd2) Then
                frmMain.BackgroundImage = Nothing
                System.IO.File.Delete(tempAdd2)
            End If
        Catch ex As Exception
            ' Any exception from the deletions lands here. If the first delete fails, the second
            ' one is skipped.
            MessageBox.Show(mText, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Built-in pickers 1 to 6 share this pattern and differ only in the picture box, the title and
    ''' the number stored.
    ''' </summary>
    Private Sub pb1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb1.Click
        If MessageBox.Show(mText, "Image: Sun", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            frmMain.BackgroundImage = pb1.Image
            frmMain.BackgroundImageLayout = ImageLayout.Stretch

            ' The user "sys" writes to the shared settings file, and every other user writes to
            ' their own Load.xml.
            If My.Settings.CurrentUser = "sys" Then
                getNumber(setXml, 1)
            Else
                getNumber(userSetXml, 1)
            End If
            Me.Close()
        End If
    End Sub

    Private Sub pb2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb2.Click
        If MessageBox.Show(mText, "Image: Violet", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            frmMain.BackgroundImage = pb2.Image
            frmMain.BackgroundImageLayout = ImageLayout.Stretch

            If My.Settings.CurrentUser = "sys" Then
                getNumber(setXml, 2)
            Else
                getNumber(userSetXml, 2)
            End If
            Me.Close()
        End If
    End Sub

    Private Sub pb3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb3.Click
        If MessageBox.Show(mText, "Image: Blue", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            frmMain.BackgroundImage = pb3.Image
            frmMain.BackgroundImageLayout = ImageLayout.Stretch

            If My.Settings.CurrentUser = "sys" Then
                getNumber(setXml, 3)
            Else
                getNumber(userSetXml, 3)
            End If
            Me.Close()
        End If
    End Sub

    Private Sub pb4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb4.Click
        If MessageBox.Show(mText, "Image: Light", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            frmMain.BackgroundImage = pb4.Image
            frmMain.BackgroundImageLayout = ImageLayout.Stretch

            If My.Settings.CurrentUser = "sys" Then
                getNumber(setXml, 4)
            Else
                getNumber(userSetXml, 4)
            End If
            Me.Close()
        End If
    End Sub

    Private Sub pb5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb5.Click
        If MessageBox.Show(mText, "Image: Light green", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            frmMain.BackgroundImage = pb5.Image
            frmMain.BackgroundImageLayout = ImageLayout.Stretch

            If My.Settings.CurrentUser = "sys" Then
                getNumber(setXml, 5)
            Else
                getNumber(userSetXml, 5)
            End If
            Me.Close()
        End If
    End Sub

    Private Sub pb6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb6.Click
        If MessageBox.Show(mText, "Image: View", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            frmMain.BackgroundImage = pb6.Image
            frmMain.BackgroundImageLayout = ImageLayout.Stretch

            If My.Settings.CurrentUser = "sys" Then
                getNumber(setXml, 6)
            Else
                getNumber(userSetXml, 6)
            End If
            Me.Close()
        End If
    End Sub

    Private Sub btnBackDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackDefault.Click
        ' The default picture is stored as 0, which picture() maps back to white_bg1 through Case
        ' Else.
        If MessageBox.Show(mText, "Image: Default", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            frmMain.BackgroundImage = My.Resources.white_bg1
            frmMain.BackgroundImageLayout = ImageLayout.Stretch

            If My.Settings.CurrentUser = "sys" Then
                getNumber(setXml, 0)
            Else
                getNumber(userSetXml, 0)
            End If
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Stores imgNumber as text in the first attribute of the root element's fourth child (index
    ''' 3), then saves. With 5 the attribute becomes "5". The root needs at least four children, the
    ''' fourth with an attribute, or this throws. If the file is missing, nothing is written and
    ''' LoadBackGround isn't called, though the caller has already set frmMain's background.
    ''' </summary>
    Private Sub getNumber(ByVal xmlFile As String, ByVal imgNumber As Integer)
        If IO.File.Exists(xmlFile) Then
            settings.Load(xmlFile)
            settings.DocumentElement.ChildNodes(3).Attributes(0).Value = CStr(imgNumber)
            settings.Save(xmlFile)
            frmMain.LoadBackGround(imgNumber)
        End If
    End Sub

    ''' <summary>
    ''' The picture stored under a number (frmMain reads it at start-up): 0 the default background,
    ''' 1 to 6 the built-in ones, 7 and 8 the user's own; Nothing when a user picture was removed.
    ''' </summary>
    Friend Function picture(ByVal imgNumber As Integer) As Image
        ' The path is chosen before the Select; it is used only under Case 7, 8, where 8 falls to
        ' tempAdd2.
        Dim userPic As String = If(imgNumber = 7, tempAdd1, tempAdd2)
        Select Case imgNumber
            Case 1
                Return pb1.Image
            Case 2
                Return pb2.Image
            Case 3
                Return pb3.Image
            Case 4
                Return pb4.Image
            Case 5
                Return pb5.Image
            Case 6
                Return pb6.Image
            Case 7, 8
                If Not IO.File.Exists(userPic) Then Return Nothing
                ' The file is read into memory so the Image doesn't hold it open, which lets
                ' Restore delete it later. The stream stays undisposed because GDI+ needs it for
                ' the image's lifetime.
                Return Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(userPic)))
            Case Else
                ' Zero and any out-of-range number, such as 9 or -1, fall back to the default
                ' picture.
                Return My.Resources.white_bg1
        End Select
    End Function

End Class
