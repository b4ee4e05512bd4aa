Imports System.Resources
Imports System.Threading
Imports System.Globalization


Public NotInheritable Class frmAbout
    Dim t1 As String = "A new version is available:"
    Dim t2 As String = "Do you want to download it now?"
    Dim t3 As String = "Update version"
    Dim t4 As String = "Conection failure"
    ''' <summary>
    ''' The resource keys are the English texts themselves. A key missing from Bellanex.About gives
    ''' Nothing, which then replaces the default in the field.
    ''' </summary>
    Private Sub translation()
        Dim rm As New ResourceManager("Bellanex.About", GetType(frmAbout).Assembly)
        Me.Text = rm.GetString("About Bellanex")
        btnUpdate.Text = rm.GetString("Search update...")
        LabelCompanyName.Text = rm.GetString("Created by Lucas M. Ferreyra")
        lblContributors.Text = rm.GetString("Contributors")

        t1 = rm.GetString("A new version is available:")
        t2 = rm.GetString("Do you want to download it now?")
        t3 = rm.GetString("Update version")
        t4 = rm.GetString("Conection failure")
    End Sub
    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Aplica la eleccion del idioma
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        ' This runs before the title is built below, so the translated window title set in
        ' translation is overwritten by the application title.
        translation()
        ' Configura el título del formulario
        Dim ApplicationTitle As String
        ' An empty Title in the assembly info falls back to the assembly name without its
        ' extension.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("{0}", ApplicationTitle)
        ' Inicializar todo el texto que presenta el cuadro de AboutBox.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}.{1}.{2}.{3}", My.Application.Info.Version.Major.ToString, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)

        Me.TextBoxDescription.Text = "Warning: This computer program is protected by copyright law and international treaties." + vbCrLf + "Unauthorized reproduction or distrubution of this program, or any portion of it, may result in severe civil and criminal penalties, and will be persecuted to the maximum extent possible under the law."
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llemail.LinkClicked
        ' Starting a mailto URI opens the system's default mail client with the address filled in.
        System.Diagnostics.Process.Start("mailto:info@devteam.example")
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click

        Dim update As New ProgramUpdate()
        ' translation is called on the new ProgramUpdate before Main, the same order these forms
        ' use for their own texts.
        update.translation()
        update.Main()
    End Sub


    Private Sub frmClose_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'cierro con la tecla ESCAPE
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
