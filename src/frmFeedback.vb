' Lets the user send feedback text either straight over SMTP or through the system's default mail
' program. On load the UI culture is set from the saved setting, translation() loads localized
' labels and the t1–t6 strings, and the text box is filled with a template built from them.
' Encrypt and Decrypt share one TripleDES instance, and the SMTP handler uses them to produce its
' credentials. Both send paths show a wait cursor and restore it whether they succeed or fail, and
' they close the form only on success.
Imports System
Imports System.Text
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Net



Public Class frmFeedback

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared by Encrypt and Decrypt, and each call sets Key and Mode again, so neither depends on
    ''' what the other set last.
    ''' </summary>
    Dim DES As New TripleDESCryptoServiceProvider
    Dim MD5 As New MD5CryptoServiceProvider
    Friend valid As String
    Friend UserWindows As String
    ''' <summary>
    ''' Gives a 16-byte digest, which TripleDES takes as a two-part key. Non-ASCII characters become
    ''' '?' before hashing, so different keys can give the same digest.
    ''' </summary>
    Public Function MD5Hash(ByVal value As String) As Byte()

        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))

    End Function

    ''' <summary>
    ''' ECB mode means the same text and key always give the same Base64 output.
    ''' </summary>
    Public Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String

        DES.Key = MD5Hash(Keys)

        DES.Mode = CipherMode.ECB

        Dim buffer As Byte() = ASCIIEncoding.ASCII.GetBytes(StringImput)

        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(buffer, 0, buffer.Length))

    End Function

    ''' <summary>
    ''' Works only with the same Keys string that Encrypt used. With any other key, the padding
    ''' check at the final block usually throws.
    ''' </summary>
    Public Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String

        DES.Key = MD5Hash(Keys)

        DES.Mode = CipherMode.ECB

        Dim buffer As Byte() = Convert.FromBase64String(EncryptedString)

        Return ASCIIEncoding.ASCII.GetString(DES.CreateDecryptor().TransformFinalBlock(buffer, 0, buffer.Length))

    End Function

    ''' <summary>
    ''' These are the English defaults that translation() replaces. t1–t4 build the prefilled
    ''' template, and t5 and t6 are the text and caption of the success box.
    ''' </summary>
    Dim t1 As String = "I have a suggestion or consultation"
    Dim t2 As String = "Regards"
    Dim t3 As String = "E-mail:"
    Dim t4 As String = "Name:"
    Dim t5 As String = "Message has been send!"
    Dim t6 As String = "Send Feedback"

    ''' <summary>
    ''' Must run after CurrentUICulture is set, because ResourceManager picks the language from it.
    ''' A key with no resource entry returns Nothing, which leaves that text empty.
    ''' </summary>
    Private Sub translation()

            Dim rm As New System.Resources.ResourceManager("Bellanex.Feedback", GetType(frmFeedback).Assembly)
            lblTo.Text = rm.GetString("To: info@pampabrowser.com.ar")
            lblMsg.Text = rm.GetString("Your message")
            t1 = rm.GetString("I have a suggestion or consultation")
            t2 = rm.GetString("Regards")
            t3 = rm.GetString("E-mail:")
            t4 = rm.GetString("Name:")
            t5 = rm.GetString("Message has been send!")
            t6 = rm.GetString("Send Feedback")

            btnSendAs.Text = rm.GetString("Send as e-mail")
            btnCancel.Text = rm.GetString("Cancel")
            btnSend.Text = rm.GetString("Send")

            Me.Text = rm.GetString("Contact us")


    End Sub

    Private Sub me_keydown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles btnSend.Click
        ' If the box is empty, nothing is sent and the user gets no notice.
        If rtb1.Text <> String.Empty Then

            Try
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                ' Port 587 with EnableSsl starts TLS after connecting. Using disposes the client
                ' and the message even when Send throws.
                Using mail As New SmtpClient("smtp.gmail.com", 587), msg As New MailMessage
                mail.DeliveryMethod = SmtpDeliveryMethod.Network 'Método de envío SMTP por red  
                Dim pvd As String = Encrypt("<SMTP_PASSWORD>", "<ENCRYPTION_KEY_1>")
                Dim uvd As String = Encrypt("feedback@mail.example", "<ENCRYPTION_KEY_2>")

                Dim pk As String = Decrypt(pvd, "<ENCRYPTION_KEY_1>")
                Dim uk As String = Decrypt(uvd, "<ENCRYPTION_KEY_2>")
                mail.Credentials = New NetworkCredential(uk, pk) 'Si hay que autenticar en el server  
                mail.EnableSsl = True 'Habilitar SSL  
                msg.From = New MailAddress("info@software.example")
                msg.To.Add("feedback@mail.example")

                Dim msgPro As String = Join(rtb1.Text.Split(Environment.NewLine), Environment.NewLine)
                msg.Subject = "Bellanex 3 - Feedback"

                msg.Body = msgPro
                msg.BodyEncoding = Encoding.UTF8 'Formato del mensaje  
                mail.Send(msg)

                MessageBox.Show(t5, t6, MessageBoxButtons.OK, MessageBoxIcon.Information)
                msg.Dispose()

                Me.Cursor = System.Windows.Forms.Cursors.Default

                Me.Close()
                End Using
            Catch ex As Exception
                ' The form stays open with its text intact, so the user can retry.
                MsgBox(ex.Message.ToString)
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If


    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, _
                          ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Only opens the default mail program with the message filled in and sends nothing itself. If
    ''' no mailto handler exists, Process.Start throws into the Catch.
    ''' </summary>
    Private Sub btnSendAs_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles btnSendAs.Click

        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Dim dir As String = "info@browser.example"

            ' Only the major version is used, so version 3.1.2 gives "Feedback - Bellanex 3".
            Dim Asunto As String = String.Format("Feedback - Bellanex {0}", My.Application.Info.Version.Major)

            Dim msg As String = Join(rtb1.Text.Split(Environment.NewLine), Environment.NewLine)

            ' Escaping keeps spaces, "&" and line breaks from splitting the mailto query, so
            ' "Feedback - Bellanex 3" becomes "Feedback%20-%20Bellanex%203".
            System.Diagnostics.Process.Start("mailto:" + dir + "?subject=" + Uri.EscapeDataString(Asunto) + "&body=" + Uri.EscapeDataString(msg))

            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    Private Sub frmFeedback_Load(ByVal sender As System.Object, _
                          ByVal e As System.EventArgs) Handles Me.Load

        ' Set before translation() so the resources load in the user's language.
        Threading.Thread.CurrentThread.CurrentUICulture = _
            New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
        Dim pv As String = Encrypt("<PASSWORD>", "<ENCRYPTION_KEY_1>")
        Dim up As String = Encrypt("feedback@mail.example", "<ENCRYPTION_KEY_2>")

        ' The template is t1, a blank line, t2, a blank line, then t3 and t4 on their own lines.
        rtb1.Text = t1 + vbCrLf + vbCrLf + t2 + vbCrLf + vbCrLf + t3 + vbCrLf + t4
    End Sub

    Private Sub frmFeedback_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Me Is Nothing Then
            MyBase.Dispose()
            MyGCCollect.collectMe(Me)
        End If

    End Sub

End Class
