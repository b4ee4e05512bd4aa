' Declares the controls of a Windows Forms window as Friend WithEvents fields, plus a few plain
' fields, for a Partial form class whose other Partial parts are merged with this one into a
' single class. Because each control field is WithEvents, any method in the class with a Handles
' clause naming that field is attached when a control is assigned to the field, and detached when
' the field is reassigned or set to Nothing. Every field starts as Nothing, so code that reads a
' control must run only after the control has been assigned.
Imports Bellanex.PuentesUtil
Imports System.IO
Imports Gecko
Imports Microsoft.Win32
Imports System.ServiceModel
Imports System.ServiceModel.Syndication
Imports System.Web.HttpUtility
Imports System.Xml

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInternetOption
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls directly, not just
    ''' this form.
    ''' </summary>
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gbGroups As System.Windows.Forms.GroupBox
    Friend WithEvents cbGroups As System.Windows.Forms.CheckBox
    Friend WithEvents btnAddPhish As System.Windows.Forms.Button
    Friend WithEvents tp6 As System.Windows.Forms.TabPage
    Friend WithEvents gp1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblCurrentLg As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    ''' <summary>
    ''' Radio buttons placed in the same container act as one exclusive choice, so which of them
    ''' clear each other depends on the parent each one is added to, not on its name.
    ''' </summary>
    Friend WithEvents rbFR As System.Windows.Forms.RadioButton
    Friend WithEvents rbES As System.Windows.Forms.RadioButton
    Friend WithEvents rbEN As System.Windows.Forms.RadioButton
    Friend WithEvents gpGroup As System.Windows.Forms.GroupBox
    Friend WithEvents cbOpenGroup As System.Windows.Forms.CheckBox
    Friend WithEvents cbFav As System.Windows.Forms.CheckBox
    Friend WithEvents rbCustom As System.Windows.Forms.RadioButton
    Friend WithEvents cbShowPopAlert As System.Windows.Forms.CheckBox
    Friend WithEvents tp7 As System.Windows.Forms.TabPage
    Friend WithEvents lblCheckVersion As System.Windows.Forms.Label
    Friend WithEvents pbUpdate As System.Windows.Forms.ProgressBar
    Friend WithEvents gbCurrentVersion As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents lblProduct As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can change these
    ''' controls without marshalling calls through Invoke.
    ''' </summary>
    Friend WithEvents trmUpdate As System.Windows.Forms.Timer
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents lbR2 As System.Windows.Forms.Label
    Friend WithEvents lbR1 As System.Windows.Forms.Label
    Friend WithEvents gbUpdates As System.Windows.Forms.GroupBox
    Friend WithEvents rbUpdate3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbUpdate2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbUpdate1 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' An ImageList hands out images by index or key, so code that picks an image by position
    ''' depends on the order the images were added.
    ''' </summary>
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents pn2 As System.Windows.Forms.Panel
    Friend WithEvents btnGallery As System.Windows.Forms.Button
    Friend WithEvents pn1 As System.Windows.Forms.Panel
    Friend WithEvents btnTabManager As System.Windows.Forms.Button
    Friend WithEvents pn4 As System.Windows.Forms.Panel
    Friend WithEvents btnGroups As System.Windows.Forms.Button
    Friend WithEvents pn5 As System.Windows.Forms.Panel
    Friend WithEvents btnBookmarks As System.Windows.Forms.Button
    Friend WithEvents pn3 As System.Windows.Forms.Panel
    Friend WithEvents btnDual As System.Windows.Forms.Button
    Friend WithEvents tmPic As System.Windows.Forms.Timer
    Friend WithEvents gbVersion As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents btnSearchNow As System.Windows.Forms.Button
    Friend WithEvents gbUpdate As System.Windows.Forms.GroupBox
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents lblCreator As System.Windows.Forms.Label
    ''' <summary>
    ''' A LinkLabel reports clicks through its LinkClicked event rather than Click, so a handler
    ''' must name that event to respond to the link.
    ''' </summary>
    Friend WithEvents llDonate As System.Windows.Forms.LinkLabel
    Friend WithEvents TextBoxDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblBellanex As System.Windows.Forms.Label
    Friend WithEvents lblShortCut As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tmShowHide As System.Windows.Forms.Timer
    Friend WithEvents pnMajor As System.Windows.Forms.Panel
    ''' <summary>
    ''' Declared as a library tab control type rather than the standard TabControl, so a Handles
    ''' clause on this field can name only the events that type exposes.
    ''' </summary>
    Friend WithEvents tcSettings As Bellanex.SettingTabControl
    Friend WithEvents x1 As System.Windows.Forms.TabPage
    Friend WithEvents pnTab1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cbTabAlignment As System.Windows.Forms.CheckBox
    Friend WithEvents rbFrench As System.Windows.Forms.RadioButton
    Friend WithEvents rbEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents rbSpanish As System.Windows.Forms.RadioButton
    Friend WithEvents cbPicture As System.Windows.Forms.CheckBox
    Friend WithEvents cbTurnOff As System.Windows.Forms.CheckBox
    Friend WithEvents cbYoutube As System.Windows.Forms.CheckBox
    Friend WithEvents cbTurbo As System.Windows.Forms.CheckBox
    Friend WithEvents cbTop5 As System.Windows.Forms.CheckBox
    Friend WithEvents pcTop5 As System.Windows.Forms.PictureBox
    Friend WithEvents cbTabManager As System.Windows.Forms.CheckBox
    Friend WithEvents pbTM As System.Windows.Forms.PictureBox
    Friend WithEvents cbTakePic As System.Windows.Forms.CheckBox
    Friend WithEvents pbPic As System.Windows.Forms.PictureBox
    Friend WithEvents pbDonate As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' One ToolTip component serves many controls, with each control's tip text set separately
    ''' through SetToolTip.
    ''' </summary>
    Friend WithEvents tt1 As System.Windows.Forms.ToolTip
    Friend WithEvents cbShare As System.Windows.Forms.CheckBox
    Friend WithEvents pbShare As System.Windows.Forms.PictureBox
    Friend WithEvents cbZoomedImage As System.Windows.Forms.CheckBox
    Friend WithEvents lblD As System.Windows.Forms.Label
    Friend WithEvents llForum As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbReadMode As System.Windows.Forms.CheckBox
    Friend WithEvents pbReadMode As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' A Dim at class level is Private, so this string can be read only inside the class, and it
    ''' stays Nothing until something assigns it.
    ''' </summary>
    Dim adresa As String
    ''' <summary>
    ''' These three are public fields rather than properties, so other code can assign them freely
    ''' and no code runs when they change. Any display that uses them must read them again to pick
    ''' up a new value. Color is a structure and is copied on assignment, while Font is a class, so
    ''' the reference is shared.
    ''' </summary>
    Public fonte As Font
    Public forecolore As Color
    Public backcolore As Color

End Class
