' Holds the main form's shared state: paths to XML stores under the user's application data
' folder, working lists, crypto providers and default English captions, plus the constructor and
' disposal. Instance field initializers run before the constructor body, so every path, list and
' caption exists before InitializeComponent builds the controls. Dispose frees the designer
' container and then always reaches the base form's cleanup.
Imports System.ComponentModel
Imports System.Xml
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports Gecko

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Dim urls As New List(Of String)()
    Dim settings As New XmlDocument()
    ''' <summary>
    ''' Each store path is plain concatenation onto \Data\Sys, the same folder that pathSys names
    ''' below.
    ''' </summary>
    Public urlIConXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\urlIcon.xml"
    Public favXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\favorits.xml"
    Public linksXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\links.xml"
    Public settingsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\settings.xml"
    Public historyXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\history.xml"
    Public userXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\UsersSessions.xml"
    Public UrlSideXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\urlSide.xml"
    Public EngineXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\SearchEngine.xml"
    Friend GroupsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\AddGroups.xml"
    Public tabUrlXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\tabUrl.xml"
    Public recoveryTabXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\rTabs.xml"
    ''' <summary>
    ''' This one uses the local, non-roaming application data folder instead of the folder the other
    ''' paths use.
    ''' </summary>
    Friend deoFx As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\deoFx"
    Dim pathName As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data"
    Dim pathSys As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys"
    Dim pathUser As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Users"
    ''' <summary>
    ''' WithEvents lets methods declared with Handles downloader receive this instance's events.
    ''' </summary>
    Private WithEvents downloader As New FileDownloader(False)

    Dim InitialZoom As Single = 1.0F
    Dim wbList As New List(Of String)()
    Dim searchWith As String = "Search with"
    Friend wName As String = String.Empty
    Dim length As Integer = 0
    Dim getLengthNew As Integer = 0
    Dim getLengthOld As Integer = 0
    ''' <summary>
    ''' Both providers are created once per form and kept for its lifetime.
    ''' </summary>
    Dim DES As New TripleDESCryptoServiceProvider
    Dim MD5 As New MD5CryptoServiceProvider

    Dim listHistLast As New List(Of String)
    Dim listHistMost As New List(Of String)
    Dim listFav As New List(Of String)

    Dim _resizeDir As ResizeDirection = ResizeDirection.None
    Dim countPopUp As Integer = 1

    Dim getLinkMenu As String = String.Empty
    Dim j As Integer = 0

    Dim gUrl As String = String.Empty

    Dim cbo1 As New cboLv

    ''' <summary>
    ''' VB array bounds are upper indices, so cboString(3) holds four slots (0 to 3) and
    ''' filerString(8) holds nine.
    ''' </summary>
    Dim cboString(3) As String
    Dim encryptString(2) As String
    Dim filerString(8) As String
    Dim messageString(3) As String

    ''' <summary>
    ''' Default captions; as ordinary fields they can be reassigned after construction.
    ''' </summary>
    Dim t1 As String = "Website"
    Dim t2 As String = "Name"
    Dim t3 As String = "Bookmarks"
    Dim t16 As String = "Sure do you want to delete this favorite?"
    Dim t17 As String = "Delete bookmark"
    Dim t20 As String = "Enter or search websites"
    Dim t21 As String = "A pop-up was blocked"
    Friend t22 As String = "Connecting..."
    Dim t23 As String = "Log out"
    Dim t24 As String = "Log in"
    ''' <summary>
    ''' Evaluated during field initialization, so startHomePage runs before InitializeComponent and
    ''' any controls it touches do not exist yet.
    ''' </summary>
    Dim adress As String = startHomePage(False)
    Dim CurrentSize As Single = 9

    Dim t4 As String = "Cut"
    Dim t5 As String = "Paste"
    Dim t6 As String = "Copy"
    Dim t7 As String = "Insert Image"
    Dim t8 As String = "Print"
    Dim t9 As String = "Save Document"
    Dim t10 As String = "Close"
    Dim t11 As String = "Take Picture"
    Dim t12 As String = "Back color"
    Dim t13 As String = "Delete"
    Dim t14 As String = "Next website"
    Dim t15 As String = "Open in bigger window"
    Dim t25 As String = "Log in"
    Dim t26 As String = "Minimize"
    Dim t27 As String = "Maximize"
    Dim t28 As String = "Restore"
    Dim t29 As String = "Close program"
    Dim t30 As String = "Insert text"

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger steps over this method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure MyBase.Dispose runs even if disposing the container throws.
        Try
            ' When disposing is False, or there is no container, only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
