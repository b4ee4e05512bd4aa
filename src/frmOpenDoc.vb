' Lets the user choose an HTML or HTM file and shows its markup in the main window's current
' browser, then closes. The OK button and the Enter key in the path box both read the file at the
' typed path and pass the text to LoadHtml. On load, the UI culture is set from getCurrentCulture
' before translation fills the labels, so resource lookups follow the chosen language.
Imports System.Globalization
Imports System.Threading
Imports System.IO
Imports System.Resources

Public Class frmOpenDoc

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' The filter offers two entries, one for .html and one for .htm, so only one extension is
        ' listed at a time.
        Dim fDialog As New OpenFileDialog()
        fDialog.Filter = "Html file(*.html)|*.html|Htm file(*.htm)|*.htm"
        If fDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtPath.Text = fDialog.FileName
        End If
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' An empty path does nothing and keeps the dialog open; otherwise the whole file is read
        ' as one string and handed to the browser.
        If txtPath.Text <> String.Empty Then
            Dim myHtml As String = File.ReadAllText(txtPath.Text)
            frmMain.getCurrentBrowser().LoadHtml(myHtml)
            Me.Close()
        End If
    End Sub

    Private Sub txtPath_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPath.KeyDown
        ' Enter in the path box does the same as the OK button.
        If e.KeyCode = Keys.Enter AndAlso txtPath.Text <> String.Empty Then
            Dim myHtml As String = File.ReadAllText(txtPath.Text)
            frmMain.getCurrentBrowser().LoadHtml(myHtml)
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub frmOpenDoc_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' With CultureSystem on, the thread culture's language prefix picks one of three supported
    ''' locales and saves it: "es-MX" becomes "es-AR", and "de-DE" falls through to "en-US". With it
    ''' off, the saved CurrentCulture is returned unchanged.
    ''' </summary>
    Private Function getCurrentCulture() As String
        Dim locale As String = Thread.CurrentThread.CurrentCulture.Name
        If My.Settings.CultureSystem Then
            If locale.StartsWith("fr") Then
                locale = "fr-FR"
                My.Settings.CurrentCulture = locale
            ElseIf locale.StartsWith("es") Then
                locale = "es-AR"
                My.Settings.CurrentCulture = locale
            ElseIf locale.StartsWith("en") Then
                locale = "en-US"
                My.Settings.CurrentCulture = locale
            Else
                locale = "en-US"
                My.Settings.CurrentCulture = locale
            End If
        Else
            locale = My.Settings.CurrentCulture
        End If

        Return locale
    End Function

    Private Sub frmOpenDoc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The UI culture must be set before translation runs, because ResourceManager picks the
        ' language from CurrentUICulture.
        Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(getCurrentCulture)
        translation()
    End Sub

    Private Sub translation()
        ' Resource keys are the English texts themselves, looked up in the Bellanex.OpenDoc
        ' resources of this assembly.
        Dim rm As New ResourceManager("Bellanex.OpenDoc", GetType(frmOpenDoc).Assembly)
        Me.btnOk.Text = rm.GetString("OK")
        Me.txtDescription.Text = rm.GetString("Open a HTML file in the browser")
        Me.lblOpen.Text = rm.GetString("Open:")
        Me.Text = rm.GetString("Open file from Internet")
    End Sub

    Private Sub frmOpenDoc_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Me IsNot Nothing Then
            Me.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub
End Class
