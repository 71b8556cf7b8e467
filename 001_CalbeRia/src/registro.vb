' Drives a registration window with two paths. Full registration accepts the entered serial only
' when it equals Label9's text. Trial sign-up needs just an email and a company. Both paths store
' the entered data in My.Settings, mirror it through Form1.insertar_Configuracion, send a
' notification mail through enviar_Email, then hide this form and show Form1. Messages follow
' My.Settings.idioma, where "2" gives English and "1" or any other value gives Spanish. Loading
' hides Form1, so it stays hidden until one path succeeds.
Imports System.Runtime.InteropServices
Imports System.Web
Imports System.Web.Mail
Imports System.Security.Cryptography

Public Class registro


    Dim obj As SmtpMail
    Dim Attachment As MailAttachment
    ''' <summary>
    ''' One message object is kept for the form's lifetime, and each enviar_Email call overwrites
    ''' its fields before sending.
    ''' </summary>
    Dim Mailmsg As New MailMessage

    ''' <summary>
    ''' End stops the whole application at once, not just this window.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub

    Private Sub registro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Form1.Hide()
        Form1.VolumeSerialNumber()


    End Sub

    ''' <summary>
    ''' Serial, machine and company are checked before email, so a form missing values from both
    ''' groups reports only the first group's message. Any empty field exits before settings change.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        Select Case My.Settings.idioma
            Case "1"
                If nserie.Text = "" Or nmaquina.Text = "" Or registradoa.Text = "" Then
                    MsgBox("Por favor, rellene todos los campos.")
                    Exit Sub
                End If

            Case "2"
                If nserie.Text = "" Or nmaquina.Text = "" Or registradoa.Text = "" Then
                    MsgBox("Please fill in all fields.")
                    Exit Sub
                End If

            Case Else
                If nserie.Text = "" Or nmaquina.Text = "" Or registradoa.Text = "" Then
                    MsgBox("Por favor, rellene todos los campos.")
                    Exit Sub
                End If
        End Select

        Select Case My.Settings.idioma
            Case "1"
                If email.Text = "" Then
                    MsgBox("Introduzca email, por favor.")
                    Exit Sub
                End If

            Case "2"
                If email.Text = "" Then
                    MsgBox("Please enter email, please.")
                    Exit Sub
                End If

            Case Else
                If email.Text = "" Then
                    MsgBox("Introduzca email, por favor.")
                    Exit Sub
                End If
        End Select

        ' This is an exact, case-sensitive text comparison, so extra spaces or different letter
        ' case make the match fail.
        If nserie.Text = Label9.Text Then
            My.Settings.empresa = registradoa.Text
            My.Settings.maquina = nmaquina.Text
            My.Settings.n_serie = nserie.Text
            My.Settings.registrado = "1"
            ' Settings are saved before the mail is attempted, so a failed send does not undo the
            ' registration.
            My.Settings.Save()

            Select Case My.Settings.idioma
                Case "1"

                    MsgBox("Programa Registrado, Gracias.")
                Case "2"

                    MsgBox("Registered Program, Thanks.")
                Case Else

                    MsgBox("Programa Registrado, Gracias.")
            End Select

            Form1.insertar_Configuracion("ema.dp", My.Settings.email, True)
            Form1.insertar_Configuracion("empr.dp", My.Settings.empresa, True)
            Form1.insertar_Configuracion("maq.dp", My.Settings.maquina, True)
            Form1.insertar_Configuracion("n_s.dp", My.Settings.n_serie, True)
            Form1.insertar_Configuracion("reg.dp", My.Settings.registrado, True)

            enviar_Email("Programa Registrado con exito", email.Text & " - " & registradoa.Text & " - " & nmaquina.Text & " - " & nserie.Text)
            Me.Hide()
            Form1.Show()

        Else
            ' The failure mail is sent before the error message, so the message appears only after
            ' the send finishes or throws.
            enviar_Email("Intento fallido de Registro", email.Text & " - " & registradoa.Text & " - " & nmaquina.Text & " - " & nserie.Text)
            Select Case My.Settings.idioma
                Case "1"

                    MsgBox("Numero de serie incorrecto.")
                Case "2"

                    MsgBox("incorrect serial number.")
                Case Else

                    MsgBox("Numero de serie incorrecto.")
            End Select

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Sends one plain-text notification. On any exception it marks enviado_Email false and records
    ''' the unsent subject and body in email_pendiente. Save runs after both outcomes, so that state
    ''' persists.
    ''' </summary>
    Sub enviar_Email(ByVal tema As String, ByVal cuerpo As String)

        Try
            SmtpMail.SmtpServer = "smtp.mail.example"
            Mailmsg.To = "info@mail.example"
            ' The sender text is built from the current company and email fields, not from stored
            ' settings.
            Mailmsg.From = "\" & registradoa.Text & " - " & email.Text & "\ < registro@mail.example >"
            Mailmsg.BodyFormat = MailFormat.Text
            Mailmsg.Subject = "GarriNo Off Face - " + tema
            Mailmsg.Body = cuerpo

            SmtpMail.Send(Mailmsg)
            ' This is reached only when Send returns without throwing.
            My.Settings.enviado_Email = True

        Catch ex As Exception
            My.Settings.enviado_Email = False
            ' Only one pending message is held, so a later failure replaces an earlier one.
            My.Settings.email_pendiente = tema + " - " + cuerpo
        End Try
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Trial sign-up checks email before company. The machine field is not validated and may be
    ''' stored empty.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If email.Text = "" Then
            Select Case My.Settings.idioma
                Case "1"
                    MsgBox("Introduzca email, por favor.")
                Case "2"
                    MsgBox("Please enter email, please.")
                Case Else
                    MsgBox("Introduzca email, por favor.")
            End Select
            Exit Sub
        End If


        If registradoa.Text = "" Then
            Select Case My.Settings.idioma
                Case "1"
                    MsgBox("Introduzca empresa, por favor.")
                Case "2"
                    MsgBox("Enter company, please.")
                Case Else
                    MsgBox("Introduzca empresa, por favor.")
            End Select
            Exit Sub
        End If


        My.Settings.prueba = "1"
        My.Settings.email = email.Text
        My.Settings.empresa = registradoa.Text
        My.Settings.maquina = nmaquina.Text
        ' Only the date part is kept, so a click at 15:40 records midnight of that day.
        My.Settings.f_prueba = Now.Date
        My.Settings.Save()

        Form1.insertar_Configuracion("ema.dp", My.Settings.email, True)
        Form1.insertar_Configuracion("empr.dp", My.Settings.empresa, True)
        Form1.insertar_Configuracion("maq.dp", My.Settings.maquina, True)
        Form1.insertar_Configuracion("f_p.dp", My.Settings.f_prueba, True)
        Form1.insertar_Configuracion("pru.dp", My.Settings.prueba, True)


        Select Case My.Settings.idioma
            Case "1"
                enviar_Email("Version de Prueba", "Version de Prueba " + email.Text)
                MsgBox("Dispone de 30 dias de prueba")
            Case "2"
                enviar_Email("Trial version", "Trial version" + email.Text)
                MsgBox("You have 30-day trial")
            Case Else
                enviar_Email("Version de Prueba", "Version de Prueba " + email.Text)
                MsgBox("Dispone de 30 dias de prueba")
        End Select

        Me.Hide()
        Form1.Show()

    End Sub

End Class
