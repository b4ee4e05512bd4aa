Imports System.Drawing.Printing
Imports System.Threading
Imports System.Data.SqlClient
Imports Gecko.DOM
Imports Gecko
Imports Gecko.Windows
Imports Gecko.Events

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unlike the other fields, this one is Public, so it is reachable from outside the assembly.
    ''' </summary>
    Public WithEvents pd1 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Private, unlike its Friend neighbours, so only this class can reach it.
    ''' </summary>
    Private WithEvents tsmProperties As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents favTabPage As System.Windows.Forms.TabPage
    Private WithEvents historyTabPage As System.Windows.Forms.TabPage
    Private WithEvents cboHistory As System.Windows.Forms.ComboBox
End Class
