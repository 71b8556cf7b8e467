''' <summary>
''' Runs a step-by-step installer window that launches bundled installers, copies driver and ADO
''' files into the Windows folders, and relabels itself in Spanish or English. Steps are chained
''' through Enabled flags: Button1 refuses to run until a 32/64-bit radio button has set tipo, and
''' once its launch succeeds it enables Button5. Button5 copies files under the drive prefix in
''' unidad and enables Button3 only if no copy failed. idioma_1 and idioma_2 also set mensaje_1, the
''' warning Button1 shows, and ComboBox2 saves the chosen language through insertar_Configuracion.
''' Every Process.Start launcher swallows launch errors without telling the user.
''' </summary>
Public Class Form1

    Private ruta As String
    ''' <summary>
    ''' Holds "32" or "64" as the radio buttons set it; it stays Nothing until one of them changes.
    ''' </summary>
    Private tipo As String

    ''' <summary>
    ''' Text of the Button1 warning, filled by idioma_1 or idioma_2, so it follows the last language
    ''' picked.
    ''' </summary>
    Dim mensaje_1 As String

    ''' <summary>
    ''' Captured once when the form is created, from the process working directory, which is not
    ''' necessarily the folder holding the executable; every bundled path below is built on it.
    ''' </summary>
    Public AppPath As String = System.IO.Directory.GetCurrentDirectory
  

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' In VB a Nothing string compares equal to "", so this also blocks the step before any
        ' radio button has been touched.
        If tipo = "" Then
            MsgBox(mensaje_1, vbCritical)
            Exit Sub
        End If

        Try
            ' Enabling Button5 depends only on the launch not throwing; the server installer is
            ' not waited on, so step 2 opens while it may still be running.
            Process.Start(AppPath & "\data\mysqlserver.exe")
            Button5.Enabled = True
        Catch
        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' Starting an .msi path goes through the shell file association, so Windows Installer
            ' handles it.
            Process.Start(AppPath & "\data\setup.msi")
        Catch
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            ' Launches the bundled MySQLDriverCS installer; a missing file or refused launch is
            ' ignored.
            Process.Start(AppPath & "\data\MySQLDriverCS.exe")
        Catch
        End Try

    End Sub

   
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            ' Opens the compiled help file from AppPath; unlike the launchers, a failure here is
            ' reported with its message.
            Help.ShowHelp(Me, AppPath & "\Ayuda DCP Retail.chm")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error al Cargar ayuda", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            ' Launches the bundled .NET Framework installer; errors are ignored.
            Process.Start(AppPath & "\data\dotnetfx.exe")
        Catch
        End Try

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Each failing copy below overwrites this variable, so it ends up holding the last
        ' failure; if the first copy fails and the rest succeed, it still holds that first
        ' exception.
        Dim fallo As Exception = Nothing
        Try

            ' The Else branch also runs when neither radio button is checked, so it acts as the
            ' default path.
            If RadioButton1.Checked = True Then

                

                'Copiar a system32 de windows


                Try
                    ' unidad.Text is the drive prefix, "C:" by default or whatever Button11 set. For
                    ' example, "C:" gives "C:\windows\system32\HDCP_Utils.dll".
                    FileCopy(AppPath & "\data\HDCP_Utils.dll", unidad.Text & "\windows\system32\HDCP_Utils.dll")
                Catch fallo
                End Try

                Try
                    FileCopy(AppPath & "\data\HwDevComm.dll", unidad.Text & "\windows\system32\HwDevComm.dll") ' copiar los drivers
                Catch fallo
                End Try

                Try
                    FileCopy(AppPath & "\data\MSADODC.DEP", unidad.Text & "\windows\system32\MSADODC.DEP") 'copiar las dependencias de adodc
                Catch fallo
                End Try


                Try
                    FileCopy(AppPath & "\data\msadodc.ocx", unidad.Text & "\windows\system32\msadodc.ocx")
                Catch fallo : End Try

                Try
                    FileCopy(AppPath & "\data\adodb.dll", unidad.Text & "\windows\system32\adodb.dll")
                Catch fallo
                End Try

                Try
                    FileCopy(AppPath & "\data\MySql.Data.dll", unidad.Text & "\windows\system32\MySql.Data.dll")
                Catch fallo
                End Try

                Try
                    ' With unidad set to "D:" this runs regsvr32
                    ' "D:\windows\system32\msadodc.ocx"; Shell does not wait for it, and a failure
                    ' here is not stored in fallo, so it never blocks step 3.
                    Shell("regsvr32 """ + unidad.Text + "\windows\system32\msadodc.ocx""")
                Catch
                End Try

            Else

                '1° Copiar a system32 de windows
                Try
                    ' This branch copies the two device DLLs into system32 and then into syswow64,
                    ' while the ADO files and MySql.Data.dll go only to system32.
                    FileCopy(AppPath & "\data\HDCP_Utils.dll", unidad.Text & "\windows\system32\HDCP_Utils.dll")
                Catch fallo
                End Try

                Try
                    FileCopy(AppPath & "\data\HwDevComm.dll", unidad.Text & "\windows\system32\HwDevComm.dll") ' copiar los drivers
                Catch fallo
                End Try

                Try
                    FileCopy(AppPath & "\data\HDCP_Utils.dll", unidad.Text & "\windows\system32\HDCP_Utils.dll")
                Catch fallo
                End Try

                Try
                    FileCopy(AppPath & "\data\HwDevComm.dll", unidad.Text & "\windows\system32\HwDevComm.dll") ' copiar los drivers
                Catch fallo
                End Try

                Try
                    FileCopy(AppPath & "\data\HDCP_Utils.dll", unidad.Text & "\windows\syswow64\HDCP_Utils.dll")
                Catch fallo
                End Try

                Try
                    FileCopy(AppPath & "\data\HwDevComm.dll", unidad.Text & "\windows\syswow64\HwDevComm.dll") ' copiar los drivers
                Catch fallo
                End Try

                '64 bits
                Try
                    FileCopy(AppPath & "\data\MSADODC.DEP", unidad.Text & "\windows\system32\MSADODC.DEP") 'copiar las dependencias de adodc
                Catch fallo
                End Try

                Try
                    FileCopy(AppPath & "\data\msadodc.ocx", unidad.Text & "\windows\system32\msadodc.ocx")
                Catch fallo
                End Try

                Try
                    FileCopy(AppPath & "\data\adodb.dll", unidad.Text & "\windows\system32\adodb.dll")
                Catch fallo
                End Try

                Try
                    FileCopy(AppPath & "\data\MySql.Data.dll", unidad.Text & "\windows\system32\MySql.Data.dll")
                Catch fallo
                End Try

                Try
                    Shell("regsvr32 """ + unidad.Text + "\windows\system32\msadodc.ocx""")
                Catch
                End Try

            End If
            ' A copy that failed above ends in the error message below.
            If fallo IsNot Nothing Then Throw fallo

        Catch ex As Exception
            ' Shows the full exception first, then the localized-free Spanish advice about
            ' disabling account control, before returning without enabling Button3.
            MsgBox(ex.ToString)
            MsgBox("Error Copiando drivers. " + vbNewLine + vbNewLine + "Si usted esta usando WINDOWS VISTA por favor deshabilite el control de cuentas por windows mientras realiza la instalacion." + vbNewLine + vbNewLine + "Vaya a 'Panel de Control' -> 'Cuentas de Usuario' -> 'Desactivar el Control de Cuentas de Usuario.'" + vbNewLine + vbNewLine + "Reinicie y prosiga con la instalacion.")
            Exit Sub
        End Try

        ' Step 3 is unlocked only when every copy succeeded.
        Button3.Enabled = True

    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Try
            Process.Start(AppPath & "\data\mysql-connector-odbc-3.51.26-win32.msi")
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' End stops the whole process at once, without running form closing events.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        End
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Whatever text is in ComboBox1 becomes the drive prefix used by every copy in Button5,
        ' with no check that it names a drive.
        unidad.Text = ComboBox1.Text


    End Sub


   
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Try
            Process.Start(AppPath & "\SLK\Install\setup.exe")
        Catch
        End Try

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Try
            Process.Start(AppPath & "\data\Kversion\setup.exe")
        Catch
        End Try


    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Process.Start(AppPath & "\data\OKDiagnosticTool_x86_V2_3_0_1.exe")
        Catch
        End Try
    End Sub

    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click

        End

    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged


        ' Any other index, such as -1 when the selection is cleared, leaves the labels unchanged
        ' but is still saved below.
        Select Case ComboBox2.SelectedIndex
            Case 0
                idioma_1()
            Case 1
                idioma_2()

        End Select

        ' Index 0 (Spanish) is stored as "1" and index 1 (English) as "2", encrypted, in
        ' c:\infobso\configuracion\idioma.dp; an error opening that file is not caught here.
        insertar_Configuracion("idioma.dp", CStr(ComboBox2.SelectedIndex + 1), True)

    End Sub


    ''' <summary>
    ''' Sets every visible caption and mensaje_1 to Spanish; idioma_2 must set the same controls so
    ''' switching back and forth leaves no stale text.
    ''' </summary>
    Public Sub idioma_1()

        Label15.Text = "Instalador BSOF"
        Label1.Text = "Por favor siga todos los pasos de la instalación"
        Label5.Text = "Seleccione idioma"
        Label4.Text = "Instalador del GarriNo Off Face"

        Label10.Text = "Unidad de disco donde se encuentra Windows"
        Label16.Text = "¿Su sistema es de 32 ó 64 bits ?"

        Button11.Text = "Establecer"

        Label7.Text = "Recuerde el password que ponga en MySql. Luego se lo pedirá el programa."
        Label2.Text = "Paso 1"
        Label3.Text = "Paso 2"
        Label6.Text = "Paso 3"
        Button1.Text = "Instalar MySql Server"
        Button3.Text = "Instalar GarriNo Off Face"

        Label12.Text = "Si utiliza Windows Vista, Windows 7 ó Windows 8"
        Label13.Text = "Si usted esta usando WINDOWS VISTA o Windows 7 por favor deshabilite el control de cuentas por windows mientras realiza la instalacion. " + _
                     "Vaya a 'Panel de Control' -> 'Cuentas de Usuario' -> 'Desactivar el Control de Cuentas de Usuario.'" + vbNewLine + "Reinicie y prosiga con la instalacion." + vbNewLine + " el Instalador como ADMINISTRADOR"
       
        Button4.Text = "Ayuda"
        Button8.Text = "Cerrar"
        mensaje_1 = "Por favor seleccione si su sistema es de 32 ó 64 bits para poder ejecutar este paso."

    End Sub

    ''' <summary>
    ''' English counterpart of idioma_1, touching the same labels, buttons and mensaje_1.
    ''' </summary>
    Public Sub idioma_2()
        Label15.Text = "Installer BSOF"
        Label1.Text = "Please follow all installation steps"
        Label5.Text = "Select Language"
        Label4.Text = "Installer GarriNo Face Off"

        Label10.Text = "disk where Windows"
        Label16.Text = "Your system is 32 or 64 bit?"
        Button11.Text = "Set"

        Label7.Text = "Remember to put the password in MySql. Then asked what the program."
        Label2.Text = "Step 1"
        Label3.Text = "Step 2"
        Label6.Text = "Step 3"

        Button1.Text = "Installing MySQL Server"
        Button3.Text = "Install GarriNo Face Off"

        Label12.Text = "If you use Windows Vista, Windows 7 or Windows 8"
        Label13.Text = "If you are using Windows Vista or Windows 7 please disable control accounts while installing windows. " + _
        "Go to 'Control Panel' -> 'User Accounts' ->' Deactivate Account Control User. '" + vbNewLine + " Restart and continue the installation. " + vbNewLine + "the installer as administrator"
        

        Button4.Text = "Help"
        Button8.Text = "Close"

        mensaje_1 = "Please select whether your system is 32 or 64 bits to run this step."

    End Sub
    ''' <summary>
    ''' Writes valor to a file named archivo under c:\infobso\configuracion, encrypting it with
    ''' encriptador unless encriptar is False.
    ''' </summary>
    Public Sub insertar_Configuracion(ByVal archivo As String, ByVal valor As String, Optional ByVal encriptar As Boolean = True)

        Try
            ' MkDir throws when the folder already exists, so both calls swallow errors to make
            ' the folders exist on every run.
            MkDir("c:\infobso")
        Catch ex As Exception

        End Try

        Try
            MkDir("c:\infobso\configuracion")
        Catch ex As Exception

        End Try

        Dim cripto As New encriptador
        Dim archivoStream As System.IO.FileStream
        Dim archivoStreamWriter As System.IO.StreamWriter

        Dim Path As String = "c:\infobso\configuracion\" + (archivo)
        Dim contenido As String

        ' encriptar is a Boolean, so exactly one branch runs and contenido is always assigned.
        If encriptar = False Then
            contenido = (valor)
        ElseIf encriptar = True Then
            contenido = cripto.EncriptarCadena(valor)
        End If

        ' OpenOrCreate does not truncate, so if the file already holds more bytes than the new
        ' content, the old trailing bytes remain after it.
        archivoStream = IO.File.Open(Path, IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
        archivoStreamWriter = New IO.StreamWriter(archivoStream)
        archivoStreamWriter.Write(contenido)
        ' Closing the writer flushes it and closes the underlying FileStream as well.
        archivoStreamWriter.Close()

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Switching from one radio button to the other raises both handlers, and both leave tipo
        ' with the value of the newly checked button.
        If RadioButton1.Checked = True Then
            tipo = "32"
        Else
            tipo = "64"
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' Mirrors the RadioButton1 handler so tipo is correct whichever event fires last.
        If RadioButton2.Checked = True Then
            tipo = "64"
        Else
            tipo = "32"
        End If
    End Sub
End Class
