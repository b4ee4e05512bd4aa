Imports System.IO
Imports System.Net
Imports System.Resources
Imports System.Xml

''' <summary>
''' The update check. My.Settings.UpdateUrl (http://, https:// or file://) names a small XML file:
'''   &lt;update version="4.1.0.0" url="BellanexSetup.exe"&gt;What is new|Another line&lt;/update&gt;
''' url may be relative to the file. The text, split at "|" or line breaks, goes to
''' frmDownloadStatus.updateDes. Main reads the file on a worker thread and answers on the calling
''' (UI) thread: a newer version than My.Application.Info.Version asks to download it
''' (frmDownloadStatus); otherwise frmUpdateMsgOK, or a message when the file cannot be read.
''' With Silent (start-up and weekly checks) only a newer version is shown.
''' </summary>
Public Class ProgramUpdate
    Dim t1 As String = "A new version is available:"
    Dim t2 As String = "Do you want to download it now?"
    Dim t3 As String = "Update version"
    Dim t4 As String = "Conection failure"

    Friend Silent As Boolean
    Friend LatestVersion As Version
    Friend Link As String
    Friend Description As String

    ''' <summary>The texts frmAbout also reads (table Bellanex.About).</summary>
    Friend Sub translation()
        Dim rm As New ResourceManager("Bellanex.About", GetType(ProgramUpdate).Assembly)
        t1 = rm.GetString("A new version is available:")
        t2 = rm.GetString("Do you want to download it now?")
        t3 = rm.GetString("Update version")
        t4 = rm.GetString("Conection failure")
    End Sub

    ''' <summary>Call on the UI thread: it returns at once, and the answer is shown there later.</summary>
    Friend Async Sub Main()
        Dim address As String = My.Settings.UpdateUrl
        Try
            Await Task.Run(Sub() read(address))
        Catch ex As Exception
            If Not Silent Then MessageBox.Show(ex.Message, t4, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End Try
        If LatestVersion > My.Application.Info.Version Then
            If MessageBox.Show(t1 & " " & LatestVersion.ToString() & vbCrLf & t2, t3, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim f As New frmDownloadStatus
                f.urlLink = Link
                f.updateDes = Description
                f.Show()
            End If
        ElseIf Not Silent Then
            Dim f As New frmUpdateMsgOK
            f.Show()
        End If
    End Sub

    ''' <summary>Reads the update file; throws when it cannot be read or has no version or url.</summary>
    Friend Sub read(address As String)
        Dim doc As New XmlDocument
        doc.XmlResolver = Nothing
        Using wc As New WebClient()
            doc.Load(New MemoryStream(wc.DownloadData(address)))
        End Using
        Dim root As XmlElement = doc.DocumentElement
        If root.GetAttribute("url").Trim() = "" Then Throw New InvalidDataException("No url in " & address)
        LatestVersion = New Version(root.GetAttribute("version"))
        Link = New Uri(New Uri(address), root.GetAttribute("url").Trim()).AbsoluteUri
        Description = String.Join("|", root.InnerText.Split({vbCr, vbLf, "|"}, StringSplitOptions.RemoveEmptyEntries).
                                  Select(Function(s) s.Trim()).Where(Function(s) s <> ""))
    End Sub
End Class

''' <summary>"Search now" in the settings: tells the user the answer, or that the check failed.</summary>
Public NotInheritable Class SharedThread
    Public Shared Sub Main()
        Dim update As New ProgramUpdate()
        update.translation()
        update.Main()
    End Sub
End Class

''' <summary>The start-up or weekly check (frmMain.trmUpdate): shows only a newer version.</summary>
Public NotInheritable Class SharedThread2
    Public Shared Sub Main()
        Dim update As New ProgramUpdate()
        update.Silent = True
        update.translation()
        update.Main()
    End Sub
End Class
