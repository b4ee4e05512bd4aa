' Holds the browser form's copy menus, URL box edit commands and toolbar menu setup. The two "copy
' in editor" handlers copy from g1 to the clipboard and paste into frmMain's rich text box rtb1.
' They then open frmMain's splitters so the pasted text is visible, and reset the editor's font
' controls. The clipboard links g1 and rtb1, so copy must come before paste. The toolbar menu
' handler reads My.Settings and the XML file settingsXml so its check marks match the saved state
' each time the menu opens.
Partial Public Class frmBrowser
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selects all of g1 before copying, so the whole content is pasted; the CopyInEditor handler
    ''' below pastes only the current selection.
    ''' </summary>
    Private Sub CopyInEditorToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyInEditorToolStripMenuItem.Click
        If My.Settings.SelectedTabControl = "Center" Then
            g1.SelectAll()
            g1.CopySelection()
            frmMain.rtb1.Paste()
            ' When the right area of scAllBrowser is hidden, this opens it with the secondary
            ' splitter showing only its second panel, the one that holds the pasted text.
            If frmMain.scAllBrowser.Panel2Collapsed = True Then
                frmMain.scAllBrowser.Panel2Collapsed = False
                frmMain.scSecondaryBrowser.Panel2Collapsed = False
                frmMain.scSecondaryBrowser.Panel1Collapsed = True
            Else
                ' When the right area is already open, the second panel is shown if the first
                ' panel is visible; if the first panel is collapsed, the nested checks leave the
                ' layout as it is.
                If frmMain.scAllBrowser.Panel2Collapsed = False Then
                    If frmMain.scSecondaryBrowser.Panel1Collapsed = False Then
                        frmMain.scSecondaryBrowser.Panel2Collapsed = False
                    Else
                        If frmMain.scAllBrowser.Panel2Collapsed = False Then
                            If frmMain.scSecondaryBrowser.Panel2Collapsed = False Then
                                If frmMain.scSecondaryBrowser.Panel1Collapsed = True Then
                                    frmMain.scSecondaryBrowser.Panel1Collapsed = True
                                    frmMain.scSecondaryBrowser.Panel2Collapsed = False
                                End If
                            End If
                        End If
                    End If
                Else
                End If
            End If
            ' The "Center" tab setting adds this step, which always leaves the second panel
            ' visible whichever branch ran above.
            frmMain.scSecondaryBrowser.Panel2Collapsed = False

        Else
            ' Outside the "Center" setting the same copy, paste and layout steps run, but without
            ' the final step that forces the second panel open.
            g1.SelectAll()
            g1.CopySelection()
            frmMain.rtb1.Paste()
            If frmMain.scAllBrowser.Panel2Collapsed = True Then
                frmMain.scAllBrowser.Panel2Collapsed = False
                frmMain.scSecondaryBrowser.Panel2Collapsed = False
                frmMain.scSecondaryBrowser.Panel1Collapsed = True
            Else
                If frmMain.scAllBrowser.Panel2Collapsed = False Then
                    If frmMain.scSecondaryBrowser.Panel1Collapsed = False Then
                        frmMain.scSecondaryBrowser.Panel2Collapsed = False
                    Else
                        If frmMain.scAllBrowser.Panel2Collapsed = False Then
                            If frmMain.scSecondaryBrowser.Panel2Collapsed = False Then
                                If frmMain.scSecondaryBrowser.Panel1Collapsed = True Then
                                    frmMain.scSecondaryBrowser.Panel1Collapsed = True
                                    frmMain.scSecondaryBrowser.Panel2Collapsed = False
                                End If
                            End If
                        End If
                    End If
                Else
                End If
            End If
        End If

        ' Runs after the paste on both branches, so the whole editor state is reset to Verdana 9
        ' with its font combo rebound and nud1 limited to 7 through 48.
        frmMain.cboFont.Text = "Verdana"
        frmMain.rtb1.SelectionFont = New Font("Verdana", 9)
        frmMain.BindCombo()

        frmMain.nud1.Maximum = 48
        frmMain.nud1.Minimum = 7
        frmMain.ToolTips()

    End Sub

    ''' <summary>
    ''' Copies all of g1 to the clipboard without touching the editor.
    ''' </summary>
    Private Sub CopyAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyAllToolStripMenuItem.Click
        g1.SelectAll()
        g1.CopySelection()
    End Sub

    ''' <summary>
    ''' Copies only what is already selected in g1; nothing is copied if there is no selection.
    ''' </summary>
    Private Sub CopySelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopySelected.Click
        g1.CopySelection()
    End Sub

    ''' <summary>
    ''' Same flow as the handler above, except that g1 is not selected first, so only its current
    ''' selection is pasted.
    ''' </summary>
    Private Sub CopyInEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyInEditor.Click

        If My.Settings.SelectedTabControl = "Center" Then
            g1.CopySelection()
            frmMain.rtb1.Paste()
            If frmMain.scAllBrowser.Panel2Collapsed = True Then
                frmMain.scAllBrowser.Panel2Collapsed = False
                frmMain.scSecondaryBrowser.Panel2Collapsed = False
                frmMain.scSecondaryBrowser.Panel1Collapsed = True
            Else
                If frmMain.scAllBrowser.Panel2Collapsed = False Then
                    If frmMain.scSecondaryBrowser.Panel1Collapsed = False Then
                        frmMain.scSecondaryBrowser.Panel2Collapsed = False
                    Else
                        If frmMain.scAllBrowser.Panel2Collapsed = False Then
                            If frmMain.scSecondaryBrowser.Panel2Collapsed = False Then
                                If frmMain.scSecondaryBrowser.Panel1Collapsed = True Then
                                    frmMain.scSecondaryBrowser.Panel1Collapsed = True
                                    frmMain.scSecondaryBrowser.Panel2Collapsed = False
                                End If
                            End If
                        End If
                    End If
                Else
                End If
            End If
            frmMain.scSecondaryBrowser.Panel2Collapsed = False

        Else
            g1.CopySelection()
            frmMain.rtb1.Paste()
            If frmMain.scAllBrowser.Panel2Collapsed = True Then
                frmMain.scAllBrowser.Panel2Collapsed = False
                frmMain.scSecondaryBrowser.Panel2Collapsed = False
                frmMain.scSecondaryBrowser.Panel1Collapsed = True
            Else
                If frmMain.scAllBrowser.Panel2Collapsed = False Then
                    If frmMain.scSecondaryBrowser.Panel1Collapsed = False Then
                        frmMain.scSecondaryBrowser.Panel2Collapsed = False
                    Else
                        If frmMain.scAllBrowser.Panel2Collapsed = False Then
                            If frmMain.scSecondaryBrowser.Panel2Collapsed = False Then
                                If frmMain.scSecondaryBrowser.Panel1Collapsed = True Then
                                    frmMain.scSecondaryBrowser.Panel1Collapsed = True
                                    frmMain.scSecondaryBrowser.Panel2Collapsed = False
                                End If
                            End If
                        End If
                    End If
                Else
                End If
            End If
        End If

        frmMain.cboFont.Text = "Verdana"
        frmMain.rtb1.SelectionFont = New Font("Verdana", 9)
        frmMain.BindCombo()

        frmMain.nud1.Maximum = 48
        frmMain.nud1.Minimum = 7
        frmMain.ToolTips()


    End Sub
    ''' <summary>
    ''' Sets the check marks each time the menu opens, so changes to the settings made elsewhere
    ''' show up without a separate refresh.
    ''' </summary>
    Private Sub toolBarContextMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles toolBarContextMenu.Opening

        If My.Settings.turboMode = True Then
            turboMode.CheckState = CheckState.Checked
        Else
            turboMode.CheckState = CheckState.Unchecked
        End If


        If My.Settings.youtubeDownloader = True Then
            videoDownloader.CheckState = CheckState.Checked
        Else
            videoDownloader.CheckState = CheckState.Unchecked
        End If


        ' Reloads the XML on every open, so the links bar state comes from the file and not from a
        ' cached copy.
        settings.Load(settingsXml)

        ' Reads the first attribute of the third child node of the root, so the file's node order
        ' matters. The string is converted to Boolean without an explicit cast, so it must hold
        ' text such as "True" or "False".
        If settings.DocumentElement.ChildNodes(2).Attributes.Item(0).Value Then
            linksBarToolStripMenuItem.CheckState = CheckState.Checked
        Else
            linksBarToolStripMenuItem.CheckState = CheckState.Unchecked
        End If
    End Sub


    ''' <summary>
    ''' The four handlers below act only on the URL text box txtUrl, using its own clipboard and
    ''' undo support.
    ''' </summary>
    Private Sub miCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCopy.Click
        txtUrl.Copy()
    End Sub

    Private Sub miCut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miCut.Click
        txtUrl.Cut()
    End Sub

    Private Sub miUndo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miUndo.Click
        txtUrl.Undo()
    End Sub

    Private Sub miSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miSelectAll.Click
        txtUrl.SelectAll()
    End Sub

#Region "Nested types"

    ''' <summary>
    ''' The values start at 1, so an unset variable of this type holds 0, which matches none of the
    ''' named colors.
    ''' </summary>
    Public Enum ProgressBarColor
        Green = 1
        Red = 2
        Yellow = 3
    End Enum
#End Region
End Class
