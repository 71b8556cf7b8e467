''' <summary>
''' Update form: Button1 shows a busy indicator and calls Descargar_Archivo, which downloads an
''' installer to a fixed local path; on success, it hides the main form, warns the user in the
''' configured language, starts the installer and shuts Form1 down. Button2 only hides the form.
''' </summary>
Public Class Actualizacion

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        PictureBox1.Visible = True
        Label7.Visible = True
        ' DoEvents and Refresh let the indicator paint before the download blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()
        Me.Refresh()

        Descargar_Archivo("https://updates.example/files/actualizaciones/bsof/setup.exe", "c:\infobso\actualizaciones\setup.exe")

    End Sub
    ''' <summary>
    ''' A Nothing or empty argument exits at once and returns False. Errors while deleting an
    ''' existing file reach the caller, because error trapping starts only below.
    ''' </summary>
    Public Function Descargar_Archivo(ByVal Url As String, ByVal Path_Destino As String) As Boolean

        'Prueba de control de parámetros
        If Url = Nothing Or Path_Destino = Nothing Then Exit Function

        'Comprobamos si existe el archivo
        If Len(Dir(Path_Destino, FileAttribute.Normal)) Then

            'El archivo existe así que lo borramos
            Kill(Path_Destino)

        Else

            'El archivo no existe

        End If

        On Error Resume Next
        ' Errors here set Err instead of throwing, and the later Err.Number checks choose the
        ' success or failure path.
        My.Computer.Network.DownloadFile(Url, Path_Destino, "", "", True, 500, True)

        PictureBox1.Visible = False
        If Err.Number = 0 Then Form1.Hide()
        Me.Hide()
        System.Windows.Forms.Application.DoEvents()

        ' A failed or cancelled download leaves the program open and shows its error below.
        If Err.Number = 0 Then
            Select Case My.Settings.idioma
                Case "1"
                    MsgBox("Se va a cerrar la aplicacion para instalar la actualización")

                Case "2"
                    MsgBox("About to close the application to install the update")
                Case Else
                    MsgBox("Se va a cerrar la aplicacion para instalar la actualización")
            End Select

            If Err.Number = 0 Then
                System.Diagnostics.Process.Start("c:\infobso\actualizaciones\setup.exe")
            End If
            Form1.salir()
            Form1.Close()
        End If

        If Err.Number = 0 Then

            Descargar_Archivo = True

        Else

            MsgBox(Err.Description)

        End If

        'Limpiamos el objeto Err
        Err.Clear()

    End Function

    Private Sub Actualizacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
