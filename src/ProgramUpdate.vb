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

    Private WithEvents bwUpdate As New System.ComponentModel.BackgroundWorker

    ''' <summary>Call on the UI thread: it returns at once, and the answer is shown there later.</summary>
    Friend Sub Main()
        bwUpdate.RunWorkerAsync(My.Settings.UpdateUrl)
    End Sub

    Private Sub bwUpdate_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwUpdate.DoWork
        read(e.Argument)
    End Sub

    Private Sub bwUpdate_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwUpdate.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            If Not Silent Then MessageBox.Show(e.Error.Message, t4, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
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

    ''' <summary>Reads the update file; throws when it cannot be read or has no version.</summary>
    Friend Sub read(address As String)
        Dim doc As New XmlDocument
        doc.XmlResolver = Nothing
        Using wc As New WebClient()
            doc.Load(New MemoryStream(wc.DownloadData(address)))
        End Using
        Dim root As XmlElement = doc.DocumentElement
        LatestVersion = New Version(root.GetAttribute("version"))
        Link = New Uri(New Uri(address), root.GetAttribute("url").Trim()).AbsoluteUri
        Description = ""
        For Each line As String In root.InnerText.Split({vbCr, vbLf, "|"}, StringSplitOptions.RemoveEmptyEntries)
            If line.Trim() <> "" Then
                If Description <> "" Then Description &= "|"
                Description &= line.Trim()
            End If
        Next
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
