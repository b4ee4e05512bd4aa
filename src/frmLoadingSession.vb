' Shows a loading screen with a red marquee progress bar and makes sure the application's data
' folders exist. On load it sets the UI culture, translates the label, colors the bar through a
' Win32 message and switches it to marquee style. It then creates Data, Data\Sys and Data\Users
' under the user's application data folder, parent first. The Paint handler draws an etched border
' around the client area, and timer ticks take no action.
Option Strict On
Option Explicit On


Imports System.IO
Imports System.Threading
Imports System.Globalization
Imports System.Resources
Public Class frmLoadingSession
#Region "Declaration"
    ''' <summary>
    ''' Win32 SendMessage from user32, used to send a message straight to the progress bar's window
    ''' handle.
    ''' </summary>
    Public Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    ''' <summary>
    ''' Passed as the message's wParam by integer value, so Green, Red and Yellow send 1, 2 and 3.
    ''' </summary>
    Public Enum ProgressBarColor
        Green = &H1
        Red = &H2
        Yellow = &H3
    End Enum
    Dim pathName As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data"
    Dim pathSys As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys"
    Dim pathUser As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users"
#End Region

#Region "Functions"
    ''' <summary>
    ''' Change the Color of a Progress Bar
    ''' </summary>
    ''' <param name="ProgressBar_Name">ProgressBar Name</param>
    ''' <param name="ProgressBar_Color">ProgressBar possible Colors</param>
    ''' <remarks></remarks>
    Private Shared Sub ChangeProgBarColor(ByVal ProgressBar_Name As ProgressBar, ByVal ProgressBar_Color As ProgressBarColor)
        ' Reading Handle creates the control's window if it does not exist yet, so the message
        ' reaches a real window.
        SendMessage(ProgressBar_Name.Handle, &H410, CInt(ProgressBar_Color), 0)
    End Sub

    Private Sub translation()
        'form translation
        Dim manager As New System.Resources.ResourceManager("Bellanex.LoadingSession", GetType(frmLoadingSession).Assembly)
        lblProgress.Text = manager.GetString("Loading...")
    End Sub
#End Region

#Region "Form events"
    Private Sub frmLoadingSession_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Set current culture
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.CurrentCulture)

        'form translation
        translation()
        ' The color is set before the bar is switched to marquee style and given its animation
        ' speed.
        ChangeProgBarColor(Me.pb1, ProgressBarColor.Red)
        Me.pb1.Style = ProgressBarStyle.Marquee
        Me.pb1.MarqueeAnimationSpeed = 30

        ' Creates the application's data folders if they don't exist.
        Try
            ' CreateDirectory also creates missing parents, so each Exists check only skips work
            ' already done.
            If Not Directory.Exists(pathName) Then
                Directory.CreateDirectory(pathName)
            End If

            If Not Directory.Exists(pathSys) Then
                Directory.CreateDirectory(pathSys)
            End If


            If Not Directory.Exists(pathUser) Then
                Directory.CreateDirectory(pathUser)
            End If


        Catch ex As UnauthorizedAccessException
            ' Only access denial is caught: the user gets a message box and loading goes on, while
            ' other IO errors leave the Load handler.
            MsgBox("Unauthorized Access for saving settings")
        End Try

    End Sub

    Private Sub LoadingTable_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Dim loadingTable As Rectangle = Me.ClientRectangle
        ' Inflating by zero leaves the rectangle unchanged, so the border sits on the client
        ' area's edge.
        loadingTable.Inflate(0, 0)
        ControlPaint.DrawBorder3D(e.Graphics, loadingTable, Border3DStyle.Etched)
    End Sub
#End Region

#Region "Timer"
    ''' <summary>
    ''' Ticks are received but take no action.
    ''' </summary>
    Private Sub tm_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tm.Tick
    End Sub
#End Region

End Class
