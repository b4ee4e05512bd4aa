' Lets the user view and change a folder path kept in an XML settings file. It uses the shared
' system file when the current user setting is "sys", and otherwise a per-user file named after
' that user. On load the form sets the UI culture, translates its captions and copies the first
' attribute of the tenth child of the document root into the text box. Browse replaces that text
' from a folder picker. Change reloads the same file, writes the text back into that attribute and
' saves it; Escape closes the form.
Option Strict On
Option Explicit On


Imports System.Globalization
Imports System.Threading
Imports System.Resources
Imports System.Xml
Public Class frmChangeHomeURL
    Inherits System.Windows.Forms.Form

#Region "Declarations"
    ''' <summary>
    ''' Path of the shared settings file, used only when the current user setting is "sys".
    ''' </summary>
    Friend settingsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\settings.xml"
    Friend pathUser As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users"
    ''' <summary>
    ''' Shared by Load and Change; each handler calls Load again before use, so it holds whichever
    ''' file was read last.
    ''' </summary>
    Dim settings As New XmlDocument
#End Region

#Region "Functions"
    ''' <summary>
    ''' Looks up each caption by its English text as the resource key, so Load must set the UI
    ''' culture before calling this.
    ''' </summary>
    Private Sub translation()
        'form translation
        Dim manager As New System.Resources.ResourceManager("Bellanex.ChangeHomeURL", GetType(frmChangeHomeURL).Assembly)
        Me.Text = manager.GetString("Change download folder")
        btnChange.Text = manager.GetString("Change")
        btnClose.Text = manager.GetString("Cancel")
        lblFolder.Text = manager.GetString("Current folder:")
    End Sub
#End Region

#Region "Form events"
    Private Sub frmChangeHomeURL_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter goes through the Change button, so both paths share its empty-text check.
            btnChange.PerformClick()
        End If
    End Sub

    Private Sub frmChangeHomeURL_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Set current culture
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.CurrentCulture)
        'form translation
        translation()

        ' Index 9 is positional: the root needs at least ten child nodes and the tenth needs an
        ' attribute, or this throws, and inserting a node earlier in the file shifts which value
        ' is read.
        If My.Settings.CurrentUser = "sys" Then
            ' loads settings from xml file
            settings.Load(settingsXml)
            txtFolder.Text = settings.DocumentElement.ChildNodes(9).Attributes(0).Value
        Else
            settings.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
            txtFolder.Text = settings.DocumentElement.ChildNodes(9).Attributes(0).Value
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowse.Click
        Dim Fold As New FolderBrowserDialog
        If Fold.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtFolder.Text = Fold.SelectedPath
        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnChange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnChange.Click
        ' Empty text leaves the file untouched and the form open; text made only of spaces is
        ' still saved.
        If Not txtFolder.Text = "" Then
            ' changes the value of the download folder and saves the result in xml file
            If My.Settings.CurrentUser = "sys" Then
                ' Reloads the file so the write is applied to its current contents rather than to
                ' what Load read earlier.
                settings.Load(settingsXml)
                'download folder
                settings.DocumentElement.ChildNodes(9).Attributes(0).Value = txtFolder.Text
                settings.Save(settingsXml)
            Else
                ' Builds the same path as Load, so the file shown is the file rewritten.
                settings.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                settings.DocumentElement.ChildNodes(9).Attributes(0).Value = txtFolder.Text
                settings.Save(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
            End If
            Me.Close()
        End If
    End Sub

    Private Sub frmChangeHomeURL_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Me IsNot Nothing Then

            ' Disposes the form as it closes and hands it to MyGCCollect.collectMe, so this
            ' instance cannot be shown again.
            Me.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub
#End Region

End Class
