' A Windows Forms dialog that lists the text files in the user's cookie folder in a tree, shows a
' file's contents when it is clicked, and deletes one file or all of them after confirmation. It
' also reports a Gecko browser's connection security and shows another form's panel on a tab. Load
' sets the UI culture, moves frmSecureWeb's panel onto tp3, translates the form, fills the tree
' and wires hover colours on the close button. SelNode is set when a tree node is selected and is
' shared by the delete path and the context-menu toggle. The tab strip and header panel are
' custom-painted from the colour index in settings.
Imports System.IO
Imports System.Web
Imports Bellanex.MyGCCollect
Imports System.Threading
Imports System.Globalization
Imports System.Resources

Public Class frmCookieViewer
#Region "Variables"
    ''' <summary>
    ''' Holds the node from the last AfterSelect. DeleteCookie deletes the file path in its Tag,
    ''' then resets it to whatever the tree now reports as selected, which may be Nothing.
    ''' </summary>
    Dim SelNode As TreeNode
    ''' <summary>
    ''' Each string's English text is used as its key in the Bellanex.CookieViewer resources, and
    ''' the results overwrite t1 to t6. It must run before any prompt or security label is shown, so
    ''' both Load and getSecurityInfo call it first.
    ''' </summary>
    Friend Sub translation()
        Dim rs As New Resources.ResourceManager("Bellanex.CookieViewer", GetType(frmCookieViewer).Assembly)
        Me.Text = rs.GetString("Website Analyser")
        Me.btnDeleteALL.Text = rs.GetString("Delete all cookies")
        Me.btnDelete.Text = rs.GetString("Delete selected")
        Me.lblInfo.Text = rs.GetString("Cookie information (Read only)")
        Me.mnuDeleteCookie.Text = rs.GetString("Delete")
        t1 = rs.GetString("Are you sure you want to delete all cookies?") '"Are you sur you want to delete all cookies?"
        t2 = rs.GetString("Confrim delete") '"Confrim delete"
        t3 = rs.GetString("Are you sure you want to delete") '"Are you sur you want to delete"
        t4 = rs.GetString("Your connection to the server is encrypted") '"Your connection to the server is encrypted"
        t5 = rs.GetString("Your connection to the server is broken") '"Your connection to the server is broken"
        t6 = rs.GetString("Your connection to the server is unencrypted") '"Your connection to the server is unencrypted"
    End Sub
    ''' <summary>
    ''' These defaults are used only until translation replaces them.
    ''' </summary>
    Dim t1 As String = "Are you sur you want to delete all cookies?", _
        t2 As String = "Confrim delete", _
        t3 As String = "Are you sur you want to delete", _
        t4 As String = "Your connection to the server is encrypted", _
        t5 As String = "Your connection to the server is broken", _
        t6 As String = "Your connection to the server is unencrypted"

#End Region
    Private Sub frmClose_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' This reads gWb.Url.Host, so the browser must already have a URL. Each of the three known
    ''' security states gets its own message and colour.
    ''' </summary>
    Public Sub getSecurityInfo(ByVal gWb As Gecko.GeckoWebBrowser)
        translation()
        lblHostName.Text = gWb.Url.Host
        Select Case gWb.SecurityState
            Case Gecko.GeckoSecurityState.Secure
                lblEncrypt.Text = t4  '"Your connection to the server is encrypted"
                lblEncrypt.ForeColor = System.Drawing.Color.Green
            Case Gecko.GeckoSecurityState.Broken
                lblEncrypt.Text = t5 '"Your connection to the server is broken"
                lblEncrypt.ForeColor = System.Drawing.Color.Firebrick
            Case Gecko.GeckoSecurityState.Insecure
                lblEncrypt.Text = t6 '"Your connection to the server is unencrypted"
                lblEncrypt.ForeColor = System.Drawing.Color.Firebrick
            ' Any other state is shown as encrypted, in green.
            Case Else
                lblEncrypt.Text = t4 '"Your connection to the server is encrypted"
                lblEncrypt.ForeColor = System.Drawing.Color.Green
        End Select
    End Sub

    Private Sub frmCookieViewer_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' The culture is set before either translation call so that the resource lookups use it.
        ' CultureInfo throws if the saved name is not a valid culture.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.CurrentCulture)
        ' frmSV is created only to supply pnMajor. Adding that panel to tp3 reparents it, so
        ' loadInfo and translation run first and the panel arrives filled and translated.
        Dim frmSV As New frmSecureWeb
        frmSV.loadInfo()
        frmSV.lbCookies.Visible = False
        frmSV.btnClose.Visible = False
        frmSV.translation()
        tp3.Controls.Add(frmSV.pnMajor)
        translation()
        LoadCookies()
        paintB(btnClose)
    End Sub

