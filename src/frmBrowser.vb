' Declares the controls of a browser window form, which hosts a Gecko.GeckoWebBrowser control
' alongside a URL text box, toolbar buttons, several context menus with their items, timers, an
' image list, a tooltip and a background worker. It also holds a set of private string fields and
' a list, and imports the Win32 SendMessage function for sending window messages to handles. The
' Dispose override releases the components container before handing off to the base Form cleanup.
Imports System.IO.Directory
Imports System.Security
Imports System.Security.Cryptography
Imports System.Xml
Imports System.Runtime.InteropServices
Imports Bellanex.SubForms
Imports System.ServiceModel
Imports System.Threading
Imports System.ComponentModel
Imports IWshRuntimeLibrary
Imports System.Drawing.Drawing2D
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Web

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBrowser
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents so that event handlers in the class can attach
    ''' through Handles clauses. Assigning a new object to one of these fields moves any such
    ''' handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents NewTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewSilentTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewWindowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadImagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TranslateWebsiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoogleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToMyGroupsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsAddToFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveLinkComoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyWebsiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageContentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageLinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyLinkToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InspeccionarElementoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropiedadesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuLinksCenter As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOpenNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOpenWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAddGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAddBook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnLight As System.Windows.Forms.Button
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents ImageList24 As System.Windows.Forms.ImageList
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents btnTurboMode As System.Windows.Forms.Button
    ''' <summary>
    ''' These are Windows Forms timers, so their Tick events run on the UI thread. Tick handlers can
    ''' therefore touch controls directly, but long work inside a handler will freeze the window.
    ''' </summary>
    Friend WithEvents tmSearch As System.Windows.Forms.Timer
    Friend WithEvents btnYoutubeDownloader As System.Windows.Forms.Button
    Friend WithEvents tt1 As System.Windows.Forms.ToolTip
    Friend WithEvents tmS1 As System.Windows.Forms.Timer
    Friend WithEvents btnPopUp As System.Windows.Forms.Button
    Friend WithEvents cmPopUp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AllowOnceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllowPermanentlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPartialPic As System.Windows.Forms.Button
    Friend WithEvents btnTabManager As System.Windows.Forms.Button
    Friend WithEvents btnTop5 As System.Windows.Forms.Button
    Friend WithEvents btnSearchImages As System.Windows.Forms.Button
    Friend WithEvents toolBarContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnShare As System.Windows.Forms.Button
    Friend WithEvents tmImage As System.Windows.Forms.Timer
    Friend WithEvents cms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopySelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyInEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents g1 As Gecko.GeckoWebBrowser
    Friend WithEvents pbCenter As System.Windows.Forms.ProgressBar
    Friend WithEvents CopyAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyInEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuUrlBar As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSelectAll As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A BackgroundWorker runs its DoWork handler on a thread-pool thread. Controls must not be
    ''' touched from DoWork. Updates belong in ProgressChanged or RunWorkerCompleted, which are
    ''' raised back on the thread that called RunWorkerAsync when that is the UI thread.
    ''' </summary>
    Friend WithEvents bw1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents txtUrl As System.Windows.Forms.TextBox
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents OpenInBackgroundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' None of these fields has an initializer, so each starts as Nothing. Reading one before it is
    ''' assigned gives Nothing, for example dataSource.Count would throw a NullReferenceException,
    ''' so readers must check first.
    ''' </summary>
    Private dataSource As List(Of String)
    Private moreString As String
    Private searchOn As String
    Private t25 As String
    Private t24 As String
    Private t26 As String
    Private t27 As String
    Private timeload As String
    Private contentLoad As String
    Private valueKey As String
    Private getLink As String

    ''' <summary>
    ''' This is Shared, so it can be called without a form instance. SetLastError:=True makes the
    ''' Win32 error code of a failed call available through Marshal.GetLastWin32Error, which must be
    ''' read immediately after the call. CharSet.Auto selects the Unicode entry point on modern
    ''' Windows.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally guarantees the base Form cleanup runs even if disposing the components
        ' container throws, so the window handle and base resources are still released.
        Try
            ' The disposing flag is False when cleanup comes from the finalizer, and then other
            ' managed objects must not be touched. The flag is True for an explicit Dispose or
            ' Close. The Nothing check covers a form whose designer created no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on so the base class applies the same
            ' managed/unmanaged split when it releases the form's own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
