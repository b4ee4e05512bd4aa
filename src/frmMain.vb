' Declares the fields and native entry points of the main window of a tabbed browser built on
' GeckoWebBrowser controls. The designer-style control fields cover the tab strips, side panels,
' favorites and history lists, a rich-text editor toolbar, context-menu items and several timers,
' all raised through WithEvents so handlers can bind to them with Handles clauses. Shared members
' hold browser, status, home-page and toolbar state that every frmMain instance sees alike. The
' hit-test constants and the two user32 imports give the form what it needs to hand a mouse press
' to Windows so the window can be moved or resized.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Security.Permissions
Imports System.Xml
Imports Gecko

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<ComVisible(True)>
<PermissionSet(SecurityAction.Demand, Name:="FullTrust")>
<HostProtection(SecurityAction.LinkDemand, Synchronization:=True, ExternalThreading:=True)>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container that designer-created components such as the timers, image lists and tooltip are
    ''' added to, so they can be disposed together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents LeftTc1 As TabControl
    Friend WithEvents tb1 As TabPage
    Friend WithEvents tb2 As TabPage
    ''' <summary>
    ''' Main tab strip, typed as the custom TabControlButton rather than a plain TabControl.
    ''' </summary>
    Friend WithEvents MainTc1 As TabControlButton
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents lv1 As ListView
    Friend WithEvents scAllBrowser As SplitContainer
    Friend WithEvents imgList As ImageList
    Friend WithEvents tpnew As TabPage
    Friend WithEvents scSecondaryBrowser As SplitContainer
    Friend WithEvents AbrirEnVentanaAbajoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AbrirEnVentanaArribaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents NuevaVentanaAbajoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CargarInicioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AbrirEnVentanaAbajoToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As ToolStripSeparator
    Friend WithEvents msSideGoSearch As ToolStripMenuItem
    Friend WithEvents msSideWebInspector As ToolStripMenuItem
    Friend WithEvents cboFont As ComboBox
    Friend WithEvents btnPrint As Button
    Friend WithEvents btnInsertImage As Button
    Friend WithEvents btnStrikeout As Button
    Friend WithEvents btnUnderlined As Button
    Friend WithEvents btnItalic As Button
    Friend WithEvents btnBlod As Button
    Friend WithEvents btnColor As Button
    Friend WithEvents btnCopy As Button
    Friend WithEvents btnCut As Button
    Friend WithEvents btnPaste As Button
    Friend WithEvents OpenTextEditionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnClose As Button
    Friend WithEvents cd1 As ColorDialog
    Friend WithEvents btnSaveDoc As Button
    Friend WithEvents tt1 As ToolTip
    Friend WithEvents trmUpdate As Timer
    Friend WithEvents TranslateWebsiteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsAlert As ToolStrip
    Friend WithEvents tsL1 As ToolStripLabel
    Friend WithEvents tsbtnClose As ToolStripButton
    Friend WithEvents tsLTitle As ToolStripLabel
    Friend WithEvents tsBtnDualMode As ToolStripButton
    Friend WithEvents tsmOpen As ToolStripMenuItem
    Friend WithEvents tsmOpenNew As ToolStripMenuItem
    Friend WithEvents tsmOpenWindow As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents tsmAddGroup As ToolStripMenuItem
    Friend WithEvents tsmAddBook As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator
    Friend WithEvents tsmSaveAs As ToolStripMenuItem
    Friend WithEvents tsBtnFeedback As ToolStripButton
    Friend WithEvents tmClose As Timer
    Friend WithEvents imgListView As ImageList
    Friend WithEvents tmOpenFav As Timer
    Friend WithEvents tcFavHis As TabControl
    Friend WithEvents btnFavClose As Button
    Friend WithEvents btnCloseFavHistory As Button
    Friend WithEvents lblSearch As Label
    Friend WithEvents btnCloseHistory As Button
    Friend WithEvents txtSearchTree As TextBox
    Friend WithEvents tsmiCopyPic As ToolStripMenuItem
    Friend WithEvents tsmiCopyCont As ToolStripMenuItem
    Friend WithEvents tsmiSavePic As ToolStripMenuItem
    Friend WithEvents tsmiOpenPic As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator34 As ToolStripSeparator
    Friend WithEvents tsmiSource As ToolStripMenuItem
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents pnG2 As Panel
    Friend WithEvents btnCloseG2 As Button
    ''' <summary>
    ''' Editor text area, typed as RichTextBoxPrint rather than a plain RichTextBox.
    ''' </summary>
    Friend WithEvents rtb1 As RichTextBoxPrint
    Friend WithEvents pnlBarUp As Panel
    Friend WithEvents btnRedo As Button
    Friend WithEvents btnUndo As Button
    Friend WithEvents btnCloseE As Button
    Friend WithEvents btnMinimizeT As Button
    Friend WithEvents btnTmaxi As Button
    Friend WithEvents btnTclose As Button
    Friend WithEvents btnTUser As Button
    Friend WithEvents ButtonRight As Button
    Friend WithEvents ButtonCenter As Button
    Friend WithEvents ButtonLeft As Button
    Friend WithEvents ImgEditor As ImageList
    Friend WithEvents btnSave1 As Button
    Friend WithEvents tmSlideMini As Timer
    Friend WithEvents btnBullet As Button
    Friend WithEvents btnLoadFile As Button
    Friend WithEvents btnGmail As Button
    Friend WithEvents DuplicateTabToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ReloadAllTabsToolStripMenuItem As ToolStripMenuItem

#Region "Declarations"
#Region "Objects"
    ''' <summary>
    ''' Shared, so a single browser reference is held for the whole class rather than one per form
    ''' instance.
    ''' </summary>
    Public Shared wbrAdd As GeckoWebBrowser
    Public Shared loadStatus As LoadStatus
    ''' <summary>
    ''' Shared across instances, so a value set through any frmMain reference is seen by all of
    ''' them.
    ''' </summary>
    Public Shared homePage As String
    Dim currentCulture As CultureInfo
    ''' <summary>
    ''' Shared toolbar reference, reachable without a form instance.
    ''' </summary>
    Public Shared ts As ToolStrip

    ''' <summary>
    ''' Uses the WinForms HtmlElement DOM type, not a Gecko element type.
    ''' </summary>
    Private oElement As HtmlElement
    Private MousePoint As Point

#End Region
#Region "All variables needed"
#Region "Url of Xml Doc"
#End Region
#Region "More"
    Public Shared img As Image
    Const BorderWidth As Integer = 2 ' Change this value to change the sizeable border width
    Private urlDownload, nameDownload As String
    Private plusFav, plusHis, plusHisL As Integer
    Friend pbCenter As ProgressBar
    ''' <summary>
    ''' A second, wider border constant beside the two-pixel BorderWidth.
    ''' </summary>
    Const BorderWidthF As Integer = 6
    ''' <summary>
    ''' Win32 message code 0xA1 for a left-button press in a window's non-client area. Sending it
    ''' makes Windows act as if the border or title bar was clicked.
    ''' </summary>
    Private Const WM_NCLBUTTONDOWN As Integer = &HA1
    ''' <summary>
    ''' Win32 hit-test codes passed as wParam with WM_NCLBUTTONDOWN to say which part of the frame
    ''' was pressed. For example, 2 (HTCAPTION) starts a window move, 17 (HTBOTTOMRIGHT) starts a
    ''' resize from the lower-right corner, and 10 (HTLEFT) resizes from the left edge only.
    ''' </summary>
    Private Const HTBORDER As Integer = 18
    Private Const HTBOTTOM As Integer = 15
    Private Const HTBOTTOMLEFT As Integer = 16
    Private Const HTBOTTOMRIGHT As Integer = 17
    Private Const HTCAPTION As Integer = 2
    Private Const HTLEFT As Integer = 10
    Private Const HTRIGHT As Integer = 11
    Private Const HTTOP As Integer = 12
    Private Const HTTOPLEFT As Integer = 13
    Private Const HTTOPRIGHT As Integer = 14
    Private moreString As String
    Private searchOn As String
    Private CurrentFont As FontFamily
    Private CurrentForeColor As Color
    Private checkPrint As Integer
    Private valueKey As String
    ''' <summary>
    ''' Three separate Gecko browser references held by the form itself, apart from the controls
    ''' hosted in tab pages.
    ''' </summary>
    Private gb1, gb2, gb3 As GeckoWebBrowser
#End Region
#End Region
#End Region

    ''' <summary>
    ''' Releases the mouse capture held by this thread's window. It must run before the
    ''' WM_NCLBUTTONDOWN message is sent. Otherwise the control that received the press keeps the
    ''' mouse, and Windows' move or resize loop never starts.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="ReleaseCapture")>
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    ''' <summary>
    ''' Sends a message synchronously to the window handle and returns its result. Declared with
    ''' Integer wParam and lParam, so it fits small values such as the hit-test codes above.
    ''' SetLastError lets Marshal.GetLastWin32Error report a failure after the call.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function SendMessage(hWnd As IntPtr, msg As Integer, wParam As Integer, lParam As Integer) As Integer
    End Function

End Class
