Imports System.Text
Imports System.Security.Cryptography
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.ServiceModel
Imports System.Windows.Forms.DataVisualization
Imports System.Runtime.InteropServices

''' <summary>
''' Log-in form that checks a typed user name and password against an XML file of user records, then
''' restarts the main executable as that user. Each record's attributes are TripleDES-encrypted and
''' Base64-encoded. Encrypt and Decrypt share one TripleDESCryptoServiceProvider whose key is
''' derived again from an MD5 digest of a key string on every call, so each call stands alone. On
''' load the UI culture is taken from settings before translation() replaces the captions and the
''' default English message fields. A successful log-in or a log-out writes CurrentUser to
''' My.Settings, saves it, starts bellanex.exe from the current directory and kills this process.
''' </summary>
Public Class frmLogIn
    ''' <summary>
    ''' Each child element of the root in this file is read as one user, with encrypted UserName and
    ''' Pw attributes; if the file is missing, the log-in button does nothing.
    ''' </summary>
    Friend fileName As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\UsersSessions.xml"
    ' Create DES objects.
    Dim DES As New TripleDESCryptoServiceProvider
    ''' <summary>
    ''' Shared by every MD5Hash call; it only produces the 16-byte digest used as the TripleDES key,
    ''' a length TripleDES accepts as a two-part key.
    ''' </summary>
    Dim MD5 As New MD5CryptoServiceProvider
    ''' <summary>
    ''' These are English defaults; translation() overwrites these four fields with the resource
    ''' strings for the current UI culture.
    ''' </summary>
    Dim UserPw As String = "User or password wrong"
    Dim UserRemv As String = "User doesn't exist or it was removed"
    Dim WelCUser As String = "Welcome user "
    Dim logIn As String = "Log in"

    ' generate md5 hash for encryption
    Function MD5Hash(value As String) As Byte()
        ' ASCII encoding turns each non-ASCII character into '?', so such characters in a key
        ' string all hash alike.
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function

    ' plain text to encrypted text
    Function Encrypt(StringImput As String, Keys As String) As String
        ' Key and Mode are set on the shared provider on every call, so Encrypt and Decrypt can be
        ' mixed with different keys; ECB takes no IV, so the same input and key always give the
        ' same output.
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(StringImput)
        ' Input is padded up to whole 8-byte blocks before Base64; for example a 5-byte name
        ' becomes one 8-byte block, which is 12 Base64 characters.
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    'encrypted text to plain text
    Function Decrypt(EncryptedString As String, Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        ' Text that is not Base64, or ciphertext made with another key, throws here or in
        ' TransformFinalBlock; the callers rely on an enclosing Try to report it.
        Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)
        Return Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function


    'translate gui
    Private Sub translation()
        ' GetString resolves against the CurrentUICulture set in frmLogIn_Load, so translation()
        ' must run after that assignment.
        Dim rm As New Resources.ResourceManager("Bellanex.LogIn", GetType(frmLogIn).Assembly)
        Me.btnLogin.Text = rm.GetString("Log in")
        Me.ll1.Text = rm.GetString("Create user")
        Me.lblpw.Text = rm.GetString("Password:")
        Me.lblUser.Text = rm.GetString("User:")
        Me.lblDescription.Text = rm.GetString("Enter an user to log in")
        Me.WelCUser = rm.GetString("Welcome user")
        Me.UserPw = rm.GetString("User or password wrong")
        Me.UserRemv = rm.GetString("User doesn't exist or it was removed")
        Me.Text = rm.GetString("Log in")

        Me.logIn = rm.GetString("Log in")
        Me.llImport.Text = rm.GetString("Import/Export User")
        Me.llCloseS.Text = rm.GetString("Log out")
    End Sub

    'encript and decript user name inside the usersSession.XML file 
    Private Function eUserNameXml(ByVal userName As String) As String
        ' Both directions use the same fixed key string; a record written with any other key will
        ' not decrypt back to the typed name.
        Dim enc As String = Me.Encrypt(userName, "outp9073")
        Return enc
    End Function

    Private Function dUserNameXml(ByVal userName As String) As String
        Dim dec As String = Me.Decrypt(userName, "outp9073")
        Return dec
    End Function

    Private Sub btnLogin_Click(sender As System.Object, e As System.EventArgs) Handles btnLogin.Click
        ' If exactly one field is empty nothing happens; both filled, or both empty, go on to the
        ' file lookup.
        If txtUser.Text = "" Xor txtPassword.Text = "" Then
        Else
            Try
                Dim xmlDoc As New System.Xml.XmlDocument
                If IO.File.Exists(fileName) Then
                    xmlDoc.Load(fileName)
                    ' Records are scanned in document order, and the first one whose decrypted
                    ' name equals the typed text decides the outcome; if no record matches, no
                    ' message is shown.
                    For Each usr As System.Xml.XmlElement In xmlDoc.DocumentElement.ChildNodes
                        'desencript username
                        Dim us As String = Me.dUserNameXml(usr.GetAttribute("UserName"))

                        ' String.Equals here is ordinal and case-sensitive.
                        If us.Equals(txtUser.Text) Then
                            ' The password is decrypted with a different key from the one used for
                            ' the user name.
                            Dim pw As String = Me.Decrypt(usr.GetAttribute("Pw"), "pdxu9875")
                            If us.Equals(txtUser.Text) AndAlso pw.Equals(txtPassword.Text) Then
                                Try
                                    My.Settings.CurrentUser = txtUser.Text
                                    ' Saved before the restart so that the new process reads this
                                    ' user from settings.
                                    My.Settings.Save()
                                    MessageBox.Show(Me.WelCUser & " " & My.Settings.CurrentUser, Me.logIn, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                                    Process.Start(Path.Combine(Environment.CurrentDirectory, "bellanex.exe"))
                                    ' Ends this process at once, without the normal form-closing
                                    ' path.
                                    Process.GetCurrentProcess().Kill()
                                    Me.Cursor = System.Windows.Forms.Cursors.Default
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message, ex.Source)
                                End Try
                            Else
                                ' A wrong password for a found name stops the scan.
                                MessageBox.Show(Me.UserPw, Me.logIn, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                        End If
                    Next
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, ex.Source)
            End Try
        End If

    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter goes through PerformClick, so it passes the same checks as clicking the button.
        If e.KeyCode = Keys.Enter Then
            btnLogin.PerformClick()
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub ll1_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ll1.LinkClicked
        ' The management form is shown modeless before this one closes.
        Dim manageUsers As New Bellanex.frmMangeUser()
        With manageUsers
            .StartPosition = FormStartPosition.CenterScreen
            .TopMost = True
            .Show()
        End With
        Me.Close()
    End Sub


    Private Sub frmLogIn_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' The CurrentCulture setting must hold a name that CultureInfo accepts; otherwise the
        ' constructor throws and loading stops.
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
    End Sub

    Private Sub frmLogIn_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not (Me Is Nothing) Then
            ' Disposes the form from inside its own closing event, then passes it to
            ' MyGCCollect.collectMe.
            Me.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub

    Private Sub pnB_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnB.Paint
        Try
            Dim gradientRect As Rectangle = e.ClipRectangle
            Dim clrBlnd As New ColorBlend()

            Dim graphergb As New GraphicsPath
            ' With a 90-degree angle the blend runs top to bottom: white for the top 80% of the
            ' painted area, fading to the accent colour at the bottom edge. A zero-height clip
            ' makes the brush constructor throw, and the empty Catch absorbs that.
            clrBlnd.Colors = {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
            clrBlnd.Positions = {0.0F, 0.8F, 1.0F}
            Dim gradientBrush As New LinearGradientBrush(gradientRect, Color.Gainsboro, Color.Gainsboro, 90.0F)
            gradientBrush.InterpolationColors = clrBlnd
            e.Graphics.FillRectangle(gradientBrush, gradientRect)
            e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        Catch ex As Exception

        End Try

    End Sub

    Private Function getNumberColor(ByVal i As Integer) As Color
        Dim csgoColor As Color
        ' Indexes 0 to 3 pick the accent colour; any other value returns the default Color, which
        ' is Color.Empty.
        Select Case (i)
            Case 0
                csgoColor = Color.FromArgb(224, 224, 224)
            Case 1
                csgoColor = Color.FromArgb(255, 224, 192)
            Case 2
                csgoColor = Color.FromArgb(192, 255, 192)
            Case 3
                csgoColor = Color.FromArgb(192, 224, 255)
        End Select
        Return csgoColor
    End Function

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub frmLogIn_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim gradientRect As Rectangle = e.ClipRectangle
        Dim clrBlnd As New ColorBlend()

        Dim graphics As New GraphicsPath
        ' The reverse of the panel: accent colour at the top, fading to white by 10% of the
        ' height, then white to the bottom.
        clrBlnd.Colors = {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
        clrBlnd.Positions = {0.0F, 0.1F, 1.0F}
        Dim gradientBrush As New LinearGradientBrush(gradientRect, Color.Gainsboro, Color.Gainsboro, 90.0F)
        gradientBrush.InterpolationColors = clrBlnd
        e.Graphics.FillRectangle(gradientBrush, gradientRect)
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality

    End Sub

    Private Sub llImport_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llImport.LinkClicked
        Dim userImport As New frmUserImportExport()
        Me.Hide()
        ' The dialog is modal; this form stays hidden while it is open.
        userImport.ShowDialog()

    End Sub

    Private Sub btnLogin_MouseEnter(sender As System.Object, e As System.EventArgs) Handles btnLogin.MouseEnter
        ' Hovering shows the accent colour; MouseLeave restores Transparent.
        Me.btnLogin.BackColor = getNumberColor(My.Settings.numberColor)
    End Sub

    Private Sub btnLogin_MouseLeave(sender As Object, e As System.EventArgs) Handles btnLogin.MouseLeave
        Me.btnLogin.BackColor = Color.Transparent
    End Sub

    Private Sub btnClose_MouseEnter(sender As Object, e As System.EventArgs) Handles btnClose.MouseEnter
        Me.btnClose.BackColor = getNumberColor(My.Settings.numberColor)
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As System.EventArgs) Handles btnClose.MouseLeave
        Me.btnClose.BackColor = Color.Transparent
    End Sub



    Private Sub llCloseS_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llCloseS.LinkClicked
        ' Log-out stores the literal "sys" as the current user, then saves and restarts the
        ' executable the same way a successful log-in does.
        My.Settings.CurrentUser = "sys"
        My.Settings.Save()
        Process.Start(Path.Combine(Environment.CurrentDirectory, "bellanex.exe"))
        Process.GetCurrentProcess().Kill()
    End Sub



End Class
