Imports System.IO
Imports System.Resources
Imports System.Xml

''' <summary>
''' Adds a search engine for the current user to Data\Sys\SearchEngine.xml, in the layout of
''' frmMain.LoadSearchEngine: &lt;providers&gt;&lt;engine url name UserName/&gt;, where url is the
''' address the search text is appended to and UserName is My.Settings.CurrentUser encrypted by
''' frmMain.Encrypt with key "outp9073" ("sys" = no one logged in). An engine of the same name for
''' the same user gets the new address. Closes with DialogResult.OK once saved; the callers refill
''' their engine lists.
''' </summary>
Public Class frmAddEngine
    Friend EngineXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\SearchEngine.xml"

    Dim t1 As String = "Enter a name for the search engine."
    Dim t2 As String = "Enter the search address. It must start with http:// or https://."

    Private Sub frmAddEngine_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Threading.Thread.CurrentThread.CurrentUICulture = New Global.System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        Catch ex As Global.System.Globalization.CultureNotFoundException
        End Try
        translation()
    End Sub

    Private Sub translation()
        Dim rm As New ResourceManager("Bellanex.AddEngine", GetType(frmAddEngine).Assembly)
        Me.Text = rm.GetString("Add search engine")
        lblName.Text = rm.GetString("Name:")
        lblUrl.Text = rm.GetString("Search address:")
        lblHint.Text = rm.GetString("The search text is added at the end, e.g. https://www.example.com/search?q=")
        btnAdd.Text = rm.GetString("Add")
        btnCancel.Text = rm.GetString("Cancel")
        t1 = rm.GetString("Enter a name for the search engine.")
        t2 = rm.GetString("Enter the search address. It must start with http:// or https://.")
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim name As String = txtName.Text.Trim()
        Dim url As String = txtUrl.Text.Trim()
        Dim address As Uri = Nothing
        If name = "" Then
            MessageBox.Show(t1, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtName.Focus()
        ElseIf Not (url.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse url.StartsWith("https://", StringComparison.OrdinalIgnoreCase)) _
            OrElse Not Uri.TryCreate(url, UriKind.Absolute, address) OrElse address.Host = "" Then
            MessageBox.Show(t2, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtUrl.Focus()
        Else
            saveEngine(name, url)
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>Adds the engine for the current user, or gives the user's engine of that name the new address.</summary>
    Friend Sub saveEngine(name As String, url As String)
        Dim doc As New XmlDocument
        doc.XmlResolver = Nothing
        If File.Exists(EngineXml) Then
            doc.Load(EngineXml)
        Else
            doc.AppendChild(doc.CreateElement("providers"))
        End If
        ' ECB gives the same text for the same name, so entries compare encrypted.
        Dim user As String = frmMain.Encrypt(My.Settings.CurrentUser, "outp9073")
        Dim engine As XmlElement = doc.DocumentElement.ChildNodes.OfType(Of XmlElement)().
            FirstOrDefault(Function(x) x.GetAttribute("UserName") = user AndAlso x.GetAttribute("name") = name)
        If engine Is Nothing Then
            engine = doc.CreateElement("engine")
            doc.DocumentElement.AppendChild(engine)
        End If
        engine.SetAttribute("url", url)
        engine.SetAttribute("name", name)
        engine.SetAttribute("UserName", user)
        doc.Save(EngineXml)
    End Sub
End Class