#Region "Cookies"
    ''' <summary>
    ''' The tree is rebuilt from scratch. Each node shows the file name, and its Tag keeps the full
    ''' path that ViewCookie and DeleteCookie use later.
    ''' </summary>
    Friend Sub LoadCookies()
        tvCookies.Nodes.Clear()

        ' EndsWith is case-sensitive, so ".TXT" files are neither listed nor deleted. A system
        ' without a cookie folder (an empty path, as on Linux) lists none.
        If Not Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Cookies)) Then Return
        For Each ck As String In System.IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.Cookies))
            If ck.EndsWith(".txt") = True Then
                Dim cki As New FileInfo(ck)
                Dim tN As New TreeNode
                tN.Text = cki.Name
                tN.Tag = ck
                tN.ImageIndex = 0
                tN.SelectedImageIndex = 0
                tvCookies.Nodes.Add(tN)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Any read failure, such as a file deleted or locked meanwhile, is swallowed, and rtbCookies
    ''' keeps its previous text.
    ''' </summary>
    Private Sub ViewCookie(ByVal oNode As TreeNode)
        Try
            rtbCookies.LoadFile(oNode.Tag, RichTextBoxStreamType.PlainText)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub tvCookies_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvCookies.AfterSelect
        SelNode = e.Node
        btnDelete.Enabled = True

    End Sub
    ''' <summary>
    ''' The context menu stays disabled until some node has been selected at least once.
    ''' </summary>
    Private Sub tvCookies_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvCookies.Click
        If Not IsNothing(SelNode) = True Then
            cmCookies.Enabled = True
        Else
            cmCookies.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' A left click displays the file. Other buttons only select the node, so AfterSelect updates
    ''' SelNode before the context menu's Delete acts on it.
    ''' </summary>
    Private Sub tvCookies_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvCookies.NodeMouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ViewCookie(e.Node)
        Else
            tvCookies.SelectedNode = e.Node
        End If
    End Sub
    Private Sub mnuDeleteCookie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteCookie.Click
        DeleteCookie()
    End Sub
    ''' <summary>
    ''' The prompt names tvCookies.SelectedNode, while the file deleted is SelNode.Tag. Only Yes
    ''' deletes; No and Cancel do nothing. If File.Delete throws, the node stays in the tree and
    ''' frmExceptionMsg is shown.
    ''' </summary>
    Private Sub DeleteCookie()
        Try
            If IsNothing(SelNode) = False Then
                If MessageBox.Show(t3 & " " & Me.tvCookies.SelectedNode.Text & "?", t2, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    File.Delete(SelNode.Tag)
                    Me.tvCookies.SelectedNode.Remove()
                    ' After Remove, SelNode follows the tree's new selection, so another delete
                    ' targets that node.
                    SelNode = Me.tvCookies.SelectedNode
                End If
            End If
        Catch ex As Exception
            Dim x As New frmExceptionMsg
            x.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' The folder is scanned again instead of walking the tree, so any .txt file added since
    ''' LoadCookies is also deleted. If the folder is missing or a delete throws, the loop stops,
    ''' frmExceptionMsg appears, and the tree is not cleared even though some files may already be
    ''' gone.
    ''' </summary>
    Private Sub btnDeleteALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteALL.Click
        If MessageBox.Show(t1, t2, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Try
                For Each ck As String In System.IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.Cookies))
                    If ck.EndsWith(".txt") = True Then
                        File.Delete(ck)
                    End If
                Next
                Me.tvCookies.Nodes.Clear()
            Catch ex As Exception
                Dim x As New frmExceptionMsg
                x.ShowDialog()
            End Try
        End If
    End Sub
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteCookie()
    End Sub
    ''' <summary>
    ''' The form disposes itself while closing and is then handed to collectMe.
    ''' </summary>
    Private Sub frmCookieViewer_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me IsNot Nothing Then
            Me.Dispose()
            collectMe(Me)
        End If
    End Sub
#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#Region "visual Effects"
    ''' <summary>
    ''' This maps the colour index in settings to a pastel colour. For example, index 2 gives
    ''' (192,255,192). An index outside 0 to 3 returns the default Color, which is Color.Empty.
    ''' </summary>
    Private Function getNumberColor(ByVal i As Integer) As Color
        Select Case i
            Case 0
                getNumberColor = Color.FromArgb(224, 224, 224) 'Was Gray
            Case 1
                getNumberColor = Color.FromArgb(255, 224, 192) 'Was Orange
            Case 2
                getNumberColor = Color.FromArgb(192, 255, 192) 'Was Green
            Case 3
                getNumberColor = Color.FromArgb(192, 224, 255) 'Was Blue
        End Select
    End Function
    ''' <summary>
    ''' This is wired only for btnClose, in Load.
    ''' </summary>
    Private Sub paintB(ByVal b As Button)
        AddHandler b.MouseEnter, AddressOf bMouseEnter
        AddHandler b.MouseLeave, AddressOf bMouseLeave
    End Sub
    Private Sub bMouseEnter(sender As Object, e As System.EventArgs)
        DirectCast(sender, Button).BackColor = getNumberColor(My.Settings.numberColor)
    End Sub
    Private Sub bMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        DirectCast(sender, Button).BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' The selected tab is filled with the theme colour, gets white text and grows 2 pixels on each
    ''' side. Other tabs are white with theme-coloured text. For left or right tab alignment,
    ''' drawing is rotated about the tab's centre and the tab's width and height are swapped.
    ''' </summary>
    Private Sub tcSecurity_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tcSecurity.DrawItem
        Dim g As Graphics = e.Graphics
        Dim t As TabPage = tcSecurity.TabPages(e.Index)
        Dim r As Rectangle = tcSecurity.GetTabRect(e.Index)
        Dim FillBrush As New SolidBrush(Color.White)
        Dim TextBrush As New SolidBrush(getNumberColor(My.Settings.numberColor))
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        If (e.State And DrawItemState.Selected) <> 0 Then
            FillBrush.Color = getNumberColor(My.Settings.numberColor)
            TextBrush.Color = Color.White
            r.Inflate(2, 2)
        End If
        If (tcSecurity.Alignment = TabAlignment.Left Or tcSecurity.Alignment = TabAlignment.Right) Then
            Dim RotateAngle As Single = 90
            If tcSecurity.Alignment = TabAlignment.Left Then RotateAngle = 270
            ' Integer division is used here. For example, a left tab of 20x80 at (0,0) gets centre
            ' (10,40), is rotated 270 degrees and becomes the rectangle (-40,-10,80,20), so its
            ' text runs along the tab.
            Dim cp As New PointF(r.Left + (r.Width \ 2), r.Top + (r.Height \ 2))
            g.TranslateTransform(cp.X, cp.Y)
            g.RotateTransform(RotateAngle)
            r = New Rectangle(-(r.Height \ 2), -(r.Width \ 2), r.Height, r.Width)
        End If
        g.FillRectangle(FillBrush, r)
        g.DrawString(t.Text, e.Font, TextBrush, r, sf)
        ' The transform is reset so the next tab is drawn unrotated.
        g.ResetTransform()
        FillBrush.Dispose()
        TextBrush.Dispose()
        sf.Dispose()
    End Sub

#End Region
    ''' <summary>
    ''' Only an exact height of 80 expands the form. Any other height, including one the user
    ''' resized to, collapses it back to 80.
    ''' </summary>
    Private Sub btnShowHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowHide.Click
        If Me.Height = 80 Then
            Me.Height = 325
            btnShowHide.ImageIndex = 1
        Else
            Me.Height = 80
            btnShowHide.ImageIndex = 2
        End If
    End Sub

    ''' <summary>
    ''' This paints a vertical gradient at a 90 degree angle. It runs from the theme colour at the
    ''' top to white at 10% of the height, and stays white below that. The ColorBlend overrides the
    ''' two Gainsboro colours passed to the brush. A zero-size client area makes the brush
    ''' constructor throw, and the Catch swallows that.
    ''' </summary>
    Private Sub pnT_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnT.Paint
        Try
            Dim r As Rectangle = pnT.ClientRectangle
            Dim g As Graphics = e.Graphics
            Dim cb As New Drawing2D.ColorBlend
            Dim gp As New Drawing2D.GraphicsPath
            cb.Colors = New System.Drawing.Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
            cb.Positions = New Single() {0, 0.1!, 1}
            Dim lBrush As New Drawing2D.LinearGradientBrush(r, Color.Gainsboro, Color.Gainsboro, 90)
            lBrush.InterpolationColors = cb
            g.FillRectangle(lBrush, r)
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            lBrush.Dispose()
            gp.Dispose()
        Catch ex As Exception

        End Try

    End Sub
End Class
