Imports System.IO
Imports System.Resources
Imports System.Xml

''' <summary>
''' Adds a search engine for the current user to Data\Sys\SearchEngine.xml, in the layout of
''' frmMain.LoadSearchEngine: &lt;providers&gt;&lt;engine url name UserName/&gt;, where url is the
''' address the search text is appended to and UserName is My.Settings.CurrentUser encrypted by
''' frmMain.Encrypt with key "outp9073" ("sys" = no one logged in). Closes with DialogResult.OK
''' once saved; the callers refill their engine lists.
''' </summary>
Public Class frmAddEngine
    Friend EngineXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\SearchEngine.xml"

    Private Sub frmAddEngine_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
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
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim doc As New XmlDocument
        If File.Exists(EngineXml) Then
            doc.Load(EngineXml)
        Else
            doc.AppendChild(doc.CreateElement("providers"))
        End If
        Dim engine As XmlElement = doc.CreateElement("engine")
        engine.SetAttribute("url", txtUrl.Text)
        engine.SetAttribute("name", txtName.Text)
        engine.SetAttribute("UserName", frmMain.Encrypt(My.Settings.CurrentUser, "outp9073"))
        doc.DocumentElement.AppendChild(engine)
        doc.Save(EngineXml)
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
