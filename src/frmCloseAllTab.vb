' Shows a dialog that asks whether to close the current tab, close all tabs or cancel, with a
' "don't ask again" checkbox stored in an XML file. On load it sets the thread's UI culture,
' applies translated captions, and then reads the checkbox state from the system settings file for
' user "sys" or from the user's own Load.xml. Toggling the checkbox writes the new state back to
' the same attribute of the same file. The close-current button hands the work to frmMain, while
' close-all opens frmAds and hides this dialog.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Resources
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Text

Public Class frmCloseAllTab

#Region "Declarations"
    Dim pathUser As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users"
    Dim settingsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\settings.xml"
    ''' <summary>
    ''' Shared by the load and checkbox handlers, and each Load call replaces its whole content.
    ''' </summary>
    Dim doc As New XmlDocument
#End Region

#Region "Translation"
    Private t1 As String = "One than more tab is opened"
    Private t2 As String = "Do you want to close all tabs or current?"
    ''' <summary>
    ''' Resource keys are the English texts themselves, so the t1 and t2 defaults are replaced with
    ''' the culture's strings.
    ''' </summary>
    Private Sub translation()
        Dim resources As New ResourceManager("Bellanex.CloseAllTab", GetType(frmCloseAllTab).Assembly)

        Me.Text = resources.GetString("Close tabs")
        t1 = resources.GetString("One than more tab is opened")
        t2 = resources.GetString("Do you want to close all tabs or current?")
        cb1.Text = resources.GetString("Don't ask me again")
        btnCloseCurrent.Text = resources.GetString("Close current")
        btnCloseAll.Text = resources.GetString("Close all")
        btnClose.Text = resources.GetString("Cancel")
    End Sub
#End Region

    Private Sub frmCloseAllTab_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmCloseAllTab_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '---------- Sets the UI culture of the current thread at run-time ----------           
        Thread.CurrentThread.CurrentUICulture =
            New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        ' basically the previous statement makes available for this thread the resources for the specific culture 
        translation()
        textBox1.Text = t1 + vbCrLf + t2
        ' With no resolver, external resources referenced by the XML are not fetched while
        ' loading.
        doc.XmlResolver = Nothing

        Try
            If My.Settings.CurrentUser = "sys" Then
                If File.Exists(settingsXml) Then
                    doc.Load(settingsXml)
                    ' The flag is the first attribute of the root's eighth child, and its text is
                    ' converted implicitly, so "True" checks the box. A missing node or an
                    ' unconvertible value throws and is caught below. Changing Checked here also
                    ' raises CheckedChanged, which saves the file again.
                    cb1.Checked = doc.DocumentElement.ChildNodes.Item(7).Attributes.Item(0).Value
                End If
            Else
                If File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Load.xml") Then
                    doc.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                    cb1.Checked = doc.DocumentElement.ChildNodes.Item(7).Attributes.Item(0).Value
                End If
            End If
        Catch ex As Exception
            ' On any load failure the checkbox keeps its designer state.
            MessageBox.Show(ex.Message, ex.Source)
            Exit Sub
        End Try
    End Sub

    Private Sub btnCloseCurrent_Click(sender As Object, e As EventArgs) Handles btnCloseCurrent.Click
        ' When getSelectedBrowser is true, the selected tab of the centre control is closed;
        ' otherwise the selected tab of the side control is closed.
        If frmMain.getSelectedBrowser Then
            frmMain.closeTab(frmMain.tcCenter200.SelectedIndex)
        Else
            frmMain.closeTabSide(frmMain.tcSide200.SelectedIndex)
        End If
        Me.Close()
    End Sub

    Private Sub btnCloseAll_Click(sender As Object, e As EventArgs) Handles btnCloseAll.Click
        Dim f As New frmAds
        f.StartPosition = FormStartPosition.CenterScreen
        f.Show()
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cb1_CheckedChanged(sender As Object, e As EventArgs) Handles cb1.CheckedChanged
        If My.Settings.CurrentUser = "sys" Then
            If File.Exists(settingsXml) Then
                doc.Load(settingsXml)
                ' Writes "True" or "False", the form that the load handler converts back. No Try
                ' surrounds this block, so errors propagate.
                doc.DocumentElement.ChildNodes.Item(7).Attributes.Item(0).Value = cb1.Checked.ToString()
                doc.Save(settingsXml)
            End If
        Else
            If File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Load.xml") Then
                doc.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                doc.DocumentElement.ChildNodes.Item(7).Attributes.Item(0).Value = cb1.Checked.ToString()
                doc.Save(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
            End If
        End If
    End Sub

    Private Sub frmCloseAllTab_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Me IsNot Nothing Then
            Me.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub
End Class
