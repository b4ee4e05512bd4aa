' Declares a WinForms user control that presents a gallery: three list views, six numbered panels,
' each with its own delete and open-new button, toolstrip items for vertical or horizontal layout,
' a list context menu, and Gecko browser controls. It also declares Win32 and urlmon interop entry
' points, plus file paths under the per-user application data folder. The class sets up
' per-instance state: crypto providers, counters, string lists and caption strings. The
' constructor builds the designer controls, and Dispose releases them along with the component
' container.
Imports System.Diagnostics.Process
Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports System.Web
Imports System.Collections.Generic
Imports System.Runtime.InteropServices
Imports Gecko

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ShowGalery
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base class disposal run even if disposing the component
        ' container throws.
        Try
            ' The container is disposed only on an explicit Dispose call, when disposing is True,
            ' and only if the designer created one, since components can be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The controls are declared WithEvents so that handlers using Handles clauses attach
    ''' automatically when a control is assigned.
    ''' </summary>
    Friend WithEvents lb7 As System.Windows.Forms.Label
    Friend WithEvents lv3 As System.Windows.Forms.ListView
    Friend WithEvents lv2 As System.Windows.Forms.ListView
    Friend WithEvents lv1 As System.Windows.Forms.ListView
    Friend WithEvents tsShowVerticalMode As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete3 As System.Windows.Forms.Button
    Friend WithEvents btnDelete2 As System.Windows.Forms.Button
    Friend WithEvents btnDelete1 As System.Windows.Forms.Button
    Friend WithEvents btnDelete5 As System.Windows.Forms.Button
    Friend WithEvents btnDelete6 As System.Windows.Forms.Button
    Friend WithEvents btnDelete4 As System.Windows.Forms.Button
    Friend WithEvents tt1 As System.Windows.Forms.ToolTip
    Friend WithEvents tsbtnHideme As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbtnShowAsV As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsHidemeV As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbtnShowAsH As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnInside1 As System.Windows.Forms.Panel
    Friend WithEvents pnInside2 As System.Windows.Forms.Panel
    Friend WithEvents pnInside3 As System.Windows.Forms.Panel
    Friend WithEvents pnInside4 As System.Windows.Forms.Panel
    Friend WithEvents pnInside6 As System.Windows.Forms.Panel
    Friend WithEvents pnInside5 As System.Windows.Forms.Panel
    Friend WithEvents cMenuLv As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenNewTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddToBookmarksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToGroupsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOpenNew1 As System.Windows.Forms.Button
    Friend WithEvents btnOpenNew2 As System.Windows.Forms.Button
    Friend WithEvents btnOpenNew3 As System.Windows.Forms.Button
    Friend WithEvents btnOpenNew4 As System.Windows.Forms.Button
    Friend WithEvents btnOpenNew6 As System.Windows.Forms.Button
    Friend WithEvents btnOpenNew5 As System.Windows.Forms.Button
    Friend WithEvents g1 As Gecko.GeckoWebBrowser
    Friend WithEvents GeckoWebBrowser2 As Gecko.GeckoWebBrowser
    Friend WithEvents GeckoWebBrowser1 As Gecko.GeckoWebBrowser

    ''' <summary>
    ''' ReleaseCapture followed by SendMessage with WM_NCLBUTTONDOWN and HTCAPTION is the common
    ''' Win32 way to let a mouse press on client content drag a window as if on its title bar.
    ''' Capture is released first so the control holding the mouse does not keep the message.
    ''' </summary>
    <DllImport("user32.dll")> _
    Shared Function ReleaseCapture() As Boolean
    End Function

    <DllImport("user32.dll")> _
    Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, _
    ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' These constants are arguments for CoInternetSetFeatureEnabled, where SET_FEATURE_ON_PROCESS
    ''' applies the feature setting to the whole process.
    ''' </summary>
    Private Const DISABLE_SOUNDS = 21
    Private Const SET_FEATURE_ON_PROCESS = &H2
    <DllImport("urlmon.dll")> _
    Shared Function CoInternetSetFeatureEnabled(ByVal FeatureEntry As Integer, <MarshalAs(UnmanagedType.U4)> ByVal dwFlags As Integer, ByVal fEnable As Boolean) As Integer
    End Function
    Private Const WM_NCLBUTTONDOWN As Integer = &HA1
    Private Const HTCAPTION As Integer = 2

    ''' <summary>
    ''' Each path is built once, when the instance is created, from the current user's application
    ''' data folder; nothing here creates the folders.
    ''' </summary>
    Private urlPicXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\urlPic.xml"
    Private historyXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\history.xml"
    Private favXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\favorits.xml"
    Private pathToSave As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Gallery"
    Private urlIConXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\urlIcon.xml"
    ''' <summary>
    ''' Each control instance gets its own TripleDES and MD5 provider objects.
    ''' </summary>
    Dim DES As New TripleDESCryptoServiceProvider
    Dim MD5 As New MD5CryptoServiceProvider
    ''' <summary>
    ''' The counters start at zero and the three lists start empty for every new instance.
    ''' </summary>
    Private plusFav As Integer = 0
    Private plusHis As Integer = 0
    Private plusHisL As Integer = 0
    Private listHistLast As New List(Of String)
    Private listHistMost As New List(Of String)
    Private listFav As New List(Of String)

    ''' <summary>
    ''' The caption and prompt texts are instance fields holding English defaults, so each control
    ''' carries its own copy.
    ''' </summary>
    Dim t1 As String = "View as List", t2 As String = "View as Website", t3 As String = "Most visited", t4 As String = "Last visited", t5 As String = "Bookmarks"
    Dim t6 As String = "Sure you want to delete this bookmark?", t7 As String = "Delete", t8 As String = "Next website", t9 As String = "Hide me", t10 As String = "Show me"
    Dim t11 As String = "Open in bigger window"

    ''' <summary>
    ''' Both browser references start as Nothing, and nothing here assigns them.
    ''' </summary>
    Dim wbAdded As WebBrowser
    Dim newWb As GeckoWebBrowser

    ''' <summary>
    ''' In Visual Basic the field initializers above run before this body, so the paths, providers
    ''' and captions exist when InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
